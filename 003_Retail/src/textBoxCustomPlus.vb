#Region "Imports"

Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing


#End Region

''' <summary>
''' TextBox personalizzata con filtro dei caratteri immessi
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class textBoxCustomPlus

    Inherits System.Windows.Forms.TextBox

    ''' <summary>
    ''' Gestisce il comportamento del controllo
    ''' </summary>
    ''' <remarks></remarks>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Pulitore memoria
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)

        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try

    End Sub

#Region " Codice Generato da Progettazione Componenti "

    ''' <summary>
    ''' Metodo obbligatorio per il supporto della finestra di progettazione requisito. Non utilizzare il codice per modificare questo metodo.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitializeComponent()

        components = New System.ComponentModel.Container()

    End Sub

#End Region

    ''' <summary>
    ''' Tipo dei caratteri consentiti: T-Tutti D-Decimali I-Interi L-Lettere
    ''' </summary>
    ''' <remarks></remarks>
    Private _carConsentiti As Char = "T"

    ''' <summary>
    ''' True stà a significare che possono essere aggiunti '0' nella prima posizione.
    ''' False impedirà l'uso degli '0' come primo carattere.
    ''' </summary>
    ''' <remarks></remarks>
    Private _ConsentiZeroFirstchar As Boolean = True

    ''' <summary>
    ''' Numero dei caratteri digitabili 
    ''' </summary>
    ''' <remarks></remarks>
    Private _limiteImmissioneCaratteri As Integer = -1

    ''' <summary>
    ''' Numero dei caratteri decimali digitabili 
    ''' </summary>
    ''' <remarks></remarks>
    Private _limiteImmissioneDecimali As Integer = -1

    ''' <summary>
    ''' Rende il frontColor rosso nel testo negatvo
    ''' </summary>
    ''' <remarks></remarks>
    Private _NegRosso As Boolean = True

    ''' <summary>
    ''' Consente il segno negativo
    ''' </summary>
    ''' <remarks></remarks>
    Private _ConsentiSegno As Boolean = False

    ''' <summary>
    ''' Evidenzia il campo all'uscita se contiene un valore
    ''' </summary>
    ''' <remarks></remarks>
    Private _convalidaTestoEditato As Boolean = False

    ''' <summary>
    ''' Allinea a Destra se il contnuto della immissione è maggiore della WIdth
    ''' </summary>
    ''' <remarks></remarks>
    Private _allineaTestoEditatoaDX As Boolean = False


    ''' <summary>
    ''' New(ByVal Container As System.ComponentModel.IContainer)
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)

        MyClass.New()

    End Sub

    ''' <summary>
    ''' Costruttore
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call

    End Sub


#Region "impostazione evento KeyPress per gestione consentiTutti"

    ''' <summary>
    ''' Durante l'evento KeyPress utilizza il codice per filtrare 
    ''' Il carattere immesso da tastiera.
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' </remarks>
    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Select Case _carConsentiti
            Case "D"
                Me.consentiSoloNumeriDecimali(e)
            Case "I"
                Me.consentiSoloNumeriInteri(e)
            Case "L"
                Me.consentiSoloLettere(e)
            Case Else
                Me.consentiTutti(e)
        End Select
        MyBase.OnKeyPress(e)

    End Sub

#End Region

#Region "impostazione evento Leave per gestione messaggio controllo campo"

    ''' <summary>
    ''' In caso di uscita dal campo viene reimpostato 0 se manca il contenuto nei campi tipo dati Interi oppure Double
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnLeave(ByVal e As System.EventArgs)

        If _carConsentiti = "I" _
        Or _carConsentiti = "D" Then
            If Me.Text.Length = 0 _
            Or Me.Text.EndsWith("-") Then
                Me.Text = "0"
            End If
            If Me.Text.EndsWith(",") Then
                Me.Text = Me.Text & "0"
            End If
        End If

        ' The "0" set above never triggers the highlight. Only non-empty text other than "0" turns
        ' the field green-yellow, and only when BELNEZA_ConvalidaTestoEditato is on.
        If Not Me.Text.Length = 0 And Me._convalidaTestoEditato = True And Not Me.Text = "0" Then
            Me.BackColor = System.Drawing.Color.GreenYellow
            If Me._allineaTestoEditatoaDX = True Then
                Me.TextAlign = HorizontalAlignment.Right
            End If
        End If

        MyBase.OnLeave(e)

    End Sub

