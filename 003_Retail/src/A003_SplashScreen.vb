''' <summary>
''' Splash shown at start by mainModule.visualizzaSplashForm: owner, edition and the active modules
''' (one per line, as mainModule lists them), with a warning when the assistance services have
''' expired. It closes by itself after three seconds, or at a click.
''' </summary>
Public Class A003_SplashScreen

#Region "DICHIARAZIONI"
    Private Const NOMEFORM As String = "A003_SplashScreen"
    Private _moduliAttivi() As String = New String() {}
#End Region

#Region "INIT"
    Public Sub New(ByVal proprietario As String, ByVal versione As String, ByVal moduliAttivi As String, ByVal serviziScaduti As Boolean)
        Try
            InitializeComponent()

            ' The list ends with a line break after each module, so empty lines are dropped.
            _moduliAttivi = If(moduliAttivi, "").Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)

            _lblProprietario.Text = proprietario
            _lblVersione.Text = IIf(versione = "", "", "Versione " & versione)
            _lblModuli.Text = IIf(_moduliAttivi.Length = 0, "Nessun modulo attivo", String.Join(vbCrLf, _moduliAttivi))
            _lblServiziScaduti.Visible = serviziScaduti

            _timerChiusura.Enabled = True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region "EVENTI"
    Private Sub Chiudi(ByVal sender As Object, ByVal e As EventArgs) Handles _timerChiusura.Tick, MyBase.Click, _lblModuli.Click, _lblTitolo.Click
        Try
            _timerChiusura.Enabled = False
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
#End Region

End Class
