' Browses earlier orders of a chosen type and copies a selected one into a new order for its
' supplier. Three buttons set the order type and reload the list grid and the rows grid through
' stored procedures. Clicking a list row records its order code and supplier and reloads the rows.
' The import button reads supplier settings, then creates the order header, stages each displayed
' row and inserts the products inside one transaction. It then commits and checks for generation
' errors. The order type, the selected old order, the supplier code and the new order code are
' form fields shared by all these steps, so the grids must be loaded and a row clicked before
' importing.
Imports System.Data.SqlClient

Partial Public Class A200_New_Ordini_OrdiniOld
    ''' <summary>
    ''' Created at the end of the constructor, then disposed and cleared in FormClosed; nothing else
    ''' in this form touches it.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    ' ***** COSTANTI *****
    Private Const NOMEFORM As String = "A200_New_Ordini_OrdiniOld"
    Private Const MSGPREFX As String = "XXXX"

    ' ***** PROPRIETA' *****
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing

    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    ''' <summary>
    ''' Only the exit button sets this. FormClosing cancels every close request while it is False,
    ''' so closing from the title bar or by any other route is refused.
    ''' </summary>
    Private _chiudi As Boolean = False

    ''' <summary>
    ''' Backing tables for the two grids, refilled in place by the stored procedures and bound as
    ''' DataSource. TABELLARIGHE is also what the import walks, so it holds the rows last loaded for
    ''' the old order in _codordineOLD.
    ''' </summary>
    Private TABELLALISTA As New DataTable("TABELLALISTA")
    Private TABELLARIGHE As New DataTable("TABELLARIGHE")
    ''' <summary>
    ''' Stays 0 until a type button is pressed, then becomes 1, 2 or 3 depending on which. It is
    ''' passed to the list and rows queries, to the header insert and to the product import.
    ''' </summary>
    Private _tipoOrdine As Byte = 0
    ''' <summary>
    ''' Code of the old order chosen in the list. Each type button empties it, and the import
    ''' refuses to run while it is empty.
    ''' </summary>
    Private _codordineOLD As String = String.Empty
    ''' <summary>
    ''' Holds the new order created by an import. The import's Finally clears it, so each import
    ''' starts empty and only a successful header insert in that run fills it.
    ''' </summary>
    Private _codOrdine As String = String.Empty
    ''' <summary>
    ''' Starts as the sentinel TUTTI, which creaIntestazione refuses. Only a list row click replaces
    ''' it and the type buttons do not reset it, so list queries after a click receive the last
    ''' clicked supplier.
    ''' </summary>
    Private _codFornitore As String = "TUTTI"
    ''' <summary>
    ''' Supplier settings loaded by setImpostazionivarie just before each import and handed to the
    ''' product insert. If that load fails they keep their previous values, which start at zero or
    ''' False.
    ''' </summary>
    Private _ggVenditaStatistica As Integer = 0
    Private _decimaliPrz As Integer = 0
    Private _tipoGgVenditaStatistica As Boolean = False
    Private _codiciTabacchiSoloNumerici As Boolean = False
    ''' <summary>
    ''' Bug-report form. It is created only when the error check finds problems and is cleared again
    ''' in that method's Finally.
    ''' </summary>
    Private frmBugsOrdine As A194_New_Ordini_Bugs = Nothing

    ''' <summary>
    ''' Grid columns are built before the tables are bound at the end, so binding maps onto these
    ''' predefined columns by DataPropertyName. A failure anywhere here is only displayed, leaving
    ''' the form partly initialized.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        Try
            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            formattagrigliaLista()
            formattagrigliaRighe()
            ' Aggiungere qualunque istruzione di inizializzazione dopo la chiamata a InitializeComponent().
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me ' ***** FORM SETTINGS *****
                .Width = 900
                .Height = 519

                .Font = New System.Drawing.Font(.Font.FontFamily, CType(8.25D, Single), .Font.Style)

                ' Inside an MDI container the form sits at the origin with the container as
                ' parent. Standalone, it opens at 48,55 and its offsets are zeroed; this has to
                ' happen before they are added to the title and border values passed to the
                ' rescaler below.
                If Not IsNothing(_contenitoreMDI) Then
                    .Location = New Point(0, 0)
                Else
                    .Location = New Point(48, 55)
                End If

                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' Receives a 1024 by 768 reference size and the same 900 by 519 form size set above,
            ' with the MDI offsets added to the title height and border width values.
            Me._CLSrescaleForm = New RidimensionamentoForm(Me, _
                                                           New Decimal(1024), _
                                                           New Decimal(768), _
                                                           Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + Me._offsetMDIY, _
                                                           Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + Me._offsetMDIX, _
                                                           Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, _
                                                           Libreria_Impostazioni._VG_SCALING_offsetFonts, _
                                                           Libreria_Impostazioni._VG_SCALING_antisbordo, _
                                                           New Decimal(900), _
                                                           New Decimal(519))
            CaricaImmagini()
            CaricaTesti()

            If Libreria_Impostazioni._VG_errMode = enErrorMode.eM_Debug Then
                ' DA VERIFICARE
            End If

            _dgv_Lista.DataSource = TABELLALISTA
            _dgv_righe.DataSource = TABELLARIGHE
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

