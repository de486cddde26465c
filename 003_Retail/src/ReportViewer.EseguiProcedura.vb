' Prepares the data behind the report selected in _reportToView and then calls FillReport to show
' it. Report kinds backed by buffer tables follow a fixed sequence: drop any leftover tables
' listed in _bufferTableNames and _bufferTableNames_ALL, run the matching population routine, fill
' the report, then drop the tables again. Other kinds either run only a population routine before
' FillReport or go straight to FillReport. Every step reports through one Short error code passed
' by reference: zero lets the sequence continue, and any other value shows a localized message and
' leaves the method. DropTablesBuffer opens the class-level _conn with GestioneDB.CNS and hands it
' to GestioneDB.KillConn whether or not it succeeds.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Partial Public Class ReportViewer
    Inherits System.Windows.Forms.Form

#Region "Variabili"

#End Region

    ''' <summary>
    ''' Chooses the preparation steps for the current report kind and runs them in order, stopping
    ''' at the first step that sets the error code.
    ''' </summary>
    Private Sub EseguiProcedura()
        ' Starts at zero and is passed ByRef to every step. DropTablesBuffer writes it only when
        ' it fails, setting it to -1, and never puts it back to zero, so a failure stays visible
        ' to every later check in the same call.
        Dim w_Err As Short = 0

        ' There is no Case Else, so a report kind not listed here does nothing at all and
        ' FillReport is never called.
        Select Case _reportToView
            ' Both date-range article lists share the same two buffer tables and the same
            ' population routine.
            Case _Enumerazioni.Report.LISTAARTICOLICONFEZIONIINDATA, _Enumerazioni.Report.LISTAARTICOLICONFEZIONIINDATAALLAZIENDE
                'Creazione delle tabelle buffer per la stampa
                ReDim _bufferTableNames(0)
                ' ReDim without Preserve rebuilds the class-level array with a single slot, so any
                ' table names left from an earlier report are discarded.
                _bufferTableNames(0) = "REPORT_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE"
                ' A missing table is not an error here, because DropTablesBuffer only drops tables
                ' that exist, so a first run starts clean.
                DropTablesBuffer(_bufferTableNames, w_Err)
                ' The second drop runs before the error check. A failure in either drop therefore
                ' leaves w_Err at -1 and is caught by the single check that follows.
                ReDim _bufferTableNames_ALL(0)
                _bufferTableNames_ALL(0) = "REPORT_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_ALL"
                DropTablesBuffer(_bufferTableNames_ALL, w_Err)
                ' Population runs only if both drops succeeded, so it never starts while old rows
                ' may still be present.
                Select Case w_Err
                    Case 0
                        'Popolamento della tabella buffer
                        ExecSpVenditaArticoliConfezioniInData(w_Err)
                        ' The code now reflects the population routine as well. A nonzero value
                        ' from that routine skips the fill and shows the second message of the
                        ' pair.
                        Select Case w_Err
                            Case 0
                                ' The tables are dropped only after FillReport returns, so they
                                ' stay in place for the whole fill.
                                FillReport()
                                'Svuotamento delle tabelle buffer utilizzate per la stampa
                                DropTablesBuffer(_bufferTableNames, w_Err)
                                ' Errors from these closing drops are shown by DropTablesBuffer
                                ' itself. The method then ends, so nothing here reacts to them.
                                DropTablesBuffer(_bufferTableNames_ALL, w_Err)
                            Case Else
                                ' Each report kind uses its own pair of message keys. One key is
                                ' for a failed population and a different one is for a failed
                                ' drop, so the message shows which step went wrong.
                                Msg.Err(Localizzazione._DG("00510502"), True, 0)
                                Exit Sub
                        End Select
                    Case Else
                        Msg.Err(Localizzazione._DG("00510501"), True, 0)
                        Exit Sub
                End Select
            ' Same drop, populate, fill and drop sequence as above, but with a single buffer
            ' table.
            Case _Enumerazioni.Report.LISTAGIACENZEINDATA, _Enumerazioni.Report.LISTAGIACENZEINDATAALLAZIENDE
                'Creazione delle tabelle buffer per la stampa
                ReDim _bufferTableNames(0)
                _bufferTableNames(0) = "REPORT_GIACENZE"
                DropTablesBuffer(_bufferTableNames, w_Err)
                Select Case w_Err
                    Case 0
                        'Popolamento della tabella buffer
                        ExecSpGiacenze(w_Err)
                        Select Case w_Err
                            Case 0
                                FillReport()
                                'Svuotamento delle tabelle buffer utilizzate per la stampa
                                DropTablesBuffer(_bufferTableNames, w_Err)
                            Case Else
                                Msg.Err(Localizzazione._DG("00510504"), True, 0)
                                Exit Sub
                        End Select
                    Case Else
                        Msg.Err(Localizzazione._DG("00510503"), True, 0)
                        Exit Sub
                End Select
            ' Same single-table sequence, using its own table name and population routine.
            Case _Enumerazioni.Report.DOCUMENTOGENERICO
                'Creazione delle tabelle buffer per la stampa
                ReDim _bufferTableNames(0)
                _bufferTableNames(0) = "REPORT_ORDINE"
                DropTablesBuffer(_bufferTableNames, w_Err)
                Select Case w_Err
                    Case 0
                        'Popolamento della tabella buffer
                        ExecSpOrdine(w_Err)
                        Select Case w_Err
                            Case 0
                                FillReport()
                                'Svuotamento delle tabelle buffer utilizzate per la stampa
                                DropTablesBuffer(_bufferTableNames, w_Err)
                            Case Else
                                Msg.Err(Localizzazione._DG("00510506"), True, 0)
                                Exit Sub
                        End Select
                    Case Else
                        Msg.Err(Localizzazione._DG("00510505"), True, 0)
                        Exit Sub
                End Select
            ' No buffer drop happens before or after this population routine, so only its own
            ' error code decides whether FillReport runs.
            Case _Enumerazioni.Report.DOCUMENTODITRASPORTO
                'Popolamento della tabella buffer
                ExecSpPreDdtInterno(w_Err)
                Select Case w_Err
                    Case 0
                        FillReport()
                    Case Else
                        Msg.Err(Localizzazione._DG("00510507"), True, 0)
                        Exit Sub
                End Select
            ' Issued documents need no preparation here, and the fill starts directly.
            Case _Enumerazioni.Report.DOCUMENTODITRASPORTOEMESSO
                FillReport()
            Case _Enumerazioni.Report.FATTURAEMESSA
                FillReport()
            Case _Enumerazioni.Report.CARTAVALORIEMESSA
                FillReport()
            ' Population then fill, with no buffer table management in this method.
            Case _Enumerazioni.Report.U88PATENTINO
                'Popolamento della tabella buffer
                ExecSpPreGetU88(w_Err)
                Select Case w_Err
                    Case 0
                        FillReport()
                    Case Else
                        Msg.Err(Localizzazione._DG("00510508"), True, 0)
                        Exit Sub
                End Select
            ' Goes straight to FillReport, like the issued-document kinds.
            Case _Enumerazioni.Report.RICEVUTEFISCALI
                FillReport()
            ' Population then fill, with its own message key.
            Case _Enumerazioni.Report.U88DATAFAX
                'Popolamento della tabella buffer
                ExecSpPreGetU88DataFax(w_Err)
                Select Case w_Err
                    Case 0
                        FillReport()
                    Case Else
                        Msg.Err(Localizzazione._DG("00510511"), True, 0)
                        Exit Sub
                End Select
            ' The order statistics kinds below all share the same pattern: one population routine,
            ' then FillReport only if the code is still zero. Each kind has its own message key.
            Case _Enumerazioni.Report.STATISTICA_ORDINI_ESTERNI_IN_COMPILAZIONE
                'Popolamento della tabella buffer
                ExecSpPreGetOrdiniEsterniInCompilazione(w_Err)
                Select Case w_Err
                    Case 0
                        FillReport()
                    Case Else
                        Msg.Err(Localizzazione._DG("00510512"), True, 0)
                        Exit Sub
                End Select
            Case _Enumerazioni.Report.STATISTICA_ORDINI_ESTERNI_IN_SPEDIZIONE
                'Popolamento della tabella buffer
                ExecSpPreGetOrdiniEsterniInSpedizione(w_Err)
                Select Case w_Err
                    Case 0
                        FillReport()
                    Case Else
                        Msg.Err(Localizzazione._DG("00510513"), True, 0)
                        Exit Sub
                End Select
            Case _Enumerazioni.Report.STATISTICA_ORDINI_ESTERNI_IN_EVASIONE
                'Popolamento della tabella buffer
                ExecSpPreGetOrdiniEsterniInEvasione(w_Err)
                Select Case w_Err
                    Case 0
                        FillReport()
                    Case Else
                        Msg.Err(Localizzazione._DG("00510514"), True, 0)
                        Exit Sub
                End Select
            Case _Enumerazioni.Report.STATISTICA_ORDINI_ESTERNI_DA_SALDARE
                'Popolamento della tabella buffer
                ExecSpPreGetOrdiniEsterniDaSaldare(w_Err)
                Select Case w_Err
                    Case 0
                        FillReport()
                    Case Else
                        Msg.Err(Localizzazione._DG("00510515"), True, 0)
                        Exit Sub
                End Select
            Case _Enumerazioni.Report.STATISTICA_ORDINI_INTERNI_IN_COMPILAZIONE
                'Popolamento della tabella buffer
                ExecSpPreGetOrdiniInterniInCompilazione(w_Err)
                Select Case w_Err
                    Case 0
                        FillReport()
                    Case Else
                        Msg.Err(Localizzazione._DG("00510516"), True, 0)
                        Exit Sub
                End Select
            Case _Enumerazioni.Report.STATISTICA_ORDINI_INTERNI_IN_SPEDIZIONE
                'Popolamento della tabella buffer
                ExecSpPreGetOrdiniInterniInSpedizione(w_Err)
                Select Case w_Err
                    Case 0
                        FillReport()
                    Case Else
                        Msg.Err(Localizzazione._DG("00510517"), True, 0)
                        Exit Sub
                End Select
            Case _Enumerazioni.Report.STATISTICA_ORDINI_INTERNI_IN_EVASIONE
                'Popolamento della tabella buffer
                ExecSpPreGetOrdiniInterniInEvasione(w_Err)
                Select Case w_Err
                    Case 0
                        FillReport()
                    Case Else
                        Msg.Err(Localizzazione._DG("00510518"), True, 0)
                        Exit Sub
                End Select
            Case _Enumerazioni.Report.STATISTICA_ORDINI_INTERNI_DA_SALDARE
                'Popolamento della tabella buffer
                ExecSpPreGetOrdiniInterniDaSaldare(w_Err)
                Select Case w_Err
                    Case 0
                        FillReport()
                    Case Else
                        Msg.Err(Localizzazione._DG("00510519"), True, 0)
                        Exit Sub
                End Select
            Case _Enumerazioni.Report.STATISTICA_ORDINI_INTERNI_IN_RICEZIONE
                'Popolamento della tabella buffer
                ExecSpPreGetOrdiniInterniInRicezione(w_Err)
                Select Case w_Err
                    Case 0
                        FillReport()
                    Case Else
                        Msg.Err(Localizzazione._DG("00510520"), True, 0)
                        Exit Sub
                End Select
            ' These kinds need no preparation step before the fill.
            Case _Enumerazioni.Report.BUONIPASTO
                FillReport()
            Case _Enumerazioni.Report.STATISTICA_LETTORE_IMPRONTE_BIOMETRICHE
                FillReport()
            ' Population then fill, with its own message key.
            Case _Enumerazioni.Report.STATISTICA_MOVIMENTI
                'Popolamento della tabella buffer
                ExecSpPreGetStatistica_Movimenti(w_Err)
                Select Case w_Err
                    Case 0
                        FillReport()
                    Case Else
                        Msg.Err(Localizzazione._DG("00510522"), True, 0)
                        Exit Sub
                End Select
            ' Every master-data list listed here skips preparation and only fills the report.
            Case _Enumerazioni.Report.ANAGRAFICA_ARTICOLI, _Enumerazioni.Report.ANAGRAFICA_CONFEZIONI, _Enumerazioni.Report.ANAGRAFICA_MARCHE, _Enumerazioni.Report.ANAGRAFICA_FORNITORI, _Enumerazioni.Report.ANAGRAFICA_CATEGORIE, _Enumerazioni.Report.ANAGRAFICA_GRUPPI, _Enumerazioni.Report.ANAGRAFICA_SETTORI, _Enumerazioni.Report.ANAGRAFICA_CLIENTI, _Enumerazioni.Report.ANAGRAFICA_VETTORI, _Enumerazioni.Report.ANAGRAFICA_EMITTENTIBP, _Enumerazioni.Report.ANAGRAFICA_TURNI, _Enumerazioni.Report.ANAGRAFICA_OPERATORI, _Enumerazioni.Report.ANAGRAFICA_EDICOLA
                FillReport()
            Case _Enumerazioni.Report.ORDINEXLSLOGISTA
                'Popolamento della tabella buffer
                Call ExecSpPreGetStampaOrdineXLS(w_Err)
                Select Case w_Err
                    Case 0
                        FillReport()
                    Case Else
                        Msg.Err(Localizzazione._DG("00510523"), True, 0)
                        Exit Sub
                End Select
            ' These fidelity-related kinds go straight to FillReport.
            Case _Enumerazioni.Report.STAMPAFIDELITYCARDS
                FillReport()
            Case _Enumerazioni.Report.STATISTICA_VENDITE_FIDELITY
                FillReport()
            Case _Enumerazioni.Report.STATISTICA_MOVIMENTI_FIDELITY
                FillReport()
            ' Runs the same table names and population routine as the date-range article lists.
            ' Only the message keys differ.
            Case _Enumerazioni.Report.STATISTICA_VENDITE_SUDDIVISE_DINAMICAMENTE
                'Creazione delle tabelle buffer per la stampa
                ReDim _bufferTableNames(0)
                _bufferTableNames(0) = "REPORT_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE"
                DropTablesBuffer(_bufferTableNames, w_Err)
                ReDim _bufferTableNames_ALL(0)
                _bufferTableNames_ALL(0) = "REPORT_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_ALL"
                DropTablesBuffer(_bufferTableNames_ALL, w_Err)
                Select Case w_Err
                    Case 0
                        'Popolamento della tabella buffer
                        ExecSpVenditaArticoliConfezioniInData(w_Err)
                        Select Case w_Err
                            Case 0
                                FillReport()
                                'Svuotamento delle tabelle buffer utilizzate per la stampa
                                DropTablesBuffer(_bufferTableNames, w_Err)
                                DropTablesBuffer(_bufferTableNames_ALL, w_Err)
                            Case Else
                                Msg.Err(Localizzazione._DG("00510525"), True, 0)
                                Exit Sub
                        End Select
                    Case Else
                        Msg.Err(Localizzazione._DG("00510524"), True, 0)
                        Exit Sub
                End Select
            ' Both certificate variants share one buffer table and differ only in what FillReport
            ' does with it.
            Case _Enumerazioni.Report.STAMPA_ATTESTATO_VENDITA_SEMPLIFICATO, _Enumerazioni.Report.STAMPA_ATTESTATO_VENDITA_DETTAGLIATO
                'Creazione delle tabelle buffer per la stampa
                ReDim _bufferTableNames(0)
                _bufferTableNames(0) = "STAMPA_ATTESTATO_VENDITA"
                DropTablesBuffer(_bufferTableNames, w_Err)
                Select Case w_Err
                    Case 0
                        'Popolamento della tabella buffer
                        If _codeDoc = String.Empty Then
                            ' An empty _codeDoc selects this population routine. Any other value
                            ' selects the EMESSO routine below.
                            ExecSpPreGetAttestatoVendita(w_Err)
                        Else
                            ExecSpPreGetAttestatoVenditaEMESSO(w_Err)
                        End If
                        Select Case w_Err
                            Case 0
                                FillReport()
                                'Svuotamento delle tabelle buffer utilizzate per la stampa
                                DropTablesBuffer(_bufferTableNames, w_Err)
                            Case Else
                                Msg.Err(Localizzazione._DG("00510527"), True, 0)
                                Exit Sub
                        End Select
                    Case Else
                        Msg.Err(Localizzazione._DG("00510526"), True, 0)
                        Exit Sub
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Drops each named table if it exists, using one connection opened for the whole loop. Any
    ''' exception ends the loop early, shows a traced error message and sets pErrCode to -1. On
    ''' success pErrCode is left untouched, so the caller must start it at zero.
    ''' </summary>
    Private Sub DropTablesBuffer(ByVal tables() As String, ByRef pErrCode As Short)
        Dim command As SqlCommand
        Dim w_table As String

        Try
            ' Reuses the existing connection object when there is one and creates one only when
            ' the field is Nothing.
            If IsNothing(_conn) Then _conn = New SqlConnection
            ' The connection string is assigned on every call, before Open.
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()

            ' One command serves every table, and only its CommandText changes on each pass.
            command = _conn.CreateCommand

            For Each w_table In tables
                With command
                    ' The IF EXISTS guard turns a missing table into a no-op instead of an error.
                    ' Type U limits the check to user tables. For REPORT_GIACENZE the text ends
                    ' with DROP TABLE REPORT_GIACENZE.
                    .CommandText = "IF  EXISTS (SELECT * FROM sys.objects " & _
                    "WHERE object_id = OBJECT_ID(N'[dbo].[" & w_table & " ]') AND type in (N'U'))" & vbCrLf & _
                    "DROP TABLE " & w_table
                    .CommandType = CommandType.Text
                    ' Each drop runs at once, so tables earlier in the array are already gone if a
                    ' later one throws.
                    .ExecuteNonQuery()
                End With
            Next
            ' Leaving the method from inside Try still runs the Finally block, so the connection
            ' is released on success too.
            Exit Sub
        Catch ex As Exception
            ' This catches failures from opening the connection as well as from any drop. In both
            ' cases the tables not yet processed are skipped.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
            pErrCode = -1
        Finally
            ' Runs on both paths, so the connection is handed to KillConn on both success and
            ' failure.
            GestioneDB.KillConn(_conn)
        End Try
    End Sub

End Class
