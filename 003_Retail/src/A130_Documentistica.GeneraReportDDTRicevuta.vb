' Builds the printable transport document (DDT) and the receipt as PDFs through the report viewer.
' Each method first rewrites the caller's detail-line table and the form-level summary table
' `_DatiRiepilogoDoc` in place into display strings. It then fills a fixed array of 40 named
' report parameters from the merchant, the client, form controls and `_DatiGeneraliDoc`. Finally
' it passes the template path, the parameters, a dataset holding both tables and the output path
' to a `NuovaReportViewer`. `_PathPdf` is shared form state: it is emptied on entry, set to the
' target file before rendering, and used on failure to delete a partial file before returning
' False.
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports System.IO
Imports System.Security.Cryptography
Imports Retail.HtmlReportGenerator



Imports Retail.AdE
Imports Retail.FatturaElettronica.SchemaDefinitions
Imports Retail.FatturaElettronica.Tools
Imports Retail.FatturaElettronica.Misc
Imports Retail.FatturaElettronica.Extension
Imports Retail.FatturaElettronica.Logic
Imports System.Xml.Serialization
Imports Newtonsoft.Json
Imports Retail.Comune_Estero_Db.Utilities

Partial Public Class A130_Documentistica
    Inherits System.Windows.Forms.Form



