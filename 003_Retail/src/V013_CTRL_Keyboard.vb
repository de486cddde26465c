''' <summary>
''' On-screen keyboard embedded in V014_CommonKeyboard: five rows of keys. A character key raises
''' KeyClick with its text (the space bar with " "); Esc, Canc, the back arrow and Invio raise
''' SpecialKeyClick with the matching SPECIAL_KEYS.
''' </summary>
Public Class V013_CTRL_Keyboard

    Public Enum SPECIAL_KEYS
        BACKSPACE
        CANC
        ESC
        ENTER
    End Enum

    Public Event KeyClick(ByVal stringa As String)
    Public Event SpecialKeyClick(ByVal tasto As SPECIAL_KEYS)

    ''' <summary>Rows of keys, separated by spaces; each row is spread over the full width.</summary>
    Private Shared ReadOnly _righe() As String = {
        "1 2 3 4 5 6 7 8 9 0 ' ?",
        "Q W E R T Y U I O P + *",
        "A S D F G H J K L @ # /",
        "Z X C V B N M , . - _ :",
        "ESC CANC SPAZIO <-- INVIO"}

    Public Sub New()
        InitializeComponent()
        Me.SuspendLayout()
        For r As Integer = 0 To _righe.Length - 1
            For Each testo As String In _righe(r).Split(" "c)
                Dim tasto As New Button
                tasto.Text = testo
                tasto.Tag = r
                tasto.FlatStyle = FlatStyle.Flat
                tasto.BackColor = Color.WhiteSmoke
                tasto.ForeColor = Color.Black
                tasto.Font = New Font("Arial", 12, FontStyle.Bold)
                tasto.TabStop = False
                AddHandler tasto.Click, AddressOf Tasto_Click
                Me.Controls.Add(tasto)
            Next
        Next
        Me.ResumeLayout(False)
        DisponiTasti()
    End Sub

    Private Sub DisponiTasti()
        Dim h As Integer = Me.ClientSize.Height \ _righe.Length
        Dim i As Integer = 0
        For r As Integer = 0 To _righe.Length - 1
            Dim numero As Integer = _righe(r).Split(" "c).Length
            Dim w As Integer = Me.ClientSize.Width \ numero
            For c As Integer = 0 To numero - 1
                Me.Controls(i).SetBounds(c * w + 1, r * h + 1, w - 2, h - 2)
                i += 1
            Next
        Next
    End Sub

    ' On each layout, not only on Resize: the keys follow the keyboard's size also after their own
    ' bounds were set from outside (the form's RidimensionamentoForm sets them after the keyboard's).
    Private Sub Me_Layout(ByVal sender As Object, ByVal e As LayoutEventArgs) Handles Me.Layout
        If Me.Controls.Count > 0 Then DisponiTasti()
    End Sub

    Private Sub Tasto_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Select Case CType(sender, Button).Text
                Case "ESC" : RaiseEvent SpecialKeyClick(SPECIAL_KEYS.ESC)
                Case "CANC" : RaiseEvent SpecialKeyClick(SPECIAL_KEYS.CANC)
                Case "<--" : RaiseEvent SpecialKeyClick(SPECIAL_KEYS.BACKSPACE)
                Case "INVIO" : RaiseEvent SpecialKeyClick(SPECIAL_KEYS.ENTER)
                Case "SPAZIO" : RaiseEvent KeyClick(" ")
                Case Else : RaiseEvent KeyClick(CType(sender, Button).Text)
            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

End Class
