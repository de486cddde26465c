' Form logic for a goods-movement document: rows are added by product code or barcode, edited
' (quantity, prices, unit, sign, origin or destination), deleted, and printed as reports. Each
' database routine opens its own SqlConnection from GestioneDB.CNS(), runs one stored procedure
' with a parameter array, reads its output parameters, and passes the connection to
' GestioneDB.KillConn in Finally. The four update routines turn a non-empty @MSG output into an
' exception, and every insert and update routine rethrows to its caller; eliminaRiga,
' prodottiSpostati and the report routines show errors through Msg.Err instead. The form fields
' _nDocumento and _dataDocumento tie inserts and the document report to the current document.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Imports Retail.StringEnumerator
Imports Retail.Costanti.GestioneErrori
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine


Partial Public Class A206_SpostamentiMerci
    Inherits System.Windows.Forms.Form

#Region "Routines"

    ''' <summary>
    ''' Moves the grid's current cell to the QTA cell of the first row whose IDRIGA matches, then
    ''' opens it for editing. If no row matches, the grid is left as it was.
    ''' </summary>
    Private Sub findProdottoInGriglia(ByVal IDRIGA As Long)
        Dim dgv_documenti As DataGridView = Nothing
        Try
            dgv_documenti = _dgv_righe

            Dim count As Integer = 0
            count = dgv_documenti.RowCount
            ' A linear scan over every row, comparing the IDRIGA cell with the parameter; Exit For
            ' stops at the first match, so a duplicate id further down is never reached.
            For i As Integer = 0 To count - 1
                If (dgv_documenti.Item("IDRIGA", i).Value = IDRIGA) Then
                    dgv_documenti.CurrentCell = dgv_documenti.Item("QTA", i)
                    dgv_documenti.ClearSelection()
                    ' BeginEdit(True) selects the whole cell content, so typing replaces the
                    ' quantity instead of appending to it.
                    dgv_documenti.BeginEdit(True)
                    Exit For
                End If
            Next
        Catch ex As Exception
            'Richiamo la Gestione degli Errori.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        Finally
            ' Only the local reference is cleared; the grid itself is untouched.
            If Not IsNothing(dgv_documenti) Then
                dgv_documenti = Nothing
            End If
        End Try
    End Sub
 
    ''' <summary>
    ''' Adds a row to the current document for a product chosen by code, with supplier code,
    ''' description and purchase price, and then focuses the new row's quantity.
    ''' </summary>
    Private Sub insertProdotto(ByVal codiceProdotto As String,
                               ByVal codiceProdottoForn As String,
                               ByVal denominazione As String,
                               ByVal prezzoAcq As Decimal)

        Dim conn As New SqlConnection

        Try
            conn.ConnectionString = GestioneDB.CNS()
            conn.Open()

            ' Thirteen parameters, indexes 0 to 12; @IDRIGA at index 6 is the only output and
            ' carries the id of the row that was created.
            Dim par(12) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@NUMDOC", _nDocumento, SqlDbType.Int)
            par(1) = GestioneDB.GetPar__IN("@DATADOC", _dataDocumento, SqlDbType.SmallDateTime)
            par(2) = GestioneDB.GetPar__IN("@CODICETGS", codiceProdotto, SqlDbType.NChar, 16)
            par(3) = GestioneDB.GetPar__IN("@CODOPERATORE", Operatore._codice, SqlDbType.NChar, 16)
            par(4) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", AppParameters.Postazione, SqlDbType.NChar, 10)
            par(5) = GestioneDB.GetPar__IN("@KEYAZ", AppParameters.Azienda, SqlDbType.NChar, 3)
            par(6) = GestioneDB.GetPar_OUT("@IDRIGA", 0, SqlDbType.BigInt)
            par(7) = GestioneDB.GetPar__IN("@CODFORNITORE", codiceProdottoForn, SqlDbType.NChar, 16)
            par(8) = GestioneDB.GetPar__IN("@DEN", denominazione, SqlDbType.VarChar, 100)
            par(9) = GestioneDB.GetParDecimal__IN("@PRZ_ACQ", prezzoAcq, 18, 9)
            ' The state of the "repeat destination" checkbox is sent as a bit, so the stored
            ' procedure decides from it how to fill the new row's destination.
            par(10) = GestioneDB.GetPar__IN("@RIPETI_DESTINAZIONE", _chk_ripetiDestinazione.Checked, SqlDbType.Bit)
            par(11) = GestioneDB.GetPar__IN("@TIPOOGGETTO", Libreria_Impostazioni._VG_STORICO_SPOSTAMENTI_TIPOOGGETTO, SqlDbType.NVarChar, 400)
            par(12) = GestioneDB.GetPar__IN("@OGGETTOPARTENZA", Libreria_Impostazioni._VG_STORICO_SPOSTAMENTI_OGGETTOPARTENZA, SqlDbType.NVarChar, 400)
            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_STORICO_SPOSTAMENTI_INSERT", par)

            ' An id of 0 means no row was created, so the grid is neither reloaded nor searched.
            If CLng(par(6).Value) = 0 Then
                Exit Sub
            End If

            ' The reload has to come before the search; otherwise findProdottoInGriglia would scan
            ' rows that do not yet contain the new IDRIGA.
            riempiGrigliaRighe()

            findProdottoInGriglia(CLng(par(6).Value))

        Catch ex As Exception

            ' The error goes to the caller, which must handle it; the connection is still passed
            ' to KillConn by Finally.
            Throw ex

        Finally
            'Chiudo la connessione.
            GestioneDB.KillConn(conn)
        End Try
    End Sub

    Private Sub InsertProdottoByBarcode(ByVal barcode As String)

        Dim conn As New SqlConnection
        Dim IDRIGA As Long


        Try
            conn.ConnectionString = GestioneDB.CNS()
            conn.Open()

            Dim par(9) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@NUMDOC", _nDocumento, SqlDbType.Int)
            par(1) = GestioneDB.GetPar__IN("@DATADOC", _dataDocumento, SqlDbType.SmallDateTime)
            par(2) = GestioneDB.GetPar__IN("@EAN", barcode, SqlDbType.NChar, 20)
            par(3) = GestioneDB.GetPar__IN("@CODOPERATORE", Operatore._codice, SqlDbType.NChar, 16)
            par(4) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", AppParameters.Postazione, SqlDbType.NChar, 10)
            par(5) = GestioneDB.GetPar__IN("@KEYAZ", AppParameters.Azienda, SqlDbType.NChar, 3)
            par(6) = GestioneDB.GetPar_OUT("@IDRIGA", 0, SqlDbType.BigInt)
            par(7) = GestioneDB.GetPar__IN("@RIPETI_DESTINAZIONE", _chk_ripetiDestinazione.Checked, SqlDbType.Bit)
            par(8) = GestioneDB.GetPar__IN("@TIPOOGGETTO", Libreria_Impostazioni._VG_STORICO_SPOSTAMENTI_TIPOOGGETTO, SqlDbType.NVarChar, 400)
            par(9) = GestioneDB.GetPar__IN("@OGGETTOPARTENZA", Libreria_Impostazioni._VG_STORICO_SPOSTAMENTI_OGGETTOPARTENZA, SqlDbType.NVarChar, 400)
            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_STORICO_SPOSTAMENTI_INSERT_PRODOTTO_BY_BARCODE", par)

            IDRIGA = par(6).Value

            ' For example, @IDRIGA = 57 reloads the grid and focuses row 57, while -2 only shows
            ' the non-unique barcode message. A value below -3 matches no branch and shows
            ' nothing.
            If IDRIGA > 0 Then
                riempiGrigliaRighe()
                findProdottoInGriglia(par(6).Value)
            ElseIf IDRIGA = 0 Then
                Msg.Err("Prodotto NON aggiunto!", True)

            ElseIf IDRIGA = -1 Then
                ' The missing-product case is reported with Msg.Question rather than Msg.Err.
                Msg.Question("Prodotto NON presente nell'anagrafica", True)
            ElseIf IDRIGA = -2 Then
                Msg.Err("Barcode NON univoco!", True)
            ElseIf IDRIGA = -3 Then
                Msg.Err("Prodotto NON aggiunto! Incongruenze nell'Anagrafica!", True)
            End If

        Catch ex As Exception

            Throw ex

        Finally
            'Chiudo la connessione.
            GestioneDB.KillConn(conn)

            ' These three text boxes are cleared in Finally, so they are emptied after success,
            ' after every failure code and after an exception alike.
            _txt_descrizione.Text = ""
            _txt_codice.Text = ""
            _txt_barcode.Text = ""
        End Try
    End Sub

    Private Sub aggiornaRiga(ByVal idRiga As Long,
                             ByVal qtamodificata As Decimal,
                             ByVal przacq As Decimal,
                             ByVal przven As Decimal)
        Dim conn As New SqlConnection

        Try
            conn.ConnectionString = GestioneDB.CNS()
            conn.Open()

            ' Every decimal goes in or out with precision 18 and scale 9. @RIGO and @RIGOV are
            ' outputs, and @MSG comes back empty when the update succeeded.
            Dim par(7) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@IDRIGA", idRiga, SqlDbType.BigInt)
            par(1) = GestioneDB.GetParDecimal__IN("@QTA", qtamodificata, 18, 9)
            par(2) = GestioneDB.GetParDecimal__IN("@PRZ_ACQ", przacq, 18, 9)
            par(3) = GestioneDB.GetParDecimal_OUT("@RIGO", 0, 18, 9)
            par(4) = GestioneDB.GetPar__IN("@CODOPERATORE", Operatore._codice, SqlDbType.NChar, 16)
            par(5) = GestioneDB.GetParDecimal__IN("@PRZ_VEN", przven, 18, 9)
            par(6) = GestioneDB.GetParDecimal_OUT("@RIGOV", 0, 18, 9)
            par(7) = GestioneDB.GetPar_OUT("@MSG", String.Empty, SqlDbType.NVarChar, 400)
            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_STORICO_SPOSTAMENTI_UPDATE", par)

            ' A message from the stored procedure becomes an exception carrying that text. Because
            ' this happens before the field assignments, _qta, _rigo and _rigoV keep their
            ' previous values when the update is refused.
            If CStr(par(7).Value) <> String.Empty Then
                Throw New Exception(par(7).Value)
            End If

            _qta = qtamodificata
            _rigo = par(3).Value
            _rigoV = par(6).Value

        Catch ex As Exception

            Throw ex

        Finally
            'Chiudo la connessione.
            GestioneDB.KillConn(conn)
        End Try
    End Sub

    ''' <summary>
    ''' Changes a row's unit and returns the recalculated totals through the ByRef parameters rigo
    ''' and rigov. The segno value is sent along so the stored procedure can use the row's sign in
    ''' the recalculation.
    ''' </summary>
    Private Sub aggiornaUnitaRiga(ByVal idRiga As Long, ByVal idUnita As Byte, ByRef rigo As Decimal, ByVal segno As String, ByRef rigov As Decimal)

        Dim conn As New SqlConnection

        Try
            conn.ConnectionString = GestioneDB.CNS()
            conn.Open()

            Dim par(6) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@IDRIGA", idRiga, SqlDbType.BigInt)
            par(1) = GestioneDB.GetPar__IN("@IDUNITA", idUnita, SqlDbType.TinyInt)
            par(2) = GestioneDB.GetParDecimal_OUT("@RIGO", 0, 18, 9)
            par(3) = GestioneDB.GetPar__IN("@CODOPERATORE", Operatore._codice, SqlDbType.NChar, 16)
            par(4) = GestioneDB.GetPar_OUT("@MSG", String.Empty, SqlDbType.NVarChar, 400)
            ' @SEGNO is declared NVarChar(1), so only a single character is expected.
            par(5) = GestioneDB.GetPar__IN("@SEGNO", segno, SqlDbType.NVarChar, 1)
            par(6) = GestioneDB.GetParDecimal_OUT("@RIGOV", 0, 18, 9)
            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_STORICO_SPOSTAMENTI_UPDATE_UNITA_RIGA", par)

            ' On a refusal message the exception leaves before rigo and rigov are written, so the
            ' caller's variables keep their old values.
            If CStr(par(4).Value) <> String.Empty Then
                Throw New Exception(par(4).Value)
            End If

            ' Only rigo is rounded, to 9 decimals with midpoint away from zero (for example
            ' 0.0000000005 becomes 0.000000001); rigov is passed back as returned.
            rigo = Math.Round(CDec(par(2).Value), 9, MidpointRounding.AwayFromZero)
            rigov = CDec(par(6).Value)

        Catch ex As Exception

            Throw ex

        Finally
            'Chiudo la connessione.
            GestioneDB.KillConn(conn)
        End Try
    End Sub

    ''' <summary>
    ''' Changes a row's sign and returns the recomputed rigo and rigov by reference, following the
    ''' same message check and rounding as aggiornaUnitaRiga.
    ''' </summary>
    Private Sub aggiornaSegnoRiga(ByVal idRiga As Long, ByVal segno As String, ByRef rigo As Decimal, ByRef rigov As Decimal)

        Dim conn As New SqlConnection

        Try
            conn.ConnectionString = GestioneDB.CNS()
            conn.Open()

            Dim par(5) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@IDRIGA", idRiga, SqlDbType.BigInt)
            par(1) = GestioneDB.GetPar__IN("@SEGNO", segno, SqlDbType.NVarChar, 1)
            par(2) = GestioneDB.GetPar__IN("@CODOPERATORE", Operatore._codice, SqlDbType.NChar, 16)
            par(3) = GestioneDB.GetPar_OUT("@MSG", String.Empty, SqlDbType.NVarChar, 400)
            par(4) = GestioneDB.GetParDecimal_OUT("@RIGO", 0, 18, 9)
            par(5) = GestioneDB.GetParDecimal_OUT("@RIGOV", 0, 18, 9)
            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_STORICO_SPOSTAMENTI_UPDATE_SEGNO_RIGA", par)

            If CStr(par(3).Value) <> String.Empty Then
                Throw New Exception(par(3).Value)
            End If

            rigo = Math.Round(CDec(par(4).Value), 9, MidpointRounding.AwayFromZero)
            rigov = CDec(par(5).Value)

        Catch ex As Exception

            Throw ex

        Finally
            'Chiudo la connessione.
            GestioneDB.KillConn(conn)
        End Try
    End Sub

    ''' <summary>
    ''' Sets an origin or destination object on a row. The target column is named by the NomeColonna
    ''' string and applied by the stored procedure; only a possible error message comes back.
    ''' </summary>
    Private Sub aggiornaPartDest(ByVal idRiga As Long, ByVal codiceOggetto As String, ByVal NomeColonna As String)
        Dim conn As New SqlConnection

        Try
            conn.ConnectionString = GestioneDB.CNS()
            conn.Open()

            Dim par(4) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@IDRIGA", idRiga, SqlDbType.BigInt)
            par(1) = GestioneDB.GetPar__IN("@CODOGGETTO", codiceOggetto, SqlDbType.NChar, 16)
            par(2) = GestioneDB.GetPar__IN("@COLONNA", NomeColonna, SqlDbType.NVarChar, 200)
            par(3) = GestioneDB.GetPar__IN("@CODOPERATORE", Operatore._codice, SqlDbType.NChar, 16)
            par(4) = GestioneDB.GetPar_OUT("@MSG", String.Empty, SqlDbType.NVarChar, 400)
            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_STORICO_SPOSTAMENTI_UPDATE_PARTENZA_DESTINAZIONE_RIGA", par)

            If CStr(par(4).Value) <> String.Empty Then
                Throw New Exception(par(4).Value)
            End If

        Catch ex As Exception

            Throw ex

        Finally
            'Chiudo la connessione.
            GestioneDB.KillConn(conn)
        End Try
    End Sub

    Private Function eliminaRiga(ByVal idriga As Long) As Boolean

        Dim conn As New SqlConnection


        Try
            'Imposto la stringa di connessione.
            conn.ConnectionString = GestioneDB.CNS()
            'Apro la connessione.
            conn.Open()
            Dim par(1) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@idriga", idriga, SqlDbType.BigInt)
            par(1) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit)
            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_STORICO_SPOSTAMENTI_DELETE", par)
            ' The output bit is converted implicitly to Boolean when it is returned.
            Return par(1).Value


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        Finally

            'Chiudo la connessione.
            GestioneDB.KillConn(conn)
        End Try
    End Function

    ''' <summary>
    ''' Prints the current document. It gathers the header parameters, loads the document's rows
    ''' together with their total, and shows the report in a modal viewer, also saving a PDF when
    ''' the target folder exists.
    ''' </summary>
    Private Sub generazioneReport()
        Try


            Cursor.Current = Cursors.WaitCursor
            ' Five report parameters, indexes 0 to 4. Each NomeCampo has to match a field name the
            ' report template expects.
            Dim _VL_param(4) As _Strutture.ParametroReport
            _VL_param(0).NomeCampo = "RagioneSociale"
            _VL_param(0).Valore = AppParameters.Proprietario
            _VL_param(1).NomeCampo = "Documento"
            _VL_param(1).Valore = _nDocumento
            _VL_param(2).NomeCampo = "Data"
            _VL_param(2).Valore = _dataDocumento.ToString()
            _VL_param(3).NomeCampo = "Note"
            _VL_param(3).Valore = _txt_note.Text.TrimEnd
            Dim _VL_DS_REPORT As New DataSet("NEW_REPORT")

            Dim _VL_TotValore As Decimal = 0
            ' prodottiSpostati fills _VL_TotValore by reference, so this call has to come before
            ' TOTVALORE is set.
            _VL_DS_REPORT.Tables.Add(prodottiSpostati(_VL_TotValore))
            _VL_param(4).NomeCampo = "TOTVALORE"
            ' With the price-precision setting on, a total of 12.5 becomes "12.5000"; otherwise it
            ' becomes "12.50".
            _VL_param(4).Valore = Format(_VL_TotValore, IIf(Libreria_Impostazioni._VG_PRECISIONEPREZZI_Attivo = True, "0.0000", "0.00"))


            Dim grdprint As New NuovaReportViewer

            Dim path As String = String.Empty
            path = "C:\PROGETTI_RETAIL\MASTER\Reports\Effettivi\SPOSTAMENTI_MERCE\"
            ' If the folder is missing, path is emptied and the report is still shown; only the
            ' automatic PDF save is skipped.
            If Not System.IO.Directory.Exists(path) Then
                path = String.Empty
                Msg.Info("La cartella per il salvataggio Automatico del File PDF non Esiste, verrà comunque Visualizzato il Documento.", True)
            Else
                ' The format "yyyy-M-d Hms" does not zero-pad, so a document 15 printed at 9:05:03
                ' gets a file name ending "Num_15 -- <year>-<month>-<day> 953.pdf".
                path = path & "Spostamento_Merce_Num_" & _nDocumento.ToString & " -- " & Now.ToString("yyyy-M-d Hms") & ".pdf"
            End If
            grdprint.VisualizzaReport("C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\STORICO_SPOSTAMENTI_MERCI_REPORT.rpt", _VL_param, _VL_DS_REPORT, path)

            ' ShowDialog blocks until the viewer closes, so Dispose runs only after the user has
            ' finished with the report.
            grdprint.ShowDialog(Me)
            grdprint.Dispose()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Loads the rows of the current document into a table named RPT_STORICO_SPOSTAMENTI and writes
    ''' the document total into totDocumento.
    ''' </summary>
    Private Function prodottiSpostati(ByRef totDocumento As Decimal) As DataTable
        Dim ds As DataTable = Nothing
        Dim conn As New SqlConnection
        Try
            ds = New DataTable("RPT_STORICO_SPOSTAMENTI")
            'Imposto la stringa di connessione.
            conn.ConnectionString = GestioneDB.CNS()
            'Apro la connessione.
            conn.Open()
            ''imposto i parametri.
            Dim par(4) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@NUMDOC", _nDocumento, SqlDbType.Int)
            par(1) = GestioneDB.GetPar__IN("@KEYAZ", AppParameters.Azienda, SqlDbType.NChar, 3)
            par(2) = GestioneDB.GetParDecimal_OUT("@TOTDOCUMENTO", 0, 18, 9)
            ' @CHIUSO is always sent as True here.
            par(3) = GestioneDB.GetPar__IN("@CHIUSO", True, SqlDbType.Bit)
            par(4) = GestioneDB.GetPar__IN("@TIPOOGGETTO", Libreria_Impostazioni._VG_STORICO_SPOSTAMENTI_TIPOOGGETTO, SqlDbType.NVarChar, 400)
            ''eseguo quanto richiesto.
            GestioneDB.FillDataTableBySPInTransazione(conn, Nothing, "SP_STORICO_SPOSTAMENTI_SELECT", par, ds)

            ' This assignment is reached only if the fill succeeded; after an error the caller's
            ' total stays as it was.
            totDocumento = par(2).Value

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        Finally
            'Chiudo la connessione.
            GestioneDB.KillConn(conn)
        End Try

        ' The table is created before the connection is opened, so even after an error a table is
        ' returned, possibly empty, and generazioneReport can still add it to its DataSet.
        Return ds
    End Function