#Region " ********************************************** CARICAMENTO STRUTTURE GUI *************************************************** "

    ' *******************************************************************************************
    ' Settaggi Icone Pulsanti
    ' *******************************************************************************************
    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ' *******************************************************************************************
    ' Impostazione Descrizioni Nelle Label
    ' *******************************************************************************************
    Private Sub CaricaTesti()
        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' This handler is the only place that sets _chiudi, so it is the only way this form closes.
    ''' </summary>
    Private Sub esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnEsci.Click

        Try
            _chiudi = True
            Me.Close()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))

        End Try

    End Sub

    ''' <summary>
    ''' Cancels any close while _chiudi is False; once the exit button has set it, Close goes on to
    ''' FormClosed.
    ''' </summary>
    Private Sub A200_New_Ordini_OrdiniOld_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not _chiudi Then e.Cancel = True
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Releases the rescaler, then forces a collection. A False result from Clean_GC is turned into
    ''' an exception so it is reported through the same error message as other failures.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            Me._CLSrescaleForm.Dispose()
            Me._CLSrescaleForm = Nothing

            If Not F_Application.Clean_GC() Then Throw New Exception("Error on cleaning GC.")

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub


    ''' <summary>
    ''' Reloads the list grid for the current company, _tipoOrdine and _codFornitore. The table is
    ''' cleared first, so a failed query leaves an empty list instead of stale rows. The selection
    ''' is then cleared so no old order looks chosen until the user clicks one.
    ''' </summary>
    Private Sub riempiGrigliaLista()
        Dim cn As New SqlConnection
        Try
            TABELLALISTA.Rows.Clear()
            cn.ConnectionString = GestioneDB.CNS

            cn.Open()
            Dim par(2) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda, SqlDbType.NChar, 3)
            par(1) = GestioneDB.GetPar__IN("@tipo", _tipoOrdine, SqlDbType.TinyInt)
            par(2) = GestioneDB.GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)

            GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_NEW_ORDINI_ORDINI_OLD_SELECT_LISTA", par, TABELLALISTA)
            ' Detaching and reattaching the DataSource makes the grid rebind to the refilled
            ' table.
            _dgv_Lista.DataSource = Nothing : _dgv_Lista.DataSource = TABELLALISTA

            _dgv_Lista.ClearSelection()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            ' Runs on success and on failure, so each refresh opens and releases its own
            ' connection.
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the rows of the order in _codordineOLD for the current company and type. After a
    ''' type button that code is empty, so the grid is cleared and queried with an empty code. The
    ''' import later walks these same rows.
    ''' </summary>
    Private Sub riempiGrigliaRighe()
        Dim cn As New SqlConnection
        Try

            TABELLARIGHE.Rows.Clear()
            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            Dim par(2) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@codOrdine", _codordineOLD, SqlDbType.NChar, 16)
            par(1) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda, SqlDbType.NChar, 3)
            par(2) = GestioneDB.GetPar__IN("@tipo", _tipoOrdine, SqlDbType.TinyInt)
            GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_NEW_ORDINI_ORDINI_OLD_SELECT_RIGHE", par, TABELLARIGHE)
            _dgv_righe.DataSource = Nothing : _dgv_righe.DataSource = TABELLARIGHE

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Type 2: shows the import button, forgets the selected old order and reloads both grids.
    ''' Nothing is selected again until a list row is clicked.
    ''' </summary>
    Private Sub _bn_ricezione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_ricezione.Click
        Try
            _bn_importOrdine.Visible = True

            _codordineOLD = String.Empty
            _tipoOrdine = 2
            riempiGrigliaLista()
            riempiGrigliaRighe()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Type 1, with the import button shown; the reload sequence is the same as for the other type
    ''' buttons.
    ''' </summary>
    Private Sub _bn_Compilazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_Compilazione.Click
        Try
            _bn_importOrdine.Visible = True
            _codordineOLD = String.Empty
            _tipoOrdine = 1
            riempiGrigliaLista()
            riempiGrigliaRighe()


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Type 3 hides the import button, so orders of this type can only be browsed here, not
    ''' imported.
    ''' </summary>
    Private Sub _bn_evasi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_evasi.Click
        Try
            _bn_importOrdine.Visible = False
            _codordineOLD = String.Empty
            _tipoOrdine = 3
            riempiGrigliaLista()
            riempiGrigliaRighe()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub _dgv_Lista_CellMouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgv_Lista.CellMouseUp
        Try
            ' A click on the header row arrives as -1 and is ignored.
            If e.RowIndex = -1 Then Exit Sub

            ' Both values come from the current cell's row, not e.RowIndex, and need the hidden
            ' CODORDINE and CODFORNITORE columns to be present in the list results. Setting the
            ' supplier here is what lets creaIntestazione get past its TUTTI check.
            _codordineOLD = CStr(_dgv_Lista.Item("CODORDINE", _dgv_Lista.CurrentCell.RowIndex).Value)
            _codFornitore = CStr(_dgv_Lista.Item("CODFORNITORE", _dgv_Lista.CurrentCell.RowIndex).Value)

            riempiGrigliaRighe()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Copies the selected old order into a new one. The header insert and every product step share
    ''' one ReadUncommitted transaction on this connection, so a failure in any of them also rolls
    ''' back the header. Settings are read beforehand on a separate connection outside that
    ''' transaction.
    ''' </summary>
    Private Sub _bn_importOrdine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_importOrdine.Click
        Dim ConnRead As New SqlConnection
        Dim transazione As SqlTransaction = Nothing
        Try
            ConnRead.ConnectionString = GestioneDB.CNS
            ConnRead.Open()

            transazione = ConnRead.BeginTransaction(IsolationLevel.ReadUncommitted)

            ' Without a clicked list row there is nothing to import. Leaving here still runs
            ' Finally, which clears _codOrdine and releases the connection.
            If _codordineOLD = String.Empty Then Exit Sub

            '1) PRENDERE TUTTE LE IMPOSTAZIONI VARIE DAL FORNITORE
            setImpostazionivarie()

            '3) FARE UNA INSERT PER GENERARE INTESTAZIONE ORDINE 
            creaIntestazione(ConnRead, transazione)
            ' With no order created (its message shown) nothing is imported or committed.
            If _codOrdine = String.Empty Then Exit Sub

            '4) ITERO SU TUTTE LE RIGHE PRENDENDOLE DA RIGHE OLD E CHIAMO LA SP ORDINARIA PER IMPORTARE PRODOTTI
            importOrdine(ConnRead, transazione)

            ' The commit comes before the error check, which uses its own connection. A failure in
            ' that check is only displayed and does not undo the imported order.
            transazione.Commit()

            '6) SE RISCONTRATI BUGS APRO FORM BUGS
            segnalaEventualiErroriGenerazione()


            Msg.Info("Importazione Ordine Effettuata!")

        Catch ex As Exception
            ' transazione is Nothing here only when opening the connection or beginning the
            ' transaction threw.
            If Not IsNothing(transazione) Then
                transazione.Rollback()
            End If

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            _codOrdine = String.Empty
            transazione = Nothing
            GestioneDB.KillConn(ConnRead)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the settings of _codFornitore through output parameters on a connection of its own. Of
    ''' the nineteen parameters, only four outputs are read back, into the fields later passed to
    ''' the product insert. Errors are displayed and swallowed, so the import continues with
    ''' whatever those fields already held.
    ''' </summary>
    Private Sub setImpostazionivarie()
        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            Dim par(18) As SqlParameter

            par(0) = GestioneDB.GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)
            par(1) = GestioneDB.GetPar_OUT("@decimalacq", 0, SqlDbType.Int)
            par(2) = GestioneDB.GetPar_OUT("@decimalqta", 0, SqlDbType.Int)
            par(3) = GestioneDB.GetPar_OUT("@percorsoPDF", "", SqlDbType.VarChar, 4000)
            par(4) = GestioneDB.GetPar_OUT("@ggvendita", 0, SqlDbType.Int)
            par(5) = GestioneDB.GetPar_OUT("@tipoGgVendita", False, SqlDbType.Bit)

            par(6) = GestioneDB.GetPar_OUT("@gestioneFocusRicerca", False, SqlDbType.Bit)
            par(7) = GestioneDB.GetPar_OUT("@tastoFocus", 0, SqlDbType.Int)
            par(8) = GestioneDB.GetPar_OUT("@rigaMultipla", 0, SqlDbType.Int)
            par(9) = GestioneDB.GetParDecimal_OUT("@aumentoPerc", Decimal.Zero, 18, 9)
            par(10) = GestioneDB.GetPar_OUT("@onlyNumbers", False, SqlDbType.Bit)

            par(11) = GestioneDB.GetPar_OUT("@calcoloPrezzi", 0, SqlDbType.Int)
            par(12) = GestioneDB.GetParDecimal_OUT("@calcoloPrezziPerc", Decimal.Zero, 18, 9)
            par(13) = GestioneDB.GetPar_OUT("@abilitaMultiFornitori", True, SqlDbType.Bit)
            par(14) = GestioneDB.GetPar_OUT("@rigaMultiplaGestioneQTA", 0, SqlDbType.TinyInt)
            par(15) = GestioneDB.GetPar_OUT("@disabilitaRicInsNewProdotti", False, SqlDbType.Bit)
            par(16) = GestioneDB.GetPar_OUT("@selezionaConfByEanSingolo", False, SqlDbType.Bit)
            par(17) = GestioneDB.GetPar_OUT("@Ordinamento", 0, SqlDbType.TinyInt)
            par(18) = GestioneDB.GetPar_OUT("@OrdinamentoCrescente", False, SqlDbType.Bit)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_NEW_ORDINI_SELECT_IMPO_VARIE_FOR_FORNITORE", par)

            ' par(1) is the @decimalacq output, par(4) @ggvendita, par(5) @tipoGgVendita and
            ' par(10) @onlyNumbers.
            _decimaliPrz = CInt(par(1).Value)
            _ggVenditaStatistica = CInt(par(4).Value)
            _tipoGgVenditaStatistica = CBool(par(5).Value)
            _codiciTabacchiSoloNumerici = CBool(par(10).Value)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally

            GestioneDB.KillConn(cn)
        End Try
    End Sub

    '    CREAZIONE TESTA ORDINE
    Private Sub creaIntestazione(ByRef conn As SqlConnection, ByRef transazione As SqlTransaction)
        ' Creates the new order header inside the caller's transaction. If the supplier is still
        ' TUTTI or @esito comes back False, it shows a message and returns with _codOrdine left
        ' empty; the caller stops on that. Database exceptions are rethrown so the caller rolls
        ' back.
        Try
            If _codFornitore = "TUTTI" Then
                Msg.Info("Selezionare prima il fornitore per cui inserire un NUOVO ordine!")
                Exit Sub
            End If

            Dim par(7) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@codazienda", AppParameters.Azienda, SqlDbType.NChar, 3)
            par(1) = GestioneDB.GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)
            par(2) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit)
            par(3) = GestioneDB.GetPar_OUT("@codeordine", "", SqlDbType.NChar, 16)
            ' @key receives AppParameters.Radice in upper case; the @numeroOrdine output is not
            ' read afterwards.
            par(4) = GestioneDB.GetPar__IN("@key", AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
            par(5) = GestioneDB.GetPar_OUT("@numeroOrdine", "", SqlDbType.BigInt)
            par(6) = GestioneDB.GetPar__IN("@tipoOrdine", _tipoOrdine, SqlDbType.TinyInt)

            ' Rebuilds the order date from the DATA cell of the current list row, keeping year
            ' through minute and setting seconds to zero to match SmallDateTime's minute
            ' precision. For example, a time of 09:41:37 is sent as 09:41:00. If the cell does not
            ' convert to Date, the exception aborts the whole import.
            Dim myDataOrdine As New Date(Year(CType(_dgv_Lista.Item("DATA", _dgv_Lista.CurrentCell.RowIndex).Value, Date)), Month(CType(_dgv_Lista.Item("DATA", _dgv_Lista.CurrentCell.RowIndex).Value, Date)), DateAndTime.Day(CType(_dgv_Lista.Item("DATA", _dgv_Lista.CurrentCell.RowIndex).Value, Date)), Hour(CType(_dgv_Lista.Item("DATA", _dgv_Lista.CurrentCell.RowIndex).Value, Date)), Minute(CType(_dgv_Lista.Item("DATA", _dgv_Lista.CurrentCell.RowIndex).Value, Date)), 0)

            par(7) = GestioneDB.GetPar__IN("@dataevento", myDataOrdine, SqlDbType.SmallDateTime)

            GestioneDB.EseguiSPInTransazione(conn, transazione, "SP_NEW_ORDINI_INSERT_ORDINE", par)

            If CBool(par(2).Value) = False Then
                Msg.Err("Creazione Nuovo Ordine Non Riuscita!")
                Exit Sub
            Else
                ' The @codeordine output becomes the code that every product step and the later
                ' error check use.
                _codOrdine = CStr(par(3).Value)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    Private Sub importOrdine(ByRef conn As SqlConnection, ByRef transazione As SqlTransaction)
        ' Works in two phases on the caller's transaction. First, each row of TABELLARIGHE is
        ' staged in its own call with its article code, quantity, unit, workstation and customer.
        ' Then a single call inserts the staged products into _codOrdine using the supplier
        ' settings. Exceptions are rethrown so the header is rolled back too.
        Try
            Dim par2(5) As SqlParameter

            ' With no rows loaded nothing is staged, but the insert procedure below is still
            ' called for the order.
            For Each riga As DataRow In TABELLARIGHE.Rows
                par2(0) = GestioneDB.GetPar__IN("@codArtFornitore", CStr(riga("CODFORNITORE")), SqlDbType.NChar, 16)
                ' QUANTITA is sent as a decimal with precision 18 and scale 9. A DBNull in any of
                ' the columns read here makes CStr or CDec throw, which rolls back the whole
                ' import.
                par2(1) = GestioneDB.GetParDecimal__IN("@qta", CDec(riga("QUANTITA")), 18, 9)
                par2(2) = GestioneDB.GetPar__IN("@udmR", CStr(riga("UNITA")), SqlDbType.NVarChar, 5)
                par2(3) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
                par2(4) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
                par2(5) = GestioneDB.GetPar__IN("@codCliente", CStr(riga("CLIENTE")), SqlDbType.NChar, 16)

                GestioneDB.EseguiSPInTransazione(conn, transazione, "SP_NEW_ORDINI_POPOLA_TABELLA_FOR_IMPORT", par2)
            Next

            'CHIAMATA SP ORDINARIA INSERIMENTO ARTICOLI IN ORDINE
            Dim par(9) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda, SqlDbType.NChar, 3)
            par(1) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            par(2) = GestioneDB.GetPar__IN("@codfornitore", _codFornitore, SqlDbType.NChar, 16)
            par(3) = GestioneDB.GetPar__IN("@codOperatore", Operatore._codice, SqlDbType.NChar, 16)
            par(4) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)

            ' These four values come from setImpostazionivarie, which the caller runs just before
            ' creating the header.
            par(5) = GestioneDB.GetPar__IN("@ggStatistica", _ggVenditaStatistica, SqlDbType.Int)
            par(6) = GestioneDB.GetPar__IN("@decimali", _decimaliPrz, SqlDbType.Int)
            par(7) = GestioneDB.GetPar__IN("@tipoGgStatistica", _tipoGgVenditaStatistica, SqlDbType.Bit)
            par(8) = GestioneDB.GetPar__IN("@controlloCodiceFornitoreNumerico", _codiciTabacchiSoloNumerici, SqlDbType.Bit)

            par(9) = GestioneDB.GetPar__IN("@tipoOrdine", _tipoOrdine, SqlDbType.TinyInt)

            GestioneDB.EseguiSPInTransazione(conn, transazione, "SP_NEW_ORDINI_IMPORT_INSERT_PRODOTTI_IN_ORDINE", par)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub segnalaEventualiErroriGenerazione()
        Dim conSegnalaBUGS As New SqlConnection
        Try
            conSegnalaBUGS.ConnectionString = GestioneDB.CNS
            conSegnalaBUGS.Open()
            Dim par3(1) As SqlParameter
            par3(0) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            par3(1) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit)

            GestioneDB.EseguiSPInTransazione(conSegnalaBUGS, Nothing, "SP_NEW_ORDINI_CHECK_BUGS", par3)

            If CBool(par3(1).Value) Then
                frmBugsOrdine = New A194_New_Ordini_Bugs(Me, Nothing, 0, 0, _codOrdine, "")

                ' Yes shows the error list modally; No calls eliminaLogBugs on the form without
                ' displaying it, so the logged errors are discarded. In both cases the form is
                ' disposed right after.
                If Msg.Question("Sono Presenti Errori nella generazione, VISUALIZZARLI ?") Then
                    frmBugsOrdine.ShowDialog(Me)
                Else
                    frmBugsOrdine.eliminaLogBugs()
                End If

                If Not IsNothing(frmBugsOrdine) Then frmBugsOrdine.Dispose()
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            ' Cleared in every case, so a failed check leaves no reference to the bug-report form.
            frmBugsOrdine = Nothing
            GestioneDB.KillConn(conSegnalaBUGS)
        End Try

    End Sub

    ''' <summary>
    ''' Defines the list grid columns by hand, and their DataPropertyName values must match the
    ''' column names the list procedure returns. CODORDINE and CODFORNITORE are hidden but read by
    ''' name on a row click, and DATA is read by name when the header is created, so renaming any of
    ''' them breaks those lookups.
    ''' </summary>
    Private Sub formattagrigliaLista()
        Dim colonnaCodFornitore As DataGridViewTextBoxColumn
        Dim colonnaCodOrdine As DataGridViewTextBoxColumn
        Dim colonnaFornitore As DataGridViewTextBoxColumn
        Dim colonnaData As DataGridViewTextBoxColumn
        Dim colonnaNumero As DataGridViewTextBoxColumn

        Try
            With _dgv_Lista
                .Columns.Clear()

                .DefaultCellStyle.BackColor = Color.DarkGray
                .DefaultCellStyle.ForeColor = Color.Black

            End With

            ' Setting Colonna Componente
            colonnaNumero = New DataGridViewTextBoxColumn
            With colonnaNumero
                .Visible = True
                .HeaderText = "Nunero"
                .DataPropertyName = "NUMEROORDINE"
                .Name = "NUMEROORDINE"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            colonnaFornitore = New DataGridViewTextBoxColumn
            With colonnaFornitore
                .Visible = True
                .HeaderText = "Tutti i Fornitori"
                .DataPropertyName = "DENOMINAZIONEFORNITORE"
                .Name = "DENOMINAZIONEFORNITORE"
                .Width = 150
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            colonnaData = New DataGridViewTextBoxColumn
            With colonnaData
                .Visible = True
                .HeaderText = "Data"
                .DataPropertyName = "DATA"
                .Name = "DATA"
                .Width = 220
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            colonnaCodOrdine = New DataGridViewTextBoxColumn
            With colonnaCodOrdine
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "CODORDINE"
                .Name = "CODORDINE"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            colonnaCodFornitore = New DataGridViewTextBoxColumn
            With colonnaCodFornitore
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "CODFORNITORE"
                .Name = "CODFORNITORE"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            _dgv_Lista.Columns.Add(colonnaNumero)
            _dgv_Lista.Columns.Add(colonnaFornitore)
            _dgv_Lista.Columns.Add(colonnaData)
            _dgv_Lista.Columns.Add(colonnaCodOrdine)
            _dgv_Lista.Columns.Add(colonnaCodFornitore)

            ' Sorting is disabled on every column, so rows stay in the order the procedure
            ' returned them.
            For Each col As DataGridViewColumn In _dgv_Lista.Columns
                col.SortMode = DataGridViewColumnSortMode.NotSortable
            Next


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' With AutoGenerateColumns off, only these seven columns appear, whatever else the rows
    ''' procedure returns. CLIENTE and CODARTICOLO are hidden. The import reads CODFORNITORE,
    ''' QUANTITA, UNITA and CLIENTE from the table, not from these grid columns.
    ''' </summary>
    Private Sub formattagrigliaRighe()
        Dim colonnaCliente As DataGridViewTextBoxColumn

        Dim colonnaCodArticolo As DataGridViewTextBoxColumn

        Dim colonnaQta As DataGridViewTextBoxColumn
        Dim colonnaCodice As DataGridViewTextBoxColumn
        Dim colonnaDenominazione As DataGridViewTextBoxColumn
        Dim colonnaUdm As DataGridViewTextBoxColumn
        Dim colonnaDenCliente As DataGridViewTextBoxColumn

        Try
            With _dgv_righe
                .Columns.Clear()

                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .RowHeadersVisible = False
                .AutoGenerateColumns = False
            End With

            ' Setting Colonna Componente
            colonnaCodice = New DataGridViewTextBoxColumn
            With colonnaCodice
                .Visible = True
                .HeaderText = "Codice"
                .DataPropertyName = "CODFORNITORE"
                .Name = "CODFORNITORE"
                .Width = 100

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            colonnaDenominazione = New DataGridViewTextBoxColumn
            With colonnaDenominazione
                .Visible = True
                .HeaderText = "Denominazione"
                .DataPropertyName = "DENOMINAZIONE"
                .Name = "DENOMINAZIONE"
                .Width = 250
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            colonnaQta = New DataGridViewTextBoxColumn
            With colonnaQta
                .Visible = True
                .HeaderText = "Qta"
                .DataPropertyName = "QUANTITA"
                .Name = "QUANTITA"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(System.Decimal)
                ' Shows up to nine decimals with no trailing zeros, matching the scale used for
                ' @qta: 2.500000000 displays as 2.5 and 3 as 3.
                .DefaultCellStyle.Format = "0.#########"
            End With

            colonnaUdm = New DataGridViewTextBoxColumn
            With colonnaUdm
                .Visible = True
                .HeaderText = "Unità"
                .DataPropertyName = "UNITA"
                .Name = "UNITA"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            colonnaDenCliente = New DataGridViewTextBoxColumn
            With colonnaDenCliente
                .Visible = True
                .HeaderText = "Cliente"
                .DataPropertyName = "DENCLIENTE"
                .Name = "DENCLIENTE"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            colonnaCliente = New DataGridViewTextBoxColumn
            With colonnaCliente
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "CLIENTE"
                .Name = "CLIENTE"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            colonnaCodArticolo = New DataGridViewTextBoxColumn
            With colonnaCodArticolo
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "CODARTICOLO"
                .Name = "CODARTICOLO"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            _dgv_righe.Columns.Add(colonnaCodice)
            _dgv_righe.Columns.Add(colonnaDenominazione)
            _dgv_righe.Columns.Add(colonnaQta)
            _dgv_righe.Columns.Add(colonnaUdm)
            _dgv_righe.Columns.Add(colonnaDenCliente)
            _dgv_righe.Columns.Add(colonnaCliente)
            _dgv_righe.Columns.Add(colonnaCodArticolo)

            ' As in the list grid, the user cannot sort any column, so the displayed order follows
            ' the table.
            For Each col As DataGridViewColumn In _dgv_righe.Columns
                col.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

End Class
