' Runs end-of-shift closures for the current workstation: a fiscal closure (command 2) and a
' non-fiscal closure (command 3). Each closure prints the chosen summary, category and custom
' reports on the configured registers. Each button can first check the operator password and the
' operator cash drawer. eseguiComando then reads the register configuration and report data
' through stored procedures into the shared DataSet. It asks Plancia to check the registers,
' stores the fiscal closure row, prints and mails the reports, and sends the command to the
' registers. Report choices and operator/workstation filters live in Imp and are saved back
' whenever a checkbox changes.
Imports System.Data.SqlClient
Imports Retail.Utilities.invii
Imports Retail.Utilities.esportazioni


Public Class B014_FunzioniDispositivi


#Region "dichiarazione variabili private"
    ''' <summary>
    ''' Created in the constructor and disposed and cleared in FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    Const NOMEFORM As String = "B014_FunzioniDispositivi"
    Const MSGPREFX As String = "0903"

    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing

    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    ''' <summary>
    ''' Shared by every call of eseguiComando: each report table is looked up by name and cleared
    ''' before it is refilled, so a second closure from the same form reuses the tables of the
    ''' first.
    ''' </summary>
    Private _ds As DataSet
    Private _da As SqlDataAdapter
    Private _conn As SqlConnection

    Private Imp As _impostazioniOperatorePostazione
    Private _listOfExpCorrispettivi As List(Of RowOfExp_Corrispettivi)
    Private _listOfPostazioni As List(Of String)

    ''' <summary>
    ''' Captured once when the form is created, so every report, closure and export file name from
    ''' this form instance uses that moment, not the time of the click.
    ''' </summary>
    Private _dataAttuale As DateTime = Now


    Friend WithEvents _tastNum As V006_CommonKeypad
    ''' <summary>
    ''' Filled by the numeric keypad event handlers below; the cancel flag is set only by its
    ''' annullamento event.
    ''' </summary>
    Private _bufferTastierino As Decimal
    Private _bufferAnnulloTastierino As Boolean

    ''' <summary>
    ''' Declared WithEvents so that assigning a new keypad in VerificaPasswordOperatore wires its
    ''' confirm, change and cancel events to the handlers in this form.
    ''' </summary>
    Friend WithEvents _tastPwd As V007_CommonKeypadPWD

    Private _bufferTastierinoPwd As String
    Private _bufferAnnulloTastierinoPwd As Boolean


    ''' <summary>
    ''' One row per message to send, filled by LoadParametriMail; invioMail reads its SMTP,
    ''' MITTENTE, USR, PWD, DESTINATARIO and OGGETTO columns.
    ''' </summary>
    Private _datiMail As New DataTable("DATI_MAIL")

    ''' <summary>
    ''' Operator codes kept in step with the items of _cmb_Operatori: index 0 is an empty
    ''' placeholder in both, so a combo index can be used directly as an array index.
    ''' </summary>
    Private _listaOperatori() As String = Nothing
    ''' <summary>
    ''' Operator code sent to the custom report; Load sets it to the logged-in operator, and a combo
    ''' choice later replaces it.
    ''' </summary>
    Private _codOperatore As String = String.Empty
#End Region



#Region "creazione e distruzione della form"

    ''' <summary>
    ''' Builds the form, sizes it, attaches it to the MDI container when one is given, loads the
    ''' workstation settings and restores the checkbox states; any exception is reported through
    ''' Msg.Err and the rest of the setup is skipped.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, Optional ByVal chiusuraFiscaleRemota As Boolean = False)

        Dim wf, hf As Integer
        Dim dimensioneFont As Decimal

        Try
            ' This call is required by the Windows Form Designer.
            InitializeComponent()

            ' Add any initialization after the InitializeComponent() call.
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI

            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            wf = 577

            ' Taller when the operator drawer is enabled, leaving room for _gbCassettoOperatore,
            ' which Load makes visible under the same flag.
            hf = IIf(Not (_VG_CASSETTO_OPERATORE_Enabled), 330, 447)


            With Me
                .Width = wf
                .Height = hf

                dimensioneFont = 8.25
                .Font = New Drawing.Font(.Font.FontFamily, dimensioneFont, .Font.Style)

                .Location = New Drawing.Point(248, 202)

                ' Without an MDI container the offsets are zeroed, so the rescaling below adds
                ' nothing to the title and border sizes.
                If Not IsNothing(._contenitoreMDI) Then

                    .MdiParent = ._contenitoreMDI
                Else

                    ._offsetMDIX = 0
                    ._offsetMDIY = 0

                End If
            End With

            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, wf, hf)

            CaricaImmagini()
            CaricaTesti()

            _ds = New DataSet


            ' Imp is filled here and read by everything after it; the checkbox handlers write it
            ' back through SET_ImpostazioniPostazione.
            GET_ImpostazioniPostazione(Imp)

            ' Restoring the filter checkboxes comes before the AddHandler calls below, so setting
            ' them here does not trigger a save of the filter codes.
            AssegnaFlagTipofiltroChiusure()

            _chkCNFSemplificata.Enabled = _permessi.CHIUSURE_FLAG_TIPO_CHIUSURE
            _chkCNFOrdinaria.Enabled = _permessi.CHIUSURE_FLAG_TIPO_CHIUSURE
            _chkCFSemplificata.Enabled = _permessi.CHIUSURE_FLAG_TIPO_CHIUSURE
            _chkCFOrdinaria.Enabled = _permessi.CHIUSURE_FLAG_TIPO_CHIUSURE

            ' These four checkboxes are wired with Handles, so a value that differs from the
            ' current one fires its handler, which stores the same value in Imp and saves the
            ' settings.
            _chkCNFSemplificata.Checked = Imp.CHECK_CNF_SEMPLIFICATA
            _chkCNFOrdinaria.Checked = Imp.CHECK_CNF_ORDINARIA
            _chkCFSemplificata.Checked = Imp.CHECK_CF_SEMPLIFICATA
            _chkCFOrdinaria.Checked = Imp.CHECK_CF_ORDINARIA


            ' One handler serves all four filter checkboxes and recomputes both filter codes each
            ' time.
            AddHandler _chkCNFFiltraOp.CheckedChanged, AddressOf _chkCNFFiltraOpPos_CheckedChanged
            AddHandler _chkCNFFiltraPos.CheckedChanged, AddressOf _chkCNFFiltraOpPos_CheckedChanged

            AddHandler _chkCFFiltraPos.CheckedChanged, AddressOf _chkCNFFiltraOpPos_CheckedChanged
            AddHandler _chkCFFiltraOp.CheckedChanged, AddressOf _chkCNFFiltraOpPos_CheckedChanged


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me

            End With

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    Private Sub CaricaTesti()

        Try

            With Me

                ' Texts come from the message table by key; the two closure button texts set here
                ' are replaced in Load by fixed texts that depend on the operator drawer flag.
                .Text = "   " + _DG("09030001")


                ._bnNonFiscale.Text = _DG("09030010")
                ._bnChiusuraFiscale.Text = _DG("09030013")

                ._bnVendita.Text = _DG("09030015")


                ._chkCNFSemplificata.Text = _DG("09030016")
                ._chkCNFOrdinaria.Text = _DG("09030017")
                ._chkCFSemplificata.Text = _DG("09030018")
                ._chkCFOrdinaria.Text = _DG("09030019")

            End With

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Releases the rescaling helper and asks the application to collect memory; a False result
    ''' from Clean_GC is turned into an exception so it is reported like any other error.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        Try

            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            If Not F_Application.Clean_GC() Then Throw New Exception("Error on cleaning GC.")

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Bound to _bnVendita: returns to the sale by closing the form.
    ''' </summary>
    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnVendita.Click

        Try
            Me.Close()
        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

#End Region


#Region "gestione tastierino monetario"

    ''' <summary>
    ''' Stores the confirmed keypad amount; the percentage and single-item flags are ignored.
    ''' </summary>
    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        Try
            _bufferTastierino = valore
        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    Private Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato

        Try

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Only marks the entry as cancelled; the amount buffer keeps whatever it held.
    ''' </summary>
    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            _bufferAnnulloTastierino = True
        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

#End Region

#Region "gestione tastierino password"

    ''' <summary>
    ''' Called while the password keypad is shown modally; VerificaPasswordOperatore reads the
    ''' buffer after ShowDialog returns.
    ''' </summary>
    Public Sub RicezioneDaTastierinoPwd(ByVal password As String) Handles _tastPwd.valoreConfermato
        Try
            _bufferTastierinoPwd = password
        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    Public Sub ValoreCambiatoDaTastierinoPwd(ByVal password As String) Handles _tastPwd.valoreCambiato
        Try

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    Public Sub ImmissioneAnnullataDaTastierinoPwd() Handles _tastPwd.annullamento
        Try
            _bufferAnnulloTastierinoPwd = True
        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

#End Region

#Region "bottoni - custom"

    ''' <summary>
    ''' Non-fiscal closure: the password (if required), then the operator drawer, then command 3,
    ''' and only after that the export for command 3. The button stays disabled meanwhile so it
    ''' cannot be clicked twice, and Finally re-enables it and restores the cursor even after the
    ''' early Returns.
    ''' </summary>
    Private Sub _bnNonFiscale_Click(sender As Object, e As System.EventArgs) Handles _bnNonFiscale.Click

        Try

            Me.Cursor = Cursors.WaitCursor
            _bnNonFiscale.Enabled = False

            If _VG_SCONTRINO_RichiediPasswordPerRapporti Then
                If Not VerificaPasswordOperatore() Then
                    Return
                End If
            End If

            If Not gestioneCassettoOperatore() Then

                Return
            End If

            eseguiComando(3)

            ' The fiscal export runs inside eseguiComando only after the closure row is stored.
            ' This non-fiscal export runs here whatever the register check returned, because
            ' eseguiComando reports its own errors and returns normally.
            If _VG_EXP_CORRISPETTIVI.ToUpper = "SI" Then
                If Not Guardian._HandycapProgramma Then

                    ExportCorrispettivi(3)
                End If

            End If

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        Finally
            _bnNonFiscale.Enabled = True
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Fiscal closure: the same guards as the non-fiscal one, then the sales export, and only then
    ''' command 2, so the sales export runs even if the closure later fails the register check.
    ''' </summary>
    Private Sub _bnChiusuraFiscale_Click(sender As Object, e As System.EventArgs) Handles _bnChiusuraFiscale.Click

        Try
            Me.Cursor = Cursors.WaitCursor
            _bnChiusuraFiscale.Enabled = False

            If _VG_SCONTRINO_RichiediPasswordPerRapporti Then
                If Not VerificaPasswordOperatore() Then
                    Return
                End If
            End If

            If Not gestioneCassettoOperatore() Then

                Return
            End If

            ZalvonorExpVendite()
            eseguiComando(2)


        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        Finally
            _bnChiusuraFiscale.Enabled = True

            Me.Cursor = Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' Shows the password keypad modally and checks the entry against the logged-in operator name
    ''' through Operatore.LOGIN. Returns False on cancel, on a wrong password or on any error, and
    ''' traces the attempt when login tracing is on.
    ''' </summary>
    Private Function VerificaPasswordOperatore() As Boolean

        Dim esito As Boolean = False
        Try

            Dim passwordInserita As String = ""

            ' Buffers are reset before each prompt, so a value or cancel flag from an earlier
            ' prompt cannot carry into this one.
            _bufferTastierinoPwd = ""
            _bufferAnnulloTastierinoPwd = False

            _tastPwd = New V007_CommonKeypadPWD(Me.ParentForm, "Digitare la Password...", "", 10, True)
            _tastPwd.ShowDialog()
            _tastPwd.Dispose()
            _tastPwd = Nothing

            If Not _bufferAnnulloTastierinoPwd Then
                passwordInserita = _bufferTastierinoPwd
            Else
                ' A cancel returns before LOGIN and before tracing, so a cancelled prompt leaves
                ' no trace record.
                Return False
            End If

            If Operatore.LOGIN(_nome, passwordInserita, True) Then
                esito = True
            Else

                Msg.Info(_DG("88880508"))
            End If

            If _VG_TRACCIA_INGRESSI_OPERATORI.ToUpper = "SI" Then
                ' The operator name is logged only for failed attempts; a success passes an empty
                ' string.
                TRACE_LOGIN(_codice, Retail.AppParameters.Postazione, AppParameters.Azienda, Now, esito, False, False, IIf(esito, String.Empty, _nome.ToString), Nothing, True, "Utilizzato per Chiusura Turno")

            End If

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

            esito = False
        End Try

        Return esito
    End Function


    ''' <summary>
    ''' Performs one closure: command 2 is fiscal, command 3 non-fiscal, and command 1 only goes
    ''' through the register check and the final register command. Loads the registers and MINRULLO,
    ''' the report register set and each ticked report, checks the registers, stores the fiscal
    ''' closure row, then prints, mails and sends the command. Errors are reported and the
    ''' connection is always closed.
    ''' </summary>
    Private Sub eseguiComando(ByVal Comando As Integer)

        Dim Conn As SqlConnection = Nothing
        Dim cmd As SqlCommand = Nothing
        Dim da As SqlDataAdapter
        ' Overwritten by the @MINRULLO output of the first procedure; 80 is the threshold that
        ' chooses between the full and the _RED report procedures below.
        Dim Minrullo As Integer = 80

        Dim ParR As SqlParameter
        Dim Controllo As Integer
        Dim Errore As String
        Dim EsisteReg As Boolean

        Try

            'CREO LA CONNESSIONE
            If IsNothing(Conn) Then Conn = New SqlConnection
            'AGGANCIO LA CONNSTRING dati ditta
            Conn.ConnectionString = GestioneDB.CNS(0)
            Conn.Open()
            'CREO IL COMMAND
            cmd = Conn.CreateCommand
            cmd.CommandType = CommandType.StoredProcedure

            '------------------------
            ' Verifico Versione Rullo


            cmd.CommandText = "SP_REGISTRATORI_MISCONF_POSTAZIONE"
            cmd.CommandTimeout = 0
            ParR = Nothing
            AddParameter(cmd, "@CODPOSTAZIONE", ParameterDirection.Input, Retail.AppParameters.Postazione, SqlDbType.NChar, 10)
            ParR = AddParameter(cmd, "@MINRULLO", ParameterDirection.Output, 0, SqlDbType.Int, 0)
            ' The adapter wraps cmd itself, so each later change to cmd.CommandText and its
            ' parameters changes what da.Fill runs; this one adapter serves every table in the
            ' method.
            da = New SqlDataAdapter(cmd)

            If _ds.Tables.Contains("TabellaRegistratori") Then _ds.Tables("TabellaRegistratori").Clear()
            da.Fill(_ds, "TabellaRegistratori")

            ' A workstation with no configured register stops the closure before any report or
            ' closure row is produced.
            If _ds.Tables("TabellaRegistratori").Rows.Count = 0 Then
                Throw New Exception("Nessun Registratore Settato")
            End If
            ' Read only after Fill, because a stored procedure's output parameters are set once
            ' its results have been consumed.
            Minrullo = Integer.Parse(ParR.Value)

            'Verifico se configurata rulla o ONLINE
            cmd.CommandText = "SP_REGISTRATORI_MISCONF_POSTAZIONE_RAPPORTI"
            cmd.CommandTimeout = 0
            cmd.Parameters.Clear()
            AddParameter(cmd, "@CODPOSTAZIONE", ParameterDirection.Input, Retail.AppParameters.Postazione, SqlDbType.NChar, 10)
            ParR = AddParameter(cmd, "@MINRULLO", ParameterDirection.Output, 0, SqlDbType.Int, 0)

            If _ds.Tables.Contains("TabellaRegistratoriRapporti") Then _ds.Tables("TabellaRegistratoriRapporti").Clear()
            da.Fill(_ds, "TabellaRegistratoriRapporti") 'Cambiato da TabellaRegistratori in TabellaRegistratoriRapporti Per NON Eseguire Nastro


            ' Each report table is filled only when its checkbox is ticked: the CF checkboxes
            ' apply to command 2 and the CNF ones to command 3.
            If Comando = 2 Or Comando = 3 Then
                If (Comando = 2 And _chkCFSemplificata.Checked) Or (Comando = 3 And _chkCNFSemplificata.Checked) Then
                    ' Example: a @MINRULLO of 80 or more picks
                    ' SP_REGISTRATORI_RAPPORTO_OPERATORE_PER_DATA, while 57 picks the _RED
                    ' variant; the category report follows the same rule.
                    If Minrullo >= 80 Then
                        cmd.CommandText = "SP_REGISTRATORI_RAPPORTO_OPERATORE_PER_DATA"
                    Else
                        cmd.CommandText = "SP_REGISTRATORI_RAPPORTO_OPERATORE_PER_DATA_RED"
                    End If

                    cmd.CommandTimeout = 0
                    cmd.Parameters.Clear()

                    cmd.Parameters.Add(GetPar__IN("@CODOPERATORE", Operatore._codice, SqlDbType.NChar, 16))
                    cmd.Parameters.Add(GetPar__IN("@CODPOSTAZIONE", Retail.AppParameters.Postazione, SqlDbType.NChar, 10))
                    cmd.Parameters.Add(GetPar__IN("@DATAATTUALE", _dataAttuale, SqlDbType.DateTime))


                    ' Command 2 sends the fiscal filter code and command 3 the non-fiscal one;
                    ' both are the 0–3 codes built by tipofiltroChiusure.
                    cmd.Parameters.Add(GetPar__IN("@TIPO_FILTRO_POS_OP", IIf(Comando = 2, Imp.FILTRA_CF_POS_OP, Imp.FILTRA_CNF_POS_OP), SqlDbType.TinyInt))




                    If _ds.Tables.Contains("TabellaSemplificata") Then _ds.Tables("TabellaSemplificata").Clear()
                    da.Fill(_ds, "TabellaSemplificata")

                End If

                If (Comando = 2 And _chkCFOrdinaria.Checked) Or (Comando = 3 And _chkCNFOrdinaria.Checked) Then

                    '    Rapporto di Chiusura per Categoria e Operatore
                    If Minrullo >= 80 Then
                        cmd.CommandText = "SP_REGISTRATORI_RAPPORTO_OPERATORE_PER_CATEGORIE"
                    Else
                        cmd.CommandText = "SP_REGISTRATORI_RAPPORTO_OPERATORE_PER_CATEGORIE_RED"
                    End If
                    cmd.CommandTimeout = 0
                    cmd.Parameters.Clear()

                    AddParameter(cmd, "@CODOPERATORE", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                    AddParameter(cmd, "@CODPOSTAZIONE", ParameterDirection.Input, Retail.AppParameters.Postazione, SqlDbType.NChar, 10)

                    cmd.Parameters.Add(GetPar__IN("@DATAATTUALE", _dataAttuale, SqlDbType.DateTime))
                    cmd.Parameters.Add(GetPar__IN("@TIPO_FILTRO_POS_OP", IIf(Comando = 2, Imp.FILTRA_CF_POS_OP, Imp.FILTRA_CNF_POS_OP), SqlDbType.TinyInt))

                    If _ds.Tables.Contains("TabellaOrdinaria") Then _ds.Tables("TabellaOrdinaria").Clear()
                    da.Fill(_ds, "TabellaOrdinaria")

                End If


                ' The custom report uses the operator picked in the combo instead of the logged-in
                ' one and reads the date pickers; @USAULTIMACHIUSURAFISCALE is True when the date
                ' checkbox is unticked.
                If _VG_CHIUSURE_Custom_Enable Then
                    If ((Comando = 2 AndAlso _chkCFCustomized.Checked) OrElse (Comando = 3 AndAlso _chkCNFCustomized.Checked)) Then

                        If Minrullo >= 80 Then
                            cmd.CommandText = "SP_REGISTRATORI_RAPPORTO_OPERATORE_CUSTOM"
                        Else
                            cmd.CommandText = "SP_REGISTRATORI_RAPPORTO_OPERATORE_CUSTOM"


                        End If
                        cmd.CommandTimeout = 0
                        cmd.Parameters.Clear()

                        cmd.Parameters.Add(GetPar__IN("@CODOPERATORE", _codOperatore, SqlDbType.NChar, 16))
                        cmd.Parameters.Add(GetPar__IN("@CODPOSTAZIONE", Retail.AppParameters.Postazione, SqlDbType.NChar, 10))

                        cmd.Parameters.Add(GetPar__IN("@USAULTIMACHIUSURAFISCALE", Not _chk_UsaDate.Checked, SqlDbType.Bit))
                        cmd.Parameters.Add(GetPar__IN("@DATAINIZIO", _dtp_DataDa.Value, SqlDbType.SmallDateTime))
                        cmd.Parameters.Add(GetPar__IN("@DATAFINE", _dtp_DataA.Value, SqlDbType.SmallDateTime))
                        cmd.Parameters.Add(GetPar__IN("@DATAATTUALE", _dataAttuale, SqlDbType.SmallDateTime))


                        cmd.Parameters.Add(GetPar__IN("@COPERTO", _VG_GESTIONE_COPERTI_CodiceArticolo, SqlDbType.NChar, 16))

                        If _ds.Tables.Contains("TabellaCustom") Then _ds.Tables("TabellaCustom").Clear()
                        da.Fill(_ds, "TabellaCustom")

                    End If
                End If
            End If

            Controllo = 0

            EsisteReg = True
            If Comando = 1 Then EsisteReg = False

            ' A positive result is an error code; nothing is printed, no closure row is stored and
            ' no command is sent to the registers. Command 1 is the only one checked with
            ' EsisteReg False.
            Controllo = Plancia._Controllo(_ds.Tables("TabellaRegistratori"), EsisteReg)

            ' The closure row is written only when the register check above reports no error.
            If Comando = 2 AndAlso Controllo = 0 Then
                ' In per-workstation mode the closure row stores the operator and the workstation;
                ' in centralized mode it stores only the operator.
                If Not _VG_SCONTRINO_chiusureFiscaliCentralizzate Then
                    With cmd

                        .CommandText = "SP_INSERT_CHIUSUREFISCALI"
                        .CommandTimeout = 0
                        .Parameters.Clear()

                    End With

                    AddParameter(cmd, "@CODOPERATORE", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                    AddParameter(cmd, "@CODPOSTAZIONE", ParameterDirection.Input, Retail.AppParameters.Postazione, SqlDbType.NChar, 10)

                    cmd.ExecuteNonQuery()
                Else
                    With cmd

                        .CommandText = "SP_INSERT_CHIUSUREFISCALI_GLOBALE"
                        .CommandTimeout = 0
                        .Parameters.Clear()

                    End With

                    AddParameter(cmd, "@CODOPERATORE", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)

                    cmd.ExecuteNonQuery()
                End If

                ' For command 2 the export runs here, after the closure row is stored and before
                ' any printing or register command.
                If _VG_EXP_CORRISPETTIVI.ToUpper = "SI" Then
                    If Not Guardian._HandycapProgramma Then

                        ExportCorrispettivi(Comando)
                    End If

                End If
            End If




            If Controllo > 0 Then
                Errore = Plancia._DecodeERR(Controllo)
                Msg.Err(Errore, True)
            Else
                'EFFETTUARE TUTTE LE OPERAZIONI SUI REGISTRATORI prima insrtierle
                'in ordine: prima Rapporto Settore, poi Rapporto Operatore Chiusura
                If Comando = 2 Or Comando = 3 Then


                    ' Each ticked report is printed on the register set in
                    ' TabellaRegistratoriRapporti and, when mail is on, sent by invioMail; the
                    ' custom report is printed but never mailed.
                    If (Comando = 2 And _chkCFSemplificata.Checked) Or (Comando = 3 And _chkCNFSemplificata.Checked) Then
                        Plancia._StampaLibera(_ds.Tables("TabellaRegistratoriRapporti"), _ds.Tables("TabellaSemplificata"))

                        If _VG_CHIUSURE_FISCALI_SEND_MAIL Then invioMail(_ds.Tables("TabellaSemplificata"))
                    End If

                    If (Comando = 2 And _chkCFOrdinaria.Checked) Or (Comando = 3 And _chkCNFOrdinaria.Checked) Then
                        Plancia._StampaLibera(_ds.Tables("TabellaRegistratoriRapporti"), _ds.Tables("TabellaOrdinaria"))

                        If _VG_CHIUSURE_FISCALI_SEND_MAIL Then invioMail(_ds.Tables("TabellaOrdinaria"))
                    End If

                    If _VG_CHIUSURE_Custom_Enable Then
                        If ((Comando = 2 AndAlso _chkCFCustomized.Checked) OrElse (Comando = 3 AndAlso _chkCNFCustomized.Checked)) Then

                            Plancia._StampaLibera(_ds.Tables("TabellaRegistratoriRapporti"), _ds.Tables("TabellaCustom"))

                        End If
                    End If

                End If
                ' For command 3 with the custom non-fiscal report ticked, no command is sent to
                ' the registers. Command 2 always sends it, and other commands send it only with
                ' the CHIUSURE_RAPPORTO_X permission.
                If Not _chkCNFCustomized.Checked OrElse Comando = 2 Then

                    If Comando = 2 Then
                        Plancia._Comando(_ds.Tables("TabellaRegistratori"), Comando, "", "")
                    Else
                        If _permessi.CHIUSURE_RAPPORTO_X Then
                            Plancia._Comando(_ds.Tables("TabellaRegistratori"), Comando, "", "")
                        End If

                    End If
                End If

            End If
            ' The tables stay in _ds under their names; the Contains checks above clear them
            ' before each refill.
            _ds.Tables("TabellaRegistratori").Dispose()
            _ds.Tables("TabellaRegistratoriRapporti").Dispose()

            If _ds.Tables.Contains("TabellaSemplificata") Then
                _ds.Tables("TabellaSemplificata").Dispose()
            End If

            If _ds.Tables.Contains("TabellaOrdinaria") Then
                _ds.Tables("TabellaOrdinaria").Dispose()
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally

            ' Runs on success and on failure, so the connection opened at the start is always
            ' released.
            KillConn(Conn)

        End Try

    End Sub


    ''' <summary>
    ''' Each report checkbox copies its state into Imp and saves the whole settings record at once.
    ''' </summary>
    Private Sub _chkCNFSemplificata_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chkCNFSemplificata.CheckedChanged
        Imp.CHECK_CNF_SEMPLIFICATA = _chkCNFSemplificata.Checked
        SET_ImpostazioniPostazione(Imp, 1)
    End Sub

    Private Sub _chkCNFOrdinaria_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chkCNFOrdinaria.CheckedChanged
        Imp.CHECK_CNF_ORDINARIA = _chkCNFOrdinaria.Checked
        SET_ImpostazioniPostazione(Imp, 1)
    End Sub

    Private Sub _chkCFSemplificata_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chkCFSemplificata.CheckedChanged
        Imp.CHECK_CF_SEMPLIFICATA = _chkCFSemplificata.Checked
        SET_ImpostazioniPostazione(Imp, 1)
    End Sub

    Private Sub _chkCFOrdinaria_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chkCFOrdinaria.CheckedChanged
        Imp.CHECK_CF_ORDINARIA = _chkCFOrdinaria.Checked
        SET_ImpostazioniPostazione(Imp, 1)
    End Sub


    Private Sub B014_FunzioniDispositivi_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' Custom closure checkboxes appear only when custom closures are enabled; the operator
        ' combo and date controls also need the CHIUSURE_CUSTOMIZED permission.
        _chkCNFCustomized.Visible = _VG_CHIUSURE_Custom_Enable
        _chkCFCustomized.Visible = _VG_CHIUSURE_Custom_Enable

        _lstOperatori.Visible = _VG_CHIUSURE_Custom_Enable AndAlso _permessi.CHIUSURE_CUSTOMIZED

        _cmb_Operatori.Visible = _VG_CHIUSURE_Custom_Enable AndAlso _permessi.CHIUSURE_CUSTOMIZED
        _cmb_Operatori.Text = "Operatore Corrente..."
        ' The logged-in operator is the default target of the custom report until a combo choice
        ' replaces it.
        _codOperatore = _codice
        _lbl_dal.Visible = _VG_CHIUSURE_Custom_Enable AndAlso _permessi.CHIUSURE_CUSTOMIZED
        _lbl_Al.Visible = _VG_CHIUSURE_Custom_Enable AndAlso _permessi.CHIUSURE_CUSTOMIZED
        _dtp_DataDa.Visible = _VG_CHIUSURE_Custom_Enable AndAlso _permessi.CHIUSURE_CUSTOMIZED
        _dtp_DataA.Visible = _VG_CHIUSURE_Custom_Enable AndAlso _permessi.CHIUSURE_CUSTOMIZED
        _chk_UsaDate.Visible = _VG_CHIUSURE_Custom_Enable AndAlso _permessi.CHIUSURE_CUSTOMIZED
        ' The daily drawer button shows only when the per-operator drawer is off; the drawer group
        ' below covers the case where it is on.
        _bnGestioneCassetto.Visible = _VG_GESTIONE_CASSETTO_GIORNALIERO AndAlso Not _VG_CASSETTO_OPERATORE_Enabled
        ' With expired services the global mail flag itself is cleared, so invioMail sends
        ' nothing. The export flag is left as is, and the Guardian checks at each export call skip
        ' the export instead.
        If Guardian._HandycapProgramma AndAlso _VG_CHIUSURE_FISCALI_SEND_MAIL Then
            _VG_CHIUSURE_FISCALI_SEND_MAIL = False
            Msg.Info("SERVIZI SCADUTI, Servizio invio automatico mail disabilitato.")
        End If

        If Guardian._HandycapProgramma AndAlso _VG_EXP_CORRISPETTIVI.ToUpper = "SI" Then

            Msg.Info("SERVIZI SCADUTI, Servizio Export Corrispettivi disabilitato.")
        End If

        ' Mail parameters are loaded once per form opening; an empty result is reported only when
        ' a mail is actually sent.
        If _VG_CHIUSURE_FISCALI_SEND_MAIL Then LoadParametriMail()

        If _VG_EXP_CORRISPETTIVI.ToUpper = "SI" Then
            If Not Guardian._HandycapProgramma Then

                Using exp_CORRIS As New Exp_Corrispettivi
                    ' A Nothing list means no export settings; the user is warned here.
                    _listOfExpCorrispettivi = exp_CORRIS.loadRows
                    ' The workstation list is read only by the centralized branch of
                    ' ExportCorrispettivi.
                    If _VG_SCONTRINO_chiusureFiscaliCentralizzate Then _listOfPostazioni = exp_CORRIS.loadPostazioni
                    If IsNothing(_listOfExpCorrispettivi) Then
                        Msg.Info("E' abilitata la funzione di esportazione corrispettivi ma non sono presenti i settaggi.")
                    End If
                End Using
            End If

        End If

        _gbCassettoOperatore.Visible = _VG_CASSETTO_OPERATORE_Enabled

        ' These texts override the ones set in CaricaTesti; IIf returns Object, which is converted
        ' to String on assignment.
        _bnNonFiscale.Text = IIf(_VG_CASSETTO_OPERATORE_Enabled, "N. F." & vbNewLine & "con" & vbNewLine & "Chiusura Turno", "N. F.")
        _bnChiusuraFiscale.Text = IIf(_VG_CASSETTO_OPERATORE_Enabled, "C. F." & vbNewLine & "con" & vbNewLine & "Chiusura Turno", "C. F.")
    End Sub

    ''' <summary>
    ''' Walks the export settings and runs the export for each row whose type matches the closure
    ''' command. Centralized mode handles only type 1 rows on command 2, once for each workstation
    ''' in _listOfPostazioni. Per-workstation mode handles types 1, 2 and 4 on command 2 and type 3
    ''' on command 3, for this workstation only.
    ''' </summary>
    Private Sub ExportCorrispettivi(ByVal Comando As Integer)

        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        Try

            If _VG_SCONTRINO_chiusureFiscaliCentralizzate Then

                For Each _postazione As String In _listOfPostazioni
                    For Each row As RowOfExp_Corrispettivi In _listOfExpCorrispettivi

                        Select Case row._tipo_
                            Case 1
                                If Comando = 2 Then
                                    Using exp_CORRIS As New Exp_Corrispettivi
                                        exp_CORRIS.ExportCorrispettivi01(row._catTabacchi_, row._catGratta_, row._nomeFile_, row._percorso_, row._percorsoBCK_, _postazione)
                                    End Using
                                End If

                        End Select

                    Next
                Next
            Else
                For Each row As RowOfExp_Corrispettivi In _listOfExpCorrispettivi

                    Select Case row._tipo_
                        Case 1
                            If Comando = 2 Then

                                Using exp_CORRIS As New Exp_Corrispettivi
                                    exp_CORRIS.ExportCorrispettivi01(row._catTabacchi_, row._catGratta_, row._nomeFile_, row._percorso_, row._percorsoBCK_, AppParameters.Postazione.Trim)
                                End Using
                            End If


                        Case 2
                            If Comando = 2 Then
                                ' Type 2 rows apply only to the workstation named in the row; both
                                ' sides are trimmed so padded codes still match.
                                If AppParameters.Postazione.Trim = row._postazioneAbilitata_.Trim Then

                                    Using exp_CORRIS As New Exp_Corrispettivi
                                        exp_CORRIS.ExportCorrispettivi02(row._percorso_, row._percorsoBCK_)
                                    End Using

                                End If
                            End If

                        Case 3
                            If Comando = 3 Then
                                Using exp_CORRIS As New Exp_Corrispettivi

                                    ' The file name is the year (four digits), then month, day,
                                    ' hour, minute and second (two digits each), then the
                                    ' workstation. Example: a time of 9:05:03 at workstation "P1"
                                    ' ends the name with 090503_P1.csv. The name is written back
                                    ' to the row, so it stays in the list.
                                    row._nomeFile_ = Format(DatePart(DateInterval.Year, _dataAttuale), "0000") _
                                    & Format(DatePart(DateInterval.Month, _dataAttuale), "00") _
                                    & Format(DatePart(DateInterval.Day, _dataAttuale), "00") _
                                    & Format(DatePart(DateInterval.Hour, _dataAttuale), "00") _
                                    & Format(DatePart(DateInterval.Minute, _dataAttuale), "00") _
                                    & Format(DatePart(DateInterval.Second, _dataAttuale), "00") _
                                    & "_" & AppParameters.Postazione.Trim & ".csv"


                                    exp_CORRIS.ExportCorrispettivi03(row._percorso_, row._percorsoBCK_, row._nomeFile_, _dataAttuale)
                                End Using
                            End If

                        Case 4
                            If Comando = 2 Then
                                Using exp_CORRIS As New Exp_Corrispettivi
                                    exp_CORRIS.EsportCorrispettivi04(row._percorso_, row._percorsoBCK_)
                                End Using
                            End If

                    End Select

                Next
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            Me.ResumeLayout()
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Opens the daily cash drawer form modally; Load makes this button visible only when the
    ''' per-operator drawer is off.
    ''' </summary>
    Private Sub _bnGestioneCassetto_Click(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) Handles _bnGestioneCassetto.Click
        Try

            Using frmCassetto As New A208_GestioneCassetto(Me, Nothing, 0, 0)
                frmCassetto.ShowDialog(Me)
            End Using
        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Sends the given report once for each row of _datiMail; each row gives the server, sender,
    ''' credentials, recipient and subject. The first failed send stops the loop, so later
    ''' recipients get nothing. The success message appears only when every row was sent.
    ''' </summary>
    Private Sub invioMail(ByVal body As DataTable)
        If _VG_CHIUSURE_FISCALI_SEND_MAIL Then

            Try

                ' Covers both a query that found no parameters and LoadParametriMail having
                ' emptied the table after an error.
                If _datiMail.Rows.Count = 0 Then Throw New Exception("Parametri per invio Mail non presenti.")

                Using mail As New Retail.Utilities.invii.Mail

                    For i = 0 To _datiMail.Rows.Count - 1

                        With mail
                            ' bodyMail(body) is rebuilt for each recipient and gives the same
                            ' content each time.
                            If Not .send(_datiMail.Rows(i)("SMTP"), _datiMail.Rows(i)("MITTENTE"), String.Empty, _datiMail.Rows(i)("USR"), _datiMail.Rows(i)("PWD"),
                                         _datiMail.Rows(i)("DESTINATARIO"), String.Empty, _datiMail.Rows(i)("OGGETTO"), bodyMail(body), String.Empty, String.Empty) Then

                                Throw New Exception("Invio Mail NON riuscito.")
                            End If

                        End With
                    Next
                End Using
                Msg.Info("Mail Inviata Correttamente.")

            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

            End Try

        End If
    End Sub

    ''' <summary>
    ''' Fills _datiMail from SP_CHIUSURE_FISCALE_LOAD_DATI_MAIL. On error the table is emptied and
    ''' the error is only traced, not shown, so the problem surfaces later in invioMail.
    ''' </summary>
    Private Sub LoadParametriMail()

        Dim Conn As New SqlConnection

        Try
            _datiMail.Clear()
            'creo connessione
            Conn.ConnectionString = GestioneDB.CNS(0)
            Conn.Open()

            Dim cmd As String = "SP_CHIUSURE_FISCALE_LOAD_DATI_MAIL"
            Dim par As SqlParameter() = Nothing

            GestioneDB.FillDataTableBySPInTransazione(Conn, Nothing, cmd, par, _datiMail)
        Catch ex As Exception
            _datiMail.Clear()
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
        Finally
            KillConn(Conn)
        End Try
    End Sub

    ''' <summary>
    ''' Builds an HTML fragment from the first column of each row: one cell followed by a line break
    ''' per row. An empty table gives an empty string, and errors are rethrown to invioMail, which
    ''' reports them.
    ''' </summary>
    Private Function bodyMail(ByVal tabella As DataTable) As String
        Dim RiaRow As DataRow

        bodyMail = String.Empty
        Try

            For i = 0 To tabella.Rows.Count - 1

                RiaRow = tabella.Rows(i)

                bodyMail += "<td width=""20%"">" & RiaRow(0).ToString() & "</td><br>"

            Next

        Catch ex As Exception
            Throw ex
        End Try


    End Function


    Private Sub _cmb_Operatori_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles _cmb_Operatori.DropDown

        Dim CONN As New SqlConnection
        Dim R As SqlDataReader = Nothing
        Dim pram() As SqlParameter

        _listaOperatori = Nothing
        _cmb_Operatori.Items.Clear()
        ' The placeholder pair keeps combo indexes and array indexes aligned.
        _cmb_Operatori.Items.Add(String.Empty)

        aggiungiElementoMatriceStringhe(_listaOperatori)
        _listaOperatori(0) = String.Empty
        Try

            'creo connessione
            CONN.ConnectionString = GestioneDB.CNS(0)
            CONN.Open()
            ReDim pram(0)
            pram(0) = GetPar__IN("@prefx", String.Empty, SqlDbType.NVarChar, 100)

            GestioneDB.FillReaderBySPInTransazione(CONN, Nothing, "SP_SELECT_OPERATORI", pram, R)

            While R.Read
                aggiungiElementoMatriceStringhe(_listaOperatori)
                _listaOperatori(UBound(_listaOperatori)) = R(0)
                _cmb_Operatori.Items.Add(R(1).trim)
            End While

            R.Close()
            R = Nothing

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally

            KillConn(CONN)

        End Try
    End Sub

    Private Sub _cmb_Operatori_selected(ByVal sender As Object, ByVal e As EventArgs) Handles _cmb_Operatori.SelectedIndexChanged

        Try

            ' Index 0 (the placeholder) and -1 (no selection) both clear the code; choosing the
            ' blank entry does not bring back the logged-in operator set in Load.
            If _cmb_Operatori.SelectedIndex <= 0 Then
                _codOperatore = String.Empty
                Exit Sub
            End If
            _codOperatore = _listaOperatori(_cmb_Operatori.SelectedIndex)


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Grows the array by one element and keeps its contents; Nothing becomes a one-element array.
    ''' Example: UBound 2 (three items) becomes UBound 3, and the new slot is Nothing.
    ''' </summary>
    Private Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe() As String)

        Dim bound As Integer = 0

        If Not IsNothing(matriceStringhe) Then bound = UBound(matriceStringhe) + 1

        ReDim Preserve matriceStringhe(bound)
    End Sub

    ''' <summary>
    ''' Linear search that returns the index of the first exact match, or -1 when the array is
    ''' Nothing or holds no match.
    ''' </summary>
    Private Function ricercaElementoMatriceStringhe(ByRef matriceStringhe() As String, ByVal elementoDaCercare As String) As Integer

        Dim result As Integer = -1
        Dim i As Integer
        If Not IsNothing(matriceStringhe) Then
            For i = 0 To UBound(matriceStringhe)
                If matriceStringhe(i) = elementoDaCercare Then
                    result = i
                    Exit For
                End If
            Next
        End If

        Return result
    End Function

    ''' <summary>
    ''' The dates can be edited only when ticked; when unticked, the custom report starts from the
    ''' last fiscal closure instead of the pickers.
    ''' </summary>
    Private Sub _chk_UsaDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chk_UsaDate.CheckedChanged
        Try

            _dtp_DataDa.Enabled = CType(sender, CheckBox).Checked
            _dtp_DataA.Enabled = CType(sender, CheckBox).Checked

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' With operator drawers on, requires a drawer code, sets state 4 and shows the drawer form
    ''' modally; the closure goes on only if the user did not go back. With drawers off it returns
    ''' True at once. On an exception the error is reported and the function returns the Boolean
    ''' default, False.
    ''' </summary>
    Private Function gestioneCassettoOperatore() As Boolean

        Try
            If _VG_CASSETTO_OPERATORE_Enabled Then
                If _VG_CASSETTO_OPERATORE._codCassetto_ = String.Empty Then

                    Msg.Info("Cassetto non impostato.")
                    Return False
                End If


                _VG_CASSETTO_OPERATORE._statoCassetto_ = 4

                Using frmCassettoOperatore As New A210_Gestione_CassettiOperatori(Nothing, Nothing, 0, 0, Nothing)
                    frmCassettoOperatore.ShowDialog(Me)

                    ' A Return inside Using still disposes the drawer form.
                    If frmCassettoOperatore._back_ Then Return False

                End Using

                ' A failed ManualDispose is reported but does not stop the closure.
                If Not _VG_CASSETTO_OPERATORE.ManualDispose Then
                    Msg.Err("Errore nel dispose")
                End If

            End If

            Return True
        Catch ex As Exception


            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Function

    ''' <summary>
    ''' Opens the drawer form in state 2 for the current drawer; _bnVersa uses state 3 and the
    ''' closures use state 4.
    ''' </summary>
    Private Sub _bnPreleva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnPreleva.Click

        Try

            If _VG_CASSETTO_OPERATORE._codCassetto_ = String.Empty Then

                Msg.Info("Cassetto non impostato.")
                Exit Sub
            End If


            _VG_CASSETTO_OPERATORE._statoCassetto_ = 2

            Using frmCassettoOperatore As New A210_Gestione_CassettiOperatori(Nothing, Nothing, 0, 0, Nothing)
                frmCassettoOperatore.ShowDialog(Me)

                If frmCassettoOperatore._back_ Then Exit Sub

            End Using

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    Private Sub _bnVersa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnVersa.Click

        Try

            If _VG_CASSETTO_OPERATORE._codCassetto_ = String.Empty Then

                Msg.Info("Cassetto non impostato.")
                Exit Sub
            End If


            _VG_CASSETTO_OPERATORE._statoCassetto_ = 3

            Using frmCassettoOperatore As New A210_Gestione_CassettiOperatori(Nothing, Nothing, 0, 0, Nothing)
                frmCassettoOperatore.ShowDialog(Me)

                If frmCassettoOperatore._back_ Then Exit Sub
            End Using
        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Encodes the two flags as a bit code: the operator adds 1 and the workstation adds 2.
    ''' Example: operator only gives 1, workstation only 2, both 3, neither 0.
    ''' AssegnaFlagTipofiltroChiusure decodes the same values.
    ''' </summary>
    Private Function tipofiltroChiusure(ByVal FiltraOp As Boolean, ByVal FiltraPos As Boolean) As Byte

        Dim esito As Byte = 0
        Try
            If FiltraOp Then esito += 1
            If FiltraPos Then esito += 2
        Catch ex As Exception
            esito = 3
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
        Return esito
    End Function
    ''' <summary>
    ''' Decodes the stored codes 0–3 back into the filter checkboxes; any other value leaves the
    ''' checkboxes as they were.
    ''' </summary>
    Private Sub AssegnaFlagTipofiltroChiusure()

        Try


            Select Case Imp.FILTRA_CNF_POS_OP

                Case 0
                    'NESSUN check perchè nasconde operatore e Postazione           
                    _chkCNFFiltraOp.Checked = False
                    _chkCNFFiltraPos.Checked = False
                Case 1


                    'SOLO Operatore
                    _chkCNFFiltraOp.Checked = True
                    _chkCNFFiltraPos.Checked = False

                Case 2

                    'SOLO Postazione
                    _chkCNFFiltraOp.Checked = False
                    _chkCNFFiltraPos.Checked = True


                Case 3

                    'ENTRAMBI 
                    _chkCNFFiltraOp.Checked = True
                    _chkCNFFiltraPos.Checked = True

            End Select


            Select Case Imp.FILTRA_CF_POS_OP

                Case 0
                    'NESSUN check perchè nasconde operatore e Postazione                 
                    _chkCFFiltraOp.Checked = False
                    _chkCFFiltraPos.Checked = False

                Case 1
                    'SOLO Operatore
                    _chkCFFiltraOp.Checked = True
                    _chkCFFiltraPos.Checked = False

                Case 2
                    'SOLO Postazione
                    _chkCFFiltraOp.Checked = False
                    _chkCFFiltraPos.Checked = True


                Case 3

                    'ENTRAMBI 
                    _chkCFFiltraOp.Checked = True
                    _chkCFFiltraPos.Checked = True

            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Both codes are recomputed from all four checkboxes, whichever one changed, and then saved
    ''' together.
    ''' </summary>
    Private Sub _chkCNFFiltraOpPos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Imp.FILTRA_CNF_POS_OP = tipofiltroChiusure(_chkCNFFiltraOp.Checked, _chkCNFFiltraPos.Checked)
        Imp.FILTRA_CF_POS_OP = tipofiltroChiusure(_chkCFFiltraOp.Checked, _chkCFFiltraPos.Checked)
        SET_ImpostazioniPostazione(Imp, 1)
    End Sub


    ''' <summary>
    ''' Runs the external sales export when enabled: it builds the tables, writes the sales and
    ''' components files and saves a checkpoint. The first step that returns False stops the chain
    ''' with its error text; the inner handler shows it, deletes the generated files and sends a
    ''' notice mail. The outer handler catches failures outside that chain, such as creating the
    ''' export object.
    ''' </summary>
    Private Sub ZalvonorExpVendite()


        Try
            If _VG_ZALVONOR_MODE_Export_Sell_Enable Then
                Using TESTOBJ As New ZalvonorExportVendite
                    With TESTOBJ

                        Try
                            If Not .createTableBaseOnDb Then Throw New Exception(._errOp)
                            If Not .generaFileVendite Then Throw New Exception(._errOp)
                            If Not .generaFileConsumoBasi Then Throw New Exception(._errOp)
                            If Not .saveCheckPointOnDb Then Throw New Exception(._errOp)

                            ' Backup and transfer run only when the steps above produced files.
                            If ._presentiFileElaborati_ Then
                                If Not .bckFile Then Throw New Exception(._errBck)
                                If Not .moveFile Then Throw New Exception(._errTransf)
                            End If

                        Catch ex As Exception
                            Msg.Err(ex.Message.ToString, True)

                            If Not .deleteFile Then Msg.Err(._errOp, True)


                            .Mail("Comunicazione Sistema Allineamento BELNEZA", "Errore : Esportazione Vendite e Consumo composti dello shop " & AppParameters.Azienda.Trim.ToUpper & " non riuscita.")
                        End Try
                    End With

                End Using

            End If

        Catch ex As Exception
            Msg.Err("Errore nella procedura di esportazione files, contattare l'assistenza.", True)
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
        End Try

    End Sub

#End Region

End Class
