' Builds the printed copy of a deferred invoice. The method collects 45 named report parameters
' from the current merchant, the customer, the form's document fields (_DatiGeneraliDoc,
' _DatiPagamentoDoc, _DatiRiepilogoDoc, _datiOrdineAcquisto) and several controls. It puts the
' line and summary tables into a DataSet and passes both to NuovaReportViewer with the
' FATTURE_EMESSE template. When ForFE is False, it first reformats the caller's tables in place
' and chooses a PDF save path in _reportPathSave. Those document fields must be filled before the
' call. Any failure is traced and rethrown after a newly created PDF is removed.
Partial Public Class A131_FatturazioneDifferita
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True on success and never returns False, because every exception is rethrown from
    ''' the Catch block. With ForFE False, DettaglioLinee and _DatiRiepilogoDoc are changed in
    ''' place, so the caller's tables keep the converted text after the call, including after a
    ''' failure part way through the loop.
    ''' </summary>
    Private Function GeneraReportFT(ByVal esercenteCorrente As Esercente, ByVal cliente As _Strutture.Cliente, ByVal DettaglioLinee As DataTable, Optional ByVal ForFE As Boolean = True) As Boolean
        ' The value on entry is kept so the Catch block can tell whether this call replaced
        ' _reportPathSave, and so delete only a file this call produced.
        Dim reportPathPrecedente As String = Me._reportPathSave
        Try
            If Not ForFE Then
                For Each dataRowDettaglio As DataRow In DettaglioLinee.Rows
                    ' Empty (DBNull) cells are left untouched. Every other quantity and amount
                    ' cell is rewritten as the string that SPCV returns for the DecimalValidator
                    ' result.
                    If Not IsDBNull(dataRowDettaglio.Item("QUANTITA")) Then dataRowDettaglio.Item("QUANTITA") = GestioneStringhe.SPCV(DecimalValidator(CStr(dataRowDettaglio.Item("QUANTITA")), "."c, 8, 21, "#.00"))
                    If Not IsDBNull(dataRowDettaglio.Item("PREZZOUNITARIO")) Then dataRowDettaglio.Item("PREZZOUNITARIO") = GestioneStringhe.SPCV(DecimalValidator(CStr(dataRowDettaglio.Item("PREZZOUNITARIO").trim), "."c, -8, 21, "#.00"))
                    If Not IsDBNull(dataRowDettaglio.Item("PREZZOTOTALE")) Then dataRowDettaglio.Item("PREZZOTOTALE") = GestioneStringhe.SPCV(DecimalValidator(CStr(dataRowDettaglio.Item("PREZZOTOTALE").trim), "."c, -8, 21, "#.00"))
                    If Not IsDBNull(dataRowDettaglio.Item("VALSCMAG")) Then dataRowDettaglio.Item("VALSCMAG") = GestioneStringhe.SPCV(DecimalValidator(CStr(dataRowDettaglio.Item("VALSCMAG").trim), "."c, 2, 15, ""))
                    If Not IsDBNull(dataRowDettaglio.Item("ALIQIVA")) Then
                        ' The rate must match the "RateType" pattern from the shared regex
                        ' dictionary. If it does not, the exception reaches the Catch below and is
                        ' rethrown, and rows already converted stay converted.
                        If Not IsValid(dataRowDettaglio.Item("ALIQIVA"), _VG_ADE_dictOfRegex("RateType")) Then
                            Throw New Exception("Formato Aliquota Iva dettaglio righe non valido")
                        End If
                        ' A "%" is appended for display, so a row that passes the check ends with
                        ' a trailing percent sign.
                        dataRowDettaglio.Item("ALIQIVA") = GestioneStringhe.SPCV(dataRowDettaglio.Item("ALIQIVA")) & "%"
                    End If
                Next
                For Each dataRowRiepilogo As DataRow In _DatiRiepilogoDoc.Rows
                    ' The marker "X" is shown as a blank. Any other value must be the exact name
                    ' of an EsigibilitaIVAType member, otherwise Enum.Parse throws and the report
                    ' is not produced.
                    If dataRowRiepilogo.Item("ESIGIBILITA") = "X" Then
                        dataRowRiepilogo.Item("ESIGIBILITA") = ""
                    Else
                        dataRowRiepilogo.Item("ESIGIBILITA") = eDocumentoLoader.descrizioneEnumerazione(CType([Enum].Parse(GetType(Retail.AdE.EsigibilitaIVAType), dataRowRiepilogo.Item("ESIGIBILITA")), Retail.AdE.EsigibilitaIVAType))
                    End If
                    dataRowRiepilogo.Item("ALIQUOTAIVA") = GestioneStringhe.SPCV(dataRowRiepilogo.Item("ALIQUOTAIVA"))
                    dataRowRiepilogo.Item("IMPONIBILEIMPORTO") = GestioneStringhe.SPCV(dataRowRiepilogo.Item("IMPONIBILEIMPORTO"))
                    dataRowRiepilogo.Item("IMPOSTA") = GestioneStringhe.SPCV(dataRowRiepilogo.Item("IMPOSTA"))
                    dataRowRiepilogo.Item("ARROTONDAMENTO") = GestioneStringhe.SPCV(DecimalValidator(dataRowRiepilogo.Item("ARROTONDAMENTO").trim, "."c, -8, 21, "#.00"))
                Next
            End If

            ' VB array bounds are inclusive, so this holds 45 slots, 0 through 44. Each slot is
            ' given a name and value exactly once below, with slots 20 to 23 filled in both
            ' branches.
            Dim _parameters(44) As _Strutture.ParametroReport

            _parameters(0).NomeCampo = "Cessionario_Denominazione"
            ' A blank company name falls back to "surname - name", so an empty denominazione with
            ' surname S and name N prints "S - N".
            If cliente.denominazione.Trim <> String.Empty Then
                _parameters(0).Valore = cliente.denominazione.Trim
            Else
                _parameters(0).Valore = cliente.cognome.Trim & " - " & cliente.nome.Trim
            End If
            _parameters(1).NomeCampo = "Cessionario_Via"
            _parameters(1).Valore = cliente.via & " n. " & cliente.ADE_NumeroCivico
            _parameters(2).NomeCampo = "Cessionario_Indirizzo"
            _parameters(2).Valore = cliente.cap & " - " & cliente.nomecomune & " (" & cliente.prov & ") - " & cliente.ADE_Nazione
            _parameters(3).NomeCampo = "Cessionario_PartitaIva"
            _parameters(3).Valore = cliente.piva
            _parameters(4).NomeCampo = "Cessionario_CodiceFiscale"
            _parameters(4).Valore = cliente.codfisc
            _parameters(5).NomeCampo = "Agente"
            _parameters(5).Valore = Operatore._nome

            _parameters(6).NomeCampo = "NumeroDocumento"
            Dim numeroDocumento As String = String.Empty
            If Not ForFE Then
                ' With _FE_TipoSezionale set, the sectional code goes before the number, otherwise
                ' after it. For example, sectional "A" and number "12" give "A12" or "12A". The
                ' same string is reused in the saved file name.
                numeroDocumento = IIf(esercenteCorrente._FE_TipoSezionale, esercenteCorrente._FE_sezionale & _DatiGeneraliDoc.Numero, _DatiGeneraliDoc.Numero & esercenteCorrente._FE_sezionale)
            Else
                numeroDocumento = _DatiGeneraliDoc.Numero
            End If
            _parameters(6).Valore = numeroDocumento

            _parameters(7).NomeCampo = "DataDocumento"
            If Not ForFE Then
                ' Builds a zero-padded yyyy-MM-dd string, so month 3 becomes "03" and day 5
                ' becomes "05". The FE branch uses DataStr as it is.
                _parameters(7).Valore = _DatiGeneraliDoc.Data.Year.ToString().PadLeft(4, "0"c) & "-" & _DatiGeneraliDoc.Data.Month.ToString().PadLeft(2, "0"c) & "-" & _DatiGeneraliDoc.Data.Day.ToString().PadLeft(2, "0"c)
            Else
                _parameters(7).Valore = _DatiGeneraliDoc.DataStr
            End If

            _parameters(8).NomeCampo = "Causale"
            _parameters(8).Valore = CType(IIf(_DatiGeneraliDoc.Causale = String.Empty, String.Empty, _DatiGeneraliDoc.Causale), String)

            _parameters(9).NomeCampo = "TotaleDocumento"
            If Not ForFE Then
                _parameters(9).Valore = GestioneStringhe.SPCV(_DatiGeneraliDoc.ImportoTotaleDocumento)
            Else
                _parameters(9).Valore = _DatiGeneraliDoc.ImportoTotaleDocumento
            End If

            _parameters(10).NomeCampo = "Vettori"
            _parameters(10).Valore = ""

            _parameters(11).NomeCampo = "Cedente_Denominazione"
            If esercenteCorrente._DA_denominazione.Trim <> String.Empty Then
                _parameters(11).Valore = esercenteCorrente._DA_denominazione.Trim
            Else
                _parameters(11).Valore = esercenteCorrente._DA_cognome.Trim & " - " & esercenteCorrente._DA_nome.Trim
            End If

            _parameters(12).NomeCampo = "Cedente_Via"
            _parameters(12).Valore = esercenteCorrente._DA_indirizzo & " n. " & esercenteCorrente._DA_numCivico

            _parameters(13).NomeCampo = "Cedente_Indirizzo"
            _parameters(13).Valore = esercenteCorrente._DA_cap & " " & esercenteCorrente._DA_comune & "(" & esercenteCorrente._DA_prov & ") - " & esercenteCorrente._DA_nazione

            _parameters(14).NomeCampo = "Cedente_DatiFiscali"
            Dim DatiFiscali As String = ""
            If esercenteCorrente._DA_codice <> "" Then DatiFiscali = "P.Iva " & esercenteCorrente._DA_codice & " "
            If esercenteCorrente._DA_cFiscale <> "" Then DatiFiscali = DatiFiscali & "C. Fisc. " & esercenteCorrente._DA_cFiscale & " "
            _parameters(14).Valore = DatiFiscali

            _parameters(15).NomeCampo = "Note"
            _parameters(15).Valore = _txtNote.Text.Trim

            _parameters(16).NomeCampo = "Destinazione"
            _parameters(16).Valore = ""

            _parameters(17).NomeCampo = "divisa"
            _parameters(17).Valore = _DatiGeneraliDoc.Divisa

            _parameters(18).NomeCampo = "Arrotondamento"
            If Not ForFE Then
                _parameters(18).Valore = GestioneStringhe.SPCV(_DatiGeneraliDoc.Arrotondamento)
            Else
                ' An empty rounding amount is shown as "0,00", so the report never receives a
                ' blank for this field in FE mode.
                _parameters(18).Valore = IIf(_DatiGeneraliDoc.Arrotondamento = String.Empty, "0,00", _DatiGeneraliDoc.Arrotondamento)
            End If

            _parameters(19).NomeCampo = "RegimeFiscale"
            _parameters(19).Valore = esercenteCorrente._DA_regimeFiscale.ToString & " - " & eDocumentoLoader.descrizioneEnumerazione(esercenteCorrente._DA_regimeFiscale)

            Dim datapagamento As String = String.Empty
            If Not ForFE Then
                If _chkAbilitaDataScadenza.Checked Then
                    ' This text is appended to the payment conditions and starts on a new line.
                    ' Day and month are not padded, so day 5 of month 3 prints as "5/3/" followed
                    ' by the year.
                    datapagamento = vbCrLf & "Data Scadenza Pagamento: " & _dtp_DataScadenzaPagamento.Value.Day.ToString & "/" & _dtp_DataScadenzaPagamento.Value.Month.ToString & "/" & _dtp_DataScadenzaPagamento.Value.Year.ToString
                End If
                _parameters(20).NomeCampo = "CondizioniPagamento"
                ' Outside FE mode the payment conditions are always TP02 with its description.
                ' Only the due date text depends on the checkbox.
                _parameters(20).Valore = Retail.AdE.CondizioniPagamentoType.TP02.ToString & " - " & eDocumentoLoader.descrizioneEnumerazione(Retail.AdE.CondizioniPagamentoType.TP02) & datapagamento
                _parameters(21).NomeCampo = "ModalitaPagamento"
                ' When noAdEPagamenti is set, the customer's free-text payment type is printed.
                ' Otherwise the enum code of the payment method is printed followed by its
                ' description.
                If Me.noAdEPagamenti Then
                    _parameters(21).Valore = cliente.TipologiaPagamento
                Else
                    _parameters(21).Valore = cliente.ADE_CodeModalitaPagamento.ToString & " - " & eDocumentoLoader.descrizioneEnumerazione(cliente.ADE_CodeModalitaPagamento)
                End If
            Else
                datapagamento = _DatiPagamentoDoc.DataScadenza.Trim
                If datapagamento <> String.Empty Then
                    ' DataScadenza is read by position as yyyy-MM-dd (year at 0, month at 5, day
                    ' at 8) and reordered to dd/MM/yyyy. A value shorter than 10 characters makes
                    ' Substring throw, which ends in the Catch.
                    datapagamento = vbCrLf & "Data Scadenza Pagamento: " & _DatiPagamentoDoc.DataScadenza.Substring(8, 2) & "/" & _DatiPagamentoDoc.DataScadenza.Substring(5, 2) & "/" & _DatiPagamentoDoc.DataScadenza.Substring(0, 4)
                End If
                _parameters(20).NomeCampo = "CondizioniPagamento"
                _parameters(20).Valore = _DatiPagamentoDoc.CondizioniPagamento.ToString & " - " & eDocumentoLoader.descrizioneEnumerazione(_DatiPagamentoDoc.CondizioniPagamento) & datapagamento
                _parameters(21).NomeCampo = "ModalitaPagamento"
                _parameters(21).Valore = _DatiPagamentoDoc.ModalitaPagamento.ToString & " - " & eDocumentoLoader.descrizioneEnumerazione(_DatiPagamentoDoc.ModalitaPagamento)
            End If

            If Not ForFE Then
                _parameters(22).NomeCampo = "ImportoPagamento"
                _parameters(22).Valore = GestioneStringhe.SPCV(_DatiGeneraliDoc.ImportoPagamento)
                _parameters(23).NomeCampo = "Cedente_DatiBancari"
                ' The IBAN comes from the form's _Esercente field, not from the esercenteCorrente
                ' parameter used for the other merchant data.
                _parameters(23).Valore = "Iban: " & _Esercente._DA_Iban
            Else
                _parameters(22).NomeCampo = "ImportoPagamento"
                _parameters(22).Valore = _DatiPagamentoDoc.ImportoPagamento
                _parameters(23).NomeCampo = "Cedente_DatiBancari"
                _parameters(23).Valore = "Iban: " & _DatiPagamentoDoc.IbanCedente
            End If

            _parameters(24).NomeCampo = "Cedente_telefono"
            _parameters(24).Valore = esercenteCorrente._DA_telefono

            _parameters(25).NomeCampo = "Cedente_mail"
            _parameters(25).Valore = esercenteCorrente._DA_mail

            _parameters(26).NomeCampo = "Cedente_fax"
            _parameters(26).Valore = esercenteCorrente._DA_fax

            _parameters(27).NomeCampo = "SO_indirizzo"
            _parameters(27).Valore = esercenteCorrente._SO_indirizzo

            _parameters(28).NomeCampo = "SO_comune"
            _parameters(28).Valore = esercenteCorrente._SO_comune

            _parameters(29).NomeCampo = "SO_cap"
            _parameters(29).Valore = esercenteCorrente._SO_cap

            _parameters(30).NomeCampo = "SO_prov"
            _parameters(30).Valore = esercenteCorrente._SO_prov

            _parameters(31).NomeCampo = "SO_nazione"
            _parameters(31).Valore = esercenteCorrente._SO_nazione

            _parameters(32).NomeCampo = "SO_numCivico"
            _parameters(32).Valore = esercenteCorrente._SO_numCivico


            _parameters(33).NomeCampo = "RF_codice"
            _parameters(33).Valore = esercenteCorrente._RF_codice

            _parameters(34).NomeCampo = "RF_cFiscale"
            _parameters(34).Valore = esercenteCorrente._RF_cFiscale

            _parameters(35).NomeCampo = "RF_denominazione"
            _parameters(35).Valore = esercenteCorrente._RF_denominazione

            _parameters(36).NomeCampo = "RF_cognome"
            _parameters(36).Valore = esercenteCorrente._RF_cognome

            _parameters(37).NomeCampo = "RF_nome"
            _parameters(37).Valore = esercenteCorrente._RF_nome

            _parameters(38).NomeCampo = "VarazioneFin"
            _parameters(38).Valore = ""

            _parameters(39).NomeCampo = "TipoDocumento" : _parameters(39).Valore = "Fattura Differita"

            _parameters(40).NomeCampo = "NumOrdAcq"
            ' Without purchase-order data, the order number, CUP and CIG (slots 40 to 42) are all
            ' sent as empty strings.
            If IsNothing(_datiOrdineAcquisto) Then
                _parameters(40).Valore = String.Empty
            Else
                _parameters(40).Valore = _datiOrdineAcquisto.Item("ORDINE")
            End If

            _parameters(41).NomeCampo = "CUP"
            If IsNothing(_datiOrdineAcquisto) Then
                _parameters(41).Valore = String.Empty
            Else
                _parameters(41).Valore = _datiOrdineAcquisto.Item("CUP")
            End If

            _parameters(42).NomeCampo = "CIG"
            If IsNothing(_datiOrdineAcquisto) Then
                _parameters(42).Valore = String.Empty
            Else
                _parameters(42).Valore = _datiOrdineAcquisto.Item("CIG")
            End If

            _parameters(43).NomeCampo = "CodiceDestinatario"
            _parameters(43).Valore = cliente.ADE_CodiceDestinatario

            _parameters(44).NomeCampo = "PECDestinatario"
            _parameters(44).Valore = cliente.fax


            ' The two tables are added directly, not as copies. DataTable.Add throws if a table
            ' already belongs to another DataSet or if the two tables share a name, and that
            ' exception goes to the Catch.
            Dim _dataSet As New DataSet("SETDATI2")
            _dataSet.Tables.Add(DettaglioLinee)
            _dataSet.Tables.Add(_DatiRiepilogoDoc)

            Dim _pathReport As String = String.Empty
            ' Both modes use the same template. Only the save path and the prior formatting of the
            ' data differ.
            _pathReport = AppParameters.Path & "\Reports\Templates\FATTURE_EMESSE Templates\FATTURE_EMESSE.rpt"

            If Not ForFE Then
                ' The prefix has the form "BCK_dd_MM_yyyy_HHmmss_", with the hour from 0 to 23, so
                ' two saves in the same second for the same document produce the same name.
                Dim backupFileName As String = "BCK_" & Format(DatePart(DateInterval.Day, Now), "00") & "_" & Format(DatePart(DateInterval.Month, Now), "00") & "_" & Format(DatePart(DateInterval.Year, Now), "0000") & "_" & _
                                                         Format(DatePart(DateInterval.Hour, Now), "00") & Format(DatePart(DateInterval.Minute, Now), "00") & Format(DatePart(DateInterval.Second, Now), "00") & "_"
                ' In FE mode nothing is assigned here, so _reportPathSave keeps whatever value it
                ' already had when the viewer is called.
                If _rbDettagliata.Checked Then
                    ' The file name is the prefix, then the cleaned customer name, then "_", then
                    ' the document number, then "__", then the document date as ddMMyyyy, then
                    ' ".pdf". An empty company name therefore leaves only the separators.
                    Me._reportPathSave = AppParameters.Path & "\Reports\Effettivi\FATTURE_DIFFERITE_DETTAGLIATE\" & backupFileName & ReplaceCaratteriNonValidi(cliente.denominazione.Trim) & "_" & numeroDocumento & "__" & Format(_DatiGeneraliDoc.Data.Day, "00") & Format(_DatiGeneraliDoc.Data.Month, "00") & _DatiGeneraliDoc.Data.Year.ToString & ".pdf"
                Else
                    ' Only paper-format index 0 sets a path. Any other selection leaves
                    ' _reportPathSave at its previous value.
                    Select Case Me._cmb_FormatoCarta.SelectedIndex
                        Case 0
                            Me._reportPathSave = AppParameters.Path & "\Reports\Effettivi\FATTURE_DIFFERITE_SEMPLIFICATE\" & backupFileName & ReplaceCaratteriNonValidi(cliente.denominazione.Trim) & "_" & numeroDocumento & "__" & Format(_DatiGeneraliDoc.Data.Day, "00") & Format(_DatiGeneraliDoc.Data.Month, "00") & _DatiGeneraliDoc.Data.Year.ToString & ".pdf"
                    End Select
                End If
            End If

            Dim viewer As New NuovaReportViewer
            ' The viewer gets the template, the parameters, the DataSet and the current save path,
            ' which may be the one chosen above or the earlier value.
            viewer.VisualizzaReport(_pathReport, _parameters, _dataSet, _reportPathSave)
            ' The dialog is shown modally only when _generaInSequenza is 1 or less. In a larger
            ' sequence the report is produced without being displayed. The viewer is disposed
            ' either way.
            If _generaInSequenza <= 1 Then viewer.ShowDialog(Me)
            viewer.Dispose()

            Return True

        Catch ex As Exception

            ' Deletes the file at _reportPathSave, when this call set that path, before the
            ' error is traced and rethrown to the caller.
            If Me._reportPathSave <> reportPathPrecedente AndAlso IO.File.Exists(_reportPathSave) Then
                IO.File.Delete(_reportPathSave)
            End If
            ' The error is recorded with the shared error root and mode before the same exception
            ' object is thrown to the caller, so the caller must handle it as well.
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Throw ex
        End Try


    End Function


End Class
