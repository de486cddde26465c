' Fills the report dataset from SQL Server stored-procedure table adapters before a report is
' shown. FillReport opens a SqlConnection built from the server, database and login fields and
' switches off constraint checking on the dataset. It then lets _reportToView pick one branch,
' where generated adapters are pointed at that open connection and Fill is called with filter
' values read from other fields of the form. Those fields, and per-document structures such as
' _datiDDTEMESSO, must be set before FillReport runs, because it reads them without checking them.
' Errors raised inside the branches are reported and swallowed, and the connection is closed
' afterwards whether the branch succeeded or failed.
Imports System.Drawing.Printing
Partial Public Class ReportViewer
    Inherits System.Windows.Forms.Form

#Region "Fill report"
    ''' <summary>
    ''' Loads the rows for the report chosen in _reportToView into the matching table of
    ''' _dsReport, over one connection shared by every adapter in the chosen case. Each table name
    ''' passed to tables.Item must match the dataset table the report is bound to. A report value
    ''' with no Case, or with an empty Case, leaves the dataset as it was.
    ''' </summary>
    Private Sub FillReport()
        ' cn starts as Nothing but is assigned and opened before the Try, so the Finally block
        ' below never meets a Nothing connection.
        Dim cn As SqlClient.SqlConnection = Nothing

        ' The connection string is concatenated from _server, _database, _uid and _pwd as a SQL
        ' Server login. Every adapter below is given this connection, whatever connection the
        ' adapter would otherwise build for itself.
        cn = New SqlClient.SqlConnection("SERVER=" & _server & ";DATABASE=" & _database & ";UID=" & _uid & ";PWD=" & _pwd & ";")
        ' Open runs outside the Try. A wrong server name or login therefore throws straight to the
        ' caller of FillReport instead of going through Msg.Err, and no adapter is ever created.
        cn.Open()
        ' tables is the dataset's own collection, so each Fill below writes directly into the
        ' tables the report is bound to.
        Dim tables As System.Data.DataTableCollection = _dsReport.Tables
        ' With EnforceConstraints off, rows returned by a procedure load even if they break a key,
        ' uniqueness or foreign-key rule of the typed dataset, instead of making Fill raise
        ' ConstraintException. This method does not switch checking back on, so the dataset stays
        ' unchecked after it returns.
        _dsReport.EnforceConstraints = False
        Try
            ' Every branch follows one pattern: it creates an adapter, assigns cn, and calls Fill.
            ' The target table's name is the adapter class name without its TableAdapter suffix,
            ' followed by any filter arguments in the procedure's parameter order. Because cn is
            ' already open, Fill leaves it open after each call, so branches with two Fill calls
            ' reuse it.
            Select Case _reportToView
                ' Both report values run the same procedure with the same two arguments, so they
                ' receive identical rows from this method.
                Case _Enumerazioni.Report.LISTAARTICOLICONFEZIONIINDATA, _Enumerazioni.Report.LISTAARTICOLICONFEZIONIINDATAALLAZIENDE
                    ' tables.Item returns an untyped DataTable, which VB narrows implicitly to the
                    ' typed table parameter of Fill. A name that finds no table yields Nothing,
                    ' and a table of another class raises InvalidCastException, which the Catch
                    ' below reports.
                    Dim Aggregated_VENDITA_ARTICOLICONFEZIONI_TableAdapter As New MIVODORDataSetTableAdapters.SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATETableAdapter
                    ' Assigning Connection before Fill makes the query run against _server and
                    ' _database rather than against the adapter's own default connection.
                    Aggregated_VENDITA_ARTICOLICONFEZIONI_TableAdapter.Connection = cn
                    Aggregated_VENDITA_ARTICOLICONFEZIONI_TableAdapter.Fill(tables.Item("SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE"), _suddividi_vendite, _ordinaVenditePerMaxQtaVenduta)

                Case _Enumerazioni.Report.LISTAGIACENZEINDATA, _Enumerazioni.Report.LISTAGIACENZEINDATAALLAZIENDE
                    ' _dividiSorgenteGiacenze picks between two procedures, and each writes to its
                    ' own table. Only the divided variant also receives AppParameters.Postazione,
                    ' so the two settings leave their rows in different tables.
                    If _dividiSorgenteGiacenze Then
                        Dim Aggregated_GIACENZE_TableAdapter As New MIVODORDataSetTableAdapters.SP_READ_GIACENZE_WITH_DIVISIONE_SORGENTETableAdapter
                        Aggregated_GIACENZE_TableAdapter.Connection = cn
                        Aggregated_GIACENZE_TableAdapter.Fill(tables.Item("SP_READ_GIACENZE_WITH_DIVISIONE_SORGENTE"), _filtra_giacenze, AppParameters.Postazione)
                    Else
                        Dim Aggregated_GIACENZE_TableAdapter As New MIVODORDataSetTableAdapters.SP_READ_GIACENZETableAdapter
                        Aggregated_GIACENZE_TableAdapter.Connection = cn
                        ' _filtra_giacenze is the only filter passed to the undivided variant.
                        Aggregated_GIACENZE_TableAdapter.Fill(tables.Item("SP_READ_GIACENZE"), _filtra_giacenze)
                    End If

                Case _Enumerazioni.Report.DOCUMENTOGENERICO
                    Dim Aggregated_ORDINE_TableAdapter As New MIVODORDataSetTableAdapters.SP_READ_ORDINETableAdapter
                    Aggregated_ORDINE_TableAdapter.Connection = cn
                    ' This branch, like the DDT, U88, order-statistics and most registry branches,
                    ' calls Fill with no filter argument, so the rows returned depend only on the
                    ' procedure itself.
                    Aggregated_ORDINE_TableAdapter.Fill(tables.Item("SP_READ_ORDINE"))

                Case _Enumerazioni.Report.DOCUMENTODITRASPORTO
                    Dim Aggregated_DDT_TableAdapter As New MIVODORDataSetTableAdapters.SP_GET_DDTTableAdapter
                    Aggregated_DDT_TableAdapter.Connection = cn
                    ' SP_GET_DDT takes no arguments, unlike the issued-DDT branch that follows.
                    Aggregated_DDT_TableAdapter.Fill(tables.Item("SP_GET_DDT"))

                Case _Enumerazioni.Report.DOCUMENTODITRASPORTOEMESSO
                    Dim Aggregated_DDT_EMESSI_TableAdapter As New MIVODORDataSetTableAdapters.SP_GET_DDT_EMESSITableAdapter
                    Aggregated_DDT_EMESSI_TableAdapter.Connection = cn
                    ' The account and station values come from _datiDDTEMESSO, so that structure
                    ' must be filled before this report is chosen. The invoice, value-paper and
                    ' receipt branches pass the same shape of arguments, but each reads its own
                    ' structure, and all four share _VG_DOCUMENTI_GRUPPO_ESCLUSO.
                    Aggregated_DDT_EMESSI_TableAdapter.Fill(tables.Item("SP_GET_DDT_EMESSI"), _datiDDTEMESSO.contoAttivo, _VG_DOCUMENTI_GRUPPO_ESCLUSO, _datiDDTEMESSO.codicePostazione)
                Case _Enumerazioni.Report.FATTURAEMESSA
                    Dim Aggregated_FATTURA_EMESSA_TableAdapter As New MIVODORDataSetTableAdapters.SP_GET_FATTURA_EMESSATableAdapter
                    Aggregated_FATTURA_EMESSA_TableAdapter.Connection = cn
                    ' This branch reads _datiFATTURAEMESSA, not _datiDDTEMESSO. Filling the wrong
                    ' structure before choosing FATTURAEMESSA would run the query with whatever
                    ' values this one still holds.
                    Aggregated_FATTURA_EMESSA_TableAdapter.Fill(tables.Item("SP_GET_FATTURA_EMESSA"), _datiFATTURAEMESSA.contoAttivo, _VG_DOCUMENTI_GRUPPO_ESCLUSO, _datiFATTURAEMESSA.codicePostazione)

                Case _Enumerazioni.Report.CARTAVALORIEMESSA
                    Dim Aggregated_CARTA_VALORI_EMESSA_TableAdapter As New MIVODORDataSetTableAdapters.SP_GET_CARTA_VALORI_EMESSATableAdapter
                    Aggregated_CARTA_VALORI_EMESSA_TableAdapter.Connection = cn
                    ' The arguments follow the same order as the other issued documents:
                    ' contoAttivo, then the excluded group, then codicePostazione, all read from
                    ' _datiCARTAVALORIEMESSA.
                    Aggregated_CARTA_VALORI_EMESSA_TableAdapter.Fill(tables.Item("SP_GET_CARTA_VALORI_EMESSA"), _datiCARTAVALORIEMESSA.contoAttivo, _VG_DOCUMENTI_GRUPPO_ESCLUSO, _datiCARTAVALORIEMESSA.codicePostazione)

                Case _Enumerazioni.Report.U88PATENTINO, _Enumerazioni.Report.U88PATENTINOORDINIINTERNI
                    Dim Aggregated_PATENTINO_TableAdapter As New MIVODORDataSetTableAdapters.SP_GET_U88_PATENTINOTableAdapter
                    Aggregated_PATENTINO_TableAdapter.Connection = cn
                    ' Both patentino report values load the same table with no arguments.
                    Aggregated_PATENTINO_TableAdapter.Fill(tables.Item("SP_GET_U88_PATENTINO"))

                Case _Enumerazioni.Report.RICEVUTEFISCALI
                    Dim Aggregated_RICEVUTA_FISCALE_TableAdapter As New MIVODORDataSetTableAdapters.SP_GET_RICEVUTA_FISCALETableAdapter
                    Aggregated_RICEVUTA_FISCALE_TableAdapter.Connection = cn
                    ' The values come from _datiRICEVUTEFISCALI, and the excluded group is the
                    ' same shared field used by the other issued documents.
                    Aggregated_RICEVUTA_FISCALE_TableAdapter.Fill(tables.Item("SP_GET_RICEVUTA_FISCALE"), _datiRICEVUTEFISCALI.contoAttivo, _VG_DOCUMENTI_GRUPPO_ESCLUSO, _datiRICEVUTEFISCALI.codicePostazione)

                Case _Enumerazioni.Report.U88DATAFAX
                    Dim Aggregated_DATAFAX_TableAdapter As New MIVODORDataSetTableAdapters.SP_READ_U88_DATAFAXTableAdapter
                    Aggregated_DATAFAX_TableAdapter.Connection = cn
                    Aggregated_DATAFAX_TableAdapter.Fill(tables.Item("SP_READ_U88_DATAFAX"))

                Case _Enumerazioni.Report.STATISTICA_ORDINI_ESTERNI_IN_COMPILAZIONE
                    Dim Aggregated_ORDINI_ESTERNI_IN_COMPILAZIONE_TableAdapter As New MIVODORDataSetTableAdapters.SP_READ_ORDINI_ESTERNI_IN_COMPILAZIONETableAdapter
                    Aggregated_ORDINI_ESTERNI_IN_COMPILAZIONE_TableAdapter.Connection = cn
                    ' Each of the eight order statistics, four external and four internal, maps
                    ' one report value to one procedure that takes no arguments and to a table of
                    ' the same name.
                    Aggregated_ORDINI_ESTERNI_IN_COMPILAZIONE_TableAdapter.Fill(tables.Item("SP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE"))

                Case _Enumerazioni.Report.STATISTICA_ORDINI_ESTERNI_IN_SPEDIZIONE
                    Dim Aggregated_ORDINI_ESTERNI_IN_SPEDIZIONE_TableAdapter As New MIVODORDataSetTableAdapters.SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONETableAdapter
                    Aggregated_ORDINI_ESTERNI_IN_SPEDIZIONE_TableAdapter.Connection = cn
                    Aggregated_ORDINI_ESTERNI_IN_SPEDIZIONE_TableAdapter.Fill(tables.Item("SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE"))

                Case _Enumerazioni.Report.STATISTICA_ORDINI_ESTERNI_IN_EVASIONE
                    Dim Aggregated_ORDINI_ESTERNI_IN_EVASIONE_TableAdapter As New MIVODORDataSetTableAdapters.SP_READ_ORDINI_ESTERNI_IN_EVASIONETableAdapter
                    Aggregated_ORDINI_ESTERNI_IN_EVASIONE_TableAdapter.Connection = cn
                    Aggregated_ORDINI_ESTERNI_IN_EVASIONE_TableAdapter.Fill(tables.Item("SP_READ_ORDINI_ESTERNI_IN_EVASIONE"))

                Case _Enumerazioni.Report.STATISTICA_ORDINI_ESTERNI_DA_SALDARE
                    Dim Aggregated_ORDINI_ESTERNI_DA_SALDARE_TableAdapter As New MIVODORDataSetTableAdapters.SP_READ_ORDINI_ESTERNI_DA_SALDARETableAdapter
                    Aggregated_ORDINI_ESTERNI_DA_SALDARE_TableAdapter.Connection = cn
                    Aggregated_ORDINI_ESTERNI_DA_SALDARE_TableAdapter.Fill(tables.Item("SP_READ_ORDINI_ESTERNI_DA_SALDARE"))

                Case _Enumerazioni.Report.STATISTICA_ORDINI_INTERNI_IN_COMPILAZIONE
                    Dim Aggregated_ORDINI_Interni_IN_COMPILAZIONE_TableAdapter As New MIVODORDataSetTableAdapters.SP_READ_ORDINI_INTERNI_IN_COMPILAZIONETableAdapter
                    Aggregated_ORDINI_Interni_IN_COMPILAZIONE_TableAdapter.Connection = cn
                    ' Internal-order branches mirror the external ones exactly, differing only in
                    ' procedure and table name.
                    Aggregated_ORDINI_Interni_IN_COMPILAZIONE_TableAdapter.Fill(tables.Item("SP_READ_ORDINI_INTERNI_IN_COMPILAZIONE"))

                Case _Enumerazioni.Report.STATISTICA_ORDINI_INTERNI_IN_SPEDIZIONE
                    Dim Aggregated_ORDINI_INTERNI_IN_SPEDIZIONE_TableAdapter As New MIVODORDataSetTableAdapters.SP_READ_ORDINI_INTERNI_IN_SPEDIZIONETableAdapter
                    Aggregated_ORDINI_INTERNI_IN_SPEDIZIONE_TableAdapter.Connection = cn
                    Aggregated_ORDINI_INTERNI_IN_SPEDIZIONE_TableAdapter.Fill(tables.Item("SP_READ_ORDINI_INTERNI_IN_SPEDIZIONE"))

                Case _Enumerazioni.Report.STATISTICA_ORDINI_INTERNI_IN_EVASIONE
                    Dim Aggregated_ORDINI_INTERNI_IN_EVASIONE_TableAdapter As New MIVODORDataSetTableAdapters.SP_READ_ORDINI_INTERNI_IN_EVASIONETableAdapter
                    Aggregated_ORDINI_INTERNI_IN_EVASIONE_TableAdapter.Connection = cn
                    Aggregated_ORDINI_INTERNI_IN_EVASIONE_TableAdapter.Fill(tables.Item("SP_READ_ORDINI_INTERNI_IN_EVASIONE"))

                Case _Enumerazioni.Report.STATISTICA_ORDINI_INTERNI_DA_SALDARE
                    Dim Aggregated_ORDINI_INTERNI_DA_SALDARE_TableAdapter As New MIVODORDataSetTableAdapters.SP_READ_ORDINI_INTERNI_DA_SALDARETableAdapter
                    Aggregated_ORDINI_INTERNI_DA_SALDARE_TableAdapter.Connection = cn
                    Aggregated_ORDINI_INTERNI_DA_SALDARE_TableAdapter.Fill(tables.Item("SP_READ_ORDINI_INTERNI_DA_SALDARE"))

                Case _Enumerazioni.Report.STATISTICA_ORDINI_INTERNI_IN_RICEZIONE

                Case _Enumerazioni.Report.STATISTICA_LETTORE_IMPRONTE_BIOMETRICHE
                    Dim Aggregated_OPERATORI_INGRESSI_EG_TableAdapter As New MIVODORDataSetTableAdapters.SP_READ_OPERATORI_INGRESSIUSCITETableAdapter
                    Aggregated_OPERATORI_INGRESSI_EG_TableAdapter.Connection = cn
                    ' This branch uses the same date fields as the sales statistics,
                    ' _dataInizioVenditaArticoli and _dataFineVenditaArticoli, so they bound this
                    ' report too, together with _codOperatore and _azienda.
                    Aggregated_OPERATORI_INGRESSI_EG_TableAdapter.Fill(tables.Item("SP_READ_OPERATORI_INGRESSIUSCITE"), _dataInizioVenditaArticoli, _dataFineVenditaArticoli, _codOperatore, _azienda)

                Case _Enumerazioni.Report.BUONIPASTO
                    Dim Aggregated_BUONIPASTO_TableAdapter As New MIVODORDataSetTableAdapters.SP_READ_FOR_FATTURAZIONE_BUONIPASTOTableAdapter
                    Aggregated_BUONIPASTO_TableAdapter.Connection = cn
                    ' The date range and codiceEmittente come from _datiREPORTBUONIPASTO, not from
                    ' the date fields used by the statistics branches.
                    Aggregated_BUONIPASTO_TableAdapter.Fill(tables.Item("SP_READ_FOR_FATTURAZIONE_BUONIPASTO"), _datiREPORTBUONIPASTO.dataInizioRicerca, _datiREPORTBUONIPASTO.dataFineRicerca, _datiREPORTBUONIPASTO.codiceEmittente)

                Case _Enumerazioni.Report.STATISTICA_MOVIMENTI
                    Dim Aggregated_BUONIPASTO_TableAdapter As New MIVODORDataSetTableAdapters.SP_READ_MOVIMENTI_GIACENZETableAdapter
                    Aggregated_BUONIPASTO_TableAdapter.Connection = cn
                    ' Each Case body is its own block scope, so a local name can repeat from the
                    ' branch above. This adapter fills SP_READ_MOVIMENTI_GIACENZE filtered by
                    ' _codProdotto and _azienda.
                    Aggregated_BUONIPASTO_TableAdapter.Fill(tables.Item("SP_READ_MOVIMENTI_GIACENZE"), _codProdotto, _azienda)

                Case _Enumerazioni.Report.ANAGRAFICA_ARTICOLI
                    Dim Aggregated_ANAGRAFICA_ARTICOLI_TableAdapter As New MIVODORDataSetTableAdapters.SP_REPORT_ANAGRAFICA_ARTICOLITableAdapter
                    Aggregated_ANAGRAFICA_ARTICOLI_TableAdapter.Connection = cn
                    ' The arguments are positional, so the eight codes must follow the procedure's
                    ' parameter order. The article and package registries pass the identical list
                    ' in the identical order.
                    Aggregated_ANAGRAFICA_ARTICOLI_TableAdapter.Fill(tables.Item("SP_REPORT_ANAGRAFICA_ARTICOLI"), _codSettore, _codGruppo, _codCategoria, _codProdotto, _codFornitore, _codReparto, _codAliquotaIva, _codMarca)

                Case _Enumerazioni.Report.ANAGRAFICA_CONFEZIONI
                    Dim Aggregated_ANAGRAFICA_CONFEZIONI_TableAdapter As New MIVODORDataSetTableAdapters.SP_REPORT_ANAGRAFICA_CONFEZIONITableAdapter
                    Aggregated_ANAGRAFICA_CONFEZIONI_TableAdapter.Connection = cn
                    ' Any of the eight codes changed for the article registry reaches this
                    ' registry as well, because both read the same fields.
                    Aggregated_ANAGRAFICA_CONFEZIONI_TableAdapter.Fill(tables.Item("SP_REPORT_ANAGRAFICA_CONFEZIONI"), _codSettore, _codGruppo, _codCategoria, _codProdotto, _codFornitore, _codReparto, _codAliquotaIva, _codMarca)

                Case _Enumerazioni.Report.ANAGRAFICA_MARCHE
                    Dim Aggregated_ANAGRAFICA_MARCHE_TableAdapter As New MIVODORDataSetTableAdapters.SP_REPORT_ANAGRAFICA_MARCHETableAdapter
                    Aggregated_ANAGRAFICA_MARCHE_TableAdapter.Connection = cn
                    ' The remaining registry reports take no filter, so the eight codes above have
                    ' no effect on them.
                    Aggregated_ANAGRAFICA_MARCHE_TableAdapter.Fill(tables.Item("SP_REPORT_ANAGRAFICA_MARCHE"))

                Case _Enumerazioni.Report.ANAGRAFICA_FORNITORI
                    Dim Aggregated_ANAGRAFICA_FORNITORI_TableAdapter As New MIVODORDataSetTableAdapters.SP_REPORT_ANAGRAFICA_FORNITORITableAdapter
                    Aggregated_ANAGRAFICA_FORNITORI_TableAdapter.Connection = cn
                    Aggregated_ANAGRAFICA_FORNITORI_TableAdapter.Fill(tables.Item("SP_REPORT_ANAGRAFICA_FORNITORI"))

                Case _Enumerazioni.Report.ANAGRAFICA_CATEGORIE
                    Dim Aggregated_ANAGRAFICA_CATEGORIE_TableAdapter As New MIVODORDataSetTableAdapters.SP_REPORT_ANAGRAFICA_CATEGORIETableAdapter
                    Aggregated_ANAGRAFICA_CATEGORIE_TableAdapter.Connection = cn
                    Aggregated_ANAGRAFICA_CATEGORIE_TableAdapter.Fill(tables.Item("SP_REPORT_ANAGRAFICA_CATEGORIE"))

                Case _Enumerazioni.Report.ANAGRAFICA_GRUPPI
                    Dim Aggregated_ANAGRAFICA_GRUPPI_TableAdapter As New MIVODORDataSetTableAdapters.SP_REPORT_ANAGRAFICA_GRUPPITableAdapter
                    Aggregated_ANAGRAFICA_GRUPPI_TableAdapter.Connection = cn
                    Aggregated_ANAGRAFICA_GRUPPI_TableAdapter.Fill(tables.Item("SP_REPORT_ANAGRAFICA_GRUPPI"))

                Case _Enumerazioni.Report.ANAGRAFICA_SETTORI
                    Dim Aggregated_ANAGRAFICA_SETTORI_TableAdapter As New MIVODORDataSetTableAdapters.SP_REPORT_ANAGRAFICA_SETTORITableAdapter
                    Aggregated_ANAGRAFICA_SETTORI_TableAdapter.Connection = cn
                    Aggregated_ANAGRAFICA_SETTORI_TableAdapter.Fill(tables.Item("SP_REPORT_ANAGRAFICA_SETTORI"))

                Case _Enumerazioni.Report.ANAGRAFICA_CLIENTI
                    Dim Aggregated_ANAGRAFICA_CLIENTI_TableAdapter As New MIVODORDataSetTableAdapters.SP_REPORT_ANAGRAFICA_CLIENTITableAdapter
                    Aggregated_ANAGRAFICA_CLIENTI_TableAdapter.Connection = cn
                    Aggregated_ANAGRAFICA_CLIENTI_TableAdapter.Fill(tables.Item("SP_REPORT_ANAGRAFICA_CLIENTI"))

                Case _Enumerazioni.Report.ANAGRAFICA_VETTORI
                    Dim Aggregated_ANAGRAFICA_VETTORI_TableAdapter As New MIVODORDataSetTableAdapters.SP_REPORT_ANAGRAFICA_VETTORITableAdapter
                    Aggregated_ANAGRAFICA_VETTORI_TableAdapter.Connection = cn
                    Aggregated_ANAGRAFICA_VETTORI_TableAdapter.Fill(tables.Item("SP_REPORT_ANAGRAFICA_VETTORI"))

                Case _Enumerazioni.Report.ANAGRAFICA_EMITTENTIBP
                    Dim Aggregated_ANAGRAFICA_EMITTENTIBP_TableAdapter As New MIVODORDataSetTableAdapters.SP_REPORT_ANAGRAFICA_EMITTENTIBPTableAdapter
                    Aggregated_ANAGRAFICA_EMITTENTIBP_TableAdapter.Connection = cn
                    Aggregated_ANAGRAFICA_EMITTENTIBP_TableAdapter.Fill(tables.Item("SP_REPORT_ANAGRAFICA_EMITTENTIBP"))

                Case _Enumerazioni.Report.ANAGRAFICA_TURNI
                    Dim Aggregated_ANAGRAFICA_TURNi_TableAdapter As New MIVODORDataSetTableAdapters.SP_REPORT_ANAGRAFICA_TURNITableAdapter
                    Aggregated_ANAGRAFICA_TURNi_TableAdapter.Connection = cn
                    Aggregated_ANAGRAFICA_TURNi_TableAdapter.Fill(tables.Item("SP_REPORT_ANAGRAFICA_TURNI"))

                Case _Enumerazioni.Report.ANAGRAFICA_OPERATORI
                    Dim Aggregated_ANAGRAFICA_OPERATORI_TableAdapter As New MIVODORDataSetTableAdapters.SP_REPORT_ANAGRAFICA_OPERATORITableAdapter
                    Aggregated_ANAGRAFICA_OPERATORI_TableAdapter.Connection = cn
                    Aggregated_ANAGRAFICA_OPERATORI_TableAdapter.Fill(tables.Item("SP_REPORT_ANAGRAFICA_OPERATORI"))
                Case _Enumerazioni.Report.ANAGRAFICA_EDICOLA
                    Dim Aggregated_ANAGRAFICA_ARTICOLI_EDICOLA_TableAdapter As New MIVODORDataSetTableAdapters.SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLATableAdapter
                    Aggregated_ANAGRAFICA_ARTICOLI_EDICOLA_TableAdapter.Connection = cn
                    Aggregated_ANAGRAFICA_ARTICOLI_EDICOLA_TableAdapter.Fill(tables.Item("SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA"))

                Case _Enumerazioni.Report.ORDINEXLSLOGISTA
                    Dim Aggregated_ORDINE_LOGISTA_TableAdapter As New MIVODORDataSetTableAdapters.SP_READ_ORDINE_LOGISTATableAdapter
                    Aggregated_ORDINE_LOGISTA_TableAdapter.Connection = cn
                    ' The order for the logistics export also loads with no arguments.
                    Aggregated_ORDINE_LOGISTA_TableAdapter.Fill(tables.Item("SP_READ_ORDINE_LOGISTA"))

                Case _Enumerazioni.Report.STAMPAFIDELITYCARDS
                    Dim Aggregated_REPORT_STAMPA_FIDELITY_TableAdapter As New MIVODORDataSetTableAdapters.SP_REPORT_STAMPA_FIDELITYTableAdapter
                    Aggregated_REPORT_STAMPA_FIDELITY_TableAdapter.Connection = cn
                    ' CByte converts _stampaFidelityTipologia to a byte for the procedure. A value
                    ' outside 0 to 255, such as 300, throws OverflowException before Fill runs, so
                    ' the branch ends in the Catch with the table not loaded.
                    Aggregated_REPORT_STAMPA_FIDELITY_TableAdapter.Fill(tables.Item("SP_REPORT_STAMPA_FIDELITY"), _stampaFidelityDalCliente, _stampaFidelityAlCliente, _stampaFidelityNumero, CByte(_stampaFidelityTipologia))

                Case _Enumerazioni.Report.STATISTICA_VENDITE_FIDELITY
                    ' Three fields choose the customer table: _is_tipologia_cliente selects
                    ' customer versus customer type, then a non-empty _codFidelity, then a
                    ' non-zero _filtri_cliente. For example, False with an empty code and
                    ' _filtri_cliente 0 reaches the unfiltered by-customer fill, with "" as its
                    ' fidelity argument.
                    If Not _is_tipologia_cliente Then
                        ' A non-empty _codFidelity takes precedence here, so the filtered
                        ' procedure is not used even when _filtri_cliente is set. _filtri_cliente
                        ' still decides, further down, whether the sales table is filled.
                        If Not _codFidelity = String.Empty Then
                            Dim Aggregated_SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_TableAdapter As New MIVODORDataSetTableAdapters.SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATETableAdapter
                            Aggregated_SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_TableAdapter.Connection = cn
                            ' This is the same procedure and table as the fallback branch below,
                            ' but the fidelity code is passed through.
                            Aggregated_SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_TableAdapter.Fill(tables.Item("SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE"), _dataInizioVenditaArticoli, _dataFineVenditaArticoli, _codCliente, _codFidelity)
                        Else
                            If _filtri_cliente <> 0 Then
                                Dim Aggregated_SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE_TableAdapter As New MIVODORDataSetTableAdapters.SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATETableAdapter
                                Aggregated_SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE_TableAdapter.Connection = cn
                                ' The filtered variant takes _filtri_cliente in place of a
                                ' fidelity code and writes to its own _FILTRATE table, leaving the
                                ' unfiltered table as it was.
                                Aggregated_SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE_TableAdapter.Fill(tables.Item("SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE"), _dataInizioVenditaArticoli, _dataFineVenditaArticoli, _codCliente, _filtri_cliente)
                            Else
                                Dim Aggregated_SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_TableAdapter As New MIVODORDataSetTableAdapters.SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATETableAdapter
                                Aggregated_SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_TableAdapter.Connection = cn
                                ' The empty string stands in for the fidelity code that this path
                                ' lacks.
                                Aggregated_SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_TableAdapter.Fill(tables.Item("SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE"), _dataInizioVenditaArticoli, _dataFineVenditaArticoli, _codCliente, "")
                            End If
                        End If
                    Else ' _is_tipologia_cliente
                        ' The customer-type path ignores _codFidelity and _codCliente and filters
                        ' on _codtipocliente instead.
                        If _filtri_cliente <> 0 Then
                            Dim Aggregated_SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE_TableAdapter As New MIVODORDataSetTableAdapters.SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATETableAdapter
                            Aggregated_SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE_TableAdapter.Connection = cn
                            ' The same _FILTRATE split applies here as in the per-customer path,
                            ' with a separate table for the filtered rows.
                            Aggregated_SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE_TableAdapter.Fill(tables.Item("SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE"), _dataInizioVenditaArticoli, _dataFineVenditaArticoli, _codtipocliente, _filtri_cliente)
                        Else
                            Dim Aggregated_SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_TableAdapter As New MIVODORDataSetTableAdapters.SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATETableAdapter
                            Aggregated_SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_TableAdapter.Connection = cn
                            Aggregated_SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_TableAdapter.Fill(tables.Item("SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE"), _dataInizioVenditaArticoli, _dataFineVenditaArticoli, _codtipocliente, "")
                        End If
                    End If

                    ' The sales table is filled only when no customer filter is set. With
                    ' _filtri_cliente 2, for instance, SP_STAT_VENDITE_WITH_FIDELITY gets no rows
                    ' from any path above.
                    If _filtri_cliente = 0 Then
                        Dim Aggregated_SP_STAT_VENDITE_WITH_FIDELITY As New MIVODORDataSetTableAdapters.SP_STAT_VENDITE_WITH_FIDELITYTableAdapter
                        Aggregated_SP_STAT_VENDITE_WITH_FIDELITY.Connection = cn
                        ' _idImpronta -1 is treated as a special value. In that case _codFidelity
                        ' is replaced by "" as well, so a fidelity code set together with
                        ' _idImpronta -1 does not narrow the sales rows, and Fill receives "" and
                        ' -1.
                        If _idImpronta <> -1 Then
                            Aggregated_SP_STAT_VENDITE_WITH_FIDELITY.Fill(tables.Item("SP_STAT_VENDITE_WITH_FIDELITY"), _dataInizioVenditaArticoli, _dataFineVenditaArticoli, _codFidelity, _idImpronta)
                        Else
                            Aggregated_SP_STAT_VENDITE_WITH_FIDELITY.Fill(tables.Item("SP_STAT_VENDITE_WITH_FIDELITY"), _dataInizioVenditaArticoli, _dataFineVenditaArticoli, "", -1)
                        End If

                    End If
                Case _Enumerazioni.Report.STATISTICA_MOVIMENTI_FIDELITY
                    Dim Aggregated_SP_STAT_FIDELITY_BY_CLIENTE_TableAdapter As New MIVODORDataSetTableAdapters.SP_STAT_FIDELITY_BY_CLIENTETableAdapter
                    Aggregated_SP_STAT_FIDELITY_BY_CLIENTE_TableAdapter.Connection = cn
                    ' Both fills in this branch share the date range, and the first filters by
                    ' _codCliente and _codFidelity.
                    Aggregated_SP_STAT_FIDELITY_BY_CLIENTE_TableAdapter.Fill(tables.Item("SP_STAT_FIDELITY_BY_CLIENTE"), _dataInizioVenditaArticoli, _dataFineVenditaArticoli, _codCliente, _codFidelity)

                    Dim Aggregated_SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE_TableAdapter As New MIVODORDataSetTableAdapters.SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTETableAdapter
                    Aggregated_SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE_TableAdapter.Connection = cn
                    ' The second fill passes "" and False as fixed arguments, and forwards
                    ' _idImpronta even when it is -1, unlike the sales branch above.
                    Aggregated_SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE_TableAdapter.Fill(tables.Item("SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE"), _dataInizioVenditaArticoli, _dataFineVenditaArticoli, "", False, _idImpronta)

                Case _Enumerazioni.Report.STATISTICA_VENDITE_SUDDIVISE_DINAMICAMENTE
                    Dim Aggregated_LIST_SUDDIVISORI_TableAdapter As New MIVODORDataSetTableAdapters.SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICATableAdapter
                    Aggregated_LIST_SUDDIVISORI_TableAdapter.Connection = cn
                    ' _suddivisePer drives both procedures, so the sales rows and the list of
                    ' dividers come from the same setting.
                    Aggregated_LIST_SUDDIVISORI_TableAdapter.Fill(tables.Item("SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA"), _suddivisePer, _ordinaVenditePerMaxQtaVenduta)

                    Dim Aggregated_SELECT_SUDDIVISORI_STATISTICA_DINAMICA_TableAdapter As New MIVODORDataSetTableAdapters.SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICATableAdapter
                    Aggregated_SELECT_SUDDIVISORI_STATISTICA_DINAMICA_TableAdapter.Connection = cn
                    ' _cambiaOrdineStampa reaches only this second procedure, not the sales rows.
                    Aggregated_SELECT_SUDDIVISORI_STATISTICA_DINAMICA_TableAdapter.Fill(tables.Item("SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICA"), _suddivisePer, _cambiaOrdineStampa)

                Case _Enumerazioni.Report.STAMPA_ATTESTATO_VENDITA_SEMPLIFICATO
                    Dim Aggregated_ATTESTATI_VENDITA_SEMPLIFICATO_TableAdapter As New MIVODORDataSetTableAdapters.SP_READ_ATTESTATO_VENDITA_SEMPLIFICATOTableAdapter
                    Aggregated_ATTESTATI_VENDITA_SEMPLIFICATO_TableAdapter.Connection = cn
                    ' The simplified certificate loads a single table.
                    Aggregated_ATTESTATI_VENDITA_SEMPLIFICATO_TableAdapter.Fill(tables.Item("SP_READ_ATTESTATO_VENDITA_SEMPLIFICATO"))

                Case _Enumerazioni.Report.STAMPA_ATTESTATO_VENDITA_DETTAGLIATO
                    Dim Aggregated_ATTESTATI_VENDITA_DETTAGLIATO_TableAdapter As New MIVODORDataSetTableAdapters.SP_READ_ATTESTATO_VENDITA_DETTAGLIATOTableAdapter
                    Aggregated_ATTESTATI_VENDITA_DETTAGLIATO_TableAdapter.Connection = cn
                    ' The detailed certificate loads its DETTAGLIATO and GENERALE tables one after
                    ' the other over cn.
                    Aggregated_ATTESTATI_VENDITA_DETTAGLIATO_TableAdapter.Fill(tables.Item("SP_READ_ATTESTATO_VENDITA_DETTAGLIATO"))

                    Dim Aggregated_ATTESTATI_VENDITA_GENERALE_TableAdapter As New MIVODORDataSetTableAdapters.SP_READ_ATTESTATO_VENDITA_GENERALETableAdapter
                    Aggregated_ATTESTATI_VENDITA_GENERALE_TableAdapter.Connection = cn
                    ' If this second Fill throws, the DETTAGLIATO table keeps the rows it just
                    ' received while GENERALE stays as it was.
                    Aggregated_ATTESTATI_VENDITA_GENERALE_TableAdapter.Fill(tables.Item("SP_READ_ATTESTATO_VENDITA_GENERALE"))

            End Select
        Catch ex As Exception
            ' The exception is traced with _VG_errRoot and _VG_errMode, handed to Msg.Err and not
            ' rethrown. FillReport therefore returns normally, and its caller cannot tell from the
            ' call alone that a table is empty or only partly loaded.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' Close runs after a successful fill and after a caught error alike. The state check
            ' skips it when the connection is no longer in the Open state.
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try
    End Sub
#End Region
End Class
