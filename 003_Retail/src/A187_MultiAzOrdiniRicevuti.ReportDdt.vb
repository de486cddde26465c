' Builds a transport document (DDT) from a received order and renders it as a PDF report.
' CalcoloDatiRiepilogoDoc runs a totals procedure inside the caller's transaction, filling the
' field _DatiRiepilogoDoc and the general data in _DatiGeneraliDoc. GetDatiDettaglioLineeDoc reads
' the detail lines on its own connection. GeneraReportDDT takes both tables and normalizes their
' numeric strings through DecimalValidator, RimuoviZeriNonSignificativi and IsValid. It then fills
' 40 named report parameters from the seller and the customer and hands everything to the report
' viewer. CalcoloDatiRiepilogoDoc must therefore have succeeded before GeneraReportDDT runs.
Imports System.Data.SqlClient
Imports System.IO
Imports Retail.MsgInfo
Imports System.Windows.Forms
Imports System.Text.RegularExpressions
Imports Retail.AdE

Partial Public Class A187_MultiAzOrdiniRicevuti
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Maps every EsigibilitaIVAType value to its description and binds the map through a
    ''' BindingSource. "Key" and "Value" are the KeyValuePair property names, so the combo shows the
    ''' description and its SelectedValue is the enum value itself. SelectedValue is assigned only
    ''' after DataSource, because the item must already exist to be selected.
    ''' </summary>
    Private Sub gestioneComboListaEsigibilitaIVA(ByVal selectedValue As EsigibilitaIVAType)
        Try

            Dim dict As New Dictionary(Of EsigibilitaIVAType, String)
            For Each x As EsigibilitaIVAType In System.Enum.GetValues(GetType(EsigibilitaIVAType))
                dict.Add(x, eDocumentoLoader.descrizioneEnumerazione(CType(x, System.Enum)))
            Next

            With _cmbListaEsigibilitaIVA
                .DisplayMember = "Value"
                .ValueMember = "Key"
                .DataSource = New BindingSource(dict, Nothing)
                .SelectedValue = selectedValue
            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub _cmbListaEsercenti_SelectedValueChanged(sender As Object, e As EventArgs)
        Try
            ' Any failure of the cast is traced and shown, and _Esercente then keeps its previous
            ' value.
            _Esercente = CType(CType(sender, ComboBox).SelectedValue, Esercente)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