#End Region

#Region "impostazione evento Keyup per gestione messaggio controllo campo"

    ''' <summary>
    ''' Se il campo è vuoto reimposta il colore Bianco
    ''' Per non dare suggerimento
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnKeyUp(ByVal e As System.Windows.Forms.KeyEventArgs)

        ' Removes the green-yellow highlight once the field is emptied. The alignment is reset
        ' only in OnGotFocus.
        If Me.Text.Length = 0 And Me._convalidaTestoEditato = True Then Me.BackColor = System.Drawing.Color.White

        MyBase.OnKeyUp(e)

    End Sub

#End Region

#Region "impostazione evento TextChanged per gestione Segno Negativo"

    ''' <summary>
    ''' Formatta il cambamento della stringa digitata
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnTextChanged(ByVal e As System.EventArgs)

        ' While BELNEZA_RossoSeNegativo is True, which is the default, every text change forces
        ' ForeColor to red or black and overrides any colour set elsewhere. When it is False, the
        ' last colour stays.
        If _NegRosso Then
            If Me.Text.StartsWith("-") Then
                Me.ForeColor = Color.Red
            Else
                Me.ForeColor = Color.Black
            End If
        End If

        MyBase.OnTextChanged(e)

    End Sub

#End Region

#Region "Overrides Ingresso nel campo"

    ''' <summary>
    ''' Allinea a sinistra il campo vuoto all'ingresso.
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)

        ' Only an empty field goes back to left alignment. A field that still holds text keeps its
        ' right alignment.
        If Me._allineaTestoEditatoaDX = True And Me.Text.Length = 0 Then Me.TextAlign = HorizontalAlignment.Left

        MyBase.OnGotFocus(e)

    End Sub

#End Region

#Region "consentiTutti"

    ''' <summary>
    ''' Questo evento blocca l'immissione di un carattere sul KeyPress 
    ''' solo in base alla proprietà impostata "carattere consentito" ed " limite immissione caratteri"
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub consentiTutti(ByVal e As KeyPressEventArgs)

        Try

            ' From here on, KeyAscii = 0 marks the key as refused.
            Dim KeyAscii As Int16 = CShort(System.Math.Min(AscW(e.KeyChar), CInt(Int16.MaxValue)))

            ' A limit of -1 means no limit. With a selection the limit is not checked, because the
            ' typed key replaces the selected text.
            If Not _limiteImmissioneCaratteri = -1 And Me.SelectionLength = 0 Then
                controlloNumeroCaratteriTotali(KeyAscii)
            End If

            ' Blocca input
            If KeyAscii = 0 Then
                Beep()
                e.KeyChar = ChrW(0)
            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

#End Region

