' Reads a sales document's VAT summary and line details through stored procedures and turns them
' into a grouped invoice report. CalcoloDatiRiepilogoDocESTERA fills the form-level table
' _DatiRiepilogoDoc, sets the totals in _DatiGeneraliDoc and writes three totals to textboxes.
' Each GetDatiDettaglioLinee* function opens its own connection, fills a new table and throws when
' no rows come back. GeneraReportRaggruppato then reformats the _DatiRiepilogoDoc rows in place,
' builds 40 named report fields and passes both tables to a NuovaReportViewer. Because the report
' reads _DatiRiepilogoDoc and _DatiGeneraliDoc, it shows whatever those hold from the last summary
' load.
Imports System.Data
Imports System.Data.SqlClient
Imports Retail.AdE
Partial Public Class A135_Documentistica
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the foreign-document summary procedure, loading its rows into _DatiRiepilogoDoc and its
    ''' output parameters into _DatiGeneraliDoc and the total textboxes. errCode is written only
    ''' when the procedure reports an error, and then it is set to -2. Otherwise the caller's value
    ''' is left unchanged. Other exceptions propagate, and the connection is closed in Finally on
    ''' every path.
    ''' </summary>
    Private Sub CalcoloDatiRiepilogoDocESTERA(ByVal codDocumento As String, ByRef errCode As Integer)
        Dim myConn As SqlConnection = Nothing

        Try
            ' A fresh table replaces any earlier summary on each call, so rows from a previous
            ' document never mix with this one.
            _DatiRiepilogoDoc = New DataTable("ADE_FT_ORDINARIA_DATI_RIEPILOGO")
            Dim cmd As SqlCommand = Nothing

            ' myConn was just declared as Nothing, so this always creates a new connection.
            If IsNothing(myConn) Then myConn = New SqlConnection()

            myConn.ConnectionString = GestioneDB.CNS(0)
            myConn.Open()

            cmd = myConn.CreateCommand
            ' The adapter wraps cmd before any parameter exists, so every parameter must be added
            ' before Fill runs the command.
            Dim da As New SqlDataAdapter(cmd)

            With cmd
                .Parameters.Clear()
                .CommandText = "SP_DOCUMENTI_VENDITA_DATI_RIEPILOGO_FROM_STORICO_ESTERA"
                .CommandType = CommandType.StoredProcedure

                ' "X" is the value sent when the document is not for FE. GeneraReportRaggruppato
                ' turns an ESIGIBILITA of "X" into a blank cell.
                Dim esigibilitaIva As String = "X"
                If isForFE() Then esigibilitaIva = recuperaEsigibilitaDocumento()

                Call OLD_FUNCTION.AddParameter(cmd, "@codDocumento", ParameterDirection.Input, codDocumento, SqlDbType.NChar, 16)
                Call OLD_FUNCTION.AddParameter(cmd, "@esigibilitaIVA", ParameterDirection.Input, esigibilitaIva, SqlDbType.NVarChar, 2)
                ' Amounts come back as NVarChar(50) output strings, not as numbers. They are read
                ' only after Fill, because output values are set once the procedure's results have
                ' been consumed.
                Dim outImportoTotaleDocumento As SqlParameter = GestioneDB.GetPar_OUT("@importoTotaleDocumento", String.Empty, SqlDbType.NVarChar, 50)
                cmd.Parameters.Add(outImportoTotaleDocumento)

                Dim outArrotondamento As SqlParameter = GestioneDB.GetPar_OUT("@arrotondamento", String.Empty, SqlDbType.NVarChar, 50)
                cmd.Parameters.Add(outArrotondamento)

                Dim outErrCode As SqlParameter = GestioneDB.GetPar_OUT("@errCode", 0, SqlDbType.Int, 0)
                cmd.Parameters.Add(outErrCode)

                Dim outImportoNettoDocumento As SqlParameter = GestioneDB.GetPar_OUT("@importoNettoDocumento", String.Empty, SqlDbType.NVarChar, 50)
                cmd.Parameters.Add(outImportoNettoDocumento)

                Dim outImportoVariazioneMerceSuTotale As SqlParameter = GestioneDB.GetPar_OUT("@variazioneMerceSuTotale", String.Empty, SqlDbType.NVarChar, 50)
                cmd.Parameters.Add(outImportoVariazioneMerceSuTotale)

                Dim outImportoLordoDocumento As SqlParameter = GestioneDB.GetPar_OUT("@importoLordoDocumento", String.Empty, SqlDbType.NVarChar, 50)
                cmd.Parameters.Add(outImportoLordoDocumento)
                ' The same _bnAttivo value later decides how the document number is composed in
                ' GeneraReportRaggruppato.
                Call OLD_FUNCTION.AddParameter(cmd, "@button", ParameterDirection.Input, _bnAttivo, SqlDbType.TinyInt, 0)
                Call OLD_FUNCTION.AddParameter(cmd, "@codGruppoEscluso", ParameterDirection.Input, Libreria_Impostazioni._VG_DOCUMENTI_GRUPPO_ESCLUSO, SqlDbType.NChar, 16)

                Dim outImportoPagamento As SqlParameter = GestioneDB.GetPar_OUT("@importoPagamento", String.Empty, SqlDbType.NVarChar, 50)
                cmd.Parameters.Add(outImportoPagamento)
                ' The selected VAT rate is also sent as @idAliquota by
                ' GetDatiDettaglioLineeDocESTERA, so the summary and the lines are filtered on the
                ' same rate.
                Call OLD_FUNCTION.AddParameter(cmd, "@idAliquota", ParameterDirection.Input, _cmbAliquota.SelectedValue, SqlDbType.Int, 0)
                ' The connection is already open, so Fill leaves it open and Finally closes it.
                da.Fill(_DatiRiepilogoDoc)

                ' On a nonzero procedure error, the method leaves _DatiGeneraliDoc and the
                ' textboxes untouched, but _DatiRiepilogoDoc keeps whatever rows Fill loaded.
                If CInt(outErrCode.Value) <> 0 Then
                    errCode = -2
                    Exit Sub
                End If

                ' When the document is for FE, its type is forced to NotaDiCredito.
                If isForFE() Then
                    _DatiGeneraliDoc.TipoDocumento = "NotaDiCredito"
                End If

                ' The currency is fixed to EUR whatever the document holds.
                _DatiGeneraliDoc.Divisa = "EUR"
                _DatiGeneraliDoc.ImportoTotaleDocumento = CStr(outImportoTotaleDocumento.Value)
                _DatiGeneraliDoc.Arrotondamento = CStr(outArrotondamento.Value)
                _DatiGeneraliDoc.Causale = String.Empty
                _DatiGeneraliDoc.ImportoPagamento = CStr(outImportoPagamento.Value)

                ' The gross total is shown as returned. The net and discount values first pass
                ' through RimuoviZeriNonSignificativi with 2 and '.' before SPCV.
                _txt_totLordo.Text = GestioneStringhe.SPCV(CStr(outImportoLordoDocumento.Value))
                _txt_netto.Text = GestioneStringhe.SPCV(RimuoviZeriNonSignificativi(CStr(outImportoNettoDocumento.Value), 2, "."c))
                _txt_scontoTotale.Text = GestioneStringhe.SPCV(RimuoviZeriNonSignificativi(CStr(outImportoVariazioneMerceSuTotale.Value), 2, "."c))

            End With
        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(myConn)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the document lines with seven input parameters. An empty result raises an exception,
    ''' so the Return is reached only when at least one row exists. The connection is always
    ''' released in Finally.
    ''' </summary>
    Private Function GetDatiDettaglioLineeDoc(ByVal codDocumento As String) As DataTable
        Dim dettaglioLinee As DataTable = New DataTable("ADE_FT_ORDINARIA_DETTAGLIO_LINEE")
        Dim myConn As SqlConnection = New SqlConnection()

        Try
            myConn.ConnectionString = GestioneDB.CNS(0)
            myConn.Open()

            ' The array is declared with upper bound 6, which gives seven slots, one per parameter
            ' below.
            Dim sqlParam(6) As SqlParameter

            sqlParam(0) = GestioneDB.GetPar__IN("@codDocumento", codDocumento, SqlDbType.NChar, 16)
            sqlParam(1) = GestioneDB.GetPar__IN("@codGruppoEscluso", Libreria_Impostazioni._VG_DOCUMENTI_GRUPPO_ESCLUSO, SqlDbType.NChar, 16)
            ' The FE flag goes to the procedure as a bit, so the lines can differ between FE and
            ' non-FE output.
            sqlParam(2) = GestioneDB.GetPar__IN("@forFE", isForFE(), SqlDbType.Bit, 0)
            sqlParam(3) = GestioneDB.GetPar__IN("@button", _bnAttivo, SqlDbType.TinyInt, 0)
            sqlParam(4) = GestioneDB.GetPar__IN("@CodProdottoEnabled", Libreria_Impostazioni._VG_ADE_CodProdottoEnabled, SqlDbType.Bit, 0)
            sqlParam(5) = GestioneDB.GetPar__IN("@CodProdottoOnDescrizioneEnabled", Libreria_Impostazioni._VG_ADE_CodProdottoOnDescrizioneEnabled, SqlDbType.Bit, 0)
            sqlParam(6) = GestioneDB.GetPar__IN("@CodiceTipo", Libreria_Impostazioni._VG_ADE_CodiceTipoCodProdottoOnXml, SqlDbType.NVarChar, 35)

            Dim transazione As SqlTransaction = Nothing
            GestioneDB.FillDataTableBySPInTransazione(myConn, transazione, "SP_DOCUMENTI_VENDITA_DETTAGLIO_LINEE_FROM_STORICO", sqlParam, dettaglioLinee)

            ' Zero rows counts as an error. The message points the user to products that fall into
            ' the excluded group sent as @codGruppoEscluso.
            If dettaglioLinee.Rows.Count = 0 Then Throw New Exception("Non sono presenti prodotti nel documento, controllare se i prodotti nel conto fanno parte del gruppo escluso.")

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(myConn)
        End Try

        Return dettaglioLinee

    End Function

    Private Function GetDatiDettaglioLineeDocESTERA(ByVal codDocumento As String) As DataTable
        Dim dettaglioLinee As DataTable = New DataTable("ADE_FT_ORDINARIA_DETTAGLIO_LINEE")
        Dim myConn As SqlConnection = New SqlConnection()

        Try
            myConn.ConnectionString = GestioneDB.CNS(0)
            myConn.Open()

            ' Upper bound 7 gives eight slots. This is one more than the non-foreign variant, to
            ' hold @idAliquota.
            Dim sqlParam(7) As SqlParameter

            sqlParam(0) = GestioneDB.GetPar__IN("@codDocumento", codDocumento, SqlDbType.NChar, 16)
            sqlParam(1) = GestioneDB.GetPar__IN("@codGruppoEscluso", Libreria_Impostazioni._VG_DOCUMENTI_GRUPPO_ESCLUSO, SqlDbType.NChar, 16)
            sqlParam(2) = GestioneDB.GetPar__IN("@forFE", isForFE(), SqlDbType.Bit, 0)
            sqlParam(3) = GestioneDB.GetPar__IN("@button", _bnAttivo, SqlDbType.TinyInt, 0)
            sqlParam(4) = GestioneDB.GetPar__IN("@CodProdottoEnabled", Libreria_Impostazioni._VG_ADE_CodProdottoEnabled, SqlDbType.Bit, 0)
            sqlParam(5) = GestioneDB.GetPar__IN("@CodProdottoOnDescrizioneEnabled", Libreria_Impostazioni._VG_ADE_CodProdottoOnDescrizioneEnabled, SqlDbType.Bit, 0)
            sqlParam(6) = GestioneDB.GetPar__IN("@CodiceTipo", Libreria_Impostazioni._VG_ADE_CodiceTipoCodProdottoOnXml, SqlDbType.NVarChar, 35)
            sqlParam(7) = GestioneDB.GetPar__IN("@idAliquota", _cmbAliquota.SelectedValue, SqlDbType.Int, 0)

            Dim transazione As SqlTransaction = Nothing
            GestioneDB.FillDataTableBySPInTransazione(myConn, transazione, "SP_DOCUMENTI_VENDITA_DETTAGLIO_LINEE_FROM_STORICO_ESTERE", sqlParam, dettaglioLinee)

            If dettaglioLinee.Rows.Count = 0 Then Throw New Exception("Non sono presenti prodotti nel documento, controllare se i prodotti nel conto fanno parte del gruppo escluso.")

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(myConn)
        End Try

        Return dettaglioLinee

    End Function

    ''' <summary>
    ''' Grouped-lines variant taking only three parameters. It returns a table named
    ''' FATTURADIFF_RAGGRUPPATA and throws on an empty result like the other loaders.
    ''' </summary>
    Private Function GetDatiDettaglioLineeDocRaggruppate(ByVal codDocumento As String) As DataTable
        Dim dettaglioLinee As DataTable = New DataTable("FATTURADIFF_RAGGRUPPATA")
        Dim myConn As SqlConnection = New SqlConnection()

        Try
            myConn.ConnectionString = GestioneDB.CNS(0)
            myConn.Open()

            Dim sqlParam(2) As SqlParameter

            sqlParam(0) = GestioneDB.GetPar__IN("@codDocumento", codDocumento, SqlDbType.NChar, 16)
            sqlParam(1) = GestioneDB.GetPar__IN("@codGruppoEscluso", Libreria_Impostazioni._VG_DOCUMENTI_GRUPPO_ESCLUSO, SqlDbType.NChar, 16)
            ' IIf returns Object, hence the CInt. With price precision active the procedure is
            ' asked for 4 decimals, otherwise 2.
            Dim decimali As Integer = CInt(IIf(Libreria_Impostazioni._VG_PRECISIONEPREZZI_Attivo, 4, 2))
            sqlParam(2) = GestioneDB.GetPar__IN("@decimali", decimali, SqlDbType.TinyInt, 0)

            Dim transazione As SqlTransaction = Nothing
            GestioneDB.FillDataTableBySPInTransazione(myConn, transazione, "SP_DOCUMENTI_VENDITA_DETTAGLIO_LINEE_FROM_STORICO_CUSTOM", sqlParam, dettaglioLinee)

            If dettaglioLinee.Rows.Count = 0 Then Throw New Exception("Non sono presenti prodotti nel documento, controllare se i prodotti nel conto fanno parte del gruppo escluso.")

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(myConn)
        End Try

        Return dettaglioLinee

    End Function

    ''' <summary>
    ''' Formats the summary rows, fills the report fields and shows the grouped invoice template. It
    ''' returns True after the viewer is built, and shown if requested. Any exception is reported to
    ''' the user and turns into False, so callers only see the Boolean.
    ''' </summary>
    Private Function GeneraReportRaggruppato(ByVal data As String, _
                                             ByVal numero As String, _
                                             ByVal sezionale As String, _
                                             ByVal tiposezionale As Boolean, _
                                             ByVal esercente As Esercente, _
                                             ByVal cliente As _Strutture.Cliente, _
                                             ByVal DettaglioLinee As DataTable, _
                                             Optional ByVal visualizzaPdf As Boolean = True) As Boolean

        Try

            ' Rows are rewritten in place in the shared table, so after this loop they hold
            ' display text instead of the procedure's raw values.
            For Each r As DataRow In _DatiRiepilogoDoc.Rows
                ' "X" becomes blank. Any other code is parsed as an EsigibilitaIVAType member name
                ' and replaced by its description. A code that names no member makes Enum.Parse
                ' throw, which ends in the Catch and a False result.
                If r("ESIGIBILITA") = "X" Then
                    r("ESIGIBILITA") = ""
                Else
                    r("ESIGIBILITA") = eDocumentoLoader.descrizioneEnumerazione(CType([Enum].Parse(GetType(EsigibilitaIVAType), CStr(r("ESIGIBILITA"))), EsigibilitaIVAType))
                End If

                r("ALIQUOTAIVA") = GestioneStringhe.SPCV(CStr(r("ALIQUOTAIVA")))
                r("IMPONIBILEIMPORTO") = GestioneStringhe.SPCV(CStr(r("IMPONIBILEIMPORTO")))
                r("IMPOSTA") = GestioneStringhe.SPCV(CStr(r("IMPOSTA")))
                ' Unlike the other amounts, the rounding value is trimmed and passed through
                ' DecimalValidator before SPCV.
                r("ARROTONDAMENTO") = GestioneStringhe.SPCV(DecimalValidator(CStr(r("ARROTONDAMENTO").trim), "."c, -8, 21, "#.00"))
            Next

            '-------------------------------------------------------------------
            ' preparazione dei campi del report
            '-------------------------------------------------------------------
            Dim myField(39) As _Strutture.ParametroReport

            ' myField has 40 entries (indices 0 to 39), and each receives a NomeCampo and Valore
            ' pair. When the client's denominazione is blank, surname and name are joined, for
            ' example cognome "A" and nome "B" give "A - B".
            myField(0).NomeCampo = "Cessionario_Denominazione"
            If cliente.denominazione.Trim <> String.Empty Then
                myField(0).Valore = cliente.denominazione.Trim
            Else
                myField(0).Valore = cliente.cognome.Trim & " - " & cliente.nome.Trim
            End If

            myField(1).NomeCampo = "Cessionario_Via"
            ' Parts are concatenated without checks, so an empty civic number still leaves " n. "
            ' at the end.
            myField(1).Valore = cliente.via & " n. " & cliente.ADE_NumeroCivico

            myField(2).NomeCampo = "Cessionario_Indirizzo"
            myField(2).Valore = cliente.cap & " - " & cliente.nomecomune & " (" & cliente.prov & ") - " & cliente.ADE_Nazione

            myField(3).NomeCampo = "Cessionario_PartitaIva"
            myField(3).Valore = cliente.piva

            myField(4).NomeCampo = "Cessionario_CodiceFiscale"
            myField(4).Valore = cliente.codfisc

            myField(5).NomeCampo = "Agente"
            myField(5).Valore = Operatore._nome

            myField(6).NomeCampo = "NumeroDocumento"

            Dim currentNumDoc As String = String.Empty
            ' Only for _bnAttivo 1, 2, 13, 14 and 15 is the sezionale attached to the number. With
            ' numero "15" and sezionale "/A", tiposezionale True gives "/A15" and False gives
            ' "15/A". Every other value, listed or not, uses numero alone.
            Select Case _bnAttivo
                Case 1, 2, 13, 14, 15 'fatture e autofatture
                    currentNumDoc = CStr(IIf(tiposezionale, sezionale & numero, numero & sezionale))
                Case 3, 5, 6, 7, 8, 9, 10, 11, 12 'note spese e distinte contabili
                    currentNumDoc = numero
                Case Else
                    currentNumDoc = numero
            End Select


            myField(6).Valore = currentNumDoc

            myField(7).NomeCampo = "DataDocumento"
            myField(7).Valore = data

            myField(8).NomeCampo = "Causale"
            myField(8).Valore = ""

            myField(9).NomeCampo = "TotaleDocumento"
            ' The total comes from _DatiGeneraliDoc. If the last summary load stopped on a
            ' procedure error, this still holds earlier values.
            myField(9).Valore = GestioneStringhe.SPCV(_DatiGeneraliDoc.ImportoTotaleDocumento)

            myField(10).NomeCampo = "Vettori"
            myField(10).Valore = ""

            myField(11).NomeCampo = "Cedente_Denominazione"
            ' Same fallback as the client name: surname and name are joined when the seller's
            ' denominazione is blank.
            If esercente._DA_denominazione.Trim <> String.Empty Then
                myField(11).Valore = esercente._DA_denominazione.Trim
            Else
                myField(11).Valore = esercente._DA_cognome.Trim & " - " & esercente._DA_nome.Trim
            End If

            myField(12).NomeCampo = "Cedente_Via"
            myField(12).Valore = esercente._DA_indirizzo & " n. " & esercente._DA_numCivico

            myField(13).NomeCampo = "Cedente_Indirizzo"
            myField(13).Valore = esercente._DA_cap & " " & esercente._DA_comune & "(" & esercente._DA_prov & ") - " & esercente._DA_nazione

            myField(14).NomeCampo = "Cedente_DatiFiscali"
            Dim datiFiscali As String = ""

            ' Each fiscal part is added only when non-empty and ends with a space. When both parts
            ' are empty, the field is "".
            If esercente._DA_codice <> "" Then
                datiFiscali &= "P.Iva " & esercente._DA_codice & " "
            End If

            If esercente._DA_cFiscale <> "" Then
                datiFiscali &= "C. Fisc " & esercente._DA_cFiscale & " "
            End If

            myField(14).Valore = datiFiscali

            myField(15).NomeCampo = "Note"
            myField(15).Valore = _txt_note.Text.Trim

            myField(16).NomeCampo = "Destinazione"
            myField(16).Valore = ""

            myField(17).NomeCampo = "divisa"
            myField(17).Valore = _DatiGeneraliDoc.Divisa

            myField(18).NomeCampo = "Arrotondamento"
            myField(18).Valore = GestioneStringhe.SPCV(_DatiGeneraliDoc.Arrotondamento)

            myField(19).NomeCampo = "RegimeFiscale"
            ' Shows the enum name followed by its description, in the form "<name> -
            ' <description>".
            myField(19).Valore = esercente._DA_regimeFiscale.ToString & " - " & eDocumentoLoader.descrizioneEnumerazione(esercente._DA_regimeFiscale)

            myField(20).NomeCampo = "CondizioniPagamento"
            myField(20).Valore = cliente.ADE_CodeCondizionePagamento.ToString & " - " & eDocumentoLoader.descrizioneEnumerazione(cliente.ADE_CodeCondizionePagamento)

            myField(21).NomeCampo = "ModalitaPagamento"
            myField(21).Valore = getPagamentoDocumento()

            myField(22).NomeCampo = "ImportoPagamento"
            myField(22).Valore = ""

            myField(23).NomeCampo = "Cedente_DatiBancari"
            ' The "Iban: " prefix is written even when no IBAN is set.
            myField(23).Valore = "Iban: " & esercente._DA_Iban

            myField(24).NomeCampo = "Cedente_telefono"
            myField(24).Valore = esercente._DA_telefono

            myField(25).NomeCampo = "Cedente_mail"
            myField(25).Valore = esercente._DA_mail

            myField(26).NomeCampo = "Cedente_fax"
            myField(26).Valore = esercente._DA_fax


            ' The SO_ and RF_ seller fields are passed as stored, without trimming or fallback.
            myField(27).NomeCampo = "SO_indirizzo"
            myField(27).Valore = esercente._SO_indirizzo

            myField(28).NomeCampo = "SO_comune"
            myField(28).Valore = esercente._SO_comune

            myField(29).NomeCampo = "SO_cap"
            myField(29).Valore = esercente._SO_cap

            myField(30).NomeCampo = "SO_prov"
            myField(30).Valore = esercente._SO_prov

            myField(31).NomeCampo = "SO_nazione"
            myField(31).Valore = esercente._SO_nazione

            myField(32).NomeCampo = "SO_numCivico"
            myField(32).Valore = esercente._SO_numCivico

            myField(33).NomeCampo = "RF_codice"
            myField(33).Valore = esercente._RF_codice

            myField(34).NomeCampo = "RF_cFiscale"
            myField(34).Valore = esercente._RF_cFiscale

            myField(35).NomeCampo = "RF_denominazione"
            myField(35).Valore = esercente._RF_denominazione

            myField(36).NomeCampo = "RF_cognome"
            myField(36).Valore = esercente._RF_cognome

            myField(37).NomeCampo = "RF_nome"
            myField(37).Valore = esercente._RF_nome

            myField(38).NomeCampo = "VarazioneFin"
            myField(38).Valore = ""

            myField(39).NomeCampo = "TipoDocumento"

            Dim pathFileReport As String = String.Empty
            Dim TipoDocumento As String = String.Empty

            ' The document type and template are fixed here. The path is built under
            ' AppParameters.Path.
            TipoDocumento = "Fattura"
            pathFileReport = AppParameters.Path & "\Reports\Templates\FATTURE_EMESSE Templates\FATTURE_EMESSE_RAGGRUPPATE.rpt"

            myField(39).Valore = TipoDocumento
            '-------------------------------------------------------------------
            ' preparazione del dataset di stampa
            '-------------------------------------------------------------------
            Dim myDataSet As New DataSet("SETDATI2")

            ' A DataTable can belong to only one DataSet. If either table already belongs to
            ' another one, Add throws and the method returns False.
            myDataSet.Tables.Add(DettaglioLinee)
            myDataSet.Tables.Add(_DatiRiepilogoDoc)

            '-------------------------------------------------------------------
            ' visualizzazione della stampa in anteprima
            '-------------------------------------------------------------------
            Using Report As New NuovaReportViewer()
                ' The report is always loaded, but shown modally only when visualizzaPdf is True.
                ' Using disposes the viewer in both cases.
                Report.VisualizzaReport(pathFileReport, myField, myDataSet, "")
                If visualizzaPdf Then Report.ShowDialog(Me)
            End Using

            '-------------------------------------------------------------------
            ' Ritorno del risultato alla funzione chiamante
            '-------------------------------------------------------------------
            Return True

        Catch ex As Exception
            ' Every failure, including a bad ESIGIBILITA code or a report error, is traced and
            ' shown here rather than rethrown.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
            Return False
        End Try

    End Function

End Class
