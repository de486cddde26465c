''' <summary>
''' A button that keeps a count and a face value for one denomination and shows them in a small
''' label near its top-left corner, in the form count x symbol value {total}. Callers set the value,
''' symbol and count, or mark the value as settable, and then call Taglio_Click, which recomputes
''' the total and rewrites the label through formattaInfoTaglio. The remaining properties only store
''' data for callers, and the image is fetched from the stored path on every read.
''' </summary>
Public NotInheritable Class TaglioBanconota
    Inherits System.Windows.Forms.Button
    Implements System.IDisposable

    ''' <summary>
    ''' Added to the button's own Controls in the constructor, so it draws over the button face.
    ''' </summary>
    Friend WithEvents lbl As New System.Windows.Forms.Label

    Private _totale As Decimal
    Private _qta As Integer
    ''' <summary>
    ''' Written only through _segno_ and read only by the early-exit check in Taglio_Click.
    ''' </summary>
    Private _segno As Int16
    Private _simbolo As String
    Private _codice As String
    Private _nome As String
    Private _valore As Decimal
    Private _tipo As Boolean
    Private _pathImg As String
    Private _utilizzabile As Boolean
    Private _univoco As String

    Private _valoreImpostabile As Boolean


    Sub New()
        Try
            lbl.AutoSize = True
            lbl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            lbl.TextAlign = Drawing.ContentAlignment.MiddleCenter
            lbl.BackColor = System.Drawing.Color.LightGoldenrodYellow
            ' This later assignment replaces the MiddleCenter set above, so the text ends up
            ' bottom-centred.
            lbl.TextAlign = ContentAlignment.BottomCenter
            lbl.Visible = True
            lbl.Location = New Drawing.Point(1, 1)
            Me.Controls.Add(lbl)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub Taglio_Click()
        Try
            If Not _valoreImpostabile Then

                ' With a count of zero and a sign of -1 the method returns early, leaving the
                ' total and the label as they were.
                If _qta = 0 AndAlso _segno = -1 Then Exit Sub

                ' For example, a value of 5 and a count of 3 give a total of 15.
                _totale = _valore * _qta
            Else
                ' A settable value counts as one piece unless it is 0, and the total is the value
                ' itself.
                _qta = IIf(_valore = 0, 0, 1)
                _totale = _valore

            End If

            lbl.Text = formattaInfoTaglio()


        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Throw ex
        End Try
    End Sub


    Private Function formattaInfoTaglio() As String
        Dim toReturn As String = String.Empty
        Try

            ' Value and total are each formatted without decimals when whole and with two decimals
            ' otherwise. For example, count 2, symbol € and value 2.5 give 2 x € 2.50 {5}, using
            ' the decimal separator of the current culture.
            toReturn = _qta.ToString & " x " & _simbolo & " " & Format(_valore, IIf(_valore Mod 1 = 0, "0", "0.00")) & " {" & Format(_totale, IIf(_totale Mod 1 = 0, "0", "0.00")) & "}"

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Throw ex
        End Try
        Return toReturn
    End Function
    Public Property _totale_() As Decimal
        Get
            Return _totale
        End Get
        Set(ByVal value As Decimal)
            _totale = value
        End Set
    End Property

    Public Property _qta_() As Integer
        Get
            Return _qta
        End Get
        Set(ByVal value As Integer)
            _qta = value
        End Set
    End Property
    Public WriteOnly Property _segno_() As Int16
        Set(ByVal value As Int16)
            _segno = value
        End Set
    End Property
    Public Property _simbolo_() As String
        Get
            Return _simbolo
        End Get
        Set(ByVal value As String)
            ' Trims the value. Assigning Nothing throws, as it does in the other trimming setters.
            _simbolo = value.Trim
        End Set
    End Property
    Public Property _codice_() As String
        Get
            Return _codice
        End Get
        Set(ByVal value As String)
            _codice = value.Trim
        End Set
    End Property
    Public Property _nome_() As String
        Get
            Return _nome
        End Get
        Set(ByVal value As String)
            _nome = value.Trim
        End Set
    End Property
    Public Property _valore_() As Decimal
        Get
            Return _valore
        End Get
        Set(ByVal value As Decimal)
            _valore = value
        End Set
    End Property
    Public Property _tipo_() As Boolean
        Get
            Return _tipo
        End Get
        Set(ByVal value As Boolean)
            _tipo = value
        End Set
    End Property

    Public WriteOnly Property _pathImg_() As String
        Set(ByVal value As String)
            _pathImg = value.Trim
        End Set
    End Property

    Public ReadOnly Property _img_() As Drawing.Image
        Get
            ' Calls F_Media.GetImg on every read; nothing is cached here.
            Return F_Media.GetImg(Me._pathImg)
        End Get
    End Property

    Public Property _utilizzabile_() As Boolean
        Get
            Return _utilizzabile
        End Get
        Set(ByVal value As Boolean)
            _utilizzabile = value
        End Set
    End Property

    Public Property _univoco_() As String
        Get
            Return _univoco
        End Get
        Set(ByVal value As String)
            _univoco = value.Trim
        End Set
    End Property

    Public Property _valoreImpostabile_() As Boolean
        Get
            Return _valoreImpostabile
        End Get
        Set(ByVal value As Boolean)
            Me._valoreImpostabile = value
        End Set
    End Property

#Region "IDispose"
    Private disposedValue As Boolean ' Per rilevare chiamate ridondanti

    ''' <summary>
    ''' Releases the base button and the label font. The first call forces a full collection and waits for
    ''' finalizers, and later calls do nothing.
    ''' </summary>
    Protected Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            MyBase.Dispose(disposing)
            If disposing AndAlso lbl IsNot Nothing AndAlso lbl.Font IsNot Nothing Then
                lbl.Font.Dispose()
            End If
            System.GC.Collect()
            System.GC.WaitForPendingFinalizers()
        End If
        Me.disposedValue = True
    End Sub

    ' Questo codice è aggiunto da Visual Basic per implementare in modo corretto il modello Disposable.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Non modificare questo codice. Inserire il codice di pulitura in Dispose(ByVal disposing As Boolean).
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region
End Class