#Region "consentiSoloNumeriDecimali"

    ''' <summary>
    ''' Questo evento blocca l'immissione di un carattere sul KeyPress 
    ''' solo in base alla proprietà impostata "segno negativo" , "limite immissione caratteri"
    ''' ed "zero iniziale"  
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub consentiSoloNumeriDecimali(ByVal e As KeyPressEventArgs)

        Try

            Dim KeyAscii As Int16 = Asc(e.KeyChar)

            ' Below code 48 only Backspace (8), Ctrl+X (24), ".", "," and "-" pass. Above 57
            ' everything is refused, so only digits and those keys remain.
            If KeyAscii < 48 And KeyAscii <> 24 And KeyAscii <> 8 And e.KeyChar <> "." And e.KeyChar <> "," And e.KeyChar <> "-" Then
                ' Blocca le chiavi speciali e tutti i tasti escluso BackSpace
                KeyAscii = 0
            ElseIf KeyAscii > 57 Then
                ' Blocca  tutte le lettere
                KeyAscii = 0
            End If

            ' Input valido
            If e.KeyChar = "." Then
                ' "." is turned into ",", so the comma is the only decimal separator that ever
                ' gets typed, whatever the culture.
                KeyAscii = 44
            End If

            ' Legge non può iniziare con
            If KeyAscii = 44 And Me.SelectionStart = 0 Then
                KeyAscii = 0
            End If

            ' Legge non può avere due comma
            If KeyAscii = 44 And Me.Text.IndexOf(",") > 0 Then
                KeyAscii = 0
            End If

            ' Input valido
            If KeyAscii = 45 And Me.BELNEZA_Segno = False Then
                ' A minus sign is accepted only when BELNEZA_Segno is True and the caret is at
                ' position 0.
                KeyAscii = 0
            End If

            ' non può esserci nella prima posizione
            If Not Me.SelectionStart = 0 And KeyAscii = 45 Then
                KeyAscii = 0
            End If

            ' Legge non può avere due negativi
            If KeyAscii = 45 And Me.Text.IndexOf("-") >= Me.SelectionLength Then
                KeyAscii = 0
            End If

            'Se il proprietario setta su False Non consentito lo Zero iniziliae
            If Me.SelectionStart = 0 And KeyAscii = 48 And _ConsentiZeroFirstchar = False Then
                KeyAscii = 0
            End If

            ' Il carattere zero non può essere consentito come prima posizione
            If Me.SelectionStart = 1 And KeyAscii = 48 And Me.Text.IndexOf("0") = 0 Then
                ' When the text starts with "0" and the caret is right after it, a second zero is
                ' refused. "0" cannot become "00", but "05" can still be typed.
                KeyAscii = 0
            End If

            ' The total length check runs before the decimal check. Both are skipped while text is
            ' selected.
            If Not _limiteImmissioneCaratteri = -1 And Me.SelectionLength = 0 Then
                controlloNumeroCaratteriTotali(KeyAscii)
            End If

            If Not _limiteImmissioneDecimali = -1 And Me.SelectionLength = 0 Then
                controlloCifreDecimali(KeyAscii)
            End If

            ' Blocca input
            If KeyAscii = 0 Then
                Beep()
            End If

            ' A refused key leaves this method as Chr(0).
            e.KeyChar = Chr(KeyAscii)

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

#End Region

#Region "consentiSoloNumeriInteri"

    ''' <summary>
    ''' Questo evento blocca l'immissione di una cifra intera sul KeyPress 
    ''' solo in base alla proprietà impostata "segno negativo" , "limite immissione caratteri"
    ''' ed "zero iniziale"  
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub consentiSoloNumeriInteri(ByVal e As KeyPressEventArgs)

        Try

            Dim KeyAscii As Int16 = Asc(e.KeyChar)

            ' This is the decimal filter without "." and ",", so only digits, Backspace, Ctrl+X
            ' and "-" pass.
            If KeyAscii < 48 And KeyAscii <> 24 And KeyAscii <> 8 And e.KeyChar <> "-" Then
                ' Blocca le chiavi speciali e tutti i tasti escluso BackSpace
                KeyAscii = 0
            ElseIf KeyAscii > 57 Then
                '' Blocca  tutte le lettere
                KeyAscii = 0
            End If

            ' Input valido
            If KeyAscii = 45 And Me.BELNEZA_Segno = False Then
                KeyAscii = 0
            End If

            ' non può esserci nella prima posizione
            If Not Me.SelectionStart = 0 And KeyAscii = 45 Then
                KeyAscii = 0
            End If

            ' Legge non può avere due negativi
            If KeyAscii = 45 And Me.Text.IndexOf("-") >= Me.SelectionLength Then
                KeyAscii = 0
            End If

            If Me.SelectionStart = 0 And KeyAscii = 48 And _ConsentiZeroFirstchar = False Then
                KeyAscii = 0
            End If

            ' Il carattere zero non può essere consentito come prima posizione
            If Me.SelectionStart = 1 And KeyAscii = 48 And Me.Text.IndexOf("0") = 0 Then
                KeyAscii = 0
            End If

            If Not _limiteImmissioneCaratteri = -1 And Me.SelectionLength = 0 Then
                controlloNumeroCaratteriTotali(KeyAscii)
            End If

            ' Blocca input se non rientra nel intervallo 0-9  
            If KeyAscii = 0 Then
                Beep()
            End If

            e.KeyChar = Chr(KeyAscii)

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

