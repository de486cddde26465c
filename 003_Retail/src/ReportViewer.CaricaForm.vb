' Loads a Crystal Reports template chosen by the report kind in _reportToView, attaches the form's
' dataset to it, shows it in the viewer, and then runs the rest of the report steps. caricaForm
' builds each template path from three parts: AppParameters.Path, a folder read from the XML
' application file through _handFileXmlApp, and a fixed file name. It picks from one of two path
' tables, depending on the price-precision setting. Once the template is loaded it hands _report
' to crptViewer, logs on to the database through ConnectToDatabase, and calls ParametersConfigure,
' EseguiProcedura and ExportReport in that order. The steps share form fields such as _report,
' _dsReport, the connection fields and the per-report option flags, and any failure is reported
' through Msg.Err rather than thrown to the caller.
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Windows

Imports System.IO

Partial Public Class ReportViewer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prepares and shows the report. Callers must first set _reportToView and any option fields
    ''' the chosen case reads, such as _dividiSorgenteGiacenze, _filtri_cliente,
    ''' _is_tipologia_cliente, _datiFATTURAEMESSA, _datiRICEVUTEFISCALI, _datiU88DATAFAX and
    ''' _4decimaliOnMovimenti. Every step runs inside one Try, so the first exception skips all
    ''' later steps and goes to the error report in the Catch.
    ''' </summary>
    Public Sub caricaForm()
        ' Holds the full template path. It stays empty when the report kind matches no case, and
        ' in that case nothing is passed to Load.
        Dim sReportToView As String = ""
        Try

            ' With price precision on, most report kinds use a template whose name ends in 0000,
            ' and the Else branch holds the plain-name layouts. Several files are the same in both
            ' tables, such as U88_PATENTINO.rpt, the order statistics, StampaPerXls.rpt and most
            ' registry layouts like Anagrafica_Marche.rpt, so only the names written differently
            ' actually change.
            If Libreria_Impostazioni._VG_PRECISIONEPREZZI_Attivo Then

                ' Each case joins AppParameters.Path, the folder stored in the matching
                ' pathReports node of the XML file, and a file name that begins with a backslash.
                ' No separator is added between the first two parts. For example, a base of
                ' C:\App\ and a folder value of Reports give
                ' C:\App\Reports\ListaArticoliConfezioniInData0000.rpt, so the base must already
                ' end with a separator or the folder value must start with one.
                Select Case _reportToView
                    ' The company-wide variant uses the same template as the single list. Any
                    ' difference between the two kinds is not decided in this method.
                    Case _Enumerazioni.Report.LISTAARTICOLICONFEZIONIINDATA, _Enumerazioni.Report.LISTAARTICOLICONFEZIONIINDATAALLAZIENDE
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/reporttemplates/@path") & "\ListaArticoliConfezioniInData0000.rpt"
                        ' Load opens the file at the built path. If the configured folder or the
                        ' file does not exist, the exception goes straight to the Catch and none
                        ' of the later steps run.
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.LISTAGIACENZEINDATA, _Enumerazioni.Report.LISTAGIACENZEINDATAALLAZIENDE
                        ' _dividiSorgenteGiacenze picks the layout split by distributor; that file
                        ' has no 0000 name, so it is the same in both tables. IIf returns Object
                        ' and evaluates both literals, and + then joins the result to the path as
                        ' text.
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/reporttemplates/@path") + IIf(_dividiSorgenteGiacenze, "\Lista_GiacenzeWithDistributore.rpt", "\Lista_Giacenze0000.rpt")
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.DOCUMENTOGENERICO
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/reporttemplates/@path") & "\DocumentoGenerico0000.rpt"
                        _report.Load(sReportToView)
                    ' Transport documents, issued documents and invoices each read their own
                    ' folder node (ddt, ddtemessi, fattureemesse) instead of reporttemplates, so
                    ' each group can sit in a different directory.
                    Case _Enumerazioni.Report.DOCUMENTODITRASPORTO
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/ddt/@path") & "\ddtinterno0000.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.DOCUMENTODITRASPORTOEMESSO
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/ddtemessi/@path") & "\DDT_EMESSI0000.rpt"
                        _report.Load(sReportToView)
                    ' In this table the invoice, receipt and fax cases each use one fixed file.
                    ' The fattura2, ricevuta2 and urgente options and the EPSON setting, which the
                    ' Else table reads, are not checked when precision is on.
                    Case _Enumerazioni.Report.FATTURAEMESSA
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/fattureemesse/@path") & "\FATTURE_EMESSE0000.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.CARTAVALORIEMESSA
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/cartevaloriemesse/@path") & "\CARTE_VALORI_EMESSE0000.rpt"
                        _report.Load(sReportToView)
                    ' The patentino layout has no 0000 name and is the same file the Else table
                    ' uses. U88_DATA_FAX.rpt below is likewise the Else table's default fax
                    ' layout.
                    Case _Enumerazioni.Report.U88PATENTINO
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/u88patentino/@path") & "\U88_PATENTINO.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.RICEVUTEFISCALI
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/ricevutefiscali/@path") & "\RICEVUTE_FISCALI0000.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.U88DATAFAX
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/u88datafax/@path") & "\U88_DATA_FAX.rpt"
                        _report.Load(sReportToView)
                    ' All order statistics read the statistiche folder node and use the same file
                    ' names in both tables, so editing one of these templates affects both
                    ' precision modes.
                    Case _Enumerazioni.Report.STATISTICA_ORDINI_ESTERNI_IN_COMPILAZIONE
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\Ordini_esterni_in_compilazione.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.STATISTICA_ORDINI_ESTERNI_IN_SPEDIZIONE
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\Ordini_esterni_in_spedizione.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.STATISTICA_ORDINI_ESTERNI_IN_EVASIONE
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\Ordini_esterni_in_evasione.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.STATISTICA_ORDINI_ESTERNI_DA_SALDARE
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\Ordini_esterni_da_saldare.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.STATISTICA_ORDINI_INTERNI_IN_COMPILAZIONE
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\Ordini_interni_in_compilazione.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.STATISTICA_ORDINI_INTERNI_IN_SPEDIZIONE
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\Ordini_interni_in_spedizione.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.STATISTICA_ORDINI_INTERNI_IN_EVASIONE
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\Ordini_interni_in_evasione.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.STATISTICA_ORDINI_INTERNI_DA_SALDARE
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\Ordini_interni_da_saldare.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.STATISTICA_ORDINI_INTERNI_IN_RICEZIONE
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\Ordini_interni_in_ricezione.rpt"
                        _report.Load(sReportToView)
                    ' BUONIPASTO reads its own buonipasto folder node and has a 0000 layout
                    ' distinct from the plain BUONI_PASTO.rpt.
                    Case _Enumerazioni.Report.BUONIPASTO
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/buonipasto/@path") & "\BUONI_PASTO0000.rpt"
                        _report.Load(sReportToView)
                    ' The biometric entry/exit statistic comes from the general reporttemplates
                    ' folder, not from statistiche.
                    Case _Enumerazioni.Report.STATISTICA_LETTORE_IMPRONTE_BIOMETRICHE
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/reporttemplates/@path") & "\IngressiUsciteOperatori0000.rpt"
                        _report.Load(sReportToView)
                    ' With precision on, the movements report always uses Movimenti0000.rpt and
                    ' ignores _4decimaliOnMovimenti.
                    Case _Enumerazioni.Report.STATISTICA_MOVIMENTI
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/movimenti/@path") & "\Movimenti0000.rpt"
                        _report.Load(sReportToView)

                    ' Registry layouts all come from the anagrafiche folder. Only Articoli and
                    ' Confezioni have a 0000 variant; the remaining registry files are shared with
                    ' the Else table.
                    Case _Enumerazioni.Report.ANAGRAFICA_ARTICOLI
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\Anagrafica_Articoli0000.rpt"
                        _report.Load(sReportToView)

                    Case _Enumerazioni.Report.ANAGRAFICA_CONFEZIONI
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\Anagrafica_Confezioni0000.rpt"
                        _report.Load(sReportToView)

                    Case _Enumerazioni.Report.ANAGRAFICA_MARCHE
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\Anagrafica_Marche.rpt"
                        _report.Load(sReportToView)

                    Case _Enumerazioni.Report.ANAGRAFICA_FORNITORI
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\Anagrafica_Fornitori.rpt"
                        _report.Load(sReportToView)

                    Case _Enumerazioni.Report.ANAGRAFICA_CATEGORIE
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\Anagrafica_Categorie.rpt"
                        _report.Load(sReportToView)

                    Case _Enumerazioni.Report.ANAGRAFICA_GRUPPI
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\Anagrafica_Gruppi.rpt"
                        _report.Load(sReportToView)

                    Case _Enumerazioni.Report.ANAGRAFICA_SETTORI
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\Anagrafica_Settori.rpt"
                        _report.Load(sReportToView)

                    Case _Enumerazioni.Report.ANAGRAFICA_CLIENTI
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\Anagrafica_Clienti.rpt"
                        _report.Load(sReportToView)

                    Case _Enumerazioni.Report.ANAGRAFICA_VETTORI
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\Anagrafica_Vettori.rpt"
                        _report.Load(sReportToView)

                    Case _Enumerazioni.Report.ANAGRAFICA_EMITTENTIBP
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\Anagrafica_EmittentiBP.rpt"
                        _report.Load(sReportToView)

                    Case _Enumerazioni.Report.ANAGRAFICA_TURNI
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\Anagrafica_Turni.rpt"
                        _report.Load(sReportToView)

                    Case _Enumerazioni.Report.ANAGRAFICA_OPERATORI
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\Anagrafica_Operatori.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.ANAGRAFICA_EDICOLA
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\Anagrafica_Edicola.rpt"
                        _report.Load(sReportToView)
                    ' StampaPerXls.rpt is shared by both tables and is read from the
                    ' reporttemplates folder.
                    Case _Enumerazioni.Report.ORDINEXLSLOGISTA
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/reporttemplates/@path") & "\StampaPerXls.rpt"
                        _report.Load(sReportToView)
                    ' Fidelity card prints and the fidelity statistics below all read the
                    ' stampeFidelity folder node.
                    Case _Enumerazioni.Report.STAMPAFIDELITYCARDS
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\StampaFidelityCards0000.rpt"
                        _report.Load(sReportToView)
                    ' Fidelity sales statistics choose among eight files. _is_tipologia_cliente
                    ' selects the TIPOCliente family or the Cliente family, and _filtri_cliente
                    ' selects within it: 1 gives the Residui file, 2 Ricariche, 3 Passaggi, and
                    ' any other value VenditeConFidelity. For example, _is_tipologia_cliente False
                    ' with _filtri_cliente 2 gives RicaricheFidelityCliente0000.rpt.
                    Case _Enumerazioni.Report.STATISTICA_VENDITE_FIDELITY
                        If _is_tipologia_cliente Then
                            If _filtri_cliente = 1 Then
                                sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\ResiduiFidelityTIPOCliente0000.rpt"
                            ElseIf _filtri_cliente = 2 Then
                                sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\RicaricheFidelityTIPOCliente0000.rpt"
                            ElseIf _filtri_cliente = 3 Then
                                sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\PassaggiFidelityTIPOCliente0000.rpt"
                            Else
                                sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\VenditeConFidelityDiUnTIPOCliente0000.rpt"
                            End If
                        Else
                            If _filtri_cliente = 1 Then
                                sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\ResiduiFidelityCliente0000.rpt"
                            ElseIf _filtri_cliente = 2 Then
                                sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\RicaricheFidelityCliente0000.rpt"
                            ElseIf _filtri_cliente = 3 Then
                                sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\PassaggiFidelityCliente0000.rpt"
                            Else
                                sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\VenditeConFidelityDiUnCliente0000.rpt"
                            End If
                        End If
                        ' Load sits after both nested If blocks, so it runs once for whichever of
                        ' the eight paths was chosen.
                        _report.Load(sReportToView)

                    ' The fidelity movements report has a single file per table and does not
                    ' depend on _is_tipologia_cliente or _filtri_cliente.
                    Case _Enumerazioni.Report.STATISTICA_MOVIMENTI_FIDELITY
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\MovimentiConFidelityDiUnCliente0000.rpt"
                        _report.Load(sReportToView)

                    ' The dynamically split sales statistic is read from reporttemplates, not
                    ' statistiche.
                    Case _Enumerazioni.Report.STATISTICA_VENDITE_SUDDIVISE_DINAMICAMENTE
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/reporttemplates/@path") & "\VenditeSuddiviseDinamicamente0000.rpt"
                        _report.Load(sReportToView)
                    ' Both sale certificate layouts read the attestatiemessi folder node, with a
                    ' detailed and a simplified file.
                    Case _Enumerazioni.Report.STAMPA_ATTESTATO_VENDITA_DETTAGLIATO
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/attestatiemessi/@path") & "\StampaAttestatoVenditaDettagliato0000.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.STAMPA_ATTESTATO_VENDITA_SEMPLIFICATO
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/attestatiemessi/@path") & "\StampaAttestatoVenditaSemplificato0000.rpt"
                        _report.Load(sReportToView)
                    ' U88PATENTINOORDINIINTERNI and any kind not listed load nothing in this
                    ' branch. SetDataSource and the later steps then act on _report as it already
                    ' stands, and sReportToView stays empty.
                    Case _Enumerazioni.Report.U88PATENTINOORDINIINTERNI
                    Case Else
                End Select
            Else

                ' This table is used when price precision is off. Here several cases also read
                ' per-report option fields to choose a layout. There is no Case Else, so unlisted
                ' kinds, including U88PATENTINOORDINIINTERNI, load nothing here either.
                Select Case _reportToView
                    Case _Enumerazioni.Report.LISTAARTICOLICONFEZIONIINDATA, _Enumerazioni.Report.LISTAARTICOLICONFEZIONIINDATAALLAZIENDE
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/reporttemplates/@path") & "\ListaArticoliConfezioniInData.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.LISTAGIACENZEINDATA, _Enumerazioni.Report.LISTAGIACENZEINDATAALLAZIENDE
                        ' Same distributor split as in the precision table, but the default layout
                        ' here is Lista_Giacenze.rpt.
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/reporttemplates/@path") + IIf(_dividiSorgenteGiacenze, "\Lista_GiacenzeWithDistributore.rpt", "\Lista_Giacenze.rpt")
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.DOCUMENTOGENERICO
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/reporttemplates/@path") & "\DocumentoGenerico.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.DOCUMENTODITRASPORTO
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/ddt/@path") & "\ddtinterno.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.DOCUMENTODITRASPORTOEMESSO
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/ddtemessi/@path") & "\DDT_EMESSI.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.FATTURAEMESSA
                        ' When the EPSON TM-P60 setting is off, _datiFATTURAEMESSA.fattura2
                        ' chooses the double A4 layout over the single one. When the setting is
                        ' on, the EPSON layout is used whatever fattura2 holds.
                        If Not Libreria_Impostazioni._VG_GENERAL_FatturaSuEPSON_TM_P60 Then
                            If _datiFATTURAEMESSA.fattura2 Then
                                sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/fattureemesse/@path") & "\FATTURE_EMESSE_A4_doppie.rpt"
                            Else
                                sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/fattureemesse/@path") & "\FATTURE_EMESSE.rpt"
                            End If
                        Else
                            sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/fattureemesse/@path") & "\FATTURE_EMESSE_EPSON_TM_P60.rpt"
                            _report.Load(sReportToView)
                        End If

                        ' Loads whichever invoice path the If above set.
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.CARTAVALORIEMESSA
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/cartevaloriemesse/@path") & "\CARTE_VALORI_EMESSE.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.U88PATENTINO
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/u88patentino/@path") & "\U88_PATENTINO.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.RICEVUTEFISCALI
                        ' _datiRICEVUTEFISCALI.ricevuta2 selects the double A4 receipt layout;
                        ' otherwise the single RICEVUTE_FISCALI.rpt is used.
                        If _datiRICEVUTEFISCALI.ricevuta2 Then
                            sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/ricevutefiscali/@path") & "\RICEVUTE_FISCALI_A4_doppie.rpt"
                        Else
                            sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/ricevutefiscali/@path") & "\RICEVUTE_FISCALI.rpt"
                        End If
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.U88DATAFAX
                        ' _datiU88DATAFAX.urgente selects the urgent fax layout, which only this
                        ' table offers.
                        If _datiU88DATAFAX.urgente Then
                            sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/u88datafax/@path") & "\U88_DATA_FAX_URGENTE.rpt"
                        Else
                            sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/u88datafax/@path") & "\U88_DATA_FAX.rpt"
                        End If
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.STATISTICA_ORDINI_ESTERNI_IN_COMPILAZIONE
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\Ordini_esterni_in_compilazione.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.STATISTICA_ORDINI_ESTERNI_IN_SPEDIZIONE
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\Ordini_esterni_in_spedizione.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.STATISTICA_ORDINI_ESTERNI_IN_EVASIONE
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\Ordini_esterni_in_evasione.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.STATISTICA_ORDINI_ESTERNI_DA_SALDARE
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\Ordini_esterni_da_saldare.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.STATISTICA_ORDINI_INTERNI_IN_COMPILAZIONE
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\Ordini_interni_in_compilazione.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.STATISTICA_ORDINI_INTERNI_IN_SPEDIZIONE
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\Ordini_interni_in_spedizione.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.STATISTICA_ORDINI_INTERNI_IN_EVASIONE
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\Ordini_interni_in_evasione.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.STATISTICA_ORDINI_INTERNI_DA_SALDARE
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\Ordini_interni_da_saldare.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.STATISTICA_ORDINI_INTERNI_IN_RICEZIONE
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\Ordini_interni_in_ricezione.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.BUONIPASTO
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/buonipasto/@path") & "\BUONI_PASTO.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.STATISTICA_LETTORE_IMPRONTE_BIOMETRICHE
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/reporttemplates/@path") & "\IngressiUsciteOperatori.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.STATISTICA_MOVIMENTI
                        ' With _4decimaliOnMovimenti set, the movements report uses
                        ' Movimenti0000.rpt, the same file the precision table always uses. This
                        ' lets a single call get that layout even when the global precision
                        ' setting is off.
                        If _4decimaliOnMovimenti Then
                            sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/movimenti/@path") & "\Movimenti0000.rpt"
                        Else
                            sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/movimenti/@path") & "\Movimenti.rpt"
                        End If
                        _report.Load(sReportToView)

                    ' From here on, registry layouts use the plain names. Articoli and Confezioni
                    ' are the only ones that differ from the precision table.
                    Case _Enumerazioni.Report.ANAGRAFICA_ARTICOLI
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\Anagrafica_Articoli.rpt"
                        _report.Load(sReportToView)

                    Case _Enumerazioni.Report.ANAGRAFICA_CONFEZIONI
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\Anagrafica_Confezioni.rpt"
                        _report.Load(sReportToView)

                    Case _Enumerazioni.Report.ANAGRAFICA_MARCHE
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\Anagrafica_Marche.rpt"
                        _report.Load(sReportToView)

                    Case _Enumerazioni.Report.ANAGRAFICA_FORNITORI
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\Anagrafica_Fornitori.rpt"
                        _report.Load(sReportToView)

                    Case _Enumerazioni.Report.ANAGRAFICA_CATEGORIE
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\Anagrafica_Categorie.rpt"
                        _report.Load(sReportToView)

                    Case _Enumerazioni.Report.ANAGRAFICA_GRUPPI
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\Anagrafica_Gruppi.rpt"
                        _report.Load(sReportToView)

                    Case _Enumerazioni.Report.ANAGRAFICA_SETTORI
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\Anagrafica_Settori.rpt"
                        _report.Load(sReportToView)

                    Case _Enumerazioni.Report.ANAGRAFICA_CLIENTI
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\Anagrafica_Clienti.rpt"
                        _report.Load(sReportToView)

                    Case _Enumerazioni.Report.ANAGRAFICA_VETTORI
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\Anagrafica_Vettori.rpt"
                        _report.Load(sReportToView)

                    Case _Enumerazioni.Report.ANAGRAFICA_EMITTENTIBP
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\Anagrafica_EmittentiBP.rpt"
                        _report.Load(sReportToView)

                    Case _Enumerazioni.Report.ANAGRAFICA_TURNI
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\Anagrafica_Turni.rpt"
                        _report.Load(sReportToView)

                    Case _Enumerazioni.Report.ANAGRAFICA_OPERATORI
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\Anagrafica_Operatori.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.ANAGRAFICA_EDICOLA
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\Anagrafica_Edicola.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.ORDINEXLSLOGISTA
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/reporttemplates/@path") & "\StampaPerXls.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.STAMPAFIDELITYCARDS
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\StampaFidelityCards.rpt"
                        _report.Load(sReportToView)
                    ' Same eight-way choice as the precision table, with the plain file names. For
                    ' example, _is_tipologia_cliente True with _filtri_cliente 3 gives
                    ' PassaggiFidelityTIPOCliente.rpt, and _filtri_cliente 0 falls through to
                    ' VenditeConFidelityDiUnTIPOCliente.rpt.
                    Case _Enumerazioni.Report.STATISTICA_VENDITE_FIDELITY
                        If _is_tipologia_cliente Then
                            If _filtri_cliente = 1 Then
                                sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\ResiduiFidelityTIPOCliente.rpt"
                            ElseIf _filtri_cliente = 2 Then
                                sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\RicaricheFidelityTIPOCliente.rpt"
                            ElseIf _filtri_cliente = 3 Then
                                sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\PassaggiFidelityTIPOCliente.rpt"
                            Else
                                sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\VenditeConFidelityDiUnTIPOCliente.rpt"
                            End If
                        Else
                            If _filtri_cliente = 1 Then
                                sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\ResiduiFidelityCliente.rpt"
                            ElseIf _filtri_cliente = 2 Then
                                sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\RicaricheFidelityCliente.rpt"
                            ElseIf _filtri_cliente = 3 Then
                                sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\PassaggiFidelityCliente.rpt"
                            Else
                                sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\VenditeConFidelityDiUnCliente.rpt"
                            End If
                        End If
                        _report.Load(sReportToView)

                    ' The fidelity movements layout again ignores the customer filters and uses
                    ' one fixed file.
                    Case _Enumerazioni.Report.STATISTICA_MOVIMENTI_FIDELITY
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\MovimentiConFidelityDiUnCliente.rpt"
                        _report.Load(sReportToView)

                    ' Dynamically split sales and both certificate layouts mirror the precision
                    ' table, without the 0000 suffix.
                    Case _Enumerazioni.Report.STATISTICA_VENDITE_SUDDIVISE_DINAMICAMENTE
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/reporttemplates/@path") & "\VenditeSuddiviseDinamicamente.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.STAMPA_ATTESTATO_VENDITA_DETTAGLIATO
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/attestatiemessi/@path") & "\StampaAttestatoVenditaDettagliato.rpt"
                        _report.Load(sReportToView)
                    Case _Enumerazioni.Report.STAMPA_ATTESTATO_VENDITA_SEMPLIFICATO
                        sReportToView = AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/attestatiemessi/@path") & "\StampaAttestatoVenditaSemplificato.rpt"
                        _report.Load(sReportToView)
                End Select
            End If

            ' Has to follow Load, because it binds _dsReport to the tables of the template
            ' currently loaded into _report.
            _report.SetDataSource(_dsReport)
            ' The viewer displays the _report instance itself, so the logon and the steps below
            ' act on the object being shown.
            crptViewer.ReportSource = _report

            ' Logon, parameter setup, the procedure and the export run in this fixed order after
            ' the template and data source are set. ConnectToDatabase needs a loaded template
            ' because it sets credentials on that report.
            ConnectToDatabase()
            ParametersConfigure()
            EseguiProcedura()
            ExportReport()
            ' c starts at 0 and is checked after CleanGC. Any nonzero value becomes an exception,
            ' so this failure goes through the same error reporting as the steps above.
            Dim c As Short = 0
            CleanGC(c)
            If c <> 0 Then
                Throw New Exception("Error on cleaning GC.")
            End If
        Catch ex As Exception
            ' Errors from loading the template (such as a missing .rpt file), from logon or from
            ' any later step end here. They are traced with the configured error root and mode and
            ' shown to the user, and they are not rethrown, so the caller gets no signal that the
            ' report failed.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Passes the form's user, password, server and database fields to the loaded report through
    ''' SetDatabaseLogon. It must run after _report.Load, and those fields must be set before
    ''' caricaForm is called.
    ''' </summary>
    Private Sub ConnectToDatabase()
        _report.SetDatabaseLogon(_uid, _pwd, _server, _database)
    End Sub
End Class
