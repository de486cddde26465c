' Builds a receipt report: it rewrites the line-item table and the `_DatiRiepilogoDoc` summary
' table in place as display strings, fills a 43-slot parameter array (indices 0 to 42) from the
' merchant, the customer, `_DatiGeneraliDoc` and form controls, then passes both to
' `NuovaReportViewer` with a fixed template and a timestamped PDF path. `_DatiGeneraliDoc` and
' `_DatiRiepilogoDoc` must be loaded before the call. The method also writes the shared fields
' `_PathPdf` and `_VG_ADE_NumDocAttuale`. Any exception deletes whatever file sits at `_PathPdf`,
' reports the error and returns False.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.IO

Partial Public Class A130_Documentistica
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True once the viewer has run, and False on any exception. Both tables stay changed
    ''' even on failure, so a caller gets formatted strings back, not the original values.
    ''' </summary>
    Private Function GeneraReportRICEVUTA_A5(ByVal esercente As Esercente,
                                            ByVal cliente As _Strutture.Cliente,
                                            ByVal DettaglioLinee As DataTable,
                                            Optional ByVal visualizzaPdf As Boolean = True) As Boolean

        _PathPdf = String.Empty

        Try


            ' Each line is rewritten in place through `DecimalValidator` and then `SPCV`;
            ' quantity, price and total share the same "#.00" mask, while the sale value uses its
            ' own arguments and an empty mask.
            For Each riga As DataRow In DettaglioLinee.Rows
                riga("QUANTITA") = GestioneStringhe.SPCV(DecimalValidator(riga("QUANTITA"), ".", 8, 21, "#.00"))
                riga("PREZZOUNITARIO") = GestioneStringhe.SPCV(DecimalValidator(riga("PREZZOUNITARIO").trim, ".", -8, 21, "#.00"))
                riga("PREZZOTOTALE") = GestioneStringhe.SPCV(DecimalValidator(riga("PREZZOTOTALE").trim, ".", -8, 21, "#.00"))
                riga("VALSCMAG") = GestioneStringhe.SPCV(DecimalValidator(riga("VALSCMAG").trim, ".", 2, 15, ""))


                ' The rate must match the "RateType" pattern from `_VG_ADE_dictOfRegex`; the first
                ' failing row throws, so nothing is generated and the catch path runs.
                If Not IsValid(riga("ALIQIVA"), _VG_ADE_dictOfRegex("RateType")) Then
                    Throw New Exception("Formato Aliquota Iva dettaglio righe non valido")
                End If

                ' The "%" is appended only after validation, so the regex always sees the bare
                ' rate.
                riga("ALIQIVA") = GestioneStringhe.SPCV(riga("ALIQIVA")) & "%"
            Next


            For Each riga As DataRow In _DatiRiepilogoDoc.Rows
                ' "X" is shown as a blank; any other value must be a member name of
                ' `EsigibilitaIVAType`, or `Enum.Parse` throws and the report is abandoned.
                If riga("ESIGIBILITA") = "X" Then
                    riga("ESIGIBILITA") = ""
                Else
                    riga("ESIGIBILITA") = eDocumentoLoader.descrizioneEnumerazione(CType(System.Enum.Parse(GetType(Retail.AdE.EsigibilitaIVAType), riga("ESIGIBILITA")), System.Enum))
                End If

                riga("ALIQUOTAIVA") = GestioneStringhe.SPCV(riga("ALIQUOTAIVA"))
                riga("IMPONIBILEIMPORTO") = GestioneStringhe.SPCV(riga("IMPONIBILEIMPORTO"))
                riga("IMPOSTA") = GestioneStringhe.SPCV(riga("IMPOSTA"))
                ' Only the rounding column goes through `DecimalValidator`; the rate, taxable
                ' amount and tax are passed straight to `SPCV`.
                riga("ARROTONDAMENTO") = GestioneStringhe.SPCV(DecimalValidator(riga("ARROTONDAMENTO").trim, ".", -8, 21, "#.00"))

            Next


            'Definizione parametri da passare al report
            Dim ReportParameters(42) As _Strutture.ParametroReport


            'Dati Cliente
            ReportParameters(0).NomeCampo = "Cessionario_Denominazione"
            ' A non-blank company name wins; otherwise the field becomes surname, " - ", first
            ' name, both trimmed.
            If Not cliente.denominazione.Trim = String.Empty Then
                ReportParameters(0).Valore = cliente.denominazione.Trim
            Else
                ReportParameters(0).Valore = cliente.cognome.Trim & " - " & cliente.nome.Trim
            End If

            ReportParameters(1).NomeCampo = "Cessionario_Via"
            ReportParameters(1).Valore = cliente.via & " n. " & cliente.ADE_NumeroCivico

            ReportParameters(2).NomeCampo = "Cessionario_Indirizzo"
            ReportParameters(2).Valore = cliente.cap & " - " & cliente.nomecomune & " (" & cliente.prov & ") - " & cliente.ADE_Nazione

            ReportParameters(3).NomeCampo = "Cessionario_PartitaIva"
            ReportParameters(3).Valore = cliente.piva

            ReportParameters(4).NomeCampo = "Cessionario_CodiceFiscale"
            ReportParameters(4).Valore = cliente.codfisc

            'Dati documento
            ReportParameters(5).NomeCampo = "Agente"
            ReportParameters(5).Valore = Operatore._nome

            ReportParameters(6).NomeCampo = "NumeroDocumento"
            ReportParameters(6).Valore = _DatiGeneraliDoc.Numero.ToString
            ' The shared current-number field is set here, before output is produced, so it keeps
            ' this number even if generation later fails.
            _VG_ADE_NumDocAttuale = _DatiGeneraliDoc.Numero.ToString.Trim

            ReportParameters(7).NomeCampo = "DataDocumento"
            ' Builds the date as zero-padded year-month-day; for example year 987, month 3, day 5
            ' gives "0987-03-05".
            ReportParameters(7).Valore = _DatiGeneraliDoc.Data.Year.ToString.PadLeft(4, "0") & "-" & _DatiGeneraliDoc.Data.Month.ToString.PadLeft(2, "0") & "-" & _DatiGeneraliDoc.Data.Day.ToString.PadLeft(2, "0")

            ReportParameters(8).NomeCampo = "Causale"
            ReportParameters(8).Valore = _DatiGeneraliDoc.Causale

            ReportParameters(9).NomeCampo = "TotaleDocumento"
            ReportParameters(9).Valore = GestioneStringhe.SPCV(_DatiGeneraliDoc.ImportoTotaleDocumento)

            ReportParameters(10).NomeCampo = "Vettori"
            ReportParameters(10).Valore = ""

            'Esercente
            ReportParameters(11).NomeCampo = "Cedente_Denominazione"
            ' The test is inverted compared with the customer block, but the rule is the same: the
            ' company name if present, else surname " - " first name.
            If esercente._DA_denominazione.Trim = String.Empty Then
                ReportParameters(11).Valore = esercente._DA_cognome.Trim & " - " & esercente._DA_nome.Trim
            Else
                ReportParameters(11).Valore = esercente._DA_denominazione.Trim
            End If

            ReportParameters(12).NomeCampo = "Cedente_Via"
            ReportParameters(12).Valore = esercente._DA_indirizzo & " n. " & esercente._DA_numCivico

            ReportParameters(13).NomeCampo = "Cedente_Indirizzo"
            ReportParameters(13).Valore = esercente._DA_cap & " " & esercente._DA_comune & "(" & esercente._DA_prov & ") - " & esercente._DA_nazione

            Dim DatiEsercente As String = ""
            ReportParameters(14).NomeCampo = "Cedente_DatiFiscali"
            ' Each fiscal code is added only when non-empty. With both present the text is "P.Iva
            ' " code, two spaces, "C.Fisc " code; with neither, the parameter is an empty string.
            If esercente._DA_codice <> "" Then
                DatiEsercente = "P.Iva " & esercente._DA_codice & " "
            End If
            If esercente._DA_cFiscale <> "" Then
                DatiEsercente = DatiEsercente & " C.Fisc " & esercente._DA_cFiscale & " "
            End If
            ReportParameters(14).Valore = DatiEsercente

            ReportParameters(15).NomeCampo = "Note"
            ReportParameters(15).Valore = _txt_note.Text.Trim

            ReportParameters(16).NomeCampo = "Destinazione"
            ReportParameters(16).Valore = _txt_destinazione.Text.Trim

            ReportParameters(17).NomeCampo = "divisa"
            ReportParameters(17).Valore = _DatiGeneraliDoc.Divisa

            ReportParameters(18).NomeCampo = "Arrotondamento"
            ReportParameters(18).Valore = GestioneStringhe.SPCV(_DatiGeneraliDoc.Arrotondamento)

            ReportParameters(19).NomeCampo = "RegimeFiscale"
            ReportParameters(19).Valore = esercente._DA_regimeFiscale.ToString & " - " & eDocumentoLoader.descrizioneEnumerazione(esercente._DA_regimeFiscale)

            ReportParameters(20).NomeCampo = "CondizioniPagamento"
            ReportParameters(20).Valore = cliente.ADE_CodeCondizionePagamento.ToString & " - " & eDocumentoLoader.descrizioneEnumerazione(cliente.ADE_CodeCondizionePagamento)


            ReportParameters(21).NomeCampo = "ModalitaPagamento"


            ' When `noAdEPagamenti()` is true, the free text of the combo is used. Otherwise its
            ' `SelectedValue` code is followed by the description `descrizioneEnumerazione`
            ' returns for it, so a value must be selected in that case.
            If noAdEPagamenti() Then
                ReportParameters(21).Valore = _cmbDenPagamento.Text.Trim
            Else
                ReportParameters(21).Valore = _cmbDenPagamento.SelectedValue.ToString & " - " & eDocumentoLoader.descrizioneEnumerazione(_cmbDenPagamento.SelectedValue)
            End If

            ReportParameters(22).NomeCampo = "ImportoPagamento"
            ReportParameters(22).Valore = GestioneStringhe.SPCV(_DatiGeneraliDoc.ImportoTotaleDocumento)

            ReportParameters(23).NomeCampo = "Cedente_DatiBancari"
            ReportParameters(23).Valore = "Iban: " & _txtIBan.Text.Trim

            ReportParameters(24).NomeCampo = "Cedente_telefono"
            ReportParameters(24).Valore = esercente._DA_telefono

            ReportParameters(25).NomeCampo = "Cedente_mail"
            ReportParameters(25).Valore = esercente._DA_mail

            ReportParameters(26).NomeCampo = "Cedente_fax"
            ReportParameters(26).Valore = esercente._DA_fax

            ReportParameters(27).NomeCampo = "SO_indirizzo"
            ReportParameters(27).Valore = esercente._SO_indirizzo

            ReportParameters(28).NomeCampo = "SO_comune"
            ReportParameters(28).Valore = esercente._SO_comune

            ReportParameters(29).NomeCampo = "SO_cap"
            ReportParameters(29).Valore = esercente._SO_cap

            ReportParameters(30).NomeCampo = "SO_prov"
            ReportParameters(30).Valore = esercente._SO_prov

            ReportParameters(31).NomeCampo = "SO_nazione"
            ReportParameters(31).Valore = esercente._SO_nazione

            ReportParameters(32).NomeCampo = "SO_numCivico"
            ReportParameters(32).Valore = esercente._SO_numCivico


            ReportParameters(33).NomeCampo = "RF_codice"
            ReportParameters(33).Valore = esercente._RF_codice

            ReportParameters(34).NomeCampo = "RF_cFiscale"
            ReportParameters(34).Valore = esercente._RF_cFiscale

            ReportParameters(35).NomeCampo = "RF_denominazione"
            ReportParameters(35).Valore = esercente._RF_denominazione

            ReportParameters(36).NomeCampo = "RF_cognome"
            ReportParameters(36).Valore = esercente._RF_cognome

            ReportParameters(37).NomeCampo = "RF_nome"
            ReportParameters(37).Valore = esercente._RF_nome

            ReportParameters(38).NomeCampo = "VarazioneFin"
            ReportParameters(38).Valore = ""

            ReportParameters(39).NomeCampo = "TipoDocumento"
            ReportParameters(39).Valore = "RICEVUTA"

            ' Indices 40 to 42 repeat the currency, rounding and total already set at 17, 18 and 9
            ' under separate "A5" names.
            ReportParameters(40).NomeCampo = "divisaA5"
            ReportParameters(40).Valore = _DatiGeneraliDoc.Divisa

            ReportParameters(41).NomeCampo = "ArrotondamentoA5"
            ReportParameters(41).Valore = GestioneStringhe.SPCV(_DatiGeneraliDoc.Arrotondamento)

            ReportParameters(42).NomeCampo = "TotaleDocumentoA5"
            ReportParameters(42).Valore = GestioneStringhe.SPCV(_DatiGeneraliDoc.ImportoTotaleDocumento)

            ' Produces "BCK_" followed by day_month_year_, then hour, minute and second with no
            ' separators, then "_". For example, 9:05:07 yields "090507". Two runs for the same
            ' document in different seconds therefore get distinct file names.
            Dim timeGen As String = "BCK_" & Format(DatePart(DateInterval.Day, Now), "00") _
                                     & "_" & Format(DatePart(DateInterval.Month, Now), "00") _
                                     & "_" & Format(DatePart(DateInterval.Year, Now), "0000") _
                                     & "_" & Format(DatePart(DateInterval.Hour, Now), "00") _
                                     & Format(DatePart(DateInterval.Minute, Now), "00") _
                                     & Format(DatePart(DateInterval.Second, Now), "00") _
                                     & "_"
            ' The file name is taken from `_clienteCorrente`, not the `cliente` argument. It is
            ' cleaned by `ReplaceCaratteriNonValidi`, then followed by the document number and the
            ' document date as ddMM plus the year, under `AppParameters.Path`.
            _PathPdf = AppParameters.Path & "\Reports\Effettivi\RICEVUTE_FISCALI\" & timeGen &
                                                          ReplaceCaratteriNonValidi(_clienteCorrente.denominazione.Trim) & "_" &
                                                          _DatiGeneraliDoc.Numero & "_" &
                                                          Format(_DatiGeneraliDoc.Data.Day, "00") &
                                                          Format(_DatiGeneraliDoc.Data.Month, "00") &
                                                          _DatiGeneraliDoc.Data.Year.ToString & ".pdf"

            Dim ds = New DataSet("SETDATI2")

            ' A DataTable can belong to only one DataSet, so `Add` throws if either table is
            ' already attached elsewhere, and the method returns False.
            ds.Tables.Add(DettaglioLinee)
            ds.Tables.Add(_DatiRiepilogoDoc)

            Dim percorsoTemplate As String = String.Empty
            percorsoTemplate = AppParameters.Path & "\Reports\Templates\RICEVUTE_FISCALI Templates\RICEVUTE_FISCALI_A4_doppie.rpt"

            ' The viewer receives the template, the parameters, the data and the output path.
            ' `Using` disposes it after `VisualizzaReport` and any dialog have finished.
            Using reportViewer As New NuovaReportViewer
                reportViewer.VisualizzaReport(percorsoTemplate, ReportParameters, ds, _PathPdf)

                ' Passing False lets callers generate the report without blocking on the modal
                ' dialog.
                If visualizzaPdf Then
                    reportViewer.ShowDialog(Me)
                End If
            End Using

            Return True

        Catch ex As Exception
            ' Only a file at the current path is removed, so a failed run leaves no partial
            ' receipt in the output folder.
            If System.IO.File.Exists(_PathPdf) Then
                System.IO.File.Delete(_PathPdf)
            End If

            ' The error is traced and shown here rather than rethrown, so callers must check the
            ' Boolean result.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

            Return False
        End Try

    End Function

End Class
