''' <summary>
''' Numeric keypad embedded in a screen. Its keys type into the TextBox given as Valore: digits and
''' one decimal comma are added at the end, C empties it, the arrow removes the last character.
''' OK raises tastoOkPressed; VisualizzaPulsanteConferma False hides it where the screen has its
''' own confirmation.
''' </summary>
Public Class V005_CTRL_Keypad

#Region " Dichiarazioni "
    Private _valore As TextBox = Nothing
    Private _btnOK As Button = Nothing
    ''' <summary>Text, column, row, columns spanned and rows spanned of each key (grid 4 x 4).</summary>
    Private Shared ReadOnly _tasti(,) As Object = {
        {"7", 0, 0, 1, 1}, {"8", 1, 0, 1, 1}, {"9", 2, 0, 1, 1}, {"C", 3, 0, 1, 1},
        {"4", 0, 1, 1, 1}, {"5", 1, 1, 1, 1}, {"6", 2, 1, 1, 1}, {"<", 3, 1, 1, 1},
        {"1", 0, 2, 1, 1}, {"2", 1, 2, 1, 1}, {"3", 2, 2, 1, 1}, {"OK", 3, 2, 1, 2},
        {"0", 0, 3, 2, 1}, {",", 2, 3, 1, 1}}
#End Region

    Public Event tastoOkPressed()

#Region " Proprieta' "
    Public Property Valore() As TextBox
        Get
            Return _valore
        End Get
        Set(ByVal value As TextBox)
            _valore = value
        End Set
    End Property

    Public Property VisualizzaPulsanteConferma() As Boolean
        Get
            Return _btnOK.Visible
        End Get
        Set(ByVal value As Boolean)
            _btnOK.Visible = value
        End Set
    End Property
#End Region

    Public Sub New()
        InitializeComponent()
        For i As Integer = 0 To _tasti.GetUpperBound(0)
            Dim tasto As New Button
            tasto.Text = CStr(_tasti(i, 0))
            tasto.Name = "_btn" & i
            tasto.FlatStyle = FlatStyle.Flat
            tasto.BackColor = Color.WhiteSmoke
            tasto.ForeColor = Color.Black
            tasto.Font = New Font("Arial", 14, FontStyle.Bold)
            tasto.TabStop = False
            AddHandler tasto.Click, AddressOf Tasto_Click
            Me.Controls.Add(tasto)
            If tasto.Text = "OK" Then _btnOK = tasto
        Next
        DisponiTasti()
    End Sub

    Private Sub DisponiTasti()
        Dim w As Integer = Me.ClientSize.Width \ 4
        Dim h As Integer = Me.ClientSize.Height \ 4
        For i As Integer = 0 To _tasti.GetUpperBound(0)
            Me.Controls(i).SetBounds(CInt(_tasti(i, 1)) * w + 1, CInt(_tasti(i, 2)) * h + 1, CInt(_tasti(i, 3)) * w - 2, CInt(_tasti(i, 4)) * h - 2)
        Next
    End Sub

    ' On each layout, not only on Resize: the keys follow the keypad also after RidimensionamentoForm has set their own bounds.
    Private Sub Me_Layout(ByVal sender As Object, ByVal e As LayoutEventArgs) Handles Me.Layout
        If Me.Controls.Count > _tasti.GetUpperBound(0) Then DisponiTasti()
    End Sub

    ''' <summary>
    ''' The key's effect on the text: a digit is appended, the comma only once (after a 0 when the
    ''' text is empty), C clears and the arrow drops the last character.
    ''' </summary>
    Public Shared Function ApplicaTasto(ByVal testo As String, ByVal tasto As String) As String
        If IsNothing(testo) Then testo = ""
        Select Case tasto
            Case "C"
                Return ""
            Case "<"
                If testo.Length > 0 Then Return testo.Substring(0, testo.Length - 1)
                Return testo
            Case ","
                If testo.Contains(",") Then Return testo
                If testo = "" Then Return "0,"
                Return testo & ","
            Case Else
                Return testo & tasto
        End Select
    End Function

    Private Sub Tasto_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim tasto As String = CType(sender, Button).Text
            If tasto = "OK" Then
                RaiseEvent tastoOkPressed()
            ElseIf Not IsNothing(_valore) Then
                _valore.Text = ApplicaTasto(_valore.Text, tasto)
                _valore.SelectionStart = _valore.Text.Length
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

End Class
