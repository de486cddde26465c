' Holds one row of a Bolla file as trimmed text fields and turns the numeric ones into numbers
' only when they are read. Write-only setters take the raw text, and the paired ...OUT properties
' convert it on each read. The dl and pv settings given to the constructor are checked and
' combined by _Dl_ and _Idtn_. _Idtn_ reads the Dl already stored, so _Dl_ must be set before it.
' _File_ and _nRiga_ only feed the error text of _Dl_.
Imports System.Globalization
Public Class Rigabolla

    Private _dlSettings As String
    Private _pvSettings As String
    ''' <summary>
    ''' Keeps the two settings so _Dl_ can validate the Dl column and _Idtn_ can build the composite
    ''' code.
    ''' </summary>
    Sub New(ByVal dl As String, ByVal pv As String)
        Try
            Me._dlSettings = dl
            Me._pvSettings = pv
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private _File As String = String.Empty
    Public WriteOnly Property _File_() As String
        Set(ByVal value As String)
            Me._File = RTrim(value)
        End Set
    End Property
    Private _nRiga As Long = 0
    Public WriteOnly Property _nRiga_() As Long
        Set(ByVal value As Long)
            Me._nRiga = value
        End Set
    End Property
    Private _Databolla As String = String.Empty
    Public Property _Databolla_() As String
        Get
            Return Me._Databolla
        End Get
        Set(ByVal value As String)
            Me._Databolla = RTrim(value)
        End Set
    End Property
    Private _Dl As String = String.Empty
    Public Property _Dl_() As String
        Get
            Return Me._Dl
        End Get
        Set(ByVal value As String)
            ' RTrim runs first, so trailing padding is accepted, but a space inside or in front of
            ' the code is rejected. The message quotes _File and _nRiga, so set those before this
            ' property to get a useful location.
            If RTrim(value).Contains(" ") Then
                Throw New Exception("Il codice Dl non puo avere spazi nel file Bolla. File: " & Me._File & " RIGA: " & Me._nRiga)
            End If
            ' After trimming, the value must equal the dl setting, so a file from another Dl
            ' aborts the row.
            If Not Me._dlSettings = RTrim(value) Then
                Throw New Exception("Dl presente nel file Bolla ma non presente nei settaggi")
            End If
            Me._Dl = RTrim(value)
        End Set
    End Property
    Private _Idtn As String = String.Empty
    Public Property _Idtn_() As String
        Get
            Return Me._Idtn
        End Get
        Set(ByVal value As String)
            ' Builds "Dl|pv|number", e.g. Dl "AB1", pv "0042" and value "000123" give
            ' "AB1|0042|123", because CLng drops leading zeros. Non-numeric text throws, and if
            ' _Dl_ has not been set yet the first part is empty. This is the same pipe form that
            ' RigaVendita._Idtn_ splits.
            Me._Idtn = Me._Dl & "|" & Me._pvSettings & "|" & CLng(value)
        End Set
    End Property
    Private _Ean As String = String.Empty
    Public Property _Ean_() As String
        Get
            Return Me._Ean
        End Get
        Set(ByVal value As String)
            Me._Ean = RTrim(value)
        End Set
    End Property
    Private _Uscita As String = String.Empty
    Public Property _Uscita_() As String
        Get
            Return Me._Uscita
        End Get
        Set(ByVal value As String)
            Me._Uscita = RTrim(value)
        End Set
    End Property
    Private _Codpubblicazione As String = String.Empty
    Public WriteOnly Property _Codpubblicazione_() As String
        Set(ByVal value As String)
            Me._Codpubblicazione = value
        End Set
    End Property
    ''' <summary>
    ''' Converts on every read, so an empty or non-numeric value throws here rather than in the
    ''' setter, as with the other ...OUT properties.
    ''' </summary>
    Public ReadOnly Property _CodpubblicazioneOUT_() As Long
        Get
            Return CLng(Me._Codpubblicazione)
        End Get
    End Property

    ''' <summary>
    ''' Defaults to "012". The setter switches it to "001" only for Q or q and otherwise keeps the
    ''' current value, so once changed it never returns to "012".
    ''' </summary>
    Private _TipoPubblicazione As String = "012"
    Public Property _TipoPubblicazione_() As String
        Get
            Return Me._TipoPubblicazione
        End Get
        Set(ByVal value As String)
            If RTrim(value) = "Q" Or RTrim(value) = "q" Then Me._TipoPubblicazione = "001"
        End Set
    End Property

    Private _Titolo As String = String.Empty
    Public Property _Titolo_() As String
        Get
            Return Me._Titolo
        End Get
        Set(ByVal value As String)
            Me._Titolo = RTrim(value)
        End Set
    End Property

    Private _STitolo As String = String.Empty
    Public Property _STitolo_() As String
        Get
            Return Me._STitolo
        End Get
        Set(ByVal value As String)
            Me._STitolo = RTrim(value)
        End Set
    End Property

    Private _Datauscita As String = String.Empty
    Public Property _Datauscita_() As String
        Get
            Return Me._Datauscita
        End Get
        Set(ByVal value As String)
            Me._Datauscita = RTrim(value)
        End Set
    End Property

    Private _Numerocopertina As String = String.Empty
    Public WriteOnly Property _Numerocopertina_() As String
        Set(ByVal value As String)
            Me._Numerocopertina = value
        End Set
    End Property
    Public ReadOnly Property _NumerocopertinaOUT_() As Integer
        Get
            Return CInt(Me._Numerocopertina)
        End Get
    End Property

    Private _Tipoiva As String = String.Empty
    Public Property _Tipoiva_() As String
        Get
            Return Me._Tipoiva
        End Get
        Set(ByVal value As String)
            Me._Tipoiva = RTrim(value)
        End Set
    End Property

    Private _PrzAcq As String = String.Empty
    Public WriteOnly Property _PrzAcq_() As String
        Set(ByVal value As String)
            Me._PrzAcq = value
        End Set
    End Property
    ''' <summary>
    ''' Reads an 18-character field as 9 integer digits and 9 decimal digits, joins them with the
    ''' current culture's decimal separator, and converts the text to Decimal. For example,
    ''' "000000012500000000" becomes "12,500000000", which is 12.5 under a comma culture. A value
    ''' shorter than 18 characters throws in Substring.
    ''' </summary>
    Public ReadOnly Property _PrzAcqOUT_() As Decimal
        Get
            Return CInt(_PrzAcq.Substring(0, 9)) & CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator & _PrzAcq.Substring(9, 9)
        End Get
    End Property
    Private _PrzVen As String = String.Empty
    Public WriteOnly Property _PrzVen_() As String
        Set(ByVal value As String)
            Me._PrzVen = value
        End Set
    End Property
    ''' <summary>
    ''' Same 9-plus-9 split and culture-dependent conversion as _PrzAcqOUT_.
    ''' </summary>
    Public ReadOnly Property _PrzVenOUT_() As Decimal
        Get
            Return CInt(_PrzVen.Substring(0, 9)) & CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator & _PrzVen.Substring(9, 9)
        End Get
    End Property

    Private _Qtafornita As String = String.Empty
    Public WriteOnly Property _Qtafornita_() As String
        Set(ByVal value As String)
            Me._Qtafornita = value
        End Set
    End Property
    Public ReadOnly Property _QtafornitaOUT_() As Integer
        Get
            Return CInt(Me._Qtafornita)
        End Get
    End Property
End Class
