Imports System.Drawing.Drawing2D
Imports System.Data.SqlClient
Imports System.ComponentModel
Partial Public Class B068_DispositivoVNEAutomaticCash
    Inherits System.Windows.Forms.Form

    ''' <summary> offset per posizionamento della form dovuto alla toolstrip in caso MDI </summary>
    Private _offsetMDIX As Decimal = 0
    ''' <summary> offset per posizionamento della form dovuto alla toolstrip in caso MDI </summary>
    Private _offsetMDIY As Decimal = 0
    ''' <summary> modalita </summary>
    Private _modalita As Integer = 0
    ''' <summary> valori di _modalita: 0 transazione aperta dallo scontrino, 1 gestione dal menu </summary>
    Private Enum ModalitaLavoro As Integer
        daScontrino = 0
        daGestione = 1
    End Enum
    ''' <summary>
    ''' Identifica l'operazione in cui ci si trova attualmente.
    ''' </summary>
    Private _operazioneInCorso As Integer = 0
    ''' <summary> importo pagamento o erogazione </summary>
    Private _importoPagamentoErogazione As Integer = 0
    ''' <summary> codice operatore seriale </summary>
    Private _codiceOperatoreINTERO As String = ""
    ''' <summary> codice pagamento in corso </summary>
    Private _codicePagamentoInCorso As String = ""
    ''' <summary> codice erogazione in corso </summary>
    Private _codiceErogazioneInCorso As String = ""


    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal modalita As Integer, ByVal importoPagamentoErogazione As Integer)
        Try
            InitializeComponent()
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' ---------------------
            ' CALCOLO DIMENSIONI ed inizializzazioni
            ' ---------------------
            ' dimensinamento e posizionamento finestra
            Dim W As Integer = 903
            Dim H As Integer = 758
            ' "/" yields a Double that is rounded to Integer with ties to even: (1024 - 903) / 2 =
            ' 60.5 becomes 60, and (768 - 758) / 2 = 5.
            Dim posX As Integer = (1024 - W) / 2
            Dim posY As Integer = (768 - H) / 2
            With Me
                .Width = W
                .Height = H
                .Font = New Font(.Font.FontFamily, System.Convert.ToSingle(8.25D), .Font.Style) ' font base con cui vengono dimensionati i controlli
                ' Inside the MDI container the form sits at the top left, and the offsets stay in
                ' effect for rescaling. Stand-alone, it is centred on a 1024x768 area.
                If Not IsNothing(_contenitoreMDI) Then
                    .Location = New Point(0, 0)
                Else
                    .Location = New Point(posX, posY)
                End If
                ' -------------------------
                ' finestra MDI contenitore
                ' -------------------------
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' se la form e' aperta in modo stand-alone, per coerenza pongo i due offset = 0, cosi' da attenersi alle dimensioni del "vecchio" form
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With
            ' classe per il ridimensionamento dei controlli del form
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY, Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX, Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, Libreria_Impostazioni._VG_SCALING_offsetFonts, Libreria_Impostazioni._VG_SCALING_antisbordo, W, H)

            ' -------------------------------------------------------------
            ' Carica immagini e testi
            ' -------------------------------------------------------------
            CaricaImmagini()
            CaricaTesti()

            ' ---------------------
            ' CONFIGURAZIONE OPERATIVA
            ' ---------------------
            If _VG_errMode = 144 Then
            End If

            ' --------------------------
            ' Configurazione operatva
            ' --------------------------
            With Me
                ' Only slots 3 to 5 depend on the note count. For example, with a NoteNumber of 4,
                ' slots 3 and 4 are shown and slot 5 is hidden.
                ._pcbBanconota_3.Visible = _VG_VNEAutomaticCash_NoteNumber > 2
                ._lblBanconota_3QTA.Visible = _VG_VNEAutomaticCash_NoteNumber > 2
                ._lblBanconota_3Level.Visible = _VG_VNEAutomaticCash_NoteNumber > 2
                ._pcbBanconota_4.Visible = _VG_VNEAutomaticCash_NoteNumber > 3
                ._lblBanconota_4QTA.Visible = _VG_VNEAutomaticCash_NoteNumber > 3
                ._lblBanconota_4Level.Visible = _VG_VNEAutomaticCash_NoteNumber > 3
                ._pcbBanconota_5.Visible = _VG_VNEAutomaticCash_NoteNumber > 4
                ._lblBanconota_5QTA.Visible = _VG_VNEAutomaticCash_NoteNumber > 4
                ._lblBanconota_5Level.Visible = _VG_VNEAutomaticCash_NoteNumber > 4
            End With

            ' in ogni caso popolo i controlli comuni
            _modalita = modalita
            ' These values are stored only after layout, and before INIZIALIZZA, which runs last.
            _importoPagamentoErogazione = importoPagamentoErogazione
            Me.Refresh()

            ' inizializzazioni
            INIZIALIZZA()

        Catch ex As Exception
            ' Constructor errors are shown to the user, but the form is still created, possibly
            ' only half initialised.
            MSG.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary> funzione che carica immagini </summary>
    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            MSG.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary> funzione che carica testi </summary>
    Private Sub CaricaTesti()
        Try
            With Me
            End With
        Catch ex As Exception
            MSG.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary> button PER CHIUDERE LA FORM PER SCOPI INFORMATIVI </summary>
    Private Sub _btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Close raises Me_Closing, which can cancel it while a payment or dispensing is
            ' pending or the logout fails.
            Me.Close()
        Catch ex As Exception
            MSG.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary> evento attivato alla perdita dello stato Activated mediante chiamata al metodo Me.Activate()  </summary>
    Private Sub Me_Deactivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Try
        Catch ex As Exception
            MSG.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary> evento attivato alla chiusura della form: annulla il pagamento in attesa oppure esegue il logout </summary>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        Dim resultStatusCode As System.Net.HttpStatusCode
        Try
            Dim CMD As String
            Dim RES As String
            Dim serializer As System.Web.Script.Serialization.JavaScriptSerializer = Nothing
            Dim jsonRES As Object
            Dim jsonLOGOUT As Object

            RES = ""
            If _codicePagamentoInCorso.Trim <> "" Then
                ' ---------------------------------------
                ' ANNULLO COMUNQUE IL PAGAMENTO IN ATTESA
                ' ---------------------------------------
                CMD = "{""tipo"":3,""id"":" & _codicePagamentoInCorso.Trim & ",""tipo_annullamento"":2}"
                RES = ""

                EseguiCMD(CMD, resultStatusCode, RES, False)

                ' Any HTTP status other than OK keeps the form open so the payment is not left
                ' pending on the device.
                If resultStatusCode <> Net.HttpStatusCode.OK Then
                    MSG.Info("Annullamento VNEAutomatiCash non riuscito.")
                    e.Cancel = True
                    Exit Sub
                End If

                serializer = New System.Web.Script.Serialization.JavaScriptSerializer()

                jsonRES = serializer.Deserialize(Of Object)(RES)
                If Not IsNothing(jsonRES) Then
                    ' For a JSON object the serializer returns a dictionary, so a reply without
                    ' "req_status" throws; the catch only reports it and leaves e.Cancel unset, so
                    ' the form then closes.
                    If jsonRES("req_status") <> 1 Then
                        MSG.Info("Annullamento VNEAutomatiCash non riuscito.")
                        e.Cancel = True
                        Exit Sub
                    End If
                Else
                    MSG.Info("Annullamento VNEAutomatiCash non riuscito.")
                    e.Cancel = True
                    Exit Sub
                End If

                ' Even after a successful cancel the close is still refused, so logout below is
                ' only reached on a close with no pending payment or dispensing code.
                e.Cancel = True
                Exit Sub
            ElseIf _codiceErogazioneInCorso.Trim <> "" Then
                ' A pending dispensing blocks closing outright, and no command is sent to the
                ' device.
                e.Cancel = True
                Exit Sub
            End If

            ' Logout is only sent when no payment or dispensing is pending.
            CMD = "{""tipo"":41}"

            RES = ""

            EseguiCMD(CMD, resultStatusCode, RES, False)

            If resultStatusCode <> Net.HttpStatusCode.OK Then
                MSG.Info("LogOut VNEAutomatiCash non riuscito.")
                e.Cancel = True
                Exit Sub
            End If

            serializer = New System.Web.Script.Serialization.JavaScriptSerializer()

            jsonLOGOUT = serializer.Deserialize(Of Object)(RES)
            If Not IsNothing(jsonLOGOUT) Then
                ' As with the cancel reply, a missing "req_status" throws and the form closes
                ' without a completed logout.
                If jsonLOGOUT("req_status") <> 1 Then
                    MSG.Info("LogOut VNEAutomatiCash non riuscito.")
                    e.Cancel = True
                    Exit Sub
                End If
            Else
                MSG.Info("LogOut VNEAutomatiCash non riuscito.")
                e.Cancel = True
                Exit Sub
            End If

        Catch ex As Exception
            MSG.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary> evento attivato a form chiusa: libera le risorse </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' libero memoria dalla classe per il rescaling
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' A failed GC cleanup is turned into an exception just so it is reported through the
            ' usual error path.
            If Not F_Application.Clean_GC Then Throw New Exception("Error on cleaning GC.")

        Catch ex As Exception
            MSG.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary> funzione che richiama l'inizializzazione del VNEAutomaticCash </summary>
    Public Shared Function STARTUP_DEVICE() As Boolean
        Dim RESULT As Boolean = False
        Try
            Dim CMD As String = ""
            Dim RES As String = ""
            CMD = "{""tipo"":20}"

            Dim arrayResult() As Byte
            Dim json As Object
            ' This starts as a non-OK value, so RESULT stays False unless the post reports OK.
            Dim resultStatusCode As Net.HttpStatusCode = Net.HttpStatusCode.ExpectationFailed
            arrayResult = HttpPostResponse(_VG_VNEAutomaticCash_URL, CMD, resultStatusCode)

            If Not arrayResult Is Nothing Then
                RES = System.Text.Encoding.UTF8.GetString(arrayResult)
            Else
                ' With no body, "NULL" is fed to the parser. Whether that parses to Nothing or
                ' throws, the function returns False.
                RES = "NULL"
            End If

            Dim serializer As New System.Web.Script.Serialization.JavaScriptSerializer()

            json = serializer.Deserialize(Of Object)(RES)
            ' True needs both a body that parses to something and HTTP 200. The reply's content is
            ' never inspected.
            If Not IsNothing(json) Then
                If resultStatusCode = Net.HttpStatusCode.OK Then
                    RESULT = True
                    Exit Try
                End If
            End If
        Catch ex As Exception
            ' Here the error is only traced, not shown, and the caller just gets False.
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            RESULT = False
        End Try

        Return RESULT
    End Function

End Class
