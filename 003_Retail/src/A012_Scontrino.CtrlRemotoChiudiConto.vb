' Runs the remotely triggered till actions of the A012_Scontrino receipt control, the meal-voucher
' button and the bill-closing flow. It covers customer and payment selection, the fiscal-device
' panel, the single-receipt return, the rest-ticket entry, the GLORY CashEVO cash device, voucher
' entry, closing a bill under another operator, and the close-bill button with its permission and
' daily-limit checks. Every method works on the bill selected by _idCA, reading and writing its
' entry in _matriceConti. Most of them end with FillConto(_idCA, False) to reload the bill, or
' REFOCUS to return focus to the control. Public entry points catch every exception and report it
' through Msg.Err after GestioneErrori.TraceErr. The private database helpers trace the error and
' rethrow it to their caller.
Imports System.Data.SqlClient
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Security.Cryptography
Imports Retail.BusinessDocumentManager.ResponseStorage
Imports Retail.BusinessDocumentManager.Storers
Imports Retail.EldeRa
Imports Retail.Fidelity
Imports Retail.Amministrazione
Imports System.Data.SQLite
Imports Retail.Helpers

Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl


#Region "bottoni"


#Region "Funzioni Interfaccia Remoto"

    Public Sub CTRLREMOTO_SelezioneCliente()
        Try
            ' Users without the VENDITA_VENDITAACLIENTI permission get no dialog and no message;
            ' the call simply does nothing.
            If Operatore._permessi.VENDITA_VENDITAACLIENTI Then

                rimuoviFidelity()

                ' The Boolean argument is True only when the bill total is at most 100, the
                ' restaurant module is active and the always-search-by-name setting is off. Each
                ' operand of the non-short-circuit And is evaluated.
                Dim frmSC As New B015_SelezioneCliente(Me, Nothing, Decimal.Zero, Decimal.Zero,
                                                       _TOTCONTO <= 100 And Guardian._Mod_RISTORANTE And Not Libreria_Impostazioni._VG_SCONTRINO_RicercaClienteSemprePerDenominazione,
                                                       "")
                ' ShowDialog blocks until the customer form closes; the form is then disposed, and
                ' focus returns to the receipt.
                frmSC.ShowDialog(Me)
                frmSC.Dispose()

                Me.REFOCUS(Nothing, Nothing)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try

    End Sub

    Public Sub CTRLREMOTO_SelezionePagamento()
        Try

            ' The payment-setting trigger is cleared before the dialog opens, so it is already
            ' reset whether the operator confirms or cancels.
            _trigger_RICHIEDIIMPOSTAZIONEPAGAMENTO = False

            ' The current payment code of the active bill is passed to the dialog, so it can open
            ' on that code.
            Dim frmSP As New B016_SelezionePagamenti(Me, Nothing, Decimal.Zero, Decimal.Zero, _matriceConti(_idCA).codicePagamento)
            frmSP.ShowDialog(Me)
            frmSP.Dispose()
            Me.REFOCUS(Nothing, Nothing)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Public Sub CTRLREMOTO_Registratore(Optional chiusuraFiscaleRemota As Boolean = False)
        Try

            ' With rows on the receipt, and no remote fiscal closing requested, the key acts as an
            ' on-demand non-fiscal command chosen by _VG_SCONTRINO_onDemandMode. Otherwise it
            ' opens the device-functions panel.
            If _gridDataNEW.RowCount > 0 And Not chiusuraFiscaleRemota Then
                ' Mode 0 flags the next document as non-fiscal, mode 1 prints the summary of the
                ' current bill at once, and mode 2 sets the all-non-fiscal trigger. Any other
                ' value leaves everything unchanged.
                Select Case Libreria_Impostazioni._VG_SCONTRINO_onDemandMode
                    Case 0
                        _nonFiscaleOnDemand = True
                    Case 1
                        InviaStampaProspetto(_idCA, "")
                    Case 2
                        _trigger_allNonFiscal = True
                    Case Else
                        'niente functional choice
                End Select
            Else

                ' The fiscal-closure permission gates the whole panel, including the mode toggle
                ' below. Without it only REFOCUS runs.
                If Operatore._permessi.FORM_CHIUSURE_FISCALI Then
                    Dim frmFDS As New B014_FunzioniDispositivi(Nothing, Nothing, Decimal.Zero, Decimal.Zero, chiusuraFiscaleRemota)
                    frmFDS.ShowDialog(Me)
                    frmFDS.Dispose()

                    '------------------------------------------------------
                    'TASTO CAMBIA MODALITA E FEEDBACK
                    If _picCliente_ON.Visible Then

                        ' The switch returns the new mode for this station. The two customer
                        ' pictures are set opposite to each other so that exactly one is visible.
                        Dim NewModoFidelity As Boolean = DBG_COMMON.INFOSEC_SwitchAttachDetach(AppParameters.Postazione)

                        _picCliente_OFF.Visible = Not NewModoFidelity
                        _picCliente_ON.Visible = NewModoFidelity

                        ' Document emission is the inverse of the new mode: True when the switch
                        ' returns False.
                        emissioneDocumento = Not NewModoFidelity

                    End If
                End If

            End If

            ' REFOCUS runs on both branches, after whichever dialog or on-demand action took
            ' place.
            REFOCUS(Nothing, Nothing)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Public Sub CTRLREMOTO_LabelInformazioni(ByVal stringa As String)
        Try
            ' Any text, including an empty string, replaces the article-count label as given.
            _txtArticoliNumber.Text = stringa
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub


    Public Sub CTRLREMOTO_ResoSuSingolo()
        Try

            Dim permessi As Boolean = False

            'Ho tolto i controlli dato la condizione lavorativa.
            'SE IO ATTRIBUISCO IL PERMESSO DEL VENDERE RESI A UN UTENTE COSI' SARA' E BISOGNERA' OTTEMPERARE AI CRITERI DEL CASO...

            Using AW As New A218_AnnulloScontrinoRT(Me, Nothing, Decimal.Zero, Decimal.Zero)
                ' The dialog's _tipoOp_ selects what follows: 2 reverses the whole current
                ' receipt, 1 starts a customer return, and any other value does nothing.
                AW.ShowDialog(Me)

                If AW._tipoOp_ = 2 Then
                    ' The fiscal references of the receipt being cancelled (closure number,
                    ' document number, date and printer serial) are copied into trigger fields
                    ' before any row changes. The closing started below can then read them.
                    _triggerNumeroChiusuraFiscale = AW._txtChiusuraNumero_
                    _triggerNumeroScontrinoFiscale = AW._txtNumeroDoc_
                    _triggerDataScontrinoFiscale = AW._dtp_DataDoc_
                    _triggerSerialeStampanteFiscale = AW._txtMatricola_

                    'RESI A SINGOLO
                    'BASTA ANDARE A SEGNARE LA QUANTITA COME NEGATIVA A 100%
                    'PER QUANTO RIGUARDA I MAGA E GLI SCARICHI NON CI INTERESSA GLI ACCREDITI NATURALMENTE NO...

                    For Each rr As DataRow In _tbScontrino.Rows
                        ' Every row is checked before any row is touched. A single negative-amount
                        ' row blocks a user without VENDITA_RESO_VALORE_NEGATIVO, and nothing is
                        ' reversed, so the receipt is either fully reversed or left as it was.
                        If rr("EURO") < 0 And Not Operatore._permessi.VENDITA_RESO_VALORE_NEGATIVO Then
                            Msg.Info("Utente non Abilitato", True, 0)
                            Exit Sub
                        End If
                    Next

                    ' For each row the variation is recorded first, then its quantity is negated
                    ' (2 becomes -2), then the row is flagged as a single-item return in the
                    ' database. All three steps use the same IDRIGA.
                    For Each r As DataRow In _tbScontrino.Rows

                        Me.VARIAZIONIInserisciSuSingolo(CLng(r("IDRIGA")), 0)

                        'Inverto il segno della quantità ed inserisco il nuovo valore in tbScontrino 
                        'e nel database
                        Me.WriteNewQuantita(CLng(r("IDRIGA")), CDec(-r("QUANTITA")))

                        'imposto la nuova riga estrapolandola dalla TakeRow
                        Me.RESOSuSingolo(CLng(r("IDRIGA")), True)

                    Next

                    ' The bill is reloaded so that the negated quantities are in memory before the
                    ' close runs.
                    Me.FillConto(_idCA, False)
                    ' A Nothing sender is passed, so the JALDENIX check in _btnChiudiConto_Click,
                    ' which only stops the button itself, lets this close through.
                    _btnChiudiConto_Click(Nothing, Nothing)

                ElseIf AW._tipoOp_ = 1 Then

                    ' The customer-return path reaches the same closing routine through
                    ' CallInsertResoCliente, which also applies its own bill-number limit.
                    Me.CallInsertResoCliente()

                End If

            End Using

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' INSERIMENTO DELLA GESTIONE DI RESO DEI SINGOLI ARTICOLI IN BASE ALLA DOTAZIONE PERSONALE
    ''' </summary>
    ''' <param name="IDRiga">Riga da modificare in database</param>
    ''' <param name="RESOSUSINGOLO">Stato bandiera</param>
    ''' <remarks></remarks>
    Private Sub RESOSuSingolo(ByVal IDRiga As Long, ByVal RESOSUSINGOLO As Boolean)

        ' A new connection is opened for each call and is always released in Finally, so repeated
        ' per-row calls do not share a connection.
        Dim _connS As New SqlClient.SqlConnection

        Try

            _connS.ConnectionString = GestioneDB.CNS(0)
            _connS.Open()

            'GESTIONE PARAMETRI E ESECUZIONE STORE PROCEDURE 
            Dim Pars(1) As SqlParameter
            ' The row id goes in as BigInt and the flag as Bit. A True argument stores 1 for that
            ' row through SP_UPDATE_RESOSUSINGOLO_RIGA.
            Pars(0) = GestioneDB.GetPar__IN("@IDRiga", IDRiga, SqlDbType.BigInt, 0)
            Pars(1) = GestioneDB.GetPar__IN("@RESOSUSINGOLO", RESOSUSINGOLO, SqlDbType.Bit, 0)

            ' No outer transaction is passed, so the helper receives Nothing for it, and each
            ' row's update is independent of the others.
            GestioneDB.EseguiSPInTransazione(_connS, Nothing, "SP_UPDATE_RESOSUSINGOLO_RIGA", Pars, 0)

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            ' The error is traced here and rethrown, so the caller's loop stops at the failing row
            ' and its own handler reports it. Rows before it stay updated.
            Throw ex
        Finally
            GestioneDB.KillConn(_connS)
        End Try

    End Sub

    Public Sub CTRLREMOTO_RestTicket()
        Try

            ' Any previous rest-ticket credit is cleared before a new value is entered.
            _matriceConti(_idCA).RestTicket = 0

            Dim prezzoRestTicket As New Decimal

            ' The helper returns the id of an existing rest-ticket row, or -1 when there is none.
            ' Only a real row is deleted, so each new entry replaces the old one rather than
            ' adding a second.
            Dim IDRiga As Long = GetIDArticoloRestRestTicket(prezzoRestTicket)
            If IDRiga > -1 Then DelRecordInScontrino(IDRiga)

            Me.FillConto(_idCA, False)

            _bufferTastierino = 0
            _bufferAnnulloTastierino = False
            ' The keypad shows the RestTicket value, which is already 0 here, and writes the entry
            ' into _bufferTastierino, or sets _bufferAnnulloTastierino on cancel.
            _tastNum = New V006_CommonKeypad(Me.ParentForm, "Inserire il valore del restTicket...", _matriceConti(_idCA).RestTicket, False, True, False, 2, True)
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing
            ' On cancel the earlier rest-ticket row stays removed and RestTicket stays 0, because
            ' those steps ran before the keypad. The bill is not reloaded again and focus is not
            ' reset.
            If Not _bufferAnnulloTastierino Then

                ' An entry of zero adds no row, but the bill is still reloaded and refocused
                ' below.
                If _bufferTastierino > 0 Then

                    Dim prezzoTicket As Decimal = 0

                    ' If the ticket covers the whole bill, the bill is zeroed and the excess is
                    ' kept as RestTicket. For example, a total of 12.50 with a ticket of 15.00
                    ' gives prezzoTicket = -12.50 and RestTicket = 2.50. Otherwise the full ticket is
                    ' deducted: a total of 20.00 with a ticket of 15.00 gives prezzoTicket = -15.00 and
                    ' RestTicket = 0.
                    If (_bufferTastierino - TOTCONTO) >= 0 Then

                        prezzoTicket = -TOTCONTO : _matriceConti(_idCA).RestTicket = _bufferTastierino - TOTCONTO

                    Else

                        prezzoTicket = -_bufferTastierino : _matriceConti(_idCA).RestTicket = 0

                    End If

                    ' No row is added when TOTCONTO is zero or negative, because prezzoTicket is then zero
                    ' or positive. With a zero total the whole entry goes to RestTicket.
                    If prezzoTicket < 0 Then

                        ' The flag is raised only for the duration of the add call and is cleared
                        ' right after it, so the price step below runs with it off.
                        _INIBISCI_RefreshRestRestTicket = True

                        AggiuntaArticoloRemotaByCodiceArticolo(Libreria_Impostazioni._VG_SCONTRINO_RESTTICKET_CodiceArticolo, 1, False, 0)

                        _INIBISCI_RefreshRestRestTicket = False

                        ' The negative amount is applied to the current article, which is the
                        ' rest-ticket article just added. For example, a ticket of 15.00 on a
                        ' total of 20.00 sets its price to -15.00.
                        ImpostaPrezzoArticoloCorrente(prezzoTicket)

                    End If

                End If

                ' The bill is reloaded so that the total reflects the ticket row, or only the
                ' removal of the old one when no row was added.
                Me.FillConto(_idCA, False)

                REFOCUS(Nothing, Nothing)

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Values of CTRLREMOTO_GLORYCashEVO's modalita: 0 opens the device for a sale (B060 shows only
    ''' the payment), any other value for its management.
    ''' </summary>
    Public NotInheritable Class CTRLREMOTO_GLORYCashEVO_OperationTypeClass
        ''' <summary>
        ''' Code paths compare modalita with VendSale rather than with a literal 0.
        ''' </summary>
        Public Const VendSale As Integer = 0
    End Class

    Public Sub CTRLREMOTO_GLORYCashEVO(ByVal modalita As Integer, ByVal importoPagamentoErogazione As Decimal)
        Try

            ' The device form is created once and kept in _frmGLORYCASHEVO. Later calls reuse it
            ' through NUOVA_OPERAZIONE, so it is not built again for each payment.
            If IsNothing(_frmGLORYCASHEVO) Then

                _frmGLORYCASHEVO = New B060_DispositivoGloryCashEVO(Me, Nothing, Decimal.Zero, Decimal.Zero, modalita, importoPagamentoErogazione)
                _frmGLORYCASHEVO.ShowDialog()

            Else

                ' A handled error is cleared and the operation reset before a new one starts. When
                ' the controller state is then anything other than 11, the call returns without
                ' starting the new operation.
                If _frmGLORYCASHEVO._STATO_DI_ERRORE_GESTITO Then
                    _frmGLORYCASHEVO._STATO_DI_ERRORE_GESTITO = False
                    _frmGLORYCASHEVO.FUNC_ResetOperation()
                    ' The state value 11 is the only one that lets the flow continue past a reset.
                    If _frmGLORYCASHEVO.statoController <> 11 Then Exit Sub
                End If

                ' While the device waits for dispensed or rejected notes to be removed, the
                ' operator is told to take them.
                If _frmGLORYCASHEVO._guidance = "WAIT REMOVING DISPENSE" Or _frmGLORYCASHEVO._guidance = "WAIT REMOVING REJECTS" Then
                    Msg.Info("Prelevare le banconote dal dispositivo...", True, 0)

                    ' The guidance is read again after the message is dismissed. The new operation
                    ' starts only if the device has moved past both waiting states.
                    If _frmGLORYCASHEVO._guidance = "WAIT REMOVING DISPENSE" Or _frmGLORYCASHEVO._guidance = "WAIT REMOVING REJECTS" Then
                        Exit Sub
                    End If

                End If

                ' The reused form is given the new mode and amount before being shown again.
                _frmGLORYCASHEVO.NUOVA_OPERAZIONE(modalita, importoPagamentoErogazione)
                _frmGLORYCASHEVO.ShowDialog()
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub


#End Region

#Region " BUONI PASTO"

    ''' <summary>
    ''' Determina se nello scontrino è presente almeno un Buono Pasto Inserito)
    '''  </summary>
    ''' <returns>TRUE se almeno un buono è stato inserito
    '''          FALSE se non ci sono buoni pasto associati al conto</returns>
    Private Function CheckIsPresentBuoniPasto() As Boolean
        ' Only a strictly positive voucher total counts; zero, or a negative total, returns False.
        If _matriceConti(_idCA).totaleBuoni > 0 Then
            Return True
        Else
            Return False
        End If
    End Function


    Private Sub _btnPULS_BuoniPasto_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnPULS_BuoniPasto.Click

        ' Vouchers are available only with the BAR module; otherwise three localized lines are
        ' shown and nothing changes.
        If Not Guardian._Mod_BAR Then
            Msg.Info(Localizzazione._DG("88880602") & vbCrLf & Localizzazione._DG("88880603") & vbCrLf & Localizzazione._DG("88880604"), True, 0)
            Exit Sub
        End If

        Try
            rimuoviFidelity()

            ' The selection form opens only when CheckOnOpen accepts the bill, but the bill is
            ' reloaded in either case.
            If CheckOnOpen(_idCA) Then

                ' The form receives the total with the vouchers already recorded added back and
                ' rounded through stdFRM. For example, a TOTCONTO of 8.00 with 5.00 in vouchers
                ' passes 13.00.
                Using FVB As New B017_SelezioneBuoniPasto(Me, Nothing, Decimal.Zero, Decimal.Zero, GestioneMatematica.stdFRM(TOTCONTO + _matriceConti(_idCA).totaleBuoni), _idCA)
                    FVB.ShowDialog(Me)
                    ' The form's Buoni text replaces the stored voucher total. Text that does not
                    ' parse as a decimal throws here, the total stays unchanged, and the error is
                    ' shown by the handler.
                    _matriceConti(_idCA).totaleBuoni = Decimal.Parse(FVB.Buoni)
                End Using

            End If

            Me.FillConto(_idCA, False)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the current bill as the operator found by a scanned barcode, then restores the
    ''' operator who was logged in before. This needs the previous operator's name and password to
    ''' log back in.
    ''' </summary>
    Private Sub ProceduraChiusuraContoConUnAltroUtente(ByVal barcodeUtente As String, Optional ByVal ripristinaOperatore As Boolean = True)
        Try
            'Salvo tutti i dati dell'operatore corrente PER IL RIPRISTINO 

            Dim _Pre_Connesso As Boolean = Operatore._connesso
            ' The current operator's identity is captured before the barcode login replaces it.
            ' The name and password are what the restore login uses.
            Dim _Pre_Codice As String = Operatore._codice
            Dim _Pre_Nome As String = Operatore._nome
            Dim _Pre_Password As String = Operatore._password
            Dim _Pre_Tipologia As String = Operatore._tipologia
            Dim _Pre_Permessi As Operatore._tipologiaOperatore = Operatore._permessi

            Dim username As String = ""
            Dim password As String = ""

            ' The barcode is first resolved to credentials, and those are then used for a full
            ' login. A failure at either step shows a different localized error.
            If Operatore.LOGIN_BY_BARCODE(barcodeUtente, username, password) Then

                If Operatore.LOGIN(username, password, False) Then

                    'cambio operatore dello scontrino in database
                    Try
                        ' If the bill cannot be moved to the new operator, the previous one is
                        ' logged back in before the error is rethrown. If that login fails, the
                        ' application exits rather than stay logged in as the wrong operator.
                        Me.CambiaOperatoreScontrino(CInt(_idCA), _Pre_Codice, Operatore._codice)
                    Catch
                        If ripristinaOperatore AndAlso Not Operatore.LOGIN(_Pre_Nome, _Pre_Password, False) Then Application.Exit()
                        Throw
                    End Try

                    ' The closing operator's code is saved before the restore login, because
                    ' Operatore._codice changes to the previous operator once the restore runs.
                    Dim _Codice_Chiusura As String = Operatore._codice
                    GestioneChiusuraDelConto()

                    ' With ripristinaOperatore False the barcode operator stays logged in after
                    ' the close.
                    If ripristinaOperatore Then
                        If Not Operatore.LOGIN(_Pre_Nome, _Pre_Password, False) Then
                            GestioneErrori.TraceMsg(Libreria_Impostazioni._VG_errRoot, "Ripristino utente da scontrino non riuscito", "", Libreria_Impostazioni._VG_errMode)
                            Application.Exit()
                        End If
                    End If

                    ' Login tracing runs only when the setting equals "SI" in any letter case. A
                    ' successful use is traced under the closing operator's code.
                    If Libreria_Impostazioni._VG_TRACCIA_INGRESSI_OPERATORI.ToUpper = "SI" Then
                        Operatore.TRACE_LOGIN(_Codice_Chiusura, AppParameters.Postazione, AppParameters.Azienda, Now, True, False, True, String.Empty, Nothing, True, "Utilizzato per Chiusura Conto")
                    End If

                Else
                    ' A failed login is also traced when tracing is on, using the operator code
                    ' current after the failed attempt.
                    If Libreria_Impostazioni._VG_TRACCIA_INGRESSI_OPERATORI.ToUpper = "SI" Then
                        Operatore.TRACE_LOGIN(Operatore._codice, AppParameters.Postazione, AppParameters.Azienda, Now, False, False, True, String.Empty, Nothing, True, "Utilizzato per Chiusura Conto")
                    End If
                    Msg.Err(Localizzazione._DG("09050556"), True, 0)
                End If

            Else
                Msg.Err(Localizzazione._DG("09050558"), True, 0)
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the bill to a new operator through SP_CONTISCONTRINO_CAMBIA_OPERATORE, identifying it
    ''' by bill id, previous operator and this station.
    ''' </summary>
    Private Sub CambiaOperatoreScontrino(ByVal idScontrino As Integer, ByVal operatorePrecedente As String, ByVal operatoreNuovo As String)
        Dim _cmdSQL As SqlClient.SqlCommand = Nothing
        Dim _conn As SqlConnection = Nothing

        Try
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection()
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            _cmdSQL = _conn.CreateCommand
            With _cmdSQL
                .CommandText = "SP_CONTISCONTRINO_CAMBIA_OPERATORE"
                .CommandType = CommandType.StoredProcedure
                ' The operator codes are sent as NChar(16) and the station as NChar(10), matching
                ' the sizes given here.
                OLD_FUNCTION.AddParameter(_cmdSQL, "@idconto", ParameterDirection.Input, idScontrino, SqlDbType.Int, 0)
                OLD_FUNCTION.AddParameter(_cmdSQL, "@codOperatore", ParameterDirection.Input, operatorePrecedente, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(_cmdSQL, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
                OLD_FUNCTION.AddParameter(_cmdSQL, "@codOperatoreNEW", ParameterDirection.Input, operatoreNuovo, SqlDbType.NChar, 16)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            ' Finally still runs after this Throw, so the connection is released.
            Throw
        Finally
            ' KillConn runs on success and on failure, so each call releases the connection it
            ' opened.
            GestioneDB.KillConn(_conn)
        End Try


    End Sub

    ''' <summary>
    ''' Follows the same save, login, close and restore sequence as the barcode version, but finds
    ''' the operator by code and closes through the handheld closing routine. Login failures are
    ''' written to the trace rather than shown to the user.
    ''' </summary>
    Private Sub ProceduraChiusuraContoConUnAltroUtentePALMARE(ByVal codiceOperatore As String, ByVal ripristinaOperatore As Boolean, ByVal dbPrincipale As Boolean)
        Try
            'Salvo tutti i dati dell'operatore corrente PER IL RIPRISTINO 

            Dim _Pre_Connesso As Boolean = Operatore._connesso
            Dim _Pre_Codice As String = Operatore._codice
            Dim _Pre_Nome As String = Operatore._nome
            Dim _Pre_Password As String = Operatore._password
            Dim _Pre_Tipologia As String = Operatore._tipologia
            Dim _Pre_Permessi As Operatore._tipologiaOperatore = Operatore._permessi

            Dim username As String = ""
            Dim password As String = ""

            ' The operator code is resolved to credentials, and those are used for a full login,
            ' as in the barcode path.
            If Operatore.LOGIN_BY_CODOPERATORE(codiceOperatore, username, password) Then

                If Operatore.LOGIN(username, password, False) Then

                    'cambio operatore dello scontrino in database
                    Try
                        Me.CambiaOperatoreScontrino(CInt(_idCA), _Pre_Codice, Operatore._codice)
                    Catch
                        If ripristinaOperatore AndAlso Not Operatore.LOGIN(_Pre_Nome, _Pre_Password, False) Then Application.Exit()
                        Throw
                    End Try

                    Dim _Codice_Chiusura As String = Operatore._codice
                    ' dbPrincipale is passed through to the handheld closing routine along with an
                    ' empty string.
                    GestioneChiusuraDelContoPALMARE(dbPrincipale, "")

                    If ripristinaOperatore Then
                        If Not Operatore.LOGIN(_Pre_Nome, _Pre_Password, False) Then
                            GestioneErrori.TraceMsg(Libreria_Impostazioni._VG_errRoot, "Ripristino utente da scontrino non riuscito", "", Libreria_Impostazioni._VG_errMode)
                            Application.Exit()
                        End If
                    End If

                    If Libreria_Impostazioni._VG_TRACCIA_INGRESSI_OPERATORI.ToUpper = "SI" Then
                        Operatore.TRACE_LOGIN(_Codice_Chiusura, AppParameters.Postazione, AppParameters.Azienda, Now, True, False, True, String.Empty, Nothing, True, "Utilizzato per Chiusura Conto")
                    End If

                Else

                    If Libreria_Impostazioni._VG_TRACCIA_INGRESSI_OPERATORI.ToUpper = "SI" Then
                        Operatore.TRACE_LOGIN(Operatore._codice, AppParameters.Postazione, AppParameters.Azienda, Now, False, False, True, String.Empty, Nothing, True, "Utilizzato per Chiusura Conto")
                    End If

                    ' The localized failure text goes only to the trace log here, and no dialog is
                    ' shown.
                    GestioneErrori.TraceMsg(Libreria_Impostazioni._VG_errRoot, Localizzazione._DG("09050556"), "", Libreria_Impostazioni._VG_errMode)
                End If

            Else

                GestioneErrori.TraceMsg(Libreria_Impostazioni._VG_errRoot, Localizzazione._DG("09050558"), "", Libreria_Impostazioni._VG_errMode)

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>  
    ''' Invoca click per resi
    ''' </summary>  
    ''' <remarks>Abstraction</remarks> 
    Public Sub CallInsertResoCliente()

        'Se l'utente è una cliente e non un'ordine non proseguo con l'insertRESO 

        If _idCA > 5000 Then Exit Sub

        ' The fidelity link is removed before the close, as in the customer and voucher paths.
        rimuoviFidelity()

        ' The return flag is set before GestioneChiusuraDelConto, so that routine runs with it on.
        _nuovaGestioneResi = True
        GestioneChiusuraDelConto()
    End Sub

    ''' <summary>
    ''' Returns the value written by NuovaChiudiConto. It stays at -1 when that call does not change
    ''' it or when an exception is caught.
    ''' </summary>
    Public Function CallChiudiConto(ByVal codDocumento As String, ByVal codPagamento As String, ByVal varCliente As Decimal, ByVal docType As _Enumerazioni.ValueDocumentType, Optional ByVal codCAUSALE As String = "") As Integer
        Dim ToReturn As Integer = -1
        Try
            'docType assegnato in base al parametro passato in arrivo
            If varCliente <> 0 Then Call FillConto(_idCA, (docType = _Enumerazioni.ValueDocumentType.U88_PAT))

            ' The bill is reloaded first only when varCliente is non-zero; the second FillConto
            ' argument is True only for the U88_PAT document type.
            Call NuovaChiudiConto(codDocumento, codPagamento, docType, "", codCAUSALE, ToReturn)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
        Return ToReturn
    End Function

    ''' <summary>
    ''' Chiusura del documento corrente.
    ''' </summary>
    ''' <remarks>_btnChiudiConto visibile nella forma A000_Main ma lo si è completamente coperto</remarks> 
    Public Sub _btnChiudiConto_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnChiudiConto.Click
        Try

            '-------------------------------------------------------------------------------------------------------
            'INIBIZIONE ROBUSTA : non tutte le postazione di vendita sono abilitate alla chiusura conto
            '-------------------------------------------------------------------------------------------------------
            If Libreria_Impostazioni._VG_SCONTRINO_Postazione_abilitata_PermessoChiusuraConto Then
                ' The close permission is checked only on stations where
                ' _VG_SCONTRINO_Postazione_abilitata_PermessoChiusuraConto is enabled; on other
                ' stations any operator may close.
                If Not Operatore._permessi.VENDITA_CHIUSURA_CONTO Then
                    Msg.Info("Permessi insufficenti.", True, 0)
                    Exit Sub
                End If
            End If

            '-------------------------------------------------------------------------------------------------------
            'In questa modalità la chiusura dello scontrino dal pulsante va ad aprire il registratore e deve essere disabilitata
            '-------------------------------------------------------------------------------------------------------

            If Libreria_Impostazioni._VG_SCONTRINO_AUTOGRILLmode Then
                ' In this mode only a click that comes from the control named _btnChiudiConto is
                ' stopped.
                If Not IsNothing(sender) Then
                    If sender.name = "_btnChiudiConto" Then Exit Sub
                End If
            End If


            'NON SI PUO' SBLOCCARE ANCORA LA VERSIONE FREE DEL RETAIL PER I RIVENDITORI RICHIESTO BLOCCO A 100 SCONTRINI AL GIORNO
            If Guardian._Versione = Guardian.Versioni.Not_For_Resale Then

                ' The count comes from the daily-receipt procedure. It is -1 when the query fails,
                ' so a failed count never blocks the close.
                Dim numeroScontriniMaxAlGiorno As Integer = GestioneNumeroMaxScontriniNotForResale()
                ' The close is refused only once the count is strictly above 100; a count of
                ' exactly 100 still closes.
                If numeroScontriniMaxAlGiorno > 100 Then
                    Msg.Info("Superato limite Numero scontrini giornalieri per versione Rivenditori", True, 0)
                    Exit Sub

                End If

            End If

            '-------------------------------------------------------------------------------------------------------
            ' Gestione del passaggio di un utente per chiusura
            '-------------------------------------------------------------------------------------------------------

            Dim modeOPERATORE_IN_CHIUSURA As Byte = Libreria_Impostazioni._VG_SCONTRINO_OperatoreInChiusuraMode

            ' Mode 0 and any unknown mode close directly. Modes 1 and 199 open the generalized
            ' search instead, with _ricercaMODE set to 1 or 2 respectively.
            Select Case modeOPERATORE_IN_CHIUSURA

                Case 0

                    Me.GestioneChiusuraDelConto()
                    ' The RISTO kickstart casts the parent form to A010_Principale and runs only
                    ' after the close has returned.
                    If Libreria_Impostazioni._VG_KICKSTART_MODE = "RISTO" Then CType(Me.ParentForm, A010_Principale).KICKSTART()

                Case 1

                    ' A search form that is already open is closed instead of opened again, so
                    ' pressing the button twice dismisses it.
                    If IsNothing(_frmRicerca) Then

                        ' _ricercaMODE is set before the form is built, so the form sees the mode
                        ' from the start.
                        _ricercaMODE = 1

                        Me._frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, Decimal.Zero, Decimal.Zero, 850, 1, Nothing, Nothing, False, False)
                        _frmRicerca.ShowDialog(Me)

                    Else

                        Me._frmRicerca.Close()

                    End If

                Case 199

                    If IsNothing(_frmRicerca) Then

                        ' Mode 199 uses the same search form and arguments as mode 1, and differs
                        ' only in setting _ricercaMODE to 2.
                        _ricercaMODE = 2

                        Me._frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, Decimal.Zero, Decimal.Zero, 850, 1, Nothing, Nothing, False, False)
                        _frmRicerca.ShowDialog(Me)

                    Else

                        Me._frmRicerca.Close()

                    End If

                Case Else

                    ' This branch repeats the mode 0 close, so any unlisted mode value behaves
                    ' like 0.
                    Me.GestioneChiusuraDelConto()
                    If Libreria_Impostazioni._VG_KICKSTART_MODE = "RISTO" Then CType(Me.ParentForm, A010_Principale).KICKSTART()

            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Function GestioneNumeroMaxScontriniNotForResale() As Integer

        Dim cmdSQL As SqlClient.SqlCommand = Nothing
        Dim parEsito As SqlClient.SqlParameter = New SqlClient.SqlParameter
        Dim numeroScontrini As Integer = -1
        Try
            ' The class-level _conn field is used and reset with the connection string from
            ' GestioneDB.CNS(0) on every call, then released in Finally.
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection()
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            cmdSQL = _conn.CreateCommand
            With cmdSQL
                .Parameters.Clear()
                .CommandText = "SP_RILEVA_NUMERO_SCONTRINO_GIORNALIERO"
                .CommandType = CommandType.StoredProcedure

                'aggiunta parametri necessari
                parEsito = OLD_FUNCTION.AddParameter(cmdSQL, "@esito", ParameterDirection.Output, 0, SqlDbType.Int, 0)

                cmdSQL.ExecuteNonQuery()

                ' A DBNull output leaves the count at -1, which the caller treats as below the
                ' limit.
                If Not IsDBNull(parEsito.Value) Then numeroScontrini = CInt(parEsito.Value)

            End With
        Catch ex As Exception
            ' Errors are shown here and not rethrown, so the close-button caller always receives a
            ' number.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(_conn)
        End Try

        ' The caller compares this value against 100 to decide whether the close may go ahead.
        Return numeroScontrini

    End Function


#End Region


#End Region

#Region "OPERAZIONI SU MATRICI"

#End Region

#Region "Gestione Statica Conto"

    'gtresi


#End Region


End Class
