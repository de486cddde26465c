' Runs the SQL Server stored procedures that prepare or compute data for the report viewer: DDT,
' sales, stock, orders, U88 forms, deferred invoices and stock movements. Every Exec method
' follows the same path. It reuses or creates the shared _conn, opens it with GestioneDB.CNS,
' builds a stored-procedure command from the form's filter fields, and executes it. It closes with
' KillConn in Finally and reports failure only by setting the caller's pErrCode to -1 after
' logging through TraceErr. Some methods also read output parameters back into form data or report
' parameters, then call ParametersConfigure.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports System.Data


Partial Public Class ReportViewer
    Inherits System.Windows.Forms.Form

#Region " Dichiarazioni "

#End Region

    ''' <summary>
    ''' Runs the DDT preparation procedure for the order and DDT codes in _datiDDT. No
    ''' CommandTimeout is set, so the SqlCommand default of 30 seconds applies, unlike the report
    ''' methods that set 0. On success pErrCode is left as the caller passed it.
    ''' </summary>
    Private Sub ExecSpPreDdtInterno(ByRef pErrCode As Short)
        Try
            ' _conn is a form-wide field shared by every Exec method. It is created only once, but
            ' its ConnectionString is reassigned on each call. ADO.NET refuses to change the
            ' string of, or reopen, a connection that is still open, so each call depends on the
            ' previous one having closed it in its Finally.
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            With _conn
                .ConnectionString = GestioneDB.CNS
                .Open()
            End With
            Dim cmd As SqlCommand = _conn.CreateCommand
            With cmd
                .CommandText = "SP_PRE_GET_DDT_INTERNO"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(cmd, "@codOrdine", ParameterDirection.Input, _datiDDT.codOrdine, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@codeDDT", ParameterDirection.Input, _datiDDT.codiceDDT, SqlDbType.NChar, 16)
                ' Nothing is read back; the procedure's effects stay on the database side.
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            ' Any failure, including the Open above, is logged and turned into pErrCode = -1
            ' instead of being rethrown.
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            pErrCode = -1
        Finally
            ' In Finally so it runs after both success and failure, leaving _conn ready for the
            ' next Exec method's Open.
            KillConn(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the sales-by-article report procedure over the date range and filter fields held on the
    ''' form. It picks one of six procedure names from the archive type and price-list code, then
    ''' binds the same parameter list to whichever name was chosen.
    ''' </summary>
    Private Sub ExecSpVenditaArticoliConfezioniInData(ByRef pErrCode As Short)
        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            With _conn
                .ConnectionString = GestioneDB.CNS
                .Open()
            End With
            Dim cmd As SqlCommand = _conn.CreateCommand
            With cmd
                ' A timeout of 0 lets the command run with no time limit, which matters because
                ' these procedures aggregate over a whole date range.
                .CommandTimeout = 0
                ' Archive type 1 selects the SECONDARY variants and 2 the UNION variants; any
                ' other value falls back to the base procedure. Within each branch a price-list
                ' code of "AL" picks the ALL_LISTINI form. For example, type 2 with "AL" runs
                ' ..._ALL_LISTINI_UNION, and type 0 with any other code runs ..._IN_RANGE_DATE.
                If _tipoArchivioSelezionato = 1 Then
                    If _codListino = "AL" Then
                        .CommandText = "SP_REPORT_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_SECONDARY_ALL_LISTINI"
                    Else
                        .CommandText = "SP_REPORT_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_SECONDARY"
                    End If
                ElseIf _tipoArchivioSelezionato = 2 Then
                    If _codListino = "AL" Then
                        .CommandText = "SP_REPORT_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_ALL_LISTINI_UNION"
                    Else
                        .CommandText = "SP_REPORT_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_UNION"
                    End If
                Else
                    If _codListino = "AL" Then
                        .CommandText = "SP_REPORT_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_ALL_LISTINI"
                    Else
                        .CommandText = "SP_REPORT_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE"
                    End If
                End If
                .CommandType = CommandType.StoredProcedure
                ' The parameter set is identical for all six procedure names, so each variant must
                ' accept exactly these names.
                OLD_FUNCTION.AddParameter(cmd, "@codazienda", ParameterDirection.Input, _azienda, SqlDbType.VarChar, 100)
                OLD_FUNCTION.AddParameter(cmd, "@initdate", ParameterDirection.Input, _dataInizioVenditaArticoli, SqlDbType.SmallDateTime, 2)
                OLD_FUNCTION.AddParameter(cmd, "@enddate", ParameterDirection.Input, _dataFineVenditaArticoli, SqlDbType.SmallDateTime, 2)
                OLD_FUNCTION.AddParameter(cmd, "@codSettore", ParameterDirection.Input, _codSettore, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@codProdotto", ParameterDirection.Input, _codProdotto, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@codPostazione", ParameterDirection.Input, _codPostazione, SqlDbType.NChar, 10)
                OLD_FUNCTION.AddParameter(cmd, "@codOperatore", ParameterDirection.Input, _codOperatore, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@codAliquotaIva", ParameterDirection.Input, _codAliquotaIva, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@codGruppo", ParameterDirection.Input, _codGruppo, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@codCategoria", ParameterDirection.Input, _codCategoria, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@codCliente", ParameterDirection.Input, _codCliente, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@codFornitore", ParameterDirection.Input, _codFornitore, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@codReparto", ParameterDirection.Input, _codReparto, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@codTurno", ParameterDirection.Input, _codTurno, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@codScontrino", ParameterDirection.Input, _codScontrino, SqlDbType.NChar, 16)
                ' The price list is bound as a two-character NChar, matching the two-letter "AL"
                ' code tested above.
                OLD_FUNCTION.AddParameter(cmd, "@codListino", ParameterDirection.Input, _codListino, SqlDbType.NChar, 2)
                OLD_FUNCTION.AddParameter(cmd, "@codMarca", ParameterDirection.Input, _codMarca, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@codTipoCliente", ParameterDirection.Input, _codtipocliente, SqlDbType.NChar, 16)
                ' Bit flags travel without a size argument; the value-filter pair below sends the
                ' enable flag and the Decimal threshold separately, so the threshold is sent even
                ' when the flag is off.
                OLD_FUNCTION.AddParameter(cmd, "@noVenditeWsMachines", ParameterDirection.Input, _escludivenditeWsMachines, SqlDbType.Bit)
                OLD_FUNCTION.AddParameter(cmd, "@codPagamento", ParameterDirection.Input, _codtipoPagamento, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@abilitaFiltroValoreSc", ParameterDirection.Input, _abilitaScontrinoValoreFiltro, SqlDbType.Bit)
                OLD_FUNCTION.AddParameterDec(cmd, "@filtroValoreSc", ParameterDirection.Input, _scontrinoValoreFiltro, SqlDbType.Decimal, 18, 2)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            pErrCode = -1
        Finally
            KillConn(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the stock report procedure with a subset of the sales filters plus the mode value
    ''' _modalitaGiacenza, passed as Int. It reuses the sales date fields as the range and sets no
    ''' result fields on the form.
    ''' </summary>
    Private Sub ExecSpGiacenze(ByRef pErrCode As Short)
        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            With _conn
                .ConnectionString = GestioneDB.CNS
                .Open()
            End With
            Dim cmd As SqlCommand = _conn.CreateCommand
            With cmd
                ' As for the sales report, 0 removes the command time limit.
                .CommandTimeout = 0
                .CommandText = "SP_REPORT_GIACENZE"

                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(cmd, "@codazienda", ParameterDirection.Input, _azienda, SqlDbType.VarChar, 100)
                OLD_FUNCTION.AddParameter(cmd, "@initdate", ParameterDirection.Input, _dataInizioVenditaArticoli, SqlDbType.SmallDateTime, 2)
                OLD_FUNCTION.AddParameter(cmd, "@enddate", ParameterDirection.Input, _dataFineVenditaArticoli, SqlDbType.SmallDateTime, 2)
                OLD_FUNCTION.AddParameter(cmd, "@codSettore", ParameterDirection.Input, _codSettore, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@codProdotto", ParameterDirection.Input, _codProdotto, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@codAliquotaIva", ParameterDirection.Input, _codAliquotaIva, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@codGruppo", ParameterDirection.Input, _codGruppo, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@codCategoria", ParameterDirection.Input, _codCategoria, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@codFornitore", ParameterDirection.Input, _codFornitore, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@codReparto", ParameterDirection.Input, _codReparto, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@modalita", ParameterDirection.Input, _modalitaGiacenza, SqlDbType.Int)
                OLD_FUNCTION.AddParameter(cmd, "@codMarca", ParameterDirection.Input, _codMarca, SqlDbType.NChar, 16)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            pErrCode = -1
        Finally
            KillConn(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the order report procedure chosen by OttieniProceduraOrdine for the order and company
    ''' codes in _datiDocumentoGenerico.
    ''' </summary>
    Private Sub ExecSpOrdine(ByRef pErrCode As Short)
        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            With _conn
                .ConnectionString = GestioneDB.CNS
                .Open()
            End With
            Dim cmd As SqlCommand = _conn.CreateCommand
            With cmd
                ' The procedure name depends on TipoOrdine. For a type outside the four handled
                ' cases the name comes back blank, so ExecuteNonQuery raises an error and the
                ' Catch sets pErrCode to -1.
                .CommandText = OttieniProceduraOrdine()
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(cmd, "@codiceOrdine", ParameterDirection.Input, _datiDocumentoGenerico.CodiceOrdine, SqlDbType.NChar, 16)
                ' The company key is bound as a three-character NChar, the same width used by the
                ' invoice and U88 methods.
                OLD_FUNCTION.AddParameter(cmd, "@keyaz", ParameterDirection.Input, _datiDocumentoGenerico.CodiceAzienda, SqlDbType.NChar, 3)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            pErrCode = -1
        Finally
            KillConn(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Maps the order type in _datiDocumentoGenerico to its report procedure name: compilation,
    ''' receiving, fulfilled or to-be-settled. Any other value returns an empty name.
    ''' </summary>
    Private Function OttieniProceduraOrdine() As String
        Select Case _datiDocumentoGenerico.TipoOrdine
            Case _Enumerazioni.TypeOrdine.Compilazione
                Return "SP_REPORT_ORDINE"
            Case _Enumerazioni.TypeOrdine.Ricezione
                Return "SP_REPORT_ORDINE_IN_RICEZIONE"
            Case _Enumerazioni.TypeOrdine.Evasi
                Return "SP_REPORT_ORDINE_IN_EVASI"
            Case _Enumerazioni.TypeOrdine.DaSaldare
                Return "SP_REPORT_ORDINE_IN_DASALDARE"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Gets the order's total weight from SP_PREGET_U88_DATAFAX and spreads its digits, converted
    ''' to a whole number of thousandths, over the seven single-character fields T01 to T07 of
    ''' _datiU88DATAFAX, then calls ParametersConfigure.
    ''' </summary>
    Private Sub ExecSpPreGetU88DataFax(ByRef pErrCode As Short)
        Try
            Dim strPeso As String
            Dim PESO_TOT As SqlClient.SqlParameter
            Dim ERR_DESC As SqlClient.SqlParameter
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            With _conn
                .ConnectionString = GestioneDB.CNS
                .Open()
            End With
            Dim cmd As SqlCommand = _conn.CreateCommand
            With cmd
                .CommandText = "SP_PREGET_U88_DATAFAX"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(cmd, "@codOrdine", ParameterDirection.Input, _datiU88DATAFAX.codiceOrdine, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@keyaz", ParameterDirection.Input, _datiU88DATAFAX.codiceAzienda, SqlDbType.NChar, 3)
                ' AddParameter returns the SqlParameter it added, so the output values can be read
                ' from these references after execution.
                PESO_TOT = OLD_FUNCTION.AddParameter(cmd, "@pesoTot", ParameterDirection.Output, 0, SqlDbType.Float)
                ERR_DESC = OLD_FUNCTION.AddParameter(cmd, "@ERR_DESC", ParameterDirection.Output, "", SqlDbType.VarChar, 200)
                .ExecuteNonQuery()
                ' Output parameters are filled only once ExecuteNonQuery has run. The weight is
                ' scaled by 1000 and rounded to an integer string; for example, 12.3456 becomes
                ' 12345.6, rounded to "12346".
                strPeso = Math.Round(PESO_TOT.Value * 1000, 0).ToString()
                ' A numeric ToString is never empty, so T04 to T07 are always reset to "0" first.
                ' That way weights under four digits still show leading zeros in those fields.
                If Len(strPeso) > 0 Then
                    _datiU88DATAFAX.T04 = "0"
                    _datiU88DATAFAX.T05 = "0"
                    _datiU88DATAFAX.T06 = "0"
                    _datiU88DATAFAX.T07 = "0"
                End If
                ' Each field takes one digit counted from the right, with T07 the units digit. For
                ' "12346" (length 5) the conditions for T01 and T02 fail, and T03 to T07 receive
                ' 1, 2, 3, 4 and 6. Digits beyond the seventh from the right are not copied
                ' anywhere.
                If Len(strPeso) > 6 Then _datiU88DATAFAX.T01 = Mid(strPeso, Len(strPeso) - 6, 1)
                If Len(strPeso) > 5 Then _datiU88DATAFAX.T02 = Mid(strPeso, Len(strPeso) - 5, 1)
                If Len(strPeso) > 4 Then _datiU88DATAFAX.T03 = Mid(strPeso, Len(strPeso) - 4, 1)
                If Len(strPeso) > 3 Then _datiU88DATAFAX.T04 = Mid(strPeso, Len(strPeso) - 3, 1)
                If Len(strPeso) > 2 Then _datiU88DATAFAX.T05 = Mid(strPeso, Len(strPeso) - 2, 1)
                If Len(strPeso) > 1 Then _datiU88DATAFAX.T06 = Mid(strPeso, Len(strPeso) - 1, 1)
                If Len(strPeso) > 0 Then _datiU88DATAFAX.T07 = Mid(strPeso, Len(strPeso), 1)
            End With
            ' Runs after the T fields are filled, so any use ParametersConfigure makes of them
            ' sees this call's values.
            ParametersConfigure()
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            pErrCode = -1
        Finally
            KillConn(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Runs SP_PREGET_U88_PATENTINO for the active account, operator and station, then derives the
    ''' totals stored as strings in _datiU88PATENTINO. Quantity and gross amount come straight from
    ''' the procedure; net and overall amounts add the form-entered aggi and customs duties.
    ''' </summary>
    Private Sub ExecSpPreGetU88(ByRef pErrCode As Short)
        Try
            Dim impTot As SqlClient.SqlParameter
            Dim qTotKg As SqlClient.SqlParameter
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            With _conn
                .ConnectionString = GestioneDB.CNS
                .Open()
            End With
            Dim cmd As SqlCommand = _conn.CreateCommand
            With cmd
                ' No time limit, as in the report procedures.
                .CommandTimeout = 0
                .CommandText = "SP_PREGET_U88_PATENTINO"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(cmd, "@idconto", ParameterDirection.Input, _datiU88PATENTINO.contoAttivo, SqlDbType.BigInt)
                OLD_FUNCTION.AddParameter(cmd, "@codOperatore", ParameterDirection.Input, _datiU88PATENTINO.codiceOperatore, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@codPostazione", ParameterDirection.Input, _datiU88PATENTINO.codicePostazione, SqlDbType.NChar, 10)
                qTotKg = OLD_FUNCTION.AddParameter(cmd, "@qTotKg", ParameterDirection.Output, 0, SqlDbType.Float)
                impTot = OLD_FUNCTION.AddParameter(cmd, "@impTot", ParameterDirection.Output, 0, SqlDbType.Float)
                .ExecuteNonQuery()
                ' Both totals are read only after execution and stored as text, formatted with the
                ' current culture.
                _datiU88PATENTINO.totaleQuantita = qTotKg.Value.ToString()
                _datiU88PATENTINO.totaleImportoLordo = impTot.Value.ToString()
                Dim aggi As Decimal
                aggi = 0
                ' Non-numeric or empty text for aggi counts as 0 rather than failing the
                ' conversion; customs duties below follow the same rule.
                If IsNumeric(_datiU88PATENTINO.aggi) Then
                    aggi = CDec(_datiU88PATENTINO.aggi)
                End If
                ' Net amount is gross plus aggi. For example, impTot 100.5 and aggi "4.5" give
                ' 105.
                _datiU88PATENTINO.importoNetto = CStr(impTot.Value + aggi)
                Dim daziDoganali As Decimal
                daziDoganali = 0
                If IsNumeric(_datiU88PATENTINO.daziDoganali) Then
                    daziDoganali = CDec(_datiU88PATENTINO.daziDoganali)
                End If
                ' Overall amount adds customs duties on top of the net. With the example above and
                ' daziDoganali "2", the result is 107; with daziDoganali "abc" it stays 105.
                _datiU88PATENTINO.importoComplessivo = CStr(impTot.Value + aggi + daziDoganali)
                ' Called inside the With block after all derived fields are set, so it sees the
                ' amounts computed here.
                ParametersConfigure()
            End With
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            pErrCode = -1
        Finally
            KillConn(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the preparation procedure for simplified deferred invoices over the date range and
    ''' customer in _datiFATTUREDIFFERITESEMPLIFICATE. It reads nothing back.
    ''' </summary>
    Private Sub ExecSpPreGetFatturaSemplificata(ByRef pErrCode As Short)
        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            With _conn
                .ConnectionString = GestioneDB.CNS
                .Open()
            End With
            Dim cmd As SqlCommand = _conn.CreateCommand
            With cmd
                .CommandText = "SP_PRE_GET_STAMPA_FATTURA_DIFFERITA_SEMPLIFICATA"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(cmd, "@codazienda", ParameterDirection.Input, _datiFATTUREDIFFERITESEMPLIFICATE.codiceAzienda, SqlDbType.NChar, 3)
                ' Dates are bound as SmallDateTime with no size; the company code is a
                ' three-character NChar.
                OLD_FUNCTION.AddParameter(cmd, "@dataInizioRicerca", ParameterDirection.Input, _datiFATTUREDIFFERITESEMPLIFICATE.dataInizioRicerca, SqlDbType.SmallDateTime)
                OLD_FUNCTION.AddParameter(cmd, "@dataFineRicerca", ParameterDirection.Input, _datiFATTUREDIFFERITESEMPLIFICATE.dataFineRicerca, SqlDbType.SmallDateTime)
                OLD_FUNCTION.AddParameter(cmd, "@codcliente", ParameterDirection.Input, _datiFATTUREDIFFERITESEMPLIFICATE.CodiceCliente, SqlDbType.NChar, 16)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            pErrCode = -1
        Finally
            KillConn(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the simplified invoice method but for detailed deferred invoices, reading its inputs
    ''' from _datiFATTUREDIFFERITEDETTAGLIATE and calling the DETTAGLIATA procedure.
    ''' </summary>
    Private Sub ExecSpPreGetFatturaDettagliata(ByRef pErrCode As Short)
        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            With _conn
                .ConnectionString = GestioneDB.CNS
                .Open()
            End With
            Dim cmd As SqlCommand = _conn.CreateCommand
            With cmd
                .CommandText = "SP_PRE_GET_STAMPA_FATTURA_DIFFERITA_DETTAGLIATA"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(cmd, "@codazienda", ParameterDirection.Input, _datiFATTUREDIFFERITEDETTAGLIATE.codiceAzienda, SqlDbType.NChar, 3)
                OLD_FUNCTION.AddParameter(cmd, "@dataInizioRicerca", ParameterDirection.Input, _datiFATTUREDIFFERITEDETTAGLIATE.dataInizioRicerca, SqlDbType.SmallDateTime)
                OLD_FUNCTION.AddParameter(cmd, "@dataFineRicerca", ParameterDirection.Input, _datiFATTUREDIFFERITEDETTAGLIATE.dataFineRicerca, SqlDbType.SmallDateTime)
                OLD_FUNCTION.AddParameter(cmd, "@codcliente", ParameterDirection.Input, _datiFATTUREDIFFERITEDETTAGLIATE.CodiceCliente, SqlDbType.NChar, 16)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            pErrCode = -1
        Finally
            KillConn(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Gets product stock movement figures from SP_PRE_GET_MOVIMENTI_GIACENZE and writes them, with
    ''' form data, straight into the loaded report's parameters before calling ParametersConfigure.
    ''' The figures are start, change and end stock, each both plain and for loose goods ("sfuso"),
    ''' plus units of measure.
    ''' </summary>
    Private Sub ExecSpPreGetStatistica_Movimenti(ByRef pErrCode As Short)
        Try
            Dim codiceFornitore As SqlParameter
            Dim giacenzaIniziale As SqlParameter
            Dim giacenzaFinale As SqlParameter
            Dim giacenzaInizialeSfuso As SqlParameter
            Dim giacenzaFinaleSfuso As SqlParameter
            Dim udm As SqlParameter
            Dim udma As SqlParameter
            Dim variazione As SqlParameter
            Dim variazioneSfuso As SqlParameter

            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            With _conn
                .ConnectionString = GestioneDB.CNS
                .Open()
            End With
            Dim cmd As SqlCommand = _conn.CreateCommand
            With cmd
                .CommandText = "SP_PRE_GET_MOVIMENTI_GIACENZE"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(cmd, "@codProdotto", ParameterDirection.Input, _codProdotto, SqlDbType.NChar, 16)
                ' Here the company field _azienda is bound as a three-character NChar, whereas the
                ' sales and stock methods send the same field as VarChar(100).
                OLD_FUNCTION.AddParameter(cmd, "@codAzienda", ParameterDirection.Input, _azienda, SqlDbType.NChar, 3)
                ' The output parameters are created with placeholder defaults of "" or 0 and must
                ' have the names the procedure declares. Their values are read only after
                ' ExecuteNonQuery below.
                codiceFornitore = OLD_FUNCTION.AddParameter(cmd, "@codiceFornitore", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                udm = OLD_FUNCTION.AddParameter(cmd, "@udm", ParameterDirection.Output, "", SqlDbType.VarChar, 50)
                udma = OLD_FUNCTION.AddParameter(cmd, "@udma", ParameterDirection.Output, "", SqlDbType.VarChar, 50)
                giacenzaIniziale = OLD_FUNCTION.AddParameter(cmd, "@giacenzaIniziale", ParameterDirection.Output, 0, SqlDbType.Float)
                variazione = OLD_FUNCTION.AddParameter(cmd, "@variazione", ParameterDirection.Output, 0, SqlDbType.Float)
                giacenzaFinale = OLD_FUNCTION.AddParameter(cmd, "@giacenzaFinale", ParameterDirection.Output, 0, SqlDbType.Float)
                giacenzaInizialeSfuso = OLD_FUNCTION.AddParameter(cmd, "@giacenzaSfusoIniziale", ParameterDirection.Output, 0, SqlDbType.Float)
                variazioneSfuso = OLD_FUNCTION.AddParameter(cmd, "@variazioneSfuso", ParameterDirection.Output, 0, SqlDbType.Float)
                giacenzaFinaleSfuso = OLD_FUNCTION.AddParameter(cmd, "@giacenzaSfusoFinale", ParameterDirection.Output, 0, SqlDbType.Float)
                .ExecuteNonQuery()

            End With
            ' These calls run while _conn is still open, before Finally. A parameter name the
            ' loaded report does not define makes the Crystal Reports engine raise an exception,
            ' which the Catch turns into pErrCode = -1.
            _report.SetParameterValue("nomeRagioneSociale", _ragioneSociale)
            _report.SetParameterValue("depositoAzienda", _azienda)
            ' The report's codiceProdotto parameter is fed from the @codiceFornitore output, not
            ' from the _codProdotto input sent to the procedure.
            _report.SetParameterValue("codiceProdotto", codiceFornitore.Value.ToString)
            _report.SetParameterValue("descrizioneProdotto", _descProdotto)
            _report.SetParameterValue("udm", udm.Value.ToString)
            _report.SetParameterValue("udma", udma.Value.ToString)

            ' Numeric outputs are passed to the report as strings produced by ToString, so their
            ' formatting follows the current culture.
            _report.SetParameterValue("giacenzaIniziale", giacenzaIniziale.Value.ToString)
            _report.SetParameterValue("variazione", variazione.Value.ToString)
            _report.SetParameterValue("giacenzaFinale", giacenzaFinale.Value.ToString)


            _report.SetParameterValue("giacenzaInizialeSfuso", giacenzaInizialeSfuso.Value.ToString)
            _report.SetParameterValue("variazioneSfuso", variazioneSfuso.Value.ToString)
            _report.SetParameterValue("giacenzaFinaleSfuso", giacenzaFinaleSfuso.Value.ToString)


            ' Runs after every report parameter above is set, the same order used by the U88
            ' methods.
            ParametersConfigure()
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            pErrCode = -1
        Finally
            KillConn(_conn)
        End Try
    End Sub


End Class