#Region "Scarico PDF"

    ' ------------------------------------------------------------------------
    ''' <summary> Genera DDT Vendita </summary>
    ''' <remarks></remarks>
    ' ------------------------------------------------------------------------
    Private Function GeneraReportDDT(ByVal esercente As Esercente, cliente As _Strutture.Cliente, ByVal DettaglioLinee As DataTable, Optional visualizzaPdf As Boolean = True) As Boolean
        ' Clearing the path first matters for the Catch block: if an exception happens before the
        ' target path is built, `File.Exists` on an empty string returns False and nothing is
        ' deleted.
        _PathPdf = String.Empty
        Try
            ' The rows are overwritten in place, so after this call the caller's `DettaglioLinee`
            ' holds formatted strings rather than the original values. Any exception raised while
            ' formatting (validation, conversion) goes to the Catch below and makes the method
            ' return False.
            For Each r As DataRow In DettaglioLinee.Rows 'aggiungo spazio alla fine per i numeri positivi 
                ' Quantity is converted with `CStr` and not trimmed, while the three amount
                ' columns below are trimmed first. Quantity also uses different `DecimalValidator`
                ' arguments from the prices, so keep the two groups distinct when changing them.
                r("QUANTITA") = SPCV(DecimalValidator(CStr(r("QUANTITA")), "."c, 8, 21, "#.00")) 'mod 2015/05/03 modifica per dettaglio iva
                r("PREZZOUNITARIO") = SPCV(DecimalValidator(CStr(r("PREZZOUNITARIO").trim), "."c, -8, 21, "#.00")) 'mod 2015/05/03 modifica per dettaglio iva
                r("PREZZOTOTALE") = SPCV(DecimalValidator(CStr(r("PREZZOTOTALE").trim), "."c, -8, 21, "#.00")) 'mod 2015/05/03 modifica per dettaglio iva
                ' The discount/surcharge value uses its own `DecimalValidator` arguments and an
                ' empty format string, unlike the other numeric columns.
                r("VALSCMAG") = SPCV(DecimalValidator(CStr(r("VALSCMAG").trim), "."c, 2, 15, "")) 'mod 2015/05/03 modifica per dettaglio iva
                ' The raw rate is checked against the "RateType" pattern from
                ' `_VG_ADE_dictOfRegex` before the "%" is appended on the next line. Reversing
                ' these two steps would validate a string that already ends in "%".
                If Not (IsValid(r("ALIQIVA"), _VG_ADE_dictOfRegex("RateType"))) Then Throw New Exception("Formato Aliquota Iva dettaglio righe non valido")
                r("ALIQIVA") = SPCV(r("ALIQIVA")) & "%"
            Next
            ' `_DatiRiepilogoDoc` is a form field rather than a parameter, so the summary rows
            ' changed here are the same table the dataset receives further down.
            For Each row As DataRow In _DatiRiepilogoDoc.Rows ' aggiungo spazio alla fine per i numeri positivi sarà caricata la stringa con 20 caratteri
                ' "X" is the marker for an empty VAT-chargeability cell. Any other value must be a
                ' member name of `EsigibilitaIVAType`, because `Enum.Parse` throws otherwise and
                ' the whole report fails.
                If (row("ESIGIBILITA") = "X") Then
                    row("ESIGIBILITA") = ""
                Else
                    row("ESIGIBILITA") = eDocumentoLoader.descrizioneEnumerazione(CType([Enum].Parse(GetType(EsigibilitaIVAType), row("ESIGIBILITA")), EsigibilitaIVAType))
                End If
                row("ALIQUOTAIVA") = SPCV(row("ALIQUOTAIVA"))
                row("IMPONIBILEIMPORTO") = SPCV(row("IMPONIBILEIMPORTO"))
                row("IMPOSTA") = SPCV(row("IMPOSTA"))
                ' Only the rounding column goes through `DecimalValidator`. Rate, taxable amount
                ' and tax are passed straight to `SPCV`.
                row("ARROTONDAMENTO") = SPCV(DecimalValidator(CStr(row("ARROTONDAMENTO").trim), "."c, -8, 21, "#.00"))
            Next

            '' creo il data table con i campi dell' intestazione 


            Dim arrayParameters(39) As _Strutture.ParametroReport

            '---------------------------------------------------------------------
            'mettere i campi del destinatario   ----------------------
            '---------------------------------------------------------------------


            arrayParameters(0).NomeCampo = "Cessionario_Denominazione"  'mod 2015/05/27 per evitare la tripla scritta del cognome e nome cliente 
            ' A non-blank company name wins. Otherwise the client is shown as "<cognome> -
            ' <nome>", so an entry with neither name renders as " - ".
            If cliente.denominazione.Trim <> String.Empty Then arrayParameters(0).Valore = cliente.denominazione.Trim Else arrayParameters(0).Valore = cliente.cognome.Trim & " - " & cliente.nome.Trim 'mod 2015/05/09 per DDT e Fatture

            arrayParameters(1).NomeCampo = "Cessionario_Via"
            ' The string concatenation produces "<via> n. <civico>", which prints a dangling " n.
            ' " when the street number is empty.
            arrayParameters(1).Valore = cliente.via & " n. " & cliente.ADE_NumeroCivico

            arrayParameters(2).NomeCampo = "Cessionario_Indirizzo"
            arrayParameters(2).Valore = cliente.cap & " - " & cliente.nomecomune & " (" & cliente.prov & ") - " & cliente.ADE_Nazione

            arrayParameters(3).NomeCampo = "Cessionario_PartitaIva"
            arrayParameters(3).Valore = cliente.piva

            arrayParameters(4).NomeCampo = "Cessionario_CodiceFiscale"
            arrayParameters(4).Valore = cliente.codfisc

            arrayParameters(5).NomeCampo = "Agente"
            arrayParameters(5).Valore = Operatore._nome

            arrayParameters(6).NomeCampo = "NumeroDocumento"  'MOD 2015/05/09 PER ESERCENTE SCEGLIERE DOVE METTERE IL SEZIONALE SULL'INTESTAZIONE DDT
            ' `_FE_TipoSezionale` decides whether the sectional goes before or after the number.
            ' With sectional "A" and number 15, True gives "A15" and False gives "15A". If
            ' `_prossimoNumeroScontrino` is not empty, " (Rif.S.F. <n>)" is appended. `IIf`
            ' evaluates both branches, which is harmless here because both are plain
            ' concatenations.
            arrayParameters(6).Valore = CStr(IIf(esercente._FE_TipoSezionale, esercente._FE_sezionale & _DatiGeneraliDoc.Numero, _DatiGeneraliDoc.Numero & esercente._FE_sezionale) _
                                       & IIf(_prossimoNumeroScontrino <> "", " (Rif.S.F. " & _prossimoNumeroScontrino & ")", ""))

            arrayParameters(7).NomeCampo = "DataDocumento"
            ' Builds an ISO-style yyyy-MM-dd string by zero-padding each part. For example, month
            ' 3 and day 5 become "-03-05".
            arrayParameters(7).Valore = _DatiGeneraliDoc.Data.Year.ToString.PadLeft(4, "0"c) & "-" & _DatiGeneraliDoc.Data.Month.ToString.PadLeft(2, "0"c) & "-" & _DatiGeneraliDoc.Data.Day.ToString.PadLeft(2, "0"c)

            arrayParameters(8).NomeCampo = "Causale"
            arrayParameters(8).Valore = _DatiGeneraliDoc.Causale

            arrayParameters(9).NomeCampo = "TotaleDocumento"
            arrayParameters(9).Valore = SPCV(_DatiGeneraliDoc.ImportoTotaleDocumento)

            arrayParameters(10).NomeCampo = "Vettori"
            ' Carrier and payment amount are sent empty for the DDT, but the parameter names must
            ' still be present so the template finds every field it expects.
            arrayParameters(10).Valore = ""

            arrayParameters(11).NomeCampo = "Cedente_Denominazione"
            ' Applies the same fallback as the client name: a blank merchant denomination becomes
            ' "<cognome> - <nome>".
            If esercente._DA_denominazione.Trim <> String.Empty Then arrayParameters(11).Valore = esercente._DA_denominazione.Trim Else arrayParameters(11).Valore = esercente._DA_cognome.Trim & " - " & esercente._DA_nome.Trim

            arrayParameters(12).NomeCampo = "Cedente_Via"
            arrayParameters(12).Valore = esercente._DA_indirizzo & " n. " & esercente._DA_numCivico

            arrayParameters(13).NomeCampo = "Cedente_Indirizzo"
            arrayParameters(13).Valore = esercente._DA_cap & " " & esercente._DA_comune & "(" & esercente._DA_prov & ") - " & esercente._DA_nazione

            arrayParameters(14).NomeCampo = "Cedente_DatiFiscali"
            Dim stringaDati As String = ""
            ' The VAT and tax-code parts are independent. With both set the result is "P.Iva <x>
            ' C.Fisc <y> " (double space in the middle). With neither set the field is empty.
            If esercente._DA_codice <> "" Then stringaDati = "P.Iva " & esercente._DA_codice & " "
            If esercente._DA_cFiscale <> "" Then stringaDati = stringaDati & " C.Fisc " & esercente._DA_cFiscale & " "
            arrayParameters(14).Valore = stringaDati

            arrayParameters(15).NomeCampo = "Note"
            arrayParameters(15).Valore = _txt_note.Text.Trim

            arrayParameters(16).NomeCampo = "Destinazione"
            arrayParameters(16).Valore = _txt_destinazione.Text.Trim

            arrayParameters(17).NomeCampo = "divisa"
            arrayParameters(17).Valore = _DatiGeneraliDoc.Divisa

            arrayParameters(18).NomeCampo = "Arrotondamento"
            arrayParameters(18).Valore = SPCV(_DatiGeneraliDoc.Arrotondamento)

            arrayParameters(19).NomeCampo = "RegimeFiscale"
            ' Shows the enum's code and its description side by side, for example "<code> -
            ' <descrizione>", using `eDocumentoLoader.descrizioneEnumerazione`.
            arrayParameters(19).Valore = esercente._DA_regimeFiscale.ToString() & " - " & eDocumentoLoader.descrizioneEnumerazione(esercente._DA_regimeFiscale)

            arrayParameters(20).NomeCampo = "CondizioniPagamento"
            arrayParameters(20).Valore = cliente.ADE_CodeCondizionePagamento.ToString & " - " & eDocumentoLoader.descrizioneEnumerazione(cliente.ADE_CodeCondizionePagamento)

            arrayParameters(21).NomeCampo = "ModalitaPagamento"
            ' When `noAdEPagamenti()` is True, the combo's visible text is printed as is.
            ' Otherwise the selected value must be an enum value that `descrizioneEnumerazione`
            ' accepts, and it is printed as "<value> - <description>".
            If noAdEPagamenti() Then arrayParameters(21).Valore = _cmbDenPagamento.Text.Trim Else arrayParameters(21).Valore = _cmbDenPagamento.SelectedValue.ToString & " - " & eDocumentoLoader.descrizioneEnumerazione(_cmbDenPagamento.SelectedValue)

            arrayParameters(22).NomeCampo = "ImportoPagamento"
            arrayParameters(22).Valore = ""

            arrayParameters(23).NomeCampo = "Cedente_DatiBancari"
            ' The label "Iban: " is always written, even when the IBAN box is empty.
            arrayParameters(23).Valore = "Iban: " & _txtIBan.Text.Trim

            arrayParameters(24).NomeCampo = "Cedente_telefono"
            arrayParameters(24).Valore = esercente._DA_telefono

            arrayParameters(25).NomeCampo = "Cedente_mail"
            arrayParameters(25).Valore = esercente._DA_mail

            arrayParameters(26).NomeCampo = "Cedente_fax"
            arrayParameters(26).Valore = esercente._DA_fax

            arrayParameters(27).NomeCampo = "SO_indirizzo"
            arrayParameters(27).Valore = esercente._SO_indirizzo

            arrayParameters(28).NomeCampo = "SO_comune"
            arrayParameters(28).Valore = esercente._SO_comune

            arrayParameters(29).NomeCampo = "SO_cap"
            arrayParameters(29).Valore = esercente._SO_cap

            arrayParameters(30).NomeCampo = "SO_prov"
            arrayParameters(30).Valore = esercente._SO_prov

            arrayParameters(31).NomeCampo = "SO_nazione"
            arrayParameters(31).Valore = esercente._SO_nazione

            arrayParameters(32).NomeCampo = "SO_numCivico"
            arrayParameters(32).Valore = esercente._SO_numCivico

            arrayParameters(33).NomeCampo = "RF_codice"
            arrayParameters(33).Valore = esercente._RF_codice

            arrayParameters(34).NomeCampo = "RF_cFiscale"
            arrayParameters(34).Valore = esercente._RF_cFiscale

            arrayParameters(35).NomeCampo = "RF_denominazione"
            arrayParameters(35).Valore = esercente._RF_denominazione

            arrayParameters(36).NomeCampo = "RF_cognome"
            arrayParameters(36).Valore = esercente._RF_cognome

            arrayParameters(37).NomeCampo = "RF_nome"
            arrayParameters(37).Valore = esercente._RF_nome

            arrayParameters(38).NomeCampo = "VarazioneFin"
            arrayParameters(38).Valore = ""

            arrayParameters(39).NomeCampo = "TipoDocumento"
            arrayParameters(39).Valore = "D.d.T."

            ' The file is named DDT_<client>_<number>_<ddMMyyyy>.pdf with no timestamp, so the
            ' same client, number and date always produce the same path. The client part comes
            ' from `_clienteCorrente`, not from the `cliente` argument, after
            ' `ReplaceCaratteriNonValidi`.
            _PathPdf = AppParameters.Path & "\Reports\Effettivi\DDT_EMESSI\" & "DDT_" & ReplaceCaratteriNonValidi(_clienteCorrente.denominazione.Trim) & "_" & _DatiGeneraliDoc.Numero & "_" & Format(_DatiGeneraliDoc.Data.Day, "00") & Format(_DatiGeneraliDoc.Data.Month, "00") & _DatiGeneraliDoc.Data.Year.ToString + ".pdf"

            ''--------------------------------------------------------

            '' creo il dataset per  il report 
            Dim setDati As DataSet = New DataSet("SETDATI2")
            ' `DataSet.Tables.Add` throws if a table already belongs to another DataSet. The
            ' tables passed in must therefore not be attached elsewhere, or the call ends in the
            ' Catch.
            setDati.Tables.Add(DettaglioLinee)      'table  dettaglio linee 
            setDati.Tables.Add(_DatiRiepilogoDoc)      'table  Teste 

            ' The template path is fixed under `AppParameters.Path`. `VisualizzaReport` receives
            ' the output path so the PDF is written to `_PathPdf`.
            Dim viewer As New NuovaReportViewer()
            Dim NomeReport As String = AppParameters.Path & "\Reports\Templates\DDT_EMESSI Templates\DDT_EMESSI.rpt"

            viewer.VisualizzaReport(NomeReport, arrayParameters, setDati, _PathPdf)
            '++++++++++++++++++++++++++++++++++++
            If visualizzaPdf Then viewer.ShowDialog(Me)
            viewer.Dispose()


            ' True means the report call returned without throwing; callers read the output file
            ' through `_PathPdf`.
            Return True
        Catch ex As Exception
            ' Removes any file already present at the target path after a failure, so a partly
            ' written PDF is not left behind. It also deletes a file with the same name that
            ' existed before this call.
            If File.Exists(_PathPdf) Then File.Delete(_PathPdf)
            ' Errors are traced and shown through `Msg.Err` instead of being rethrown, so callers
            ' only see the False result.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True, 0)
            Return False
        End Try


    End Function

    ' ------------------------------------------------------------------------
    ''' <summary> Genera REPORT RICEVUTA FISCALE PER CLIENTI PRIVATI  </summary>
    ''' <remarks></remarks>
    ' ------------------------------------------------------------------------

    Private Function GeneraReportRICEVUTA(ByVal esercente As Esercente, cliente As _Strutture.Cliente, ByVal DettaglioLinee As DataTable, Optional visualizzaPdf As Boolean = True) As Boolean
        ' Same flow as the DDT method, and the same edge cases for the empty path and for tables
        ' shared with the caller apply.
        _PathPdf = String.Empty
        Try
            ' The detail columns get the same in-place formatting and rate validation as in the
            ' DDT, so changes to one method usually need mirroring in the other.
            For Each r As DataRow In DettaglioLinee.Rows 'aggiungo spazio alla fine per i numeri positivi 
                r("QUANTITA") = SPCV(DecimalValidator(CStr(r("QUANTITA")), "."c, 8, 21, "#.00")) 'mod 2015/05/03 modifica per dettaglio iva
                r("PREZZOUNITARIO") = SPCV(DecimalValidator(CStr(r("PREZZOUNITARIO").trim), "."c, -8, 21, "#.00")) 'mod 2015/05/03 modifica per dettaglio iva
                r("PREZZOTOTALE") = SPCV(DecimalValidator(CStr(r("PREZZOTOTALE").trim), "."c, -8, 21, "#.00")) 'mod 2015/05/03 modifica per dettaglio iva
                r("VALSCMAG") = SPCV(DecimalValidator(CStr(r("VALSCMAG").trim), "."c, 2, 15, "")) 'mod 2015/05/03 modifica per dettaglio iva
                If Not (IsValid(r("ALIQIVA"), _VG_ADE_dictOfRegex("RateType"))) Then Throw New Exception("Formato Aliquota Iva dettaglio righe non valido")
                r("ALIQIVA") = SPCV(r("ALIQIVA")) & "%"
            Next
            For Each row As DataRow In _DatiRiepilogoDoc.Rows ' aggiungo spazio alla fine per i numeri positivi sara caricata la stringa con 20 caratteri
                ' The same "X" blank marker and `Enum.Parse` rule as the DDT apply here.
                If (row("ESIGIBILITA") = "X") Then
                    row("ESIGIBILITA") = ""
                Else
                    row("ESIGIBILITA") = eDocumentoLoader.descrizioneEnumerazione(CType([Enum].Parse(GetType(EsigibilitaIVAType), row("ESIGIBILITA")), EsigibilitaIVAType))
                End If
                row("ALIQUOTAIVA") = SPCV(row("ALIQUOTAIVA"))
                row("IMPONIBILEIMPORTO") = SPCV(row("IMPONIBILEIMPORTO"))
                row("IMPOSTA") = SPCV(row("IMPOSTA"))
                row("ARROTONDAMENTO") = SPCV(DecimalValidator(CStr(row("ARROTONDAMENTO").trim), "."c, -8, 21, "#.00")) 'aggiunto spazio alla fine per la stampa*******
            Next

            '' creo il data table con i campi dell' intestazione 


            Dim arrayParameters(39) As _Strutture.ParametroReport

            '---------------------------------------------------------------------
            'mettere i campi del destinatario   ----------------------
            '---------------------------------------------------------------------


            arrayParameters(0).NomeCampo = "Cessionario_Denominazione" ''mod 2015/05/27 per evitare la tripla scritta del cognome e nome cliente 
            If cliente.denominazione.Trim <> String.Empty Then arrayParameters(0).Valore = cliente.denominazione.Trim Else arrayParameters(0).Valore = cliente.cognome.Trim & " - " & cliente.nome.Trim 'mod 2015/05/09 per DDT e Fatture


            arrayParameters(1).NomeCampo = "Cessionario_Via"
            arrayParameters(1).Valore = cliente.via & " n. " & cliente.ADE_NumeroCivico

            arrayParameters(2).NomeCampo = "Cessionario_Indirizzo"
            arrayParameters(2).Valore = cliente.cap & " - " & cliente.nomecomune & " (" & cliente.prov & ") - " & cliente.ADE_Nazione

            arrayParameters(3).NomeCampo = "Cessionario_PartitaIva"
            arrayParameters(3).Valore = cliente.piva

            arrayParameters(4).NomeCampo = "Cessionario_CodiceFiscale"
            arrayParameters(4).Valore = cliente.codfisc

            arrayParameters(5).NomeCampo = "Agente"
            arrayParameters(5).Valore = Operatore._nome

            arrayParameters(6).NomeCampo = "NumeroDocumento"
            ' Unlike the DDT, the receipt number has no sectional and no receipt reference
            ' attached.
            arrayParameters(6).Valore = _DatiGeneraliDoc.Numero.ToString
            ' Side effect: the global current-document number is updated here, before the PDF
            ' exists. It keeps this value even if rendering later fails and the method returns
            ' False.
            _VG_ADE_NumDocAttuale = _DatiGeneraliDoc.Numero.ToString.Trim
            arrayParameters(7).NomeCampo = "DataDocumento"
            arrayParameters(7).Valore = _DatiGeneraliDoc.Data.Year.ToString.PadLeft(4, "0"c) & "-" & _DatiGeneraliDoc.Data.Month.ToString.PadLeft(2, "0"c) & "-" & _DatiGeneraliDoc.Data.Day.ToString.PadLeft(2, "0"c)

            arrayParameters(8).NomeCampo = "Causale"
            arrayParameters(8).Valore = _DatiGeneraliDoc.Causale

            arrayParameters(9).NomeCampo = "TotaleDocumento"
            arrayParameters(9).Valore = SPCV(_DatiGeneraliDoc.ImportoTotaleDocumento)

            arrayParameters(10).NomeCampo = "Vettori"
            arrayParameters(10).Valore = ""

            arrayParameters(11).NomeCampo = "Cedente_Denominazione"
            If esercente._DA_denominazione.Trim <> String.Empty Then arrayParameters(11).Valore = esercente._DA_denominazione.Trim Else arrayParameters(11).Valore = esercente._DA_cognome.Trim & " - " & esercente._DA_nome.Trim

            arrayParameters(12).NomeCampo = "Cedente_Via"
            arrayParameters(12).Valore = esercente._DA_indirizzo & " n. " & esercente._DA_numCivico

            arrayParameters(13).NomeCampo = "Cedente_Indirizzo"
            arrayParameters(13).Valore = esercente._DA_cap & " " & esercente._DA_comune & "(" & esercente._DA_prov & ") - " & esercente._DA_nazione

            arrayParameters(14).NomeCampo = "Cedente_DatiFiscali"
            Dim stringaDati As String = ""
            If esercente._DA_codice <> "" Then stringaDati = "P.Iva " & esercente._DA_codice & " "
            If esercente._DA_cFiscale <> "" Then stringaDati = stringaDati & " C.Fisc " & esercente._DA_cFiscale & " "
            arrayParameters(14).Valore = stringaDati

            arrayParameters(15).NomeCampo = "Note"
            arrayParameters(15).Valore = _txt_note.Text.Trim

            arrayParameters(16).NomeCampo = "Destinazione"
            arrayParameters(16).Valore = _txt_destinazione.Text.Trim

            arrayParameters(17).NomeCampo = "divisa"
            arrayParameters(17).Valore = _DatiGeneraliDoc.Divisa

            arrayParameters(18).NomeCampo = "Arrotondamento"
            arrayParameters(18).Valore = SPCV(_DatiGeneraliDoc.Arrotondamento)

            arrayParameters(19).NomeCampo = "RegimeFiscale"
            arrayParameters(19).Valore = esercente._DA_regimeFiscale.ToString() & " - " & eDocumentoLoader.descrizioneEnumerazione(esercente._DA_regimeFiscale)

            arrayParameters(20).NomeCampo = "CondizioniPagamento"
            arrayParameters(20).Valore = cliente.ADE_CodeCondizionePagamento.ToString & " - " & eDocumentoLoader.descrizioneEnumerazione(cliente.ADE_CodeCondizionePagamento)

            arrayParameters(21).NomeCampo = "ModalitaPagamento"
            ' Same selection as the DDT: free text when `noAdEPagamenti()` is True, otherwise
            ' "<code> - <description>".
            If noAdEPagamenti() Then arrayParameters(21).Valore = _cmbDenPagamento.Text.Trim Else arrayParameters(21).Valore = _cmbDenPagamento.SelectedValue.ToString & " - " & eDocumentoLoader.descrizioneEnumerazione(_cmbDenPagamento.SelectedValue)

            arrayParameters(22).NomeCampo = "ImportoPagamento"
            ' For a receipt the payment amount is filled with the document total, whereas the DDT
            ' leaves it empty.
            arrayParameters(22).Valore = SPCV(_DatiGeneraliDoc.ImportoTotaleDocumento)

            arrayParameters(23).NomeCampo = "Cedente_DatiBancari"
            arrayParameters(23).Valore = "Iban: " & _txtIBan.Text.Trim

            arrayParameters(24).NomeCampo = "Cedente_telefono"
            arrayParameters(24).Valore = esercente._DA_telefono

            arrayParameters(25).NomeCampo = "Cedente_mail"
            arrayParameters(25).Valore = esercente._DA_mail

            arrayParameters(26).NomeCampo = "Cedente_fax"
            arrayParameters(26).Valore = esercente._DA_fax

            arrayParameters(27).NomeCampo = "SO_indirizzo"
            arrayParameters(27).Valore = esercente._SO_indirizzo

            arrayParameters(28).NomeCampo = "SO_comune"
            arrayParameters(28).Valore = esercente._SO_comune

            arrayParameters(29).NomeCampo = "SO_cap"
            arrayParameters(29).Valore = esercente._SO_cap

            arrayParameters(30).NomeCampo = "SO_prov"
            arrayParameters(30).Valore = esercente._SO_prov

            arrayParameters(31).NomeCampo = "SO_nazione"
            arrayParameters(31).Valore = esercente._SO_nazione

            arrayParameters(32).NomeCampo = "SO_numCivico"
            arrayParameters(32).Valore = esercente._SO_numCivico

            arrayParameters(33).NomeCampo = "RF_codice"
            arrayParameters(33).Valore = esercente._RF_codice

            arrayParameters(34).NomeCampo = "RF_cFiscale"
            arrayParameters(34).Valore = esercente._RF_cFiscale

            arrayParameters(35).NomeCampo = "RF_denominazione"
            arrayParameters(35).Valore = esercente._RF_denominazione

            arrayParameters(36).NomeCampo = "RF_cognome"
            arrayParameters(36).Valore = esercente._RF_cognome

            arrayParameters(37).NomeCampo = "RF_nome"
            arrayParameters(37).Valore = esercente._RF_nome

            arrayParameters(38).NomeCampo = "VarazioneFin"
            arrayParameters(38).Valore = ""

            arrayParameters(39).NomeCampo = "TipoDocumento"
            arrayParameters(39).Valore = "RICEVUTA"

            'inziio creazione pdf***************
            Dim NomeFileMod = "BCK_" & Format(DatePart(DateInterval.Day, Now), "00") & "_" & Format(DatePart(DateInterval.Month, Now), "00") & "_" & Format(DatePart(DateInterval.Year, Now), "0000") & "_" & Format(DatePart(DateInterval.Hour, Now), "00") & Format(DatePart(DateInterval.Minute, Now), "00") & Format(DatePart(DateInterval.Second, Now), "00") & "_"
            ' The name starts with "BCK_" plus the current day, month, year and 24-hour time (for
            ' example "BCK_05_03_<yyyy>_141502_"). Receipts generated at different seconds
            ' therefore get distinct files even for the same client, number and date.
            _PathPdf = AppParameters.Path & "\Reports\Effettivi\RICEVUTE_FISCALI\" & NomeFileMod & ReplaceCaratteriNonValidi(_clienteCorrente.denominazione.Trim) & "_" & _DatiGeneraliDoc.Numero & "_" & Format(_DatiGeneraliDoc.Data.Day, "00") & Format(_DatiGeneraliDoc.Data.Month, "00") & _DatiGeneraliDoc.Data.Year.ToString + ".pdf"
            ''--------------------------------------------------------

            '' creo il dataset per  il report 
            Dim setDati As DataSet = New DataSet("SETDATI2")
            ' The same table-ownership rule as the DDT applies here: each table can belong to only
            ' one DataSet.
            setDati.Tables.Add(DettaglioLinee)      'table  dettaglio linee 
            setDati.Tables.Add(_DatiRiepilogoDoc)      'table  Teste 




            Dim NomeReport As String = String.Empty

            ' Receipts use their own template folder. The parameter names above must match the
            ' fields that template reads.
            NomeReport = AppParameters.Path & "\Reports\Templates\RICEVUTE_FISCALI Templates\RICEVUTE_FISCALI.rpt"



            Dim viewer As New NuovaReportViewer()

            ' Renders the report to `_PathPdf`. Any failure here falls into the Catch, which
            ' deletes the target file if it exists.
            viewer.VisualizzaReport(NomeReport, arrayParameters, setDati, _PathPdf)

            '++++++++++++++++++++++++++++++++++++
            If visualizzaPdf Then viewer.ShowDialog(Me)
            ' Disposed whether or not the preview was shown. As in the DDT, an exception before
            ' this line skips the call.
            viewer.Dispose()
            '=========================================fine crea pdf=================================================

            Return True
        Catch ex As Exception
            ' On failure the file at `_PathPdf` is removed if present. When the failure happened
            ' before the path was built, the path is empty and nothing is deleted.
            If File.Exists(_PathPdf) Then File.Delete(_PathPdf)
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True, 0)
            ' The error has already been shown to the user, so the caller receives only False.
            Return False
        End Try


    End Function


#End Region

End Class
