' Builds an invoice PDF from a report template by filling a fixed array of named report parameters
' from the seller, the customer and the form's document state. It then hands the detail and
' summary tables to a report viewer. With ForFE False, it first rewrites the detail and summary
' rows in place as display strings, adds the sectional to the document number, builds a
' timestamped backup path and reads payment data from the form's controls. With ForFE True, it
' takes values from _DatiGeneraliDoc and _DatiPagamentoDoc largely as they stand. The viewer is
' shown modally unless the document type is an immediate invoice, and any exception deletes the
' file at PathPdf, reports the error and returns False.
Imports ADEWebService.FEwebserviceforretail_it
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography.Pkcs
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography
Imports Retail.Parametri.Parametri

Partial Public Class A130_Documentistica
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True once the viewer has processed the report and False after any exception. Callers
    ''' must have filled _DatiGeneraliDoc and _DatiRiepilogoDoc, and also _DatiPagamentoDoc when
    ''' ForFE is True. In non-FE mode the PathPdf argument is replaced by a generated path.
    ''' </summary>
    Private Function GeneraReportFT_A5(ByVal esercente As Esercente, ByVal cliente As _Strutture.Cliente, ByVal DettaglioLinee As DataTable, ByVal PathPdf As String, Optional ByVal ForFE As Boolean = True) As Boolean
        Dim dataScadenza As String

        Try

            ' The non-FE formatting works on the caller's DataTable rows directly. After the call,
            ' the caller's columns hold formatted strings instead of their earlier values.
            If ForFE = False Then
                '*No FE *
                For Each drRow As DataRow In DettaglioLinee.Rows

                    ' Each amount column goes through DecimalValidator with "." as separator and
                    ' then SPCV. The numeric arguments and format mask differ per column, so keep
                    ' each column's own values when editing. Trim on a field works through late
                    ' binding on the row's Object value.
                    drRow("QUANTITA") = GestioneStringhe.SPCV(DecimalValidator(drRow("QUANTITA"), "."c, 8, 21, "#.00"))
                    drRow("PREZZOUNITARIO") = GestioneStringhe.SPCV(DecimalValidator(drRow("PREZZOUNITARIO").trim, "."c, -8, 21, "#.00"))

                    drRow("PREZZOTOTALE") = GestioneStringhe.SPCV(DecimalValidator(drRow("PREZZOTOTALE").trim, "."c, -8, 21, "#.00"))
                    drRow("VALSCMAG") = GestioneStringhe.SPCV(DecimalValidator(drRow("VALSCMAG").trim, "."c, 2, 15, ""))

                    ' The VAT rate must match the "RateType" pattern before "%" is appended. A
                    ' mismatch throws, which jumps to the Catch, removes any file at PathPdf and
                    ' makes the function return False.
                    If IsValid(drRow("ALIQIVA"), _VG_ADE_dictOfRegex("RateType")) = False Then
                        Throw New Exception("Formato Aliquota Iva dettaglio righe non valido")
                    Else
                        drRow("ALIQIVA") = GestioneStringhe.SPCV(drRow("ALIQIVA")) + "%"
                    End If
                Next

                ' _DatiRiepilogoDoc is a form-level table and is reformatted in place as well. An
                ' ESIGIBILITA of "X" is blanked. Any other value is parsed as an
                ' EsigibilitaIVAType member name and replaced by its description, and an unknown
                ' name makes Enum.Parse throw into the Catch.
                For Each drRow As DataRow In _DatiRiepilogoDoc.Rows
                    If drRow("ESIGIBILITA") = "X" Then
                        drRow("ESIGIBILITA") = ""
                    Else
                        drRow("ESIGIBILITA") = eDocumentoLoader.descrizioneEnumerazione([Enum].Parse(GetType(AdE.EsigibilitaIVAType), drRow("ESIGIBILITA")))
                    End If
                    drRow("ALIQUOTAIVA") = GestioneStringhe.SPCV(drRow("ALIQUOTAIVA"))
                    drRow("IMPONIBILEIMPORTO") = GestioneStringhe.SPCV(drRow("IMPONIBILEIMPORTO"))
                    drRow("IMPOSTA") = GestioneStringhe.SPCV(drRow("IMPOSTA"))
                    drRow("ARROTONDAMENTO") = GestioneStringhe.SPCV(DecimalValidator(drRow("ARROTONDAMENTO").trim, "."c, -8, 21, "#.00"))
                Next

            End If
            '
            'Carico i parametri da passare al Report
            '
            Dim ParamReport(42) As _Strutture.ParametroReport


            '* CESSIONARIO
            ParamReport(0).NomeCampo = "Cessionario_Denominazione"
            ' ParamReport holds 43 slots, indices 0 to 42, and each slot is filled below with a
            ' field name the template expects. When the company name is blank, the display falls
            ' back to "cognome - nome" built from the trimmed parts.
            If cliente.denominazione.Trim <> String.Empty Then
                ParamReport(0).Valore = cliente.denominazione.Trim
            Else
                ParamReport(0).Valore = cliente.cognome.Trim + " - " + cliente.nome.Trim
            End If
            '*
            ParamReport(1).NomeCampo = "Cessionario_Via"
            ParamReport(1).Valore = cliente.via + " n. " + cliente.ADE_NumeroCivico

            ParamReport(2).NomeCampo = "Cessionario_Indirizzo"
            ParamReport(2).Valore = cliente.cap + " - " + cliente.nomecomune + " (" + cliente.prov + ") - " + cliente.ADE_Nazione
            '*
            ParamReport(3).NomeCampo = "Cessionario_PartitaIva"
            ParamReport(3).Valore = cliente.piva
            '*
            ParamReport(4).NomeCampo = "Cessionario_CodiceFiscale"
            ParamReport(4).Valore = cliente.codfisc
            'Agente
            ParamReport(5).NomeCampo = "Agente"
            ParamReport(5).Valore = Operatore._nome
            '*

            ParamReport(6).NomeCampo = "NumeroDocumento"
            Dim NumeroDocumento As String = String.Empty
            If ForFE = False Then
                ' IIf evaluates both operands, and the flag picks the order. With
                ' _FE_TipoSezionale True and sezionale "A/", number "15" becomes "A/15". With it
                ' False and sezionale "/A", the result is "15/A". The trimmed result is also
                ' stored in _VG_ADE_NumDocAttuale for use outside this method.
                NumeroDocumento = IIf(esercente._FE_TipoSezionale, esercente._FE_sezionale + _DatiGeneraliDoc.Numero, _DatiGeneraliDoc.Numero + esercente._FE_sezionale)
            Else
                NumeroDocumento = _DatiGeneraliDoc.Numero
            End If
            ParamReport(6).Valore = NumeroDocumento
            _VG_ADE_NumDocAttuale = NumeroDocumento.Trim
            '*
            ParamReport(7).NomeCampo = "DataDocumento"
            If ForFE = False Then
                ' Builds a year-month-day string with the year padded to four digits and the month
                ' and day to two, separated by hyphens. FE mode instead uses the prebuilt DataStr.
                ParamReport(7).Valore = _DatiGeneraliDoc.Data.Year.ToString.PadLeft(4, "0") + "-" +
                                        _DatiGeneraliDoc.Data.Month.ToString.PadLeft(2, "0") + "-" +
                                        _DatiGeneraliDoc.Data.Day.ToString.PadLeft(2, "0")
            Else
                ParamReport(7).Valore = _DatiGeneraliDoc.DataStr
            End If

            '*
            ParamReport(8).NomeCampo = "Causale"
            ParamReport(8).Valore = IIf(_DatiGeneraliDoc.Causale = String.Empty, String.Empty, _DatiGeneraliDoc.Causale)
            '*

            ParamReport(9).NomeCampo = "TotaleDocumento"
            If ForFE = False Then
                ' Only non-FE mode passes amounts through SPCV. FE mode hands the stored string to
                ' the report unchanged.
                ParamReport(9).Valore = GestioneStringhe.SPCV(_DatiGeneraliDoc.ImportoTotaleDocumento)
            Else
                ParamReport(9).Valore = _DatiGeneraliDoc.ImportoTotaleDocumento
            End If


            '*
            ParamReport(10).NomeCampo = "Vettori"
            ParamReport(10).Valore = ""
            '*
            ParamReport(11).NomeCampo = "Cedente_Denominazione"
            If esercente._DA_denominazione.Trim <> String.Empty Then
                ParamReport(11).Valore = esercente._DA_denominazione.Trim
            Else
                ParamReport(11).Valore = esercente._DA_cognome.Trim + " - " + esercente._DA_nome.Trim
            End If
            '*
            ParamReport(12).NomeCampo = "Cedente_Via"
            ParamReport(12).Valore = esercente._DA_indirizzo + " n. " + esercente._DA_numCivico
            '*
            ParamReport(13).NomeCampo = "Cedente_Indirizzo"
            ParamReport(13).Valore = esercente._DA_cap + " " + esercente._DA_comune + "(" + esercente._DA_prov + ") - " + esercente._DA_nazione
            '*
            ParamReport(14).NomeCampo = "Cedente_DatiFiscali"
            Dim DatiFiscali As String = ""

            ' Each fiscal code is added only when non-empty, so both empty gives an empty string.
            ' When both are present the result has "P.Iva", the code, a double space, then
            ' "C.Fisc" and the fiscal code.
            If esercente._DA_codice <> "" Then
                DatiFiscali = "P.Iva " + esercente._DA_codice + " "
            End If

            If esercente._DA_cFiscale <> "" Then
                DatiFiscali &= " C.Fisc " + esercente._DA_cFiscale + " "
            End If

            ParamReport(14).Valore = DatiFiscali

            '*
            ParamReport(15).NomeCampo = "Note"
            ParamReport(15).Valore = _txt_note.Text.Trim
            '*
            ParamReport(16).NomeCampo = "Destinazione"
            ParamReport(16).Valore = _txt_destinazione.Text.Trim
            '*
            ParamReport(17).NomeCampo = "divisa"
            ParamReport(17).Valore = _DatiGeneraliDoc.Divisa
            '
            ParamReport(18).NomeCampo = "Arrotondamento"
            If ForFE = False Then
                ParamReport(18).Valore = GestioneStringhe.SPCV(_DatiGeneraliDoc.Arrotondamento)
            Else
                ' In FE mode an empty rounding value is shown as "0,00", with a comma decimal.
                ParamReport(18).Valore = IIf(_DatiGeneraliDoc.Arrotondamento = String.Empty, "0,00", _DatiGeneraliDoc.Arrotondamento)
            End If
            '
            ParamReport(19).NomeCampo = "RegimeFiscale"
            ' Shows the regime's enum name followed by its description.
            ParamReport(19).Valore = esercente._DA_regimeFiscale.ToString + " - " + eDocumentoLoader.descrizioneEnumerazione(esercente._DA_regimeFiscale)
            '*
            dataScadenza = String.Empty

            If ForFE = False Then

                ' The due date is added only when the checkbox is ticked. It is written
                ' day/month/year without zero padding and starts with CrLf, so it prints on its
                ' own line inside the payment-conditions field.
                If _chkAbilitaDataScadenza.Checked Then

                    dataScadenza = vbCrLf + "Data Scadenza Pagamento: " + _dtp_DataScadenzaPagamento.Value.Day.ToString + "/" _
                                       + _dtp_DataScadenzaPagamento.Value.Month.ToString + "/" _
                                    + _dtp_DataScadenzaPagamento.Value.Year.ToString

                End If

                ParamReport(20).NomeCampo = "CondizioniPagamento"

                ' Non-FE invoices always show payment condition TP02 with its description.
                ParamReport(20).Valore = AdE.CondizioniPagamentoType.TP02.ToString + " - " + eDocumentoLoader.descrizioneEnumerazione(AdE.CondizioniPagamentoType.TP02) + dataScadenza

                ParamReport(21).NomeCampo = "ModalitaPagamento"

                ' When noAdEPagamenti is True the combo's text is shown as typed. Otherwise
                ' SelectedValue is cast to an Enum for its description, and a non-enum value
                ' throws into the Catch.
                If noAdEPagamenti() Then

                    ParamReport(21).Valore = _cmbDenPagamento.Text.Trim

                Else

                    ParamReport(21).Valore = _cmbDenPagamento.SelectedValue.ToString() + " - " + eDocumentoLoader.descrizioneEnumerazione(CType(_cmbDenPagamento.SelectedValue, [Enum]))

                End If


            Else
                '*PARAM FE

                dataScadenza = _DatiPagamentoDoc.DataScadenza.Trim

                If dataScadenza <> String.Empty Then
                    ' DataScadenza is read positionally: year from characters 0–3, month from 5–6,
                    ' day from 8–9. These are rearranged into day/month/year. A string shorter
                    ' than ten characters makes Substring throw into the Catch.
                    dataScadenza = vbCrLf + "Data Scadenza Pagamento: " + _DatiPagamentoDoc.DataScadenza.Substring(8, 2) + "/" + _DatiPagamentoDoc.DataScadenza.Substring(5, 2) + "/" + _DatiPagamentoDoc.DataScadenza.Substring(0, 4)
                End If

                ParamReport(20).NomeCampo = "CondizioniPagamento"
                ParamReport(20).Valore = _DatiPagamentoDoc.CondizioniPagamento.ToString + " - " + eDocumentoLoader.descrizioneEnumerazione(_DatiPagamentoDoc.CondizioniPagamento) + dataScadenza

                ParamReport(21).NomeCampo = "ModalitaPagamento"
                ParamReport(21).Valore = _DatiPagamentoDoc.ModalitaPagamento.ToString + " - " + eDocumentoLoader.descrizioneEnumerazione(_DatiPagamentoDoc.ModalitaPagamento)

            End If
            '*
            If ForFE = False Then
                ParamReport(22).NomeCampo = "ImportoPagamento"
                ParamReport(22).Valore = GestioneStringhe.SPCV(_DatiGeneraliDoc.ImportoPagamento)
                '*
                ParamReport(23).NomeCampo = "Cedente_DatiBancari"
                ' The IBAN comes from the text box in non-FE mode and from the payment data in FE
                ' mode.
                ParamReport(23).Valore = "Iban: " + _txtIBan.Text.Trim
            Else
                ParamReport(22).NomeCampo = "ImportoPagamento"
                ParamReport(22).Valore = _DatiPagamentoDoc.ImportoPagamento
                '*
                ParamReport(23).NomeCampo = "Cedente_DatiBancari"
                ParamReport(23).Valore = "Iban: " + _DatiPagamentoDoc.IbanCedente
            End If
            '*
            ParamReport(24).NomeCampo = "Cedente_telefono"
            ParamReport(24).Valore = esercente._DA_telefono
            '*
            ParamReport(25).NomeCampo = "Cedente_mail"
            ParamReport(25).Valore = esercente._DA_mail
            '*
            ParamReport(26).NomeCampo = "Cedente_fax"
            ParamReport(26).Valore = esercente._DA_fax

            '
            ParamReport(27).NomeCampo = "SO_indirizzo"
            ' Registered-office and representative values are copied untrimmed and unformatted.
            ParamReport(27).Valore = esercente._SO_indirizzo
            '
            ParamReport(28).NomeCampo = "SO_comune"
            ParamReport(28).Valore = esercente._SO_comune
            '
            ParamReport(29).NomeCampo = "SO_cap"
            ParamReport(29).Valore = esercente._SO_cap
            '
            ParamReport(30).NomeCampo = "SO_prov"
            ParamReport(30).Valore = esercente._SO_prov
            '
            ParamReport(31).NomeCampo = "SO_nazione"
            ParamReport(31).Valore = esercente._SO_nazione
            '
            ParamReport(32).NomeCampo = "SO_numCivico"
            ParamReport(32).Valore = esercente._SO_numCivico
            '
            ParamReport(33).NomeCampo = "RF_codice"
            ParamReport(33).Valore = esercente._RF_codice
            '
            ParamReport(34).NomeCampo = "RF_cFiscale"
            ParamReport(34).Valore = esercente._RF_cFiscale
            '
            ParamReport(35).NomeCampo = "RF_denominazione"
            ParamReport(35).Valore = esercente._RF_denominazione
            '
            ParamReport(36).NomeCampo = "RF_cognome"
            ParamReport(36).Valore = esercente._RF_cognome
            '
            ParamReport(37).NomeCampo = "RF_nome"
            ParamReport(37).Valore = esercente._RF_nome

            ParamReport(38).NomeCampo = "VarazioneFin"
            ParamReport(38).Valore = ""

            ParamReport(39).NomeCampo = "TipoDocumento"
            ' The document type label is fixed, whatever _documentType holds.
            ParamReport(39).Valore = "Fattura Immediata"
            '
            '****************************
            'PARTE A5
            '****************************
            ParamReport(40).NomeCampo = "divisaA5"
            ' The A5 section repeats currency, rounding and total under separate parameter names.
            ' Each follows the same per-mode rules as the fields above, so a change to one should
            ' be mirrored in the other.
            ParamReport(40).Valore = _DatiGeneraliDoc.Divisa
            '
            ParamReport(41).NomeCampo = "ArrotondamentoA5"

            If ForFE = False Then
                ParamReport(41).Valore = GestioneStringhe.SPCV(_DatiGeneraliDoc.Arrotondamento)
            Else
                ParamReport(41).Valore = IIf(_DatiGeneraliDoc.Arrotondamento = String.Empty, "0,00", _DatiGeneraliDoc.Arrotondamento)
            End If

            ParamReport(42).NomeCampo = "TotaleDocumentoA5"

            If ForFE = False Then
                ParamReport(42).Valore = GestioneStringhe.SPCV(_DatiGeneraliDoc.ImportoTotaleDocumento)
            Else
                ParamReport(42).Valore = _DatiGeneraliDoc.ImportoTotaleDocumento
            End If

            ' A DataTable can belong to only one DataSet, so Tables.Add throws if either table is
            ' already in another set. Both tables stay attached to this DataSet after the method
            ' returns.
            Dim dataSource As New DataSet("SETDATI2")
            dataSource.Tables.Add(DettaglioLinee)
            dataSource.Tables.Add(_DatiRiepilogoDoc)

            Dim NomeTemplateFileA4 As String = String.Empty


            If ForFE = False Then

                ' The backup prefix follows the pattern BCK_dd_MM_yyyy_HHmmss_, built from
                ' separate reads of Now with hours from DatePart in the 0–23 range.
                Dim NomeFileReport As String = "BCK_" + Format(DatePart(DateInterval.Day, Now), "00") _
                        + "_" + Format(DatePart(DateInterval.Month, Now), "00") _
                        + "_" + Format(DatePart(DateInterval.Year, Now), "0000") _
                        + "_" + Format(DatePart(DateInterval.Hour, Now), "00") _
                        + Format(DatePart(DateInterval.Minute, Now), "00") _
                        + Format(DatePart(DateInterval.Second, Now), "00") + "_"

                ' The path combines the application folder, the backup prefix, the current
                ' customer's name passed through ReplaceCaratteriNonValidi, the document number
                ' and the document date as ddMMyyyy.
                PathPdf = _
                    AppParameters.Path + "\Reports\Effettivi\FATTURE_EMESSE\" + NomeFileReport + ReplaceCaratteriNonValidi(_clienteCorrente.denominazione.Trim) + "_" + NumeroDocumento + "__" _
                    + Format(_DatiGeneraliDoc.Data.Day, "00") _
                            + Format(_DatiGeneraliDoc.Data.Month, "00") _
                            + _DatiGeneraliDoc.Data.Year.ToString _
                            + ".pdf"
            End If

            ' Both modes use this same template file.
            NomeTemplateFileA4 = AppParameters.Path + "\Reports\Templates\FATTURE_EMESSE Templates\FATTURE_EMESSE_A4_doppie.rpt"

            Dim viewer As New NuovaReportViewer

            ' The viewer receives the template, the parameters, the two-table data set and
            ' PathPdf.
            viewer.VisualizzaReport(NomeTemplateFileA4, ParamReport, dataSource, PathPdf)

            '30/06/2016 se è una FATTURA IMMEDIATA allora non la visualizzo (passo agli altri controlli)
            '*E FONDAMENTALE QUESTO CONTROLLO 
            If _documentType <> _Enumerazioni.ValueDocumentType.FatturaImmediata Then
                viewer.ShowDialog(Me)
            End If
            ' The viewer is disposed here, once it has processed the report and, when shown, after
            ' the dialog closes.
            viewer.Dispose()

            Return True

        Catch ex As Exception

            ' The file at PathPdf is deleted if it exists, whether this run created it or it was
            ' already there. In non-FE mode this is the generated path only if the failure came
            ' after the path was built.
            If IO.File.Exists(PathPdf) Then
                IO.File.Delete(PathPdf)
            End If

            ' The exception is traced with the global error root and mode, then shown before
            ' returning False.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Return False

        End Try


    End Function


End Class
