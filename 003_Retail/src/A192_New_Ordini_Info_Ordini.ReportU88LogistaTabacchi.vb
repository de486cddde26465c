' Builds three outputs for an order's tobacco lines: a fax-style U88 report, an Excel sheet for
' upload to the Logista site, and a tabacchi order report. Each report fills an array of named
' report parameters from AppParameters and form fields, then loads the body rows into a DataTable
' through a stored procedure on its own connection. Both are handed to NuovaReportViewer together
' with an optional PDF path under _cartellaPDF. The data functions rethrow errors, and the calling
' Subs catch them and show them through Msg.Err. All paths read the shared form state _codOrdine,
' _catTabacchi, _codCliente, _escludiValoriAZero and _numeroOrdine.
Imports ExcelEngine
Imports GemBox.Spreadsheet
Imports System.Data.SqlClient

Partial Public Class A192_New_Ordini_Info_Ordini
    Inherits System.Windows.Forms.Form


#Region "Report U88 DataFax"

    ''' <summary>
    ''' funzione che si occupa di gestire la visualizzazione del report dell'ordine 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub generazioneReportU88Datafax(ByVal urgente As Boolean)
        ' Any exception, including one from GetDATIU88DataFax, is caught at the end, so the viewer
        ' is never opened with partial data.
        Try
            'TESTATA DEL REPORT DATA_FAX
            Dim par(25) As _Strutture.ParametroReport
            par(0).NomeCampo = "DepFisc"
            par(0).Valore = AppParameters.Deposito

            par(1).NomeCampo = "NumRiv"
            par(1).Valore = AppParameters.Nrivendita

            par(2).NomeCampo = "Comune"
            par(2).Valore = AppParameters.Comune

            par(3).NomeCampo = "Titolare"
            par(3).Valore = AppParameters.Titolare

            'recupero la testata data_fax dalle impostazioni locali
            par(4).NomeCampo = "nome"
            par(4).Valore = AppParameters.nome_u88datafax

            par(5).NomeCampo = "cognome"
            par(5).Valore = AppParameters.Cognome_u88datafax

            par(6).NomeCampo = "tel"
            par(6).Valore = AppParameters.tel_u88datafax

            par(7).NomeCampo = "codice_cliente"
            par(7).Valore = AppParameters.codice_cliente_u88datafax

            'prendo il campo richiesta
            par(8).NomeCampo = "RichNum01"
            ' The request and type fields are sent as a single space, so the template gets a value
            ' for each field but prints nothing.
            par(8).Valore = " "

            par(9).NomeCampo = "RichNum02"
            par(9).Valore = " "

            par(10).NomeCampo = "RichNum03"
            par(10).Valore = " "

            par(11).NomeCampo = "RichNum04"
            par(11).Valore = " "

            par(12).NomeCampo = "Tipo"
            par(12).Valore = " "

            'prendo la data
            'prendo la prima cifra del day
            par(13).NomeCampo = "G01"
            ' Day.ToString has no leading zero, so a one-digit day is padded here. Day 7 gives G01
            ' "0" and G02 "7", while day 23 gives G01 "2" (Mid is 1-based, so the start is Len-1 =
            ' 1) and G02 "3".
            If Len(dataConsegna.Day.ToString) > 1 Then
                par(13).Valore = Mid(dataConsegna.Day.ToString, Len(dataConsegna.Day.ToString) - 1, 1)
            Else
                par(13).Valore = "0"
            End If
            'seconda cifra day
            par(14).NomeCampo = "G02"
            ' Day.ToString has at least one character, so this takes the last digit of the day.
            If Len(dataConsegna.Day.ToString) > 0 Then
                par(14).Valore = Mid(dataConsegna.Day.ToString, Len(dataConsegna.Day.ToString), 1)
            Else
                par(14).Valore = "0"
            End If

            'prendo la prima cifra del mese
            par(15).NomeCampo = "M01"
            ' Month uses the same padding as the day: month 3 gives M01 "0" and M02 "3", and month
            ' 11 gives "1" and "1".
            If Len(dataConsegna.Month.ToString) > 1 Then
                par(15).Valore = Mid(dataConsegna.Month.ToString, Len(dataConsegna.Month.ToString) - 1, 1)
            Else
                par(15).Valore = "0"
            End If
            'seconda cifra del mese
            par(16).NomeCampo = "M02"
            If Len(dataConsegna.Month.ToString) > 0 Then
                par(16).Valore = Mid(dataConsegna.Month.ToString, Len(dataConsegna.Month.ToString), 1)
            Else
                par(16).Valore = "0"
            End If

            par(17).NomeCampo = "A01"
            ' Year digits are taken at fixed positions 3 and 4, so the code expects a four-digit
            ' year, and the year part of "2024" becomes "2" and "4".
            par(17).Valore = Mid(dataConsegna.Year.ToString, 3, 1)

            par(18).NomeCampo = "A02"
            par(18).Valore = Mid(dataConsegna.Year.ToString, 4, 1)

            ' prendo le cifre del peso
            par(19).NomeCampo = "T01"
            ' T01 to T07 are the weight digits. They start blank here and are overwritten once the
            ' total weight is known.
            par(19).Valore = " "

            par(20).NomeCampo = "T02"
            par(20).Valore = " "

            par(21).NomeCampo = "T03"
            par(21).Valore = " "

            ''su 01=KG oppure 30=NR
            par(22).NomeCampo = "T04"
            par(22).Valore = " "

            par(23).NomeCampo = "T05"
            par(23).Valore = " "

            par(24).NomeCampo = "T06"
            par(24).Valore = " "

            par(25).NomeCampo = "T07"
            par(25).Valore = " "

            'CORPO DEL REPORT
            Dim dtsSP As New DataSet("SETDATI")
            ' pesoTot is passed ByRef and set by GetDATIU88DataFax from the stored procedure's
            ' output parameter.
            Dim pesoTot As Double = 0
            dtsSP.Tables.Add(GetDATIU88DataFax(pesoTot))


            'calcolo peso totale scaricato da sp_get_DatiReportSCARICO function

            'trasformo il valore peso aggiungendo 3 cifre in piu' per poi ciclare stringa e caricarlo nei 7 parametri localizzati
            Dim _PesoTotConDecimali As Double = Math.Round(pesoTot * 1000, 0, MidpointRounding.AwayFromZero)
            Dim _PesoTotConDecimali_STR As String = _PesoTotConDecimali.ToString
            ' The string always has at least one character, so T04 to T07 start at "0" and small
            ' weights are zero-padded there, while T01 to T03 stay blank unless enough digits
            ' exist.
            If Len(_PesoTotConDecimali_STR) > 0 Then
                par(22).Valore = "0" 'su 01=KG oppure 30=NR
                par(23).Valore = "0"
                par(24).Valore = "0"
                par(25).Valore = "0"
            End If

            ' Digits are placed right-aligned, counting back from the end of the string. For
            ' "12345", T01 and T02 stay blank and T03 to T07 get 1, 2, 3, 4, 5, so T01 to T04 hold
            ' the whole kilos and T05 to T07 hold the thousandths. Digits beyond seven are not
            ' shown.
            If Len(_PesoTotConDecimali_STR) > 6 Then
                par(19).Valore = Mid(_PesoTotConDecimali_STR, Len(_PesoTotConDecimali_STR) - 6, 1)
            End If
            If Len(_PesoTotConDecimali_STR) > 5 Then
                par(20).Valore = Mid(_PesoTotConDecimali_STR, Len(_PesoTotConDecimali_STR) - 5, 1)
            End If
            If Len(_PesoTotConDecimali_STR) > 4 Then
                par(21).Valore = Mid(_PesoTotConDecimali_STR, Len(_PesoTotConDecimali_STR) - 4, 1)
            End If

            'decimali
            If Len(_PesoTotConDecimali_STR) > 3 Then
                ' T04 takes the fourth character from the right, which is the units digit of the
                ' whole part after scaling by 1000.
                par(22).Valore = Mid(_PesoTotConDecimali_STR, Len(_PesoTotConDecimali_STR) - 3, 1)
            End If
            If Len(_PesoTotConDecimali_STR) > 2 Then
                par(23).Valore = Mid(_PesoTotConDecimali_STR, Len(_PesoTotConDecimali_STR) - 2, 1)
            End If
            If Len(_PesoTotConDecimali_STR) > 1 Then
                par(24).Valore = Mid(_PesoTotConDecimali_STR, Len(_PesoTotConDecimali_STR) - 1, 1)
            End If
            If Len(_PesoTotConDecimali_STR) > 0 Then
                par(25).Valore = Mid(_PesoTotConDecimali_STR, Len(_PesoTotConDecimali_STR), 1)
            End If


            'finestra di report
            Dim Rc As New NuovaReportViewer
            ' The file name stays empty when no PDF folder is set, and that empty value is what
            ' gets passed to VisualizzaReport.
            Dim NomeFileConData As String = ""

            If urgente Then
                If _cartellaPDF <> "" Then
                    ' The name combines the order number and the current time in "yyyy-M-d HHmmss"
                    ' format (month and day unpadded), so repeated prints of one order get
                    ' different files.
                    NomeFileConData = _cartellaPDF & "\OrdineU88DataFaxURGENTE_" & _numeroOrdine.ToString & " -- " & Now.ToString("yyyy-M-d HHmmss") & ".pdf"
                End If
                ' Only the template differs between urgent and normal output, while the parameters
                ' and dataset are the same.
                Rc.VisualizzaReport("C:\PROGETTI_RETAIL\MASTER\Reports\Templates\NEW_ORDINI_Templates\NEW_ORDINI_U88_DATA_FAX_URGENTE.rpt", par, dtsSP, NomeFileConData)
            Else
                If _cartellaPDF <> "" Then
                    NomeFileConData = _cartellaPDF & "\OrdineU88DataFax_" & _numeroOrdine.ToString & " -- " & Now.ToString("yyyy-M-d HHmmss") & ".pdf"
                End If
                Rc.VisualizzaReport("C:\PROGETTI_RETAIL\MASTER\Reports\Templates\NEW_ORDINI_Templates\NEW_ORDINI_U88_DATA_FAX.rpt", par, dtsSP, NomeFileConData)
            End If

            ' ShowDialog with Me makes the viewer modal over this form.
            Rc.ShowDialog(Me)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' recupera dati per LOGISTA da sp_get_DatiReportSCARICO
    ''' </summary>
    ''' <remarks></remarks>
    Private Function GetDATIU88DataFax(ByRef pesoTot As Double) As DataTable
        ' Runs the U88 body procedure and returns both the rows and the total weight, which the
        ' caller splits into the T digits.
        Dim cn As New SqlConnection
        Dim TBL As New DataTable("RPT_NEW_ORDINI_REPORT_U88_DATA_FAX")

        Try

            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            ' Six parameters, indices 0 to 5. Index 2 is the only output parameter.
            Dim par(5) As SqlClient.SqlParameter
            par(0) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            par(1) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda, SqlDbType.NChar, 3)

            par(2) = GestioneDB.GetPar_OUT("@pesoTot", 0, SqlDbType.Float)
            par(3) = GestioneDB.GetPar__IN("@denCatTabacchi", _catTabacchi, SqlDbType.VarChar, 200)
            par(4) = GestioneDB.GetPar__IN("@codCliente", _codCliente, SqlDbType.NChar, 16)
            par(5) = GestioneDB.GetPar__IN("@escludiValoriAZero", _escludiValoriAZero, SqlDbType.Bit)

            ' Nothing is passed as the transaction argument.
            GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_NEW_ORDINI_GET_CORPO_FOR_REPORT_U88_DATAFAX", par, TBL)

            ' A NULL output weight is read as 0, which the caller then shows as "0" in T07 with
            ' zeros in T04 to T06.
            If IsDBNull(par(2).Value) Then
                pesoTot = 0
            Else
                ' The Object value is converted implicitly to Double.
                pesoTot = par(2).Value
            End If


        Catch ex As Exception
            Throw ex
        Finally
            ' KillConn runs in Finally, so the connection is handled on success and on failure
            ' alike.
            GestioneDB.KillConn(cn)
        End Try

        Return TBL


    End Function