#End Region

#Region "Eventi"
    ''' <summary>
    ''' generazioneReportStorico catches its own errors, so this handler only sees an exception
    ''' raised outside that routine's Try.
    ''' </summary>
    Private Sub _bn_stampaStorico_Click(sender As System.Object, e As System.EventArgs) Handles _bn_stampaStorico.Click
        Try
            generazioneReportStorico()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try

    End Sub
    ''' <summary>
    ''' Prints the history report for the date and time range chosen on the form, using the literal
    ''' "Storico" as the document label and no PDF save path.
    ''' </summary>
    Private Sub generazioneReportStorico()
        Try


            Cursor.Current = Cursors.WaitCursor
            Dim _VL_param(5) As _Strutture.ParametroReport
            _VL_param(0).NomeCampo = "RagioneSociale"
            _VL_param(0).Valore = AppParameters.Proprietario
            _VL_param(1).NomeCampo = "Documento"
            _VL_param(1).Valore = "Storico"

            Dim _VL_TotValore As Decimal = 0
            Dim _VL_DS_REPORT As New DataSet("NEW_REPORT")
            ' The total is formatted only after this call, so the report shows whatever value the
            ' call leaves in _VL_TotValore.
            _VL_DS_REPORT.Tables.Add(prodottiSpostatiStorico(_VL_TotValore))
            _VL_param(2).NomeCampo = "TOTVALORE"
            _VL_param(2).Valore = Format(_VL_TotValore, IIf(Libreria_Impostazioni._VG_PRECISIONEPREZZI_Attivo = True, "0.0000", "0.00"))


            Dim _VL_DATAINI_REPORT As Date
            ' The date and the time of each bound come from separate pickers: the date from
            ' _dtp_dal and the time from _dtp_DAOraDoc.
            _VL_DATAINI_REPORT = _dtp_dal.Value.AddSeconds(0 - _dtp_dal.Value.Second)
            Dim _VL_ORAINI_REPORT As Date
            _VL_ORAINI_REPORT = _dtp_DAOraDoc.Value.AddSeconds(0 - _dtp_DAOraDoc.Value.Second)
            _VL_param(3).NomeCampo = "dalladata"
            ' The text is built without zero padding: day 5, month 3 at 9:07 gives "5/3/<year>
            ' 9:7".
            _VL_param(3).Valore = CStr(_VL_DATAINI_REPORT.Day) & "/" & CStr(_VL_DATAINI_REPORT.Month) & "/" & CStr(_VL_DATAINI_REPORT.Year) & " " & _
                                   CStr(_VL_ORAINI_REPORT.Hour) & ":" & CStr(_VL_ORAINI_REPORT.Minute)

            Dim _VL_DATAFINE_REPORT As Date
            _VL_DATAFINE_REPORT = _dtp_al.Value.AddSeconds(0 - _dtp_al.Value.Second)
            Dim _VL_ORAFINE_REPORT As Date
            _VL_ORAFINE_REPORT = _dtp_AOraDoc.Value.AddSeconds(0 - _dtp_AOraDoc.Value.Second)

            ' The end bound is built the same way, from _dtp_al for the date and _dtp_AOraDoc for
            ' the time.
            _VL_param(4).NomeCampo = "alladata"
            _VL_param(4).Valore = CStr(_VL_DATAFINE_REPORT.Day) & "/" & CStr(_VL_DATAFINE_REPORT.Month) & "/" & CStr(_VL_DATAFINE_REPORT.Year) & " " & _
                                   CStr(_VL_ORAFINE_REPORT.Hour) & ":" & CStr(_VL_ORAFINE_REPORT.Minute)
            _VL_param(5).NomeCampo = "Note"
            _VL_param(5).Valore = _txt_note.Text.TrimEnd

            Dim grdprint As New NuovaReportViewer

            ' An empty path is passed here, so the history report is only displayed and never
            ' saved to a PDF by this routine.
            grdprint.VisualizzaReport("C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\STORICO_SPOSTAMENTI_MERCI_REPORT_STORICO.rpt", _VL_param, _VL_DS_REPORT, String.Empty)

            grdprint.ShowDialog(Me)
            grdprint.Dispose()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub


#End Region

End Class