#End Region

#Region "consentiSoloLettere"

    ''' <summary>
    ''' Questo evento conrolla l'imput di solo caratteri per il lettore extra tastiera
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub consentiSoloLettere(ByVal e As KeyPressEventArgs)

        Try

            Dim KeyAscii As Int16 = Asc(e.KeyChar)

            ' Only ASCII letters A-Z (65-90) and a-z (97-122) pass, plus Backspace and Ctrl+X.
            ' Digits, spaces, punctuation and accented letters are refused.
            If KeyAscii < 65 And KeyAscii <> 24 And KeyAscii <> 8 Then
                '// Blocca le chiavi speciali e tutti i tasti escluso BackSpace
                KeyAscii = 0
            ElseIf KeyAscii > 90 And KeyAscii < 97 Then
                '// Blocca tutto il resto
                KeyAscii = 0
            ElseIf KeyAscii > 122 Then
                KeyAscii = 0
            End If

            If Not _limiteImmissioneCaratteri = -1 And Me.SelectionLength = 0 Then
                controlloNumeroCaratteriTotali(KeyAscii)
            End If

            ' Blocca input se non è una lettera
            If KeyAscii = 0 Then
                Beep()
            End If

            e.KeyChar = Chr(KeyAscii)

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

#End Region

#Region "controlloNumeroCaratteri"

    ''' <summary>
    ''' Tale metodo blocca l'immissione di caratteri al momento della pressione di un tasto Ascii
    ''' in conrispondenza verrà letto il limite numerico impostato nella proprietà 'Immissione Caratteri' 
    ''' impostata dal programmatore.
    ''' </summary>
    ''' <param name="KeyAscii"></param>
    ''' <remarks>Il metodo è passato per reference</remarks>
    Private Function controlloNumeroCaratteriTotali(ByRef KeyAscii As Int16) As Int16

        Try
            With Me
                ' This counts the whole text, not the caret position. With a limit of 5 and
                ' "12345" in the box, any sixth key is refused except Backspace (8) and Ctrl+X
                ' (24). A limit of 0 lets only those two through. The result reaches callers
                ' through the ByRef argument.
                If .Text.Length + 1 > _limiteImmissioneCaratteri Then
                    If Not KeyAscii = 24 And Not KeyAscii = 8 Then
                        KeyAscii = 0
                    End If
                End If
            End With
        Catch ex As Exception
            Throw ex
        End Try

        Return KeyAscii

    End Function

#End Region

#Region "controlloCifreDecimali"

    ''' <summary>
    ''' Tale metodo blocca l'immissione di caratteri al momento della pressione di un tasto Ascii
    ''' in conrispondenza verrà letto il limite numerico impostato nella proprietà 'Immissione Posizioni Decimali' 
    ''' impostata dal programmatore.
    ''' </summary>
    ''' <param name="KeyAscii"></param>
    ''' <remarks>Il metodo è passato per reference</remarks>
    Private Function controlloCifreDecimali(ByRef KeyAscii As Int16) As Int16

        Try
            With Me
                If .Text.IndexOf(",") > 0 Then
                    If .SelectionStart > .Text.IndexOf(",") Then
                        ' The substring starts at the comma, so the comma itself is counted. With
                        ' a limit of 2, "12,3" gives ",3" (length 2, not over the limit), so a
                        ' second decimal is allowed. "12,34" gives ",34" (length 3), so further
                        ' decimals are refused. Digits before the comma are not limited here.
                        If .Text.Substring(.Text.LastIndexOf(","), .TextLength - .Text.LastIndexOf(",")).Length > _limiteImmissioneDecimali Then
                            If Not KeyAscii = 24 And Not KeyAscii = 8 Then
                                KeyAscii = 0
                            End If
                        End If
                    End If
                ElseIf KeyAscii = 44 AndAlso .Text.Substring(.SelectionStart, .TextLength - .SelectionStart).Length > _limiteImmissioneDecimali Then
                    ' When there is no comma yet, typing one is refused if more characters than
                    ' the limit follow the caret. With a limit of 2 and "12345", a comma at
                    ' position 2 would leave 3 decimals and is refused, while at position 3 it
                    ' gives "123,45".
                    KeyAscii = 0
                End If
            End With
        Catch ex As Exception
            Throw ex
        End Try

        Return KeyAscii

    End Function