#End Region

#Region "Report Logista.xls"

    ''' <summary>
    ''' funzione che si occupa di gestire la creazione del file excel per caricare l'ordine su logista 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub generazioneReportLOGISTA_XLS()
        ' Both the tobacco category and the Logista site address are required, and without either
        ' the method stops before any file is created.
        Try

            'Se valore mancante
            If _catTabacchi = String.Empty OrElse _sitoLogista = String.Empty Then
                Msg.Info("Parametri Mancanti, compilare la scheda 'TABACCHI' nelle Impostazioni.", True)
                Exit Sub
            End If

            'GENEARAZIONE FILE XLSX
            If CreateFileXlsxOrdByCodOrdine() Then
                Msg.Info("Il File Excel è stato creato in : " & _
                    vbNewLine & _VG_percorso_file_excel & _VG_file_excel, True)
            Else
                Msg.Info("Il File Excel NON è stato creato in quanto verrebbe Creato Vuoto.", True)
                Exit Sub
            End If

            'apertura o meno pagina sito
            If Msg.Question("Aprire Il sito Logista Per caricare L'Ordine?", True) Then
                ' Process.Start hands the configured site string to the shell's default handler.
                Process.Start(_sitoLogista)
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Funzione che crea il file xlsx per caricare l'ordine sul sito logista
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CreateFileXlsxOrdByCodOrdine() As Boolean

        ' Returns True only after the file has been saved. If the query returns no rows, execution
        ' leaves the If without a Return, so the function returns VB's default False.
        Try

            Dim TBLDati As DataTable
            TBLDati = RecuperaDatiFileXlsx()
            If TBLDati.Rows.Count > 0 Then
                'eliminazione righe con totali a ZERO
                For i As Integer = TBLDati.Rows.Count - 1 To 0 Step -1

                    ' The second column (index 1) is the value tested, and rows where it converts
                    ' to 0 are dropped.
                    If CDbl(TBLDati.Rows(i).Item(1)) = 0 Then
                        TBLDati.Rows.RemoveAt(i)
                    End If
                Next

                'Se tutti hanno prezzo a zero non salva nulla
                If TBLDati.Rows.Count = 0 Then
                    Return False
                End If

                Dim dir As String = AppParameters.PercorsoLogista
                Dim filename As String = AppParameters.NomeFileLogista
                ' The extension is ".xls", which matches SaveXls below.
                Dim estensione As String = ".xls"

                'save file
                Dim ef As New ExcelFile()
                Dim ws As ExcelWorksheet = ef.Worksheets.Add("Lista")
                ' The True argument writes the DataTable column names as the header row starting
                ' at A1.
                ws.InsertDataTable(TBLDati, "A1", True)

                ' The target folder is created if it is missing, so saving does not fail on a new
                ' installation.
                If Not System.IO.Directory.Exists(dir) Then
                    System.IO.Directory.CreateDirectory(dir)
                End If

                'SALVO CON DATA
                Dim adesso As DateTime = Now
                ' This is the saved file name. The caller shows it
                ' after _VG_percorso_file_excel.
                _VG_file_excel = filename & "_" & _numeroOrdine.ToString & " -- " & adesso.Year.ToString & "-" & adesso.Month & "-" & adesso.Day & " " & adesso.Hour & adesso.Minute & adesso.Second & estensione
                ' Folder and file name are joined without a separator, so PercorsoLogista must end
                ' with one. Time parts are unpadded, so 9:05:07 appears as "957".
                ef.SaveXls(dir & _VG_file_excel)
                Return True

            End If

        Catch ex As Exception
            ' The error goes up to generazioneReportLOGISTA_XLS, which shows it.
            Throw ex
        End Try

    End Function


    ''' <summary>
    '''  dati per il report del carico per logista.
    '''  questo report verra aperto nella pagina di logista su excel direttamente
    ''' </summary>
    ''' <remarks></remarks>
    Private Function RecuperaDatiFileXlsx() As DataTable
        Dim cn As New SqlClient.SqlConnection
        Dim TBL As New DataTable("TABELLA")

        Try

            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            ' These are the same inputs as the U88 query minus the weight output, plus
            ' @tipoOrdine.
            Dim par(5) As SqlClient.SqlParameter
            par(0) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            par(1) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda, SqlDbType.NChar, 3)
            par(2) = GestioneDB.GetPar__IN("@denCatTabacchi", _catTabacchi, SqlDbType.VarChar, 200)
            par(3) = GestioneDB.GetPar__IN("@codCliente", _codCliente, SqlDbType.NChar, 16)
            par(4) = GestioneDB.GetPar__IN("@escludiValoriAZero", _escludiValoriAZero, SqlDbType.Bit)
            par(5) = GestioneDB.GetPar__IN("@tipoOrdine", _tipoOrdine, SqlDbType.TinyInt)

            GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_NEW_ORDINI_GET_CORPO_FOR_LOGISTA", par, TBL)

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cn)
        End Try
        Return TBL

    End Function


#End Region

#Region "Report TABACCHI"
    ''' <summary>
    ''' funzione che si occupa di gestire la visualizzazione del report dell'ordine 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub generazioneReportTABACCHI()
        ' Errors, including a failed decimal conversion of the totals text boxes, are caught at
        ' the end and shown, and the report is not opened.
        Try
            'TESTATE
            Dim par(14) As _Strutture.ParametroReport
            par(0).NomeCampo = "AziendaR1"
            par(0).Valore = AppParameters.Proprietario.ToString

            par(1).NomeCampo = "AziendaR2"
            par(1).Valore = AppParameters.ProprietarioIndirizzo

            par(2).NomeCampo = "AziendaR3"
            ' Gives a line such as "CAP Citta(PR)" from postal code, city and province.
            par(2).Valore = AppParameters.ProprietarioCAP & " " & AppParameters.ProprietarioCitta & "(" & AppParameters.ProprietarioProvincia & ")"

            Dim dati As String = ""
            ' VAT number and tax code are each added only when not empty, each with a trailing
            ' space. If both are empty, AziendaR4 is an empty string.
            If AppParameters.ProprietarioPIVA <> "" Then
                dati = "P.Iva" & AppParameters.ProprietarioPIVA & " "
            End If
            If AppParameters.ProprietarioCFIS <> "" Then
                dati = dati & "C.Fisc" & AppParameters.ProprietarioCFIS & " "
            End If
            par(3).NomeCampo = "AziendaR4"
            par(3).Valore = dati.ToString

            par(4).NomeCampo = "NumeroDocumento"
            par(4).Valore = _numeroOrdine.ToString

            par(5).NomeCampo = "DataDocumento"
            ' The document date is the day of printing, not a date read from the order.
            par(5).Valore = Now.Date

            par(6).NomeCampo = "TipoDocumento"
            par(6).Valore = "ORDINE "

            par(7).NomeCampo = "TotaleLordo"
            par(7).Valore = _txtTotaliTotOrdineVEN.Text

            par(8).NomeCampo = "TotaleNetto"
            par(8).Valore = _txtTotaliTotOrdine.Text

            par(9).NomeCampo = "Agio"
            ' Agio is the gross total minus the net total, both parsed from their text boxes with
            ' CDec.
            par(9).Valore = CDec(_txtTotaliTotOrdineVEN.Text) - CDec(_txtTotaliTotOrdine.Text)

            par(10).NomeCampo = "TotPeso"
            par(10).Valore = _txt_TABACCHI_KG.Text

            par(11).NomeCampo = "Denominazione"
            par(11).Valore = _anaFornitore.Denominazione

            par(12).NomeCampo = "via"
            par(12).Valore = _anaFornitore.Via

            par(13).NomeCampo = "indirizzo"
            par(13).Valore = _anaFornitore.Comune

            par(14).NomeCampo = "piva"
            ' The supplier VAT number and tax code are joined into one string with their labels.
            par(14).Valore = "P.Iva : " & _anaFornitore.PIVA & "C.Fisc : " & _anaFornitore.CodiceFiscale


            'CORPO DEL REPORT
            Dim dtsSP As New DataSet("SETDATI")
            ' The body rows come from GetDatiForReportTabacchi, which uses the same brand checkbox
            ' as the template choice below.
            dtsSP.Tables.Add(GetDatiForReportTabacchi())

            'finestra di report
            Dim Rc As New NuovaReportViewer

            Dim NomeFileConData As String = ""
            If _cartellaPDF <> "" Then
                NomeFileConData = _cartellaPDF & "\ReportTABACCHI_" & _numeroOrdine.ToString & " -- " & Now.ToString("yyyy-M-d HHmmss") & ".pdf"
            End If
            ' The checkbox picks the by-brand template and is also sent to the stored procedure as
            ' @partitionBymarca.
            If _chk_PartizionaForMarca.Checked Then
                Rc.VisualizzaReport("C:\PROGETTI_RETAIL\MASTER\Reports\Templates\NEW_ORDINI_Templates\NEW_ORDINI_REPORT_TABACCHI_BY_MARCA.rpt", par, dtsSP, NomeFileConData)
            Else
                Rc.VisualizzaReport("C:\PROGETTI_RETAIL\MASTER\Reports\Templates\NEW_ORDINI_Templates\NEW_ORDINI_REPORT_TABACCHI.rpt", par, dtsSP, NomeFileConData)
            End If

            Rc.ShowDialog(Me)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' recupera dati per REPORT TABACCHI da sp_get_DatiReportSCARICO
    ''' </summary>
    ''' <remarks></remarks>
    Private Function GetDatiForReportTabacchi() As DataTable
        ' Runs the tabacchi body procedure with the order, company, category, customer,
        ' brand-partition flag and zero-value exclusion.
        Dim cn As New SqlConnection
        Dim TBL As New DataTable("RPT_NEW_ORDINI_REPORTTABACCHI")

        Try

            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            Dim par(5) As SqlClient.SqlParameter
            par(0) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            par(1) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda, SqlDbType.NChar, 3)
            par(2) = GestioneDB.GetPar__IN("@denCatTabacchi", _catTabacchi, SqlDbType.VarChar, 200)
            par(3) = GestioneDB.GetPar__IN("@codCliente", _codCliente, SqlDbType.NChar, 16)
            par(4) = GestioneDB.GetPar__IN("@partitionBymarca", _chk_PartizionaForMarca.Checked, SqlDbType.Bit)
            par(5) = GestioneDB.GetPar__IN("@escludiValoriAZero", _escludiValoriAZero, SqlDbType.Bit)

            GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_NEW_ORDINI_GET_CORPO_FOR_REPORT_TABACCHI", par, TBL)

        Catch ex As Exception
            ' Errors are rethrown. The caller shows them and does not open the report.
            Throw ex
        Finally
            ' The connection is always passed to KillConn, including when the procedure throws.
            GestioneDB.KillConn(cn)
        End Try
        Return TBL

    End Function
#End Region



End Class