#Region "DDT"

    ''' <summary>
    ''' Reports its outcome only through errCode, which it leaves untouched on success. It sets -2
    ''' when the procedure returns an error code, and shows that procedure message to the user. It
    ''' sets -1 on any exception, which is traced but not shown. It uses the caller's connection and
    ''' transaction, so its reads and writes share the caller's unit of work.
    ''' </summary>
    Private Sub CalcoloDatiRiepilogoDoc(ByRef conn As SqlConnection, ByRef transazione As SqlTransaction, ByRef errCode As Integer)
        Try
            ' A new table is created on every call, so an earlier summary is never mixed in.
            ' GeneraReportDDT also relies on this when it adds the table to a fresh DataSet.
            _DatiRiepilogoDoc = New DataTable("ADE_FT_ORDINARIA_DATI_RIEPILOGO")

            Dim par(7) As SqlParameter

            par(0) = GestioneDB.GetPar__IN("@codordine", _codiceOrdine, SqlDbType.NChar, 16)
            ' The discount text is negated, so "10" is sent as -10. Non-numeric or empty text
            ' makes CDec throw, which ends in errCode -1.
            par(1) = GestioneDB.GetParDecimal__IN("@variazioneTotalePerc", -CDec(_txt_aliqSconto.Text), 18, 9)
            par(2) = GestioneDB.GetPar__IN("@modalityEsente", _VG_vendita_variazioneArticoliEsenti_DINAMICO(_codCliente), SqlDbType.Bit)
            ' Sends the selected enum value's ToString, which is the member name. The parameter is
            ' sized to two characters.
            par(3) = GestioneDB.GetPar__IN("@esigibilitaIVA", _cmbListaEsigibilitaIVA.SelectedValue.ToString, SqlDbType.NVarChar, 2)
            ' Totals and rounding come back as strings, which are later copied verbatim into
            ' _DatiGeneraliDoc.
            par(4) = GestioneDB.GetPar_OUT("@importoTotaleDocumento", String.Empty, SqlDbType.NVarChar, 50)
            par(5) = GestioneDB.GetPar_OUT("@arrotondamento", String.Empty, SqlDbType.NVarChar, 50)

            par(6) = GestioneDB.GetPar_OUT("@errCode", 0, SqlDbType.Int)
            par(7) = GestioneDB.GetPar_OUT("@errConversione", String.Empty, SqlDbType.NVarChar, 200)

            GestioneDB.FillDataTableBySPInTransazione(conn, transazione, "SP_MULTIAZ_CALCOLO_TOTALI_BY_ORDINE_RICEVUTO", par, _DatiRiepilogoDoc)

            ' The error code is checked before any output parameter is read. On error,
            ' _DatiGeneraliDoc is left unchanged.
            If CInt(par(6).Value) <> 0 Then
                Msg.Err(CStr(par(7).Value), True)
                errCode = -2
                Exit Sub
            End If

            _DatiGeneraliDoc.TipoDocumento = "DDT"
            _DatiGeneraliDoc.Divisa = "EUR"
            _DatiGeneraliDoc.ImportoTotaleDocumento = CStr(par(4).Value)
            _DatiGeneraliDoc.Arrotondamento = CStr(par(5).Value)
            _DatiGeneraliDoc.Numero = _txt_nDdt.Text
            ' This timestamp is later reused for both the printed document date and the PDF file
            ' name.
            _DatiGeneraliDoc.Data = Now()
            ' The reason is trimmed and cut to 200 characters, so a 250-character text keeps only
            ' its first 200.
            If _cmbCausali.Text.Trim.Length > 200 Then
                _DatiGeneraliDoc.Causale = _cmbCausali.Text.Trim.Substring(0, 200)
            ElseIf _cmbCausali.Text.Trim.Length > 0 Then
                _DatiGeneraliDoc.Causale = _cmbCausali.Text.Trim
            Else
                _DatiGeneraliDoc.Causale = String.Empty
            End If
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Opens its own connection and passes no transaction, so it does not share the caller's
    ''' transaction in CalcoloDatiRiepilogoDoc. It returns the lines only when there is at least one
    ''' row and the error code is zero. KillConn in Finally releases the connection on every path.
    ''' </summary>
    Private Function GetDatiDettaglioLineeDoc() As DataTable
        Dim conn As New SqlConnection
        Dim DettaglioLinee As New DataTable("ADE_FT_ORDINARIA_DETTAGLIO_LINEE")
        Try

            conn.ConnectionString = GestioneDB.CNS
            conn.Open()

            Dim par(5) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@codOrdine", _codiceOrdine, SqlDbType.NChar, 16)
            par(1) = GestioneDB.GetParDecimal__IN("@variazioneTotalePerc", -CDec(_txt_aliqSconto.Text), 18, 9)
            par(2) = GestioneDB.GetPar__IN("@modalityEsente", _VG_vendita_variazioneArticoliEsenti_DINAMICO(_codCliente), SqlDbType.Bit)
            ' Per the message below, products in this excluded group are left out of the returned
            ' lines.
            par(3) = GestioneDB.GetPar__IN("@codGruppoEscluso", _VG_DOCUMENTI_GRUPPO_ESCLUSO, SqlDbType.NChar, 16)
            par(4) = GestioneDB.GetPar_OUT("@errCode", String.Empty, SqlDbType.Int)
            par(5) = GestioneDB.GetPar_OUT("@errConversione", String.Empty, SqlDbType.NVarChar, 200)

            GestioneDB.FillDataTableBySPInTransazione(conn, Nothing, "SP_MULTIAZ_GET_DDT", par, DettaglioLinee)

            ' The row count is tested before the error code. A procedure error that also returns
            ' no rows therefore surfaces as the "no products" message rather than as the
            ' procedure's own message.
            If DettaglioLinee.Rows.Count = 0 Then
                Throw New Exception("Non sono presenti prodotti nel documento, controllare se i prodotti nel conto fanno parte del gruppo escluso.")
            End If

            If CInt(par(4).Value) <> 0 Then
                Throw New Exception(CStr(par(5).Value))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(conn)
        End Try
        Return DettaglioLinee
    End Function

    ''' <summary>
    ''' Returns the procedure's bit result for the current customer. Any exception, including an
    ''' unusable result value, is shown and yields False.
    ''' </summary>
    Private Function ADE_CheckCessionario() As Boolean
        Try
            Using cn As New SqlConnection(GestioneDB.CNS)
                cn.Open()
                Dim par(1) As SqlParameter
                par(0) = GestioneDB.GetPar__IN("@cliente", _clienteCorrente.codice, SqlDbType.NChar, 16)
                par(1) = GestioneDB.GetPar_OUT("@result", False, SqlDbType.Bit)

                Call GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_ADE_CHECK_CLIENTE", par)

                Return CBool(par(1).Value)
            End Using
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns True once the report has been produced, and shows it only when visualizzaPdf is set.
    ''' On any failure it deletes the PDF at _PathPdf, shows the error and returns False. The row
    ''' values of both tables are rewritten in place, so the caller's DettaglioLinee is changed.
    ''' </summary>
    Private Function GeneraReportDDT(ByVal esercente As Esercente, ByVal cliente As _Strutture.Cliente, ByVal DettaglioLinee As DataTable, Optional ByVal visualizzaPdf As Boolean = True) As Boolean
        ' Resetting the path first means a failure before the new path is built cannot delete a
        ' file left by an earlier run.
        _PathPdf = String.Empty
        Try
            ' QUANTITA must arrive with exactly 8 decimals and is then trimmed to at least 2. For
            ' example, "1.50000000" becomes "1.5" and then "1.50". The two price fields accept any
            ' decimal position, while VALSCMAG must have exactly two decimals and is not
            ' reformatted.
            For Each dr As DataRow In DettaglioLinee.Rows
                dr("QUANTITA") = SPCV(DecimalValidator(CStr(dr("QUANTITA")), "."c, 8, 21, "#.00"))
                dr("PREZZOUNITARIO") = SPCV(DecimalValidator(CStr(dr("PREZZOUNITARIO").trim), "."c, -8, 21, "#.00"))
                dr("PREZZOTOTALE") = SPCV(DecimalValidator(CStr(dr("PREZZOTOTALE").trim), "."c, -8, 21, "#.00"))
                dr("VALSCMAG") = SPCV(DecimalValidator(CStr(dr("VALSCMAG").trim), "."c, 2, 15))
                ' The rate is checked against the RateType pattern before "%" is appended, because
                ' the suffix would make it fail the pattern.
                If Not IsValid(dr("ALIQIVA"), _VG_ADE_dictOfRegex("RateType")) Then
                    Throw New Exception("Formato Aliquota Iva dettaglio righe non valido")
                End If
                dr("ALIQIVA") = SPCV(CStr(dr("ALIQIVA"))) + "%"
            Next

            ' Taxable amount and tax are only passed through SPCV. Only the rounding value goes
            ' through DecimalValidator.
            For Each dr As DataRow In _DatiRiepilogoDoc.Rows
                dr("IMPONIBILEIMPORTO") = SPCV(CStr(dr("IMPONIBILEIMPORTO")))
                dr("IMPOSTA") = SPCV(CStr(dr("IMPOSTA")))
                dr("ARROTONDAMENTO") = SPCV(DecimalValidator(CStr(dr("ARROTONDAMENTO").trim), "."c, -8, 21, "#.00"))
            Next

            ' Indexes 0 to 39 are all assigned below. Each NomeCampo has to match a parameter name
            ' expected by the report template.
            Dim par(39) As _Strutture.ParametroReport

            par(0).NomeCampo = "Cessionario_Denominazione"
            ' With no company name, the customer is printed as "surname - name". The seller block
            ' below uses the same fallback.
            If cliente.denominazione.trim <> String.Empty Then
                par(0).Valore = cliente.denominazione.trim
            Else
                par(0).Valore = cliente.cognome.trim + " - " + cliente.nome.trim
            End If
            par(1).NomeCampo = "Cessionario_Via"
            par(1).Valore = cliente.via + " n. " + cliente.ADE_NumeroCivico
            par(2).NomeCampo = "Cessionario_Indirizzo"
            par(2).Valore = cliente.cap + " - " + cliente.nomecomune + " (" + cliente.prov + ") - " + cliente.ADE_Nazione
            par(3).NomeCampo = "Cessionario_PartitaIva"
            par(3).Valore = cliente.piva
            par(4).NomeCampo = "Cessionario_CodiceFiscale"
            par(4).Valore = cliente.codfisc
            par(5).NomeCampo = "Agente"
            par(5).Valore = Operatore._nome
            par(6).NomeCampo = "NumeroDocumento"
            par(6).Valore = _DatiGeneraliDoc.Numero
            par(7).NomeCampo = "DataDocumento"
            ' The date is built as year padded to four digits, month and day padded to two, joined
            ' by hyphens.
            par(7).Valore = _DatiGeneraliDoc.Data.Year.ToString.PadLeft(4, "0"c) + "-" + _DatiGeneraliDoc.Data.Month.ToString.PadLeft(2, "0"c) + "-" + _DatiGeneraliDoc.Data.Day.ToString.PadLeft(2, "0"c)
            par(8).NomeCampo = "Causale"
            par(8).Valore = _DatiGeneraliDoc.Causale
            par(9).NomeCampo = "TotaleDocumento"
            par(9).Valore = SPCV(_DatiGeneraliDoc.ImportoTotaleDocumento)


            par(10).NomeCampo = "Vettori"
            par(10).Valore = ""

            par(11).NomeCampo = "Cedente_Denominazione"
            If esercente._DA_denominazione.trim <> String.Empty Then
                par(11).Valore = esercente._DA_denominazione.trim
            Else
                par(11).Valore = esercente._DA_cognome.trim + " - " + esercente._DA_nome.trim
            End If

            par(12).NomeCampo = "Cedente_Via"
            par(12).Valore = esercente._DA_indirizzo + " n. " + esercente._DA_numCivico

            par(13).NomeCampo = "Cedente_Indirizzo"
            par(13).Valore = esercente._DA_cap + " " + esercente._DA_comune + "(" + esercente._DA_prov + ") - " + esercente._DA_nazione

            par(14).NomeCampo = "Cedente_DatiFiscali"
            Dim DatiFiscali As String = ""
            ' Only non-empty identifiers are added, each after its localized label and followed by
            ' a space.
            If esercente._DA_codice <> "" Then DatiFiscali += Localizzazione._DG("XXXX0513") & esercente._DA_codice & " "
            If esercente._DA_cFiscale <> "" Then DatiFiscali += Localizzazione._DG("XXXX0514") & esercente._DA_cFiscale & " "
            par(14).Valore = DatiFiscali

            par(15).NomeCampo = "Note"
            par(15).Valore = _txt_note.Text.Trim()

            par(16).NomeCampo = "Destinazione"
            par(16).Valore = _txt_destinazione.Text.Trim()

            par(17).NomeCampo = "divisa"
            par(17).Valore = _DatiGeneraliDoc.Divisa

            par(18).NomeCampo = "Arrotondamento"
            par(18).Valore = SPCV(_DatiGeneraliDoc.Arrotondamento)

            par(19).NomeCampo = "RegimeFiscale"
            ' Each enum is printed as its member name, then " - ", then its description.
            par(19).Valore = CType(esercente._DA_regimeFiscale, System.Enum).ToString + " - " + eDocumentoLoader.descrizioneEnumerazione(CType(esercente._DA_regimeFiscale, System.Enum))

            par(20).NomeCampo = "CondizioniPagamento"
            par(20).Valore = CType(cliente.ADE_CodeCondizionePagamento, System.Enum).ToString + " - " + eDocumentoLoader.descrizioneEnumerazione(CType(cliente.ADE_CodeCondizionePagamento, System.Enum))

            par(21).NomeCampo = "ModalitaPagamento"
            par(21).Valore = CType(cliente.ADE_CodeModalitaPagamento, System.Enum).ToString + " - " + eDocumentoLoader.descrizioneEnumerazione(CType(cliente.ADE_CodeModalitaPagamento, System.Enum))

            par(22).NomeCampo = "ImportoPagamento"
            par(22).Valore = ""

            par(23).NomeCampo = "Cedente_DatiBancari"
            par(23).Valore = "Iban: "
            par(24).NomeCampo = "Cedente_telefono"
            par(24).Valore = esercente._DA_telefono
            par(25).NomeCampo = "Cedente_mail"
            par(25).Valore = esercente._DA_mail
            par(26).NomeCampo = "Cedente_fax"
            par(26).Valore = esercente._DA_fax

            par(27).NomeCampo = "SO_indirizzo"
            par(27).Valore = esercente._SO_indirizzo
            par(28).NomeCampo = "SO_comune"
            par(28).Valore = esercente._SO_comune
            par(29).NomeCampo = "SO_cap"
            par(29).Valore = esercente._SO_cap
            par(30).NomeCampo = "SO_prov"
            par(30).Valore = esercente._SO_prov
            par(31).NomeCampo = "SO_nazione"
            par(31).Valore = esercente._SO_nazione
            par(32).NomeCampo = "SO_numCivico"
            par(32).Valore = esercente._SO_numCivico

            par(33).NomeCampo = "RF_codice"
            par(33).Valore = esercente._RF_codice
            par(34).NomeCampo = "RF_cFiscale"
            par(34).Valore = esercente._RF_cFiscale
            par(35).NomeCampo = "RF_denominazione"
            par(35).Valore = esercente._RF_denominazione
            par(36).NomeCampo = "RF_cognome"
            par(36).Valore = esercente._RF_cognome
            par(37).NomeCampo = "RF_nome"
            par(37).Valore = esercente._RF_nome

            par(38).NomeCampo = "VarazioneFin"
            par(38).Valore = _txt_aliqSconto.Text.Trim() + " %"

            par(39).NomeCampo = "TipoDocumento"
            par(39).Valore = "D.d.T."

            ' The file name is "DDT_", the name of _clienteCorrente with spaces turned into
            ' underscores, the document number, then day and month padded to two digits and the
            ' year. For example, day 5 and month 3 give "0503" followed by the year. The name
            ' comes from _clienteCorrente, not from the cliente parameter.
            _PathPdf = AppParameters.Path & "\Reports\Effettivi\DDT_EMESSI\DDT_" + NomeFileValido(_clienteCorrente.denominazione.trim.Replace(Space(1), "_")) + "_" + NomeFileValido(_DatiGeneraliDoc.Numero) + "_" + Format(_DatiGeneraliDoc.Data.Day, "00") + Format(_DatiGeneraliDoc.Data.Month, "00") + _DatiGeneraliDoc.Data.Year.ToString + ".pdf"

            Dim ds As New DataSet("SETDATI2")
            ' A DataTable can belong to only one DataSet, so both tables must not already be
            ' attached to another set.
            ds.Tables.Add(DettaglioLinee)
            ds.Tables.Add(_DatiRiepilogoDoc)

            ' The viewer receives the template, the parameters, the data and _PathPdf, and it is
            ' disposed when the block ends. Passing visualizzaPdf as False skips the dialog.
            Using _ReportViewer As New NuovaReportViewer

                Dim percorso As String = Nothing
                percorso = AppParameters.Path & "\Reports\Templates\DDT_EMESSI Templates\DDT_EMESSI.rpt"
                _ReportViewer.VisualizzaReport(percorso, par, ds, _PathPdf)
                If visualizzaPdf Then
                    _ReportViewer.ShowDialog(Me)
                End If
            End Using
            Return True
        Catch ex As Exception
            ' A partly produced file is removed, so a failed run leaves no PDF under that name.
            If File.Exists(_PathPdf) Then
                File.Delete(_PathPdf)
            End If
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Validates the structure of a decimal string before checking its format. The length must be
    ''' between 4 and Lun, with no spaces and exactly one delimiter. For decimals 2 or 8 the
    ''' delimiter must sit exactly that many places from the end, while -8 skips this position
    ''' check. After the optional "#.00" normalization, the result is matched against the pattern
    ''' chosen by decimals. Any other decimals value skips the pattern check.
    ''' </summary>
    Private Function DecimalValidator(ByVal input As String, ByVal delimiter As Char, ByVal decimals As Integer, ByVal Lun As Byte, Optional ByVal formatter As String = "") As String
        Try

            If input.Length > Lun Then
                Throw New Exception("Valore troppo grande per il valore decimal: " + input)
            ElseIf input.Length < 4 Then
                Throw New Exception("Errore nella struttura del valore decimal: " + input)
            ElseIf UBound(Split(input, " ")) > 0 Then
                Throw New Exception("Errore nella struttura del valore decimal: " + input)
            ElseIf UBound(Split(input, delimiter)) <> 1 Then
                Throw New Exception("Errore nella struttura del valore decimal: " + input)
            ElseIf (decimals = 2) AndAlso (input.Substring(input.Length - 3, 1) <> CStr(delimiter)) Then
                Throw New Exception("Errore nella struttura del valore decimal: " + input)
            ElseIf (decimals = 8) AndAlso (input.Substring(input.Length - 9, 1) <> CStr(delimiter)) Then
                Throw New Exception("Errore nella struttura del valore decimal: " + input)
            Else
                Dim stringaNumero As String = String.Empty
                Select Case formatter
                    Case "#.00"
                        stringaNumero = RimuoviZeriNonSignificativi(input, 2, "."c)
                    Case Else
                        stringaNumero = input
                End Select
                Select Case decimals
                    Case 2
                        If Not IsValid(stringaNumero, _VG_ADE_dictOfRegex("Amount2DecimalType")) Then
                            Throw New Exception("Errore nella formattazione del valore decimal: " + input)
                        End If
                    Case -8
                        If Not IsValid(stringaNumero, _VG_ADE_dictOfRegex("Amount8DecimalType")) Then
                            Throw New Exception("Errore nella formattazione del valore decimal: " + input)
                        End If
                    Case 8
                        If Not IsValid(stringaNumero, _VG_ADE_dictOfRegex("QuantitaType")) Then
                            Throw New Exception("Errore nella formattazione del valore decimal: " + input)
                        End If
                End Select
                Return stringaNumero
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Drops trailing zeros after the separator, and the separator itself if nothing remains after
    ''' it. It then pads back to numeroZeri decimals. For example, "3.10000000" with 2 becomes
    ''' "3.1", then nz = 2 - 1 = 1, giving "3.10". "5.00000000" becomes "5", then "5." and "5.00". A
    ''' string with no separator keeps its zeros, so "100" with 2 gives "100.00". Extra significant
    ''' decimals are kept, so "1.234" is unchanged. Blank input is returned as it is.
    ''' </summary>
    Private Function RimuoviZeriNonSignificativi(ByVal stringaNumero As String, ByVal numeroZeri As Byte, Optional ByVal separatore As Char = "."c) As String
        Dim numero As String = stringaNumero
        Try
            If stringaNumero.Trim.Length = 0 Then Return numero
            ' The Length > 1 guard stops the loop from emptying a one-character string.
            Do While numero.Contains(separatore) AndAlso numero.Length > 1
                Dim carattere = Mid(numero, Len(numero), 1)
                Select Case carattere
                    Case separatore
                        numero = Mid(numero, 1, Len(numero) - 1)
                        Exit Do
                    Case "0"
                        numero = Mid(numero, 1, Len(numero) - 1)
                    Case Else
                        Exit Do
                End Select
            Loop
            If numeroZeri > 0 Then
                If Not numero.Contains(separatore) Then
                    numero += separatore
                End If
                ' nz is the number of decimals still missing, computed as the target minus the
                ' count of characters after the separator.
                Dim nz = numeroZeri - (numero.Length - (numero.IndexOf(separatore) + 1))
                If nz > 0 Then
                    numero += New String("0"c, nz)
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return numero
    End Function

    ''' <summary>
    ''' A thin wrapper over Regex.IsMatch. The value is passed ByRef but is never modified.
    ''' </summary>
    Private Function IsValid(ByRef value As String, ByVal pattern As String) As Boolean
        Try
            Return Regex.IsMatch(value, pattern)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Loads the full customer record through the search form, which is disposed right away, and
    ''' shows the customer editor modally. It then reloads _clienteCorrente using _codCliente, so
    ''' edits appear in later report data. A return value of -1 shows a localized error.
    ''' </summary>
    Private Sub OpenAnaCliente()
        Try
            Dim anc As New A041_Clienti(Me, Nothing, 0, 0)
            Dim rg As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "CLIENTI", _Enumerazioni.ValueCallerToReturned.Cliente, _Enumerazioni.ModalityQuery.General)
            anc.Cliente = rg.getfullclientebycode(_clienteCorrente.codice)
            rg.Dispose()
            rg = Nothing
            anc.ShowDialog(Me)
            anc.Dispose()
            Dim returnValue As Short = 0
            _clienteCorrente = GetClienteByCodeForDocumentistica(_codCliente, returnValue)
            Select Case returnValue
                Case -1
                    Msg.Err(Localizzazione._DG("88880505"), True)
            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
#End Region

End Class
