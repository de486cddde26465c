''' <summary>
''' Choice of a dynamic bill ("Tav. 1" to "Tav. 40") from the receipt's third bill button. Bill n
''' is the receipt's bill n + 2 (1 and 2 are the fixed ones). A click loads it (idContoCambiato)
''' and closes; "Stampa preconto" prints the bill given as idContoCorrente.
''' </summary>
Public Class B010_SelezioneConto

#Region "DICHIARAZIONI"
    Private Const NOMEFORM As String = "B010_SelezioneConto"
    ''' <summary>
    ''' Number of buttons built in the constructor; their Tag values run from 1 to 40, so the
    ''' receipt bill ids they map to run from 3 to 42 (IdContoScontrino(40) = 42).
    ''' </summary>
    Public Const NUMEROCONTI As Integer = 40
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' The two offsets are added to the title height and border width given to the rescaler, and
    ''' are forced to 0 when the form has no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    Private _idContoCorrente As Integer = 0
#End Region

    Public Event idContoCambiato(ByVal idContoAttivo As Integer)
    Public Event stampaProspetto(ByVal IDconto As Long, ByVal accrocchioPALM As String)

#Region "INIT"
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        Try
            InitializeComponent()
            ' Each button keeps its number n in Tag; Conto_Click and the idContoCorrente setter
            ' read it back with CInt, so every control placed in _panConti must carry a numeric
            ' Tag.
            For n As Integer = 1 To NUMEROCONTI
                Dim pulsante As New Button
                pulsante.Name = "_btnConto" & n
                pulsante.Text = "Tav. " & n
                pulsante.Tag = n
                pulsante.Size = New Size(100, 50)
                pulsante.BackColor = Color.WhiteSmoke
                pulsante.ForeColor = Color.Black
                AddHandler pulsante.Click, AddressOf Conto_Click
                _panConti.Controls.Add(pulsante)
            Next
            ' Goes through the property rather than the field so that, with the buttons now in the
            ' panel, they all start WhiteSmoke and _btnPreconto starts disabled.
            Me.idContoCorrente = 0
            Me._chiamante = chiamante
            Me._contenitoreMDI = contenitoreMDI
            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY
            If Not IsNothing(Me._contenitoreMDI) Then
                Me.MdiParent = Me._contenitoreMDI
            Else
                Me._offsetMDIX = 0
                Me._offsetMDIY = 0
            End If

            ' The rescaler is given the 1024x768 base plus the MDI offsets and is disposed in
            ' Me_FormClosed.
            Me._CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _
                Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + Me._offsetMDIY, Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + Me._offsetMDIX, _
                Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, Libreria_Impostazioni._VG_SCALING_offsetFonts, Libreria_Impostazioni._VG_SCALING_antisbordo, Me.Width, Me.Height)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region "PROPRIETA'"
    ''' <summary>
    ''' Number of the dynamic bill now active (the receipt's bill minus 2); 0 or less while a fixed
    ''' bill is active. Its button is shown highlighted.
    ''' </summary>
    Public Property idContoCorrente() As Integer
        Get
            Return _idContoCorrente
        End Get
        Set(ByVal value As Integer)
            _idContoCorrente = value
            For Each c As Control In _panConti.Controls
                ' Only the button whose Tag equals value turns Gold, so value 5 highlights "Tav.
                ' 5", and 0 or a negative value highlights none because tags start at 1.
                c.BackColor = IIf(CInt(c.Tag) = value, Color.Gold, Color.WhiteSmoke)
            Next
            ' The pre-bill print is enabled only while a dynamic bill is active.
            _btnPreconto.Enabled = value > 0
        End Set
    End Property

    ''' <summary>The receipt's bill id of dynamic bill n.</summary>
    Public Shared Function IdContoScontrino(ByVal numeroConto As Integer) As Integer
        Return numeroConto + 2
    End Function
#End Region

#Region "EVENTI"
    Private Sub Conto_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' The property is set first so the highlight and the button state match the choice;
            ' the event then carries the receipt's id, so a click on Tag 3 raises
            ' idContoCambiato(5) before the form closes.
            Me.idContoCorrente = CInt(CType(sender, Control).Tag)
            RaiseEvent idContoCambiato(IdContoScontrino(_idContoCorrente))
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnPreconto_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnPreconto.Click
        Try
            ' Repeats the Enabled rule; the event's second argument is always empty from here.
            If _idContoCorrente > 0 Then RaiseEvent stampaProspetto(IdContoScontrino(_idContoCorrente), "")
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            If Not IsNothing(_CLSrescaleForm) Then _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnAnnulla_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnAnnulla.Click
        Me.Close()
    End Sub
#End Region

End Class
