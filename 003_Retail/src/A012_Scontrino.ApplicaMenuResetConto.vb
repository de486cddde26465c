' Applies a configured menu to the active bill, resets that bill, records change given for cash,
' and runs the article search grid behind the code box. A menu is applied in one of two ways. One
' path writes a header row priced at the menu price and then calls a stored procedure for each
' component, linked to that row's id. The other path calls a different procedure per component,
' passing customer, shift and price list instead of a header row id. Both then reload the bill
' with FillConto. All of this shares _idCA, which picks the active bill in _matriceConti, along
' with _codListinoOpzionato and the change controls _txtRestoConto and _pbRestoScontrino. Search
' starts when the code box text begins with a space; choosing an article writes " code" back and
' fakes an Enter press through _txtCodArticolo_KeyPress.
Imports System.Data.SqlClient

Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

#End Region

#Region "Variabili private"

    '################################################################
   'TRIGGER
   '################################################################

   'TRIGGER per altro controllo (remoto)


#End Region

#Region "Metodi"


   ''' <summary>
   ''' Any fidelity card is removed first. The method returns quietly, without refreshing, when no
   ''' service article code is configured or the menu's ID comes back blank.
   ''' </summary>
   Public Sub CTRLREMOTO_ApplicaMenu(ByVal IDMenu As String)
      Try

         'Rimuovo eventuale tessera fidelity
         rimuoviFidelity()

         ' The service article code is what InsertArticoloMenu looks up, so without it no header
         ' row can exist for the components to hang on.
         If Libreria_Impostazioni._VG_MENU_CodiceArticolo.Trim = "" Then Return
         'Cerco il menu

         Dim entMenu As New Entita_MENU(IDMenu)
         'Inserisco l'articolo di servizio MENU

         If entMenu.ID.Trim = "" Then Return

         Dim i As Integer

         ' A result of -1 means the product lookup failed or the write threw. In that case no
         ' component is applied and FillConto is skipped, so the screen is not refreshed.
         Dim idRiga As Long = InsertArticoloMenu(entMenu.DENOMINAZIONE, entMenu.PREZZOVENDITA)
         If idRiga = -1 Then Return

         ' UBound on a Nothing array would throw. A component array with three entries is looped
         ' as i = 0, 1, 2.
         If Not IsNothing(entMenu.MATRICE_MENU_COMPONENTI) Then

            For i = 0 To UBound(entMenu.MATRICE_MENU_COMPONENTI)

               ' Logically deleted components stay in the array but are skipped here.
               If entMenu.MATRICE_MENU_COMPONENTI(i).LOGICALDELETED = False Then
                  ' DayOfWeek is passed as a Byte (Sunday = 0 … Saturday = 6) and the date as
                  ' today at midnight. ElaboraPortataContiscontrino catches its own errors, so a
                  ' failing component shows a message and the loop goes on with the next one.
                  ElaboraPortataContiscontrino(idRiga, AppParameters.Azienda, Libreria_Impostazioni._VG_MENU_ModalitaConfigurazione, Now.DayOfWeek, Now.Date, entMenu.MATRICE_MENU_COMPONENTI(i).IDPORTATA, entMenu.MATRICE_MENU_COMPONENTI(i).QTA, _idCA, Operatore._codice, AppParameters.Postazione)
               End If

            Next i

         End If

         ' Reloads the bill from the database so the rows written by the stored procedure, and not
         ' only the header, appear in the grid.
         FillConto(_idCA, False)
         REFOCUS(Nothing, Nothing)

      Catch ex As Exception

         'Errore Generico (v. Common)
         Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

      End Try

   End Sub

   ''' <summary>
   ''' Fixed-menu variant: it inserts no header row. For each component it sends the current
   ''' customer code, the chosen shift and the chosen price list, so the procedure prices the
   ''' components itself.
   ''' </summary>
   Public Sub CTRLREMOTO_ApplicaMenuFISSO(ByVal IDMenu As String)
      Try

         'Rimuovo eventuale tessera fidelity
         rimuoviFidelity()

         ' The same service article setting gates this variant, even though it never writes that
         ' article.
         If Libreria_Impostazioni._VG_MENU_CodiceArticolo.Trim = "" Then Return
         'Cerco il menu

         Dim entMenu As New Entita_MENU(IDMenu)
         'Inserisco l'articolo di servizio MENU

         If entMenu.ID.Trim = "" Then Return

         Dim i As Integer

         If Not IsNothing(entMenu.MATRICE_MENU_COMPONENTI) Then

            For i = 0 To UBound(entMenu.MATRICE_MENU_COMPONENTI)

               If entMenu.MATRICE_MENU_COMPONENTI(i).LOGICALDELETED = False Then
                  ' The customer code is trimmed for each call. The shift and list values are
                  ' whatever is selected at the moment the menu is applied.
                  ElaboraPortataContiscontrinoFISSO(AppParameters.Azienda, Libreria_Impostazioni._VG_MENU_ModalitaConfigurazione, Now.DayOfWeek, Now.Date, entMenu.MATRICE_MENU_COMPONENTI(i).IDPORTATA, entMenu.MATRICE_MENU_COMPONENTI(i).QTA, _idCA, Operatore._codice, AppParameters.Postazione, _entClienteCorrente._codice.Trim, _codTurnoOpzionato, _codListinoOpzionato)
               End If

            Next i

         End If

         FillConto(_idCA, False)
         REFOCUS(Nothing, Nothing)

      Catch ex As Exception

         'Errore Generico (v. Common)
         Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

      End Try
   End Sub

   ''' <summary>
   ''' Writes the menu's header row into the bill and returns its IDRiga, or -1 when nothing was
   ''' written.
   ''' </summary>
   Private Function InsertArticoloMenu(ByVal descrizioneMenu As String, ByVal prezzoMenu As Decimal) As Long
      '######################################################
      'ARTICOLO PRESOPORTATA -> DA DEFINIRE A MONTE
      '#######################################################
      Dim returnValue As Long = -1

      Try
         Dim newRow As NUOVOProdottoScontrino
         ' The row gets product data from GET_PRODOTTO_DA_CODICE_PRODOTTO; on False it stays
         ' unwritten. Its description is replaced by 20 spaces plus the menu name, so "Pranzo"
         ' becomes a 26-character string. Its price is replaced by the menu price given by the
         ' caller.
         newRow = New NUOVOProdottoScontrino

         'INSERISCO ARTICOLO PRESOPORTATA
         If GET_PRODOTTO_DA_CODICE_PRODOTTO(newRow, Libreria_Impostazioni._VG_MENU_CodiceArticolo.Trim) Then
            'DESCRIZIONE PERSONALIZZATA CON SPAZI
            newRow.Descrizione = New String(" "c, 20) & descrizioneMenu

            'Determino il prezzo dell'articolo di servizio che prevede sempre i decimali
            'in quanto non soggetto a variazione di prezzo in automatico
            newRow.Euro = prezzoMenu
            ' Set before WriteInConto runs, so anything that reads it during that write sees True.
            _rigaMultipla = True

            'Determino il listino di riferimento
            newRow.CodiceListino = _codListinoOpzionato

            'facendo il refill dopo l'articolo presaportata, visualizzo lo sconto della mia portata
            newRow.IDRiga = WriteInConto(newRow)

            ' The caller passes this id to each component as @IDRigaArticoloMenu, tying the
            ' components to the header.
            returnValue = newRow.IDRiga


            ' Clears the typed code and the free-sale and department-sale flags, so the next
            ' article entered starts from a plain state.
            _txtArticoliNumber.Text = ""
            _nextArticleFreeSell = False
            _nextArticleFreeSellSPECIAL = False
            _venditaDaVenditaReparti = False
            VisualizzaArticoloSuDisplay()

         End If

      Catch ex As Exception

         ' An exception raised before the id is stored leaves -1. One raised later, for example in
         ' VisualizzaArticoloSuDisplay, still returns the id of the row already written.
         Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

      End Try

      Return returnValue
   End Function

   ''' <summary>
   ''' Runs SP_MENU_APPLICA_AUTO for one component on its own connection. No transaction object is
   ''' passed to EseguiSPInTransazione.
   ''' </summary>
   Private Sub ElaboraPortataContiscontrino(ByVal IDRigaArticoloMenu As Long, ByVal keyaz As String, ByVal MODE As Byte, ByVal NELGIORNO As Byte, ByVal INDATA As Date, ByVal IDPortata As String, ByVal QTAPortata As Integer, ByVal idconto As Long, ByVal codOperatore As String, ByVal codPostazione As String)
      Dim conn As New SqlConnection

      Try
         conn.ConnectionString = GestioneDB.CNS(0)
         conn.Open()

         ' A VB array declared (9) holds ten slots, 0 through 9, one per parameter below.
         Dim pars(9) As SqlParameter

         pars(0) = GestioneDB.GetPar__IN("@IDRigaArticoloMenu", IDRigaArticoloMenu, SqlDbType.BigInt, 0)
         ' The NChar sizes set here (3 for the company key, 16 for course, operator and customer,
         ' 10 for the station) fix the lengths the procedure receives.
         pars(1) = GestioneDB.GetPar__IN("@keyaz", keyaz, SqlDbType.NChar, 3)
         pars(2) = GestioneDB.GetPar__IN("@MODE", MODE, SqlDbType.TinyInt, 0)
         pars(3) = GestioneDB.GetPar__IN("@NELGIORNO", NELGIORNO, SqlDbType.TinyInt, 0)
         ' SmallDateTime has minute precision; the callers pass Now.Date, so the time part is
         ' always midnight.
         pars(4) = GestioneDB.GetPar__IN("@INDATA", INDATA, SqlDbType.SmallDateTime, 0)
         pars(5) = GestioneDB.GetPar__IN("@IDPortata", IDPortata, SqlDbType.NChar, 16)
         pars(6) = GestioneDB.GetPar__IN("@QTAPortata", QTAPortata, SqlDbType.Int, 0)
         pars(7) = GestioneDB.GetPar__IN("@idConto", idconto, SqlDbType.BigInt, 0)
         pars(8) = GestioneDB.GetPar__IN("@codOperatore", codOperatore, SqlDbType.NChar, 16)
         pars(9) = GestioneDB.GetPar__IN("@codPostazione", codPostazione, SqlDbType.NChar, 10)

         GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_MENU_APPLICA_AUTO", pars, 0)


      Catch ex As Exception

         Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

      Finally

         ' Running this in Finally releases the connection whether the procedure succeeded or
         ' threw.
         GestioneDB.KillConn(conn)

      End Try
   End Sub
   ''' <summary>
   ''' Fixed-menu counterpart that runs SP_MENU_APPLICA_AUTO_FISSO. It has no header row id, and
   ''' adds customer, shift and a two-character price list code.
   ''' </summary>
   Private Sub ElaboraPortataContiscontrinoFISSO(ByVal keyaz As String, ByVal MODE As Byte, ByVal NELGIORNO As Byte, ByVal INDATA As Date, ByVal IDPortata As String, ByVal QTAPortata As Integer, ByVal idconto As Long, ByVal codOperatore As String, ByVal codPostazione As String, ByVal codiceCliente As String, ByVal codiceTurno As String, ByVal codiceListino As String)
      Dim conn As New SqlConnection

      Try
         conn.ConnectionString = GestioneDB.CNS(0)
         conn.Open()


         ' Declared as (11), giving twelve slots for the twelve parameters.
         Dim pars(11) As SqlParameter
         pars(0) = GestioneDB.GetPar__IN("@keyaz", keyaz, SqlDbType.NChar, 3)
         pars(1) = GestioneDB.GetPar__IN("@MODE", MODE, SqlDbType.TinyInt, 0)
         pars(2) = GestioneDB.GetPar__IN("@NELGIORNO", NELGIORNO, SqlDbType.TinyInt, 0)
         pars(3) = GestioneDB.GetPar__IN("@INDATA", INDATA, SqlDbType.SmallDateTime, 0)
         pars(4) = GestioneDB.GetPar__IN("@IDPortata", IDPortata, SqlDbType.NChar, 16)
         pars(5) = GestioneDB.GetPar__IN("@QTAPortata", QTAPortata, SqlDbType.Int, 0)
         pars(6) = GestioneDB.GetPar__IN("@idConto", idconto, SqlDbType.BigInt, 0)
         pars(7) = GestioneDB.GetPar__IN("@codOperatore", codOperatore, SqlDbType.NChar, 16)
         pars(8) = GestioneDB.GetPar__IN("@codPostazione", codPostazione, SqlDbType.NChar, 10)
         pars(9) = GestioneDB.GetPar__IN("@codcli", codiceCliente, SqlDbType.NChar, 16)
         pars(10) = GestioneDB.GetPar__IN("@codTurno", codiceTurno, SqlDbType.NChar, 16)
         pars(11) = GestioneDB.GetPar__IN("@codListino", codiceListino, SqlDbType.NChar, 2)
         GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_MENU_APPLICA_AUTO_FISSO", pars, 0)

      Catch ex As Exception

         Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

      Finally
         GestioneDB.KillConn(conn)
      End Try
   End Sub

   ''' <summary>
   ''' The order matters here. The local row table and the three database buffers for _idCA are
   ''' cleared first, then the in-memory totals of that bill. After that the default price list is
   ''' chosen again, the change display is hidden, the generic customer is optionally restored and
   ''' the fiscal receipt triggers are cleared.
   ''' </summary>
   Private Sub ResetContoAttivo(Optional ByVal reimpostaClienteGenerico As Boolean = True)
      Try
         'Rimuovo eventuale tessera fidelity
         rimuoviFidelity()

         _tbScontrino.Rows.Clear()
         ' Each erase call opens its own connection and catches its own errors. A failure in one
         ' shows a message, and the next one and the in-memory reset still run.
         ClearBufferScontrino(_idCA)
         ClearBufferBuoniPasto(_idCA)
         ClearBufferMenu(_idCA)

         ' Only the active bill's entry in _matriceConti is touched. The payment code goes back to
         ' _codPagamentoDefault and every amount goes back to 0.
         With _matriceConti(_idCA)
            .restoConto = 0
            .contanteConto = 0
            .totaleBuoni = 0
            .codicePagamento = _codPagamentoDefault 'valore di default
            .TOTALENonScontato = 0
            '#############################TOTALI SCONTATI#############################
            .VARSUTOTAssoluta = 0
            '#############################VARIAZIONE CLI#############################
            .VARCLIApplicata = False
            .VARCLIAssoluta = 0
            '###################################################################
            .RestTicket = 0
         End With

         ' The index given to evidenziaListinoSelezionato is the list code minus its first
         ' character. A two-character code ending in "3" highlights list 3.
         _codListinoOpzionato = ValutaListinoDefault(_VG_SCONTRINO_ListinoPermanente)
         evidenziaListinoSelezionato(CInt(_codListinoOpzionato.Substring(1)))

         ' _pbTotaleScontrino_Click later parses this text with Single.Parse, which reads it using
         ' the current culture.
         _txtRestoConto.Text = "0,00"
         _txtRestoConto.Visible = False
         _pbRestoScontrino.Visible = False

         ' Defaults to True. Callers pass False to keep the current customer on the emptied bill.
         If reimpostaClienteGenerico Then SetClienteGenerico(False, False)

         'Trigger
         _triggerNumeroChiusuraFiscale = ""
         ' Clears the closure number, receipt number, date and printer serial, so values from the
         ' last fiscal receipt do not carry over to the new bill.
         _triggerNumeroScontrinoFiscale = ""
         _triggerDataScontrinoFiscale = Nothing
         _triggerSerialeStampanteFiscale = ""

         REFOCUS(Nothing, Nothing)

      Catch ex As Exception

         Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

      End Try
   End Sub

   ''' <summary>
   ''' Runs SP_ERASE_CONTO for the given bill with the current operator and station. The id is sent
   ''' as BigInt.
   ''' </summary>
   Private Sub ClearBufferScontrino(ByVal idScontrino As Long)
      Dim conn As SqlConnection = Nothing
      Dim cmd As SqlCommand = Nothing

      Try
         If IsNothing(conn) Then conn = New SqlConnection
         conn.ConnectionString = GestioneDB.CNS(0)
         conn.Open()

         cmd = conn.CreateCommand

         With cmd
            .CommandText = "SP_ERASE_CONTO"
            .CommandType = CommandType.StoredProcedure
            AddParameter(cmd, "@idconto", ParameterDirection.Input, idScontrino, SqlDbType.BigInt, 0)
            AddParameter(cmd, "@codOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
            AddParameter(cmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
         End With

         ' Errors from the procedure land in the Catch and are only shown; the caller carries on.
         cmd.ExecuteNonQuery()

      Catch ex As Exception
         Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

      Finally
         GestioneDB.KillConn(conn)
      End Try
   End Sub

   ''' <summary>
   ''' Runs SP_ERASE_BUONIPASTO to remove meal vouchers recorded for the bill. The id is sent as
   ''' Int.
   ''' </summary>
   Private Sub ClearBufferBuoniPasto(ByVal idScontrino As Integer)
      Dim conn As SqlConnection = Nothing
      Dim cmd As SqlCommand = Nothing

      Try
         If IsNothing(conn) Then conn = New SqlConnection
         conn.ConnectionString = GestioneDB.CNS(0)
         conn.Open()

         cmd = conn.CreateCommand
         With cmd
            .CommandText = "SP_ERASE_BUONIPASTO"
            .CommandType = CommandType.StoredProcedure
            AddParameter(cmd, "@idconto", ParameterDirection.Input, idScontrino, SqlDbType.Int, 0)
            AddParameter(cmd, "@codOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
            AddParameter(cmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
            .ExecuteNonQuery()
         End With

      Catch ex As Exception

         Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

      Finally

         GestioneDB.KillConn(conn)

      End Try
   End Sub

   ''' <summary>
   ''' Runs SP_ERASE_CONTISCONTRINO_MENU for the bill, with the same parameters and error handling
   ''' as the other two erase methods.
   ''' </summary>
   Private Sub ClearBufferMenu(ByVal idScontrino As Integer)

      Dim conn As SqlConnection = Nothing
      Dim cmd As SqlCommand = Nothing

      Try
         If IsNothing(conn) Then conn = New SqlConnection
         conn.ConnectionString = GestioneDB.CNS(0)
         conn.Open()

         cmd = conn.CreateCommand
         With cmd
            .CommandText = "SP_ERASE_CONTISCONTRINO_MENU"
            .CommandType = CommandType.StoredProcedure
            AddParameter(cmd, "@idconto", ParameterDirection.Input, idScontrino, SqlDbType.Int, 0)
            AddParameter(cmd, "@codOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
            AddParameter(cmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
            .ExecuteNonQuery()
         End With

      Catch ex As Exception

         Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

      Finally

         GestioneDB.KillConn(conn)

      End Try
   End Sub


#Region "CONTROLLO REMOTO RESTO DA SUTOT"

   ''' <summary>
   ''' Without the VENDITA_RESTO permission nothing happens at all, not even REFOCUS. With a zero or
   ''' negative total, only REFOCUS runs.
   ''' </summary>
   Public Sub CTRLREMOTO_Resto()
      Try
         If Operatore._permessi.VENDITA_RESTO Then

            'Calcolo del resto su SUBTOT
            If TOTCONTO > 0 Then
               ' The dialog is given _txtRestoConto and _pbRestoScontrino, and it writes the
               ' computed change into that text box.
               Dim frm As New B013_ImpostazioneResto(Nothing, Nothing, 0, 0, _txtRestoConto, _pbRestoScontrino)

               With frm
                  'Assegno l'importo fisso
                  .Importo = TOTCONTO

                  ' Cash already entered on this bill is pre-filled, formatted by stdFRM. A zero
                  ' amount leaves the field at the dialog's own default.
                  If _matriceConti(_idCA).contanteConto <> 0 Then
                     .Contante = stdFRM(_matriceConti(_idCA).contanteConto)
                  End If

                  'Gestisco il resto sempre partendo dall'importo conto
                  'altrimenti visualizzo il resto dell'importo visualizzato in cassa
                  .textBoxRifResto(_txtRestoConto)

                  .ShowDialog(Me)
               End With

               ' Both values are stored only when both read as numbers. Because And evaluates both
               ' sides, a non-numeric entry leaves the bill's earlier change and cash untouched.
               If IsNumeric(_txtRestoConto.Text) And IsNumeric(frm.Contante) Then
                  _matriceConti(_idCA).restoConto = Decimal.Parse(_txtRestoConto.Text)
                  _matriceConti(_idCA).contanteConto = Decimal.Parse(frm.Contante)
               End If

            End If

            REFOCUS(Nothing, Nothing)

         End If

      Catch ex As Exception

         Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

      End Try
   End Sub

   ''' <summary>
   ''' Records change without a dialog and without a permission check. It does not update
   ''' _txtRestoConto.
   ''' </summary>
   Public Sub CTRLREMOTO_Resto_Direct(ByVal contante As Decimal)
      Try
         'Calcolo del resto senza finestra di output

         If TOTCONTO > 0 Then
            ' With a total of 12.50 and cash of 20, change is 7.50 and both amounts are stored.
            ' With cash of 10, change is -2.50 and nothing is stored.
            Dim resto As Decimal = contante - TOTCONTO

            If resto >= 0 And contante >= TOTCONTO Then
               _matriceConti(_idCA).restoConto = resto
               _matriceConti(_idCA).contanteConto = contante
            End If

         End If

      Catch ex As Exception

         Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

      End Try
   End Sub

#End Region

   ''' <summary>
   ''' Only hides the change display. restoConto and contanteConto in _matriceConti keep their
   ''' values.
   ''' </summary>
   Private Sub _pbRestoScontrino_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pbRestoScontrino.Click
      Try

         'Reset del resto
         _pbRestoScontrino.Visible = False
         _txtRestoConto.Visible = False

      Catch ex As Exception

         Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

      End Try
   End Sub

   ''' <summary>
   ''' Shows the change controls again only when the stored text is above zero. Text that is not a
   ''' number makes Single.Parse throw, which is caught and reported.
   ''' </summary>
   Private Sub _pbTotaleScontrino_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pbTotaleScontrino.Click
      Try

         If Single.Parse(_txtRestoConto.Text) > 0 Then

            _pbRestoScontrino.Visible = True
            _txtRestoConto.Visible = True

         End If

      Catch ex As Exception

         Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

      End Try
   End Sub

   ''' <summary>
   ''' Empties _tbArticoli, then fills it from SP_SELECT_ARTICOLI_FORGRIDSCONTRINO using the search
   ''' root, sent as NVarChar up to 20 characters. The adapter is kept in the _da field.
   ''' </summary>
   Private Sub FillGridArticoli(ByVal radx As String)
      Dim conn As SqlConnection = Nothing
      Dim cmd As SqlCommand = Nothing

      Try

         If IsNothing(conn) Then conn = New SqlConnection
         conn.ConnectionString = GestioneDB.CNS(0)
         conn.Open()

         _tbArticoli.Rows.Clear()

         cmd = conn.CreateCommand
         With cmd

            .CommandText = "SP_SELECT_ARTICOLI_FORGRIDSCONTRINO"
            .CommandType = CommandType.StoredProcedure

            AddParameter(cmd, "@radx", ParameterDirection.Input, radx, SqlDbType.NVarChar, 20)

         End With

         '-------------------------------------------------------
         'fill the dataadapter with the table returned from the SP
         _da = New SqlDataAdapter(cmd)

         ' If the query fails, the table stays empty because it was cleared above.
         _da.Fill(_tbArticoli)

      Catch ex As Exception

         Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

      Finally

         GestioneDB.KillConn(conn)

      End Try

   End Sub

   ''' <summary>
   ''' Text that begins with a space is treated as a search, with the trimmed text as the root: "
   ''' 12" searches "12". Any other text, or an empty box, hides the grid.
   ''' </summary>
   Private Sub _txtCodArticolo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtCodArticolo.KeyUp
      Try

         If _txtCodArticolo.Text <> "" Then

            'Se il campo non e' vuoto ed inizia per un carattere SPAZIO allora carico la griglia
            'altrimenti viene chiusa e ripulita
            If Mid(_txtCodArticolo.Text, 1, 1) = " " Then

               _tbArticoli.Rows.Clear()

               _gridArticoli.Visible = True

               'CODARTICOLO
               FillGridArticoli(_txtCodArticolo.Text.Trim)

               'CONTROLLO DELLA TASTIERA
               If _VG_SCONTRINO_TastieraRicercaArticolo And _txtCodArticolo.Text = " " Then

                  ' The on-screen keyboard opens only when the setting is on and the box holds a
                  ' single space.
                  _frmTastieraRICART = New V014_CommonKeyboard(_chiamante, Nothing, 0, 0, _txtCodArticolo.Text, "", TxtCodArticolo, 0)

                  With _frmTastieraRICART
                     ' The flag stays True only while the keyboard dialog is open. That lets
                     ' _txtCodArticolo_TextChanged search again on each key typed on it.
                     _GESTISCI_RICERCA_ARTICOLO_DA_TASTIERA = True
                     .ShowDialog()
                     .Dispose()
                     _GESTISCI_RICERCA_ARTICOLO_DA_TASTIERA = False
                  End With

                  _frmTastieraRICART = Nothing

                  'New Version 20090420 (Articolo Univoco)
                  If _tbArticoli.Rows.Count = 1 Then

                     ' When exactly one article matches once the keyboard closes, it is picked at
                     ' once. Its code is read through the grid's DataSource, written back as "
                     ' code", and Enter is simulated.
                     Dim dt As DataTable = _gridArticoli.DataSource
                     _codeItemSelected = dt.Rows(0).Item("CODARTICOLO")
                     _txtCodArticolo.Text = " " & _codeItemSelected

                     'Contestuale CARICAMENTO
                     _txtCodArticolo_KeyPress(Me, New System.Windows.Forms.KeyPressEventArgs(ChrW(Keys.Enter)))

                     'Controllo la grid
                     _gridArticoli.Visible = False

                  Else
                     'New version 20090202
                     If _txtCodArticolo.Text <> "" Then
                        ' Text without a leading space means a code was typed directly on the
                        ' keyboard, so End and Enter keystrokes are sent to the focused control to
                        ' submit it.
                        If Mid(_txtCodArticolo.Text, 1, 1) <> " " Then
                           SendKeys.Send("{END}")
                           SendKeys.Send("{ENTER}")
                        End If
                     End If

                  End If

                  REFOCUS(Nothing, Nothing)

               End If

            Else
               ' Non-empty text without a leading space is a direct code, not a search, so the
               ' grid is hidden.
               _gridArticoli.Visible = False
            End If

         Else
            _gridArticoli.Visible = False
         End If

      Catch ex As Exception

         Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

      End Try
   End Sub

   ''' <summary>
   ''' Does nothing unless the on-screen keyboard set _GESTISCI_RICERCA_ARTICOLO_DA_TASTIERA. While
   ''' it is set, each change re-queries the database with the current search root.
   ''' </summary>
   Private Sub _txtCodArticolo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtCodArticolo.TextChanged
      Try

         If _GESTISCI_RICERCA_ARTICOLO_DA_TASTIERA Then 'per evitare ricerche multiple
            If _txtCodArticolo.Text <> "" Then
               'Se il campo non e' vuoto ed inizia per un carattere SPAZIO allora carico la griglia
               'altrimenti viene chiusa e ripulita
               If Mid(_txtCodArticolo.Text, 1, 1) = " " Then

                  _tbArticoli.Rows.Clear()
                  _gridArticoli.Visible = True
                  FillGridArticoli(_txtCodArticolo.Text.Trim)

               Else
                  _gridArticoli.Visible = False
               End If

            Else
               _gridArticoli.Visible = False
            End If
         End If


      Catch ex As Exception
         Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
      End Try
   End Sub

   ''' <summary>
   ''' HitTest returns row -1 for clicks on headers or empty space. The bounds check below ignores
   ''' those clicks and any row past the table's end.
   ''' </summary>
   Private Sub _gridArticoli_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridArticoli.MouseDown
      Try
         Dim hti As System.Windows.Forms.DataGrid.HitTestInfo
         hti = _gridArticoli.HitTest(e.X, e.Y)
         Dim recordSelezionato As Integer = hti.Row

         ' Reading CODARTICOLO only works when the grid is bound directly to a DataTable, which
         ' this type-name test checks.
         If _gridArticoli.DataSource.GetType.ToString = "System.Data.DataTable" Then
            Dim dt As DataTable = _gridArticoli.DataSource
            Dim totaleRecord As Integer = dt.Rows.Count

            If recordSelezionato > -1 And recordSelezionato < totaleRecord Then
               ' The code is written in the same " code" form as the single-match case, then Enter
               ' is simulated to load the article.
               _codeItemSelected = dt.Rows(recordSelezionato).Item("CODARTICOLO")
               _txtCodArticolo.Text = " " & _codeItemSelected

               'Contestuale CARICAMENTO
               _txtCodArticolo_KeyPress(Me, New System.Windows.Forms.KeyPressEventArgs(ChrW(Keys.Enter)))

               'Controllo la grid
               _gridArticoli.Visible = False

               'Se è presente solo un articolo selezionato, allora la RIGA 0 è automaticamente selezionata
               FirstRowSelected()

               'Riporta il focus sul codice articolo
               _txtCodArticolo.Focus()

            End If

         End If

         ' Runs for every click, including clicks that selected nothing, and may move focus away
         ' from the code box focused above.
         REFOCUS(Nothing, Nothing)

      Catch ex As Exception

         Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

      End Try
   End Sub

#End Region

End Class