#End Region

#Region "Proprietà"

    ''' <summary>
    ''' Proprietà Gestione del 'numero massimo di Cifre digitabili'
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Description("Numero Max cifre Digitabili")> _
    Public Property BELNEZA_limiteImmissioneCaratteriTotali() As Integer

        Get
            Return Me._limiteImmissioneCaratteri
        End Get
        Set(ByVal value As Integer)
            ' -1 turns the limit off. Any other value, 0 included, is enforced.
            Me._limiteImmissioneCaratteri = value
        End Set

    End Property

    ''' <summary>
    ''' Proprietà Gestione del numero di Cifre decimali digitabili
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Description("Numero Max cifre Decimali digitabili")> _
    Public Property BELNEZA_limiteImmissionePosizioniDecimali() As Integer

        Get
            Return Me._limiteImmissioneDecimali
        End Get
        Set(ByVal value As Integer)
            Me._limiteImmissioneDecimali = value
        End Set

    End Property

    ''' <summary>
    ''' Proprietà Gestione dell'ammissibilità dello zero nella prima posizione.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Description("Consenti Zero iniziale")> _
    Public Property BELNEZA_consentiZeroIniziale() As Boolean

        Get
            Return Me._ConsentiZeroFirstchar
        End Get
        Set(ByVal value As Boolean)
            Me._ConsentiZeroFirstchar = value
        End Set

    End Property


    ''' <summary>
    ''' Proprietà Gestione dei Caratteri consentiti in input.
    ''' T Tutti
    ''' D Solo numeri decimali consnetiti
    ''' I Solo Numeri intieri consentiti
    ''' L Solo Lettere Consentite
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("Tipo caratteri Consentiti: T-Tutti D-Decimali I-Interi L-Lettere")> _
    Public Property BELNEZA_caratteriConsentiti() As Char

        Get
            Return Char.ToUpper(Me._carConsentiti)
        End Get
        Set(ByVal value As Char)
            ' The value is stored upper-case, so lower-case letters select the same mode.
            Me._carConsentiti = Char.ToUpper(value)
        End Set

    End Property


    ''' <summary>
    ''' Segno negativo Consentito.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("Consenti segno negativo")> _
    Public Property BELNEZA_Segno() As Boolean

        Get
            Return Me._ConsentiSegno
        End Get

        Set(ByVal value As Boolean)
            Me._ConsentiSegno = value
        End Set

    End Property

    ''' <summary>
    ''' Colora in rosso se il numero include il segno negativo '-'
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("Valori negativi in rosso")> _
    Public Property BELNEZA_RossoSeNegativo() As Boolean

        Get
            Return Me._NegRosso
        End Get

        Set(ByVal value As Boolean)
            Me._NegRosso = value
        End Set

    End Property

    ''' <summary>
    ''' All'uscita evidenzia il campo se contiene un valore
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("Convalida editazione ")> _
    Public Property BELNEZA_ConvalidaTestoEditato() As Boolean

        Get
            Return Me._convalidaTestoEditato
        End Get

        Set(ByVal value As Boolean)
            Me._convalidaTestoEditato = value
        End Set

    End Property


    ''' <summary>
    ''' Allinea a destra il contenuto editato se maggiore della larghezza 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("Allinea a Destra all'uscita ")> _
    Public Property BELNEZA_AllineaTestoEditatoaDX() As Boolean

        Get
            Return Me._allineaTestoEditatoaDX
        End Get

        Set(ByVal value As Boolean)
            Me._allineaTestoEditatoaDX = value
        End Set

    End Property

#End Region


End Class
