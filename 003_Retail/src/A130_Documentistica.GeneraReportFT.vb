' Produces an invoice PDF from a Crystal Reports template, and shows a preview when the invoice is
' not immediate. When ForFE is False, the detail and summary tables are first rewritten in place
' into display strings. Next, 45 named parameters are filled from the customer, the merchant, form
' controls and the form-level document data. The detail and summary tables are then packed into a
' DataSet, and the template and output path are handed to NuovaReportViewer. The form fields
' _DatiGeneraliDoc, _DatiRiepilogoDoc, _DatiPagamentoDoc, _datiOrdineAcquisto and _documentType
' must be loaded before the call, and _VG_ADE_NumDocAttuale is set as a side effect. Any failure
' removes the PDF at PathPdf and returns False.
Imports System.Math
Imports System.Web.UI.WebControls
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports ExcelEngine
Imports Retail.AdE
Imports Interop
Partial Public Class A130_Documentistica
    Inherits System.Windows.Forms.Form

#Region "Report Fatture Pdf"
    ''' <summary>
    ''' Genera, ove richiesto, anche la stampa della fattura differita 
    ''' </summary>
    ''' <param name="ForFE">se indica se si tratta di un pdf di FE o Normale</param>
    Private Function GeneraReportFT(ByVal esercente As Esercente, _
                                ByVal cliente As _Strutture.Cliente, _
                                ByVal DettaglioLinee As System.Data.DataTable, _
                                ByVal PathPdf As String, _
                                Optional ByVal ForFE As Boolean = True) As Boolean

        ' Every failure inside the block lands in the Catch, including the VAT rate check, an
        ' unknown exigibility name and a malformed due date. The caller only sees the Boolean
        ' result.
        Try


            ' Only the non-FE path rewrites values. The rows are DataTable rows, so the caller's
            ' DettaglioLinee and the form's _DatiRiepilogoDoc keep the reformatted strings after
            ' this call.
            If ForFE = False Then
                For Each r As DataRow In DettaglioLinee.Rows
                    ' Each amount goes through DecimalValidator with '.' as separator and the
                    ' shown numeric and format arguments, and then through GestioneStringhe.SPCV.
                    ' PREZZOUNITARIO, PREZZOTOTALE and VALSCMAG are trimmed first.
                    r("QUANTITA") = GestioneStringhe.SPCV(DecimalValidator(r("QUANTITA"), "."c, 8, 21, "#.00"))
                    r("PREZZOUNITARIO") = GestioneStringhe.SPCV(DecimalValidator(r("PREZZOUNITARIO").trim, "."c, -8, 21, "#.00"))
                    r("PREZZOTOTALE") = GestioneStringhe.SPCV(DecimalValidator(r("PREZZOTOTALE").trim, "."c, -8, 21, "#.00"))
                    r("VALSCMAG") = GestioneStringhe.SPCV(DecimalValidator(r("VALSCMAG").trim, "."c, 2, 15, ""))
                    ' The raw rate is checked against the "RateType" regex before "%" is appended.
                    ' Checking after the append would test the decorated text instead.
                    If Not IsValid(r("ALIQIVA"), _VG_ADE_dictOfRegex("RateType")) Then Throw New Exception("Formato Aliquota Iva dettaglio righe non valido")
                    r("ALIQIVA") = GestioneStringhe.SPCV(r("ALIQIVA")) & "%"
                Next

                For Each r As DataRow In _DatiRiepilogoDoc.Rows
                    ' The marker "X" is shown as an empty cell. Any other value must be a member
                    ' name of EsigibilitaIVAType, because Enum.Parse throws on anything else, and
                    ' that aborts the report.
                    If r("ESIGIBILITA") = "X" Then
                        r("ESIGIBILITA") = ""
                    Else
                        r("ESIGIBILITA") = eDocumentoLoader.descrizioneEnumerazione(Retail.AdE.EsigibilitaIVAType.Parse(GetType(Retail.AdE.EsigibilitaIVAType), r("ESIGIBILITA").ToString))
                    End If

                    r("ALIQUOTAIVA") = GestioneStringhe.SPCV(r("ALIQUOTAIVA"))
                    r("IMPONIBILEIMPORTO") = GestioneStringhe.SPCV(r("IMPONIBILEIMPORTO"))
                    r("IMPOSTA") = GestioneStringhe.SPCV(r("IMPOSTA"))
                    ' ARROTONDAMENTO is validated like the detail prices. The other summary
                    ' amounts only pass through SPCV.
                    r("ARROTONDAMENTO") = GestioneStringhe.SPCV(DecimalValidator(r("ARROTONDAMENTO").trim, "."c, -8, 21, "#.00"))
                Next
            End If


            ' A bound of 44 gives 45 slots, indices 0 to 44. Each slot is filled exactly once
            ' below with a NomeCampo and Valore pair. Adding a parameter means raising this bound.
            Dim par_rpt(44) As _Strutture.ParametroReport

            par_rpt(0).NomeCampo = "Cessionario_Denominazione"
            ' When the company name is blank after trimming, the customer is shown as "Surname -
            ' Name".
            If Not cliente.denominazione.Trim = String.Empty Then
                par_rpt(0).Valore = cliente.denominazione.Trim
            Else
                par_rpt(0).Valore = cliente.cognome.Trim & " - " & cliente.nome.Trim
            End If
            par_rpt(1).NomeCampo = "Cessionario_Via"
            par_rpt(1).Valore = cliente.via & " n. " & cliente.ADE_NumeroCivico
            par_rpt(2).NomeCampo = "Cessionario_Indirizzo"
            par_rpt(2).Valore = cliente.cap & " - " & cliente.nomecomune & " (" & cliente.prov & ") - " & cliente.ADE_Nazione
            par_rpt(3).NomeCampo = "Cessionario_PartitaIva"
            par_rpt(3).Valore = cliente.piva
            par_rpt(4).NomeCampo = "Cessionario_CodiceFiscale"
            par_rpt(4).Valore = cliente.codfisc
            par_rpt(5).NomeCampo = "Agente"
            par_rpt(5).Valore = Operatore._nome

            par_rpt(6).NomeCampo = "NumeroDocumento"

            Dim out_progr_number As String = String.Empty
            ' In the non-FE case the merchant's sezionale is prefixed when _FE_TipoSezionale is
            ' True and suffixed otherwise. For example, Numero "15" with sezionale "/A" becomes
            ' "15/A" when the flag is False. The FE path uses Numero as it is.
            If Not ForFE Then
                out_progr_number = IIf(esercente._FE_TipoSezionale, _
                                 esercente._FE_sezionale & _DatiGeneraliDoc.Numero, _
                                 _DatiGeneraliDoc.Numero & esercente._FE_sezionale)
            Else
                out_progr_number = _DatiGeneraliDoc.Numero
            End If

            par_rpt(6).Valore = out_progr_number
            ' The trimmed number is kept globally. The untrimmed value is reused later in the
            ' backup file name.
            _VG_ADE_NumDocAttuale = out_progr_number.Trim
            par_rpt(7).NomeCampo = "DataDocumento"
            ' Each part is zero-padded into a year-month-day layout, so month 3 becomes "03". The
            ' FE path uses the stored DataStr instead.
            If Not ForFE Then
                par_rpt(7).Valore = _DatiGeneraliDoc.Data.Year.ToString.PadLeft(4, "0"c) & "-" & _
                                    _DatiGeneraliDoc.Data.Month.ToString.PadLeft(2, "0"c) & "-" & _
                                    _DatiGeneraliDoc.Data.Day.ToString.PadLeft(2, "0"c)
            Else
                par_rpt(7).Valore = _DatiGeneraliDoc.DataStr
            End If

            par_rpt(8).NomeCampo = "Causale"
            par_rpt(8).Valore = IIf(_DatiGeneraliDoc.Causale = String.Empty, _
                                        String.Empty, _
                                        _DatiGeneraliDoc.Causale)
            par_rpt(9).NomeCampo = "TotaleDocumento"
            If Not ForFE Then
                par_rpt(9).Valore = GestioneStringhe.SPCV(_DatiGeneraliDoc.ImportoTotaleDocumento)
            Else
                par_rpt(9).Valore = _DatiGeneraliDoc.ImportoTotaleDocumento
            End If
            par_rpt(10).NomeCampo = "Vettori"
            par_rpt(10).Valore = ""
            par_rpt(11).NomeCampo = "Cedente_Denominazione"
            If Not esercente._DA_denominazione.Trim = String.Empty Then
                par_rpt(11).Valore = esercente._DA_denominazione.Trim
            Else
                par_rpt(11).Valore = esercente._DA_cognome.Trim & " - " & esercente._DA_nome.Trim
            End If

            par_rpt(12).NomeCampo = "Cedente_Via"
            par_rpt(12).Valore = esercente._DA_indirizzo & " n. " & esercente._DA_numCivico
            par_rpt(13).NomeCampo = "Cedente_Indirizzo"
            par_rpt(13).Valore = esercente._DA_cap & " " & esercente._DA_comune & "(" & esercente._DA_prov & ") - " & esercente._DA_nazione
            par_rpt(14).NomeCampo = "Cedente_DatiFiscali"
            ' Each fiscal code is appended only when it is non-empty. With both present the text
            ' reads "P.Iva X  C.Fisc Y " with a double space, and with neither it is empty.
            Dim strPivaCf As String = ""
            If esercente._DA_codice <> "" Then
                strPivaCf = "P.Iva " & esercente._DA_codice & " "
            End If
            If esercente._DA_cFiscale <> "" Then
                strPivaCf &= " C.Fisc " & esercente._DA_cFiscale & " "
            End If

            par_rpt(14).Valore = strPivaCf
            par_rpt(15).NomeCampo = "Note"
            par_rpt(15).Valore = _txt_note.Text.Trim
            par_rpt(16).NomeCampo = "Destinazione"
            par_rpt(16).Valore = _txt_destinazione.Text.Trim
            par_rpt(17).NomeCampo = "divisa"
            par_rpt(17).Valore = _DatiGeneraliDoc.Divisa
            par_rpt(18).NomeCampo = "Arrotondamento"
            If Not ForFE Then
                par_rpt(18).Valore = GestioneStringhe.SPCV(_DatiGeneraliDoc.Arrotondamento)
            Else
                ' In the FE case an empty rounding is shown as "0,00" rather than blank.
                par_rpt(18).Valore = IIf(_DatiGeneraliDoc.Arrotondamento = String.Empty, _
                                         "0,00", _
                                         _DatiGeneraliDoc.Arrotondamento)
            End If
            par_rpt(19).NomeCampo = "RegimeFiscale"
            par_rpt(19).Valore = esercente._DA_regimeFiscale.ToString & " - " & eDocumentoLoader.descrizioneEnumerazione(esercente._DA_regimeFiscale)


            Dim dateValue As String = String.Empty
            If Not ForFE Then
                '-> controllo della data di scadenza pagamento
                If Me._chkAbilitaDataScadenza.Checked Then
                    ' The picker date is written day/month/year without padding, so day 5 of month
                    ' 3 gives "5/3/" followed by the year.
                    dateValue = vbNewLine & "Data Scadenza Pagamento: " & _
                        Me._dtp_DataScadenzaPagamento.Value.Day.ToString & "/" & _
                        Me._dtp_DataScadenzaPagamento.Value.Month.ToString & "/" & _
                        Me._dtp_DataScadenzaPagamento.Value.Year.ToString
                End If

                par_rpt(20).NomeCampo = "CondizioniPagamento"
                ' In the non-FE case payment terms are always TP02 plus its description, followed
                ' by the optional due date.
                par_rpt(20).Valore = CondizioniPagamentoType.TP02.ToString & " - " & eDocumentoLoader.descrizioneEnumerazione(CondizioniPagamentoType.TP02) & dateValue
                par_rpt(21).NomeCampo = "ModalitaPagamento"
                ' With noAdEPagamenti the combo's visible text is used as it is. Otherwise
                ' SelectedValue is treated as a payment-method enumeration value and shown as code
                ' plus description.
                If Me.noAdEPagamenti Then
                    par_rpt(21).Valore = Me._cmbDenPagamento.Text.Trim
                Else
                    par_rpt(21).Valore = Me._cmbDenPagamento.SelectedValue.ToString & " - " & eDocumentoLoader.descrizioneEnumerazione(Me._cmbDenPagamento.SelectedValue)
                End If
            Else

                ' A blank due date leaves dateValue empty, so nothing is appended to the payment
                ' terms.
                dateValue = _DatiPagamentoDoc.DataScadenza.Trim

                If dateValue <> String.Empty Then
                    ' DataScadenza is read as a year-month-day string: characters 8-9 are the day,
                    ' 5-6 the month and 0-3 the year, reordered to day/month/year. A non-empty
                    ' string shorter than ten characters throws and goes to the Catch.
                    dateValue = vbNewLine & "Data Scadenza Pagamento: " & _
                        _DatiPagamentoDoc.DataScadenza.Substring(8, 2) & "/" & _
                        _DatiPagamentoDoc.DataScadenza.Substring(5, 2) & "/" & _
                        _DatiPagamentoDoc.DataScadenza.Substring(0, 4)
                End If

                par_rpt(20).NomeCampo = "CondizioniPagamento"
                par_rpt(20).Valore = _DatiPagamentoDoc.CondizioniPagamento.ToString & " - " & eDocumentoLoader.descrizioneEnumerazione(_DatiPagamentoDoc.CondizioniPagamento) & dateValue
                par_rpt(21).NomeCampo = "ModalitaPagamento"
                par_rpt(21).Valore = _DatiPagamentoDoc.ModalitaPagamento.ToString & " - " & eDocumentoLoader.descrizioneEnumerazione(_DatiPagamentoDoc.ModalitaPagamento)

            End If

            ' The non-FE path takes the IBAN from the form textbox. The FE path takes it from the
            ' loaded payment data.
            If Not ForFE Then
                par_rpt(22).NomeCampo = "ImportoPagamento"
                par_rpt(22).Valore = GestioneStringhe.SPCV(_DatiGeneraliDoc.ImportoPagamento)
                par_rpt(23).NomeCampo = "Cedente_DatiBancari"
                par_rpt(23).Valore = "Iban: " & _txtIBan.Text.Trim
            Else
                par_rpt(22).NomeCampo = "ImportoPagamento"
                par_rpt(22).Valore = _DatiPagamentoDoc.ImportoPagamento
                par_rpt(23).NomeCampo = "Cedente_DatiBancari"
                par_rpt(23).Valore = "Iban: " & _DatiPagamentoDoc.IbanCedente
            End If

            par_rpt(24).NomeCampo = "Cedente_telefono"
            par_rpt(24).Valore = esercente._DA_telefono
            par_rpt(25).NomeCampo = "Cedente_mail"
            par_rpt(25).Valore = esercente._DA_mail
            par_rpt(26).NomeCampo = "Cedente_fax"
            par_rpt(26).Valore = esercente._DA_fax
            par_rpt(27).NomeCampo = "SO_indirizzo"
            par_rpt(27).Valore = esercente._SO_indirizzo
            par_rpt(28).NomeCampo = "SO_comune"
            par_rpt(28).Valore = esercente._SO_comune
            par_rpt(29).NomeCampo = "SO_cap"
            par_rpt(29).Valore = esercente._SO_cap
            par_rpt(30).NomeCampo = "SO_prov"
            par_rpt(30).Valore = esercente._SO_prov
            par_rpt(31).NomeCampo = "SO_nazione"
            par_rpt(31).Valore = esercente._SO_nazione
            par_rpt(32).NomeCampo = "SO_numCivico"
            par_rpt(32).Valore = esercente._SO_numCivico
            par_rpt(33).NomeCampo = "RF_codice"
            par_rpt(33).Valore = esercente._RF_codice
            par_rpt(34).NomeCampo = "RF_cFiscale"
            par_rpt(34).Valore = esercente._RF_cFiscale
            par_rpt(35).NomeCampo = "RF_denominazione"
            par_rpt(35).Valore = esercente._RF_denominazione
            par_rpt(36).NomeCampo = "RF_cognome"
            par_rpt(36).Valore = esercente._RF_cognome
            par_rpt(37).NomeCampo = "RF_nome"
            par_rpt(37).Valore = esercente._RF_nome
            par_rpt(38).NomeCampo = "VarazioneFin"
            par_rpt(38).Valore = ""

            par_rpt(39).NomeCampo = "TipoDocumento"
            ' Only FatturaAcconto gets the advance-payment title. Every other document type is
            ' labelled "Fattura".
            If _documentType = _Enumerazioni.ValueDocumentType.FatturaAcconto Then
                par_rpt(39).Valore = "Acconto su Fattura"
            Else
                par_rpt(39).Valore = "Fattura"
            End If

            par_rpt(40).NomeCampo = "NumOrdAcq"
            ' When no purchase-order data is loaded, ORDINE, CUP and CIG all become empty strings
            ' instead of failing on the lookup.
            If IsNothing(_datiOrdineAcquisto) Then
                par_rpt(40).Valore = String.Empty
            Else
                par_rpt(40).Valore = _datiOrdineAcquisto("ORDINE")
            End If

            par_rpt(41).NomeCampo = "CUP"
            If IsNothing(_datiOrdineAcquisto) Then
                par_rpt(41).Valore = String.Empty
            Else
                par_rpt(41).Valore = _datiOrdineAcquisto("CUP")
            End If

            par_rpt(42).NomeCampo = "CIG"
            If IsNothing(_datiOrdineAcquisto) Then
                par_rpt(42).Valore = String.Empty
            Else
                par_rpt(42).Valore = _datiOrdineAcquisto("CIG")
            End If

            par_rpt(43).NomeCampo = "CodiceDestinatario"
            par_rpt(43).Valore = cliente.ADE_CodiceDestinatario

            par_rpt(44).NomeCampo = "PECDestinatario"
            par_rpt(44).Valore = cliente.fax

            ' DataTableCollection.Add throws when a table already belongs to another DataSet. Both
            ' tables must therefore be free of any other DataSet when this runs.
            Dim struttura_dati As New DataSet("SETDATI2")
            struttura_dati.Tables.Add(DettaglioLinee)
            struttura_dati.Tables.Add(_DatiRiepilogoDoc)

            Dim nome_rpt As String = String.Empty

            ' In the non-FE case the incoming PathPdf is ignored and replaced by a timestamped
            ' backup path. For example, 9:05:07 gives "090507" after the day_month_year part. The
            ' name then adds _clienteCorrente's sanitized company name, the document number and
            ' the document date as ddMMyyyy.
            If Not ForFE Then
                Dim fileName As String = "BCK_" & Format(DatePart(DateInterval.Day, Now), "00") & "_" & _
                                                 Format(DatePart(DateInterval.Month, Now), "00") & "_" & _
                                                 Format(DatePart(DateInterval.Year, Now), "0000") & "_" & _
                                                 Format(DatePart(DateInterval.Hour, Now), "00") & _
                                                 Format(DatePart(DateInterval.Minute, Now), "00") & _
                                                 Format(DatePart(DateInterval.Second, Now), "00") & "_"
                PathPdf = AppParameters.Path & "\Reports\Effettivi\FATTURE_EMESSE\" & fileName & ReplaceCaratteriNonValidi(_clienteCorrente.denominazione.Trim) & "_" & out_progr_number & "__" & _
                                                Format(_DatiGeneraliDoc.Data.Day, "00") & _
                                                Format(_DatiGeneraliDoc.Data.Month, "00") & _
                                                _DatiGeneraliDoc.Data.Year.ToString & ".pdf"
            End If


            ' A global setting switches between the EPSON TM-P60 layout and the standard invoice
            ' template.
            If Libreria_Impostazioni._VG_GENERAL_FatturaSuEPSON_TM_P60 Then
                nome_rpt = AppParameters.Path & "\Reports\Templates\FATTURE_EMESSE Templates\FATTURE_EMESSE_EPSON_TM_P60.rpt"
            Else
                nome_rpt = AppParameters.Path & "\Reports\Templates\FATTURE_EMESSE Templates\FATTURE_EMESSE.rpt"
            End If

            Dim _nuovoReportViewer As New NuovaReportViewer()

            ' The template path, the parameter array, the DataSet and the target PDF path are
            ' passed together to the viewer.
            _nuovoReportViewer.VisualizzaReport(nome_rpt, par_rpt, struttura_dati, PathPdf)

            ' FatturaImmediata documents produce the PDF without the modal preview. All other
            ' types open the viewer over this form.
            If _documentType <> _Enumerazioni.ValueDocumentType.FatturaImmediata Then
                _nuovoReportViewer.ShowDialog(Me)
            End If
            _nuovoReportViewer.Dispose()
            Return True
        Catch ex As Exception

            ' PathPdf here is the rebuilt backup path if the failure came after it was assigned,
            ' and the caller's path otherwise. Whichever file exists at that path is deleted.
            If System.IO.File.Exists(PathPdf) Then
                System.IO.File.Delete(PathPdf)
            End If

            ' The error is traced and shown to the user rather than rethrown, so callers must
            ' check the returned False.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

            Return False
        End Try
    End Function

#End Region

End Class
