' Builds and shows the printed delivery note (D.d.T.) for a document read from stored history,
' plus helpers for the same form. CalcoloDatiRiepilogoDocDDT fills the shared _DatiRiepilogoDoc
' table and _DatiGeneraliDoc totals, and GetDatiDettaglioLineeDocDDT returns the line table.
' GeneraReportDDT reads both, rewrites their values as display strings, builds named report
' parameters and passes everything to the report viewer, so the two loaders must run first.
' DecimalValidator and RimuoviZeriNonSignificativi check and trim the decimal strings coming from
' the database. The remaining methods decide field visibility, refresh the customer after editing,
' and gate the mail notification.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Text.RegularExpressions
Imports System.Xml.Serialization
Imports System.IO
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports System.Runtime.ExceptionServices
Imports CrystalDecisions.Shared
Imports System.Security.Permissions

Partial Public Class A131_FatturazioneDifferita
    Inherits System.Windows.Forms.Form
    'MODULO DI GESTIONE DEI DDT IN ELABORAZIONE

    Private Function GeneraReportDDT(ByVal dataDDT As String, ByVal numeroDDT As String, ByVal esercente As Esercente, ByVal cliente As _Strutture.Cliente, ByVal DettaglioLinee As DataTable, Optional ByVal visualizzaPdf As Boolean = True) As Boolean

        ' Any failure, including a bad decimal string, a rate that fails its pattern or an unknown
        ' esigibilità code, is logged through Msg.Err and reported as False instead of being
        ' thrown.
        Try

            Dim report As String
            Dim NomeFile As String

            ' Rows are rewritten in place, so after this loop the caller's table holds formatted
            ' display text rather than the raw stored values.
            For Each rigaDettaglio As DataRow In DettaglioLinee.Rows

                ' QUANTITA must carry exactly eight decimals; the "#.00" formatter then trims
                ' trailing zeros but keeps two, e.g. "12.50000000" becomes "12.50".
                rigaDettaglio("QUANTITA") = SPCV(DecimalValidator(rigaDettaglio("QUANTITA"), "."c, 8, 21, "#.00"))
                ' Mode -8 skips the fixed-position check, so any number of decimals passes the
                ' structure step; the Amount8DecimalType pattern then decides, e.g. "-3.10000000"
                ' becomes "-3.10".
                rigaDettaglio("PREZZOUNITARIO") = SPCV(DecimalValidator(rigaDettaglio("PREZZOUNITARIO").trim, "."c, -8, 21, "#.00"))
                rigaDettaglio("PREZZOTOTALE") = SPCV(DecimalValidator(rigaDettaglio("PREZZOTOTALE").trim, "."c, -8, 21, "#.00"))
                ' No formatter here, so the value is returned unchanged once it has exactly two
                ' decimals and at most 15 characters, e.g. "5.00".
                rigaDettaglio("VALSCMAG") = SPCV(DecimalValidator(rigaDettaglio("VALSCMAG").trim, "."c, 2, 15, ""))
                ' A null rate is left as it is; otherwise it must match the RateType pattern
                ' before a percent sign is appended for display.
                If (Not IsDBNull(rigaDettaglio("ALIQIVA"))) Then
                    If Not IsValid(rigaDettaglio("ALIQIVA"), _VG_ADE_dictOfRegex("RateType")) Then Throw New Exception("Formato Aliquota Iva dettaglio righe non valido")
                    rigaDettaglio("ALIQIVA") = SPCV(rigaDettaglio("ALIQIVA")) & "%"
                End If


            Next

            For Each riga As DataRow In _DatiRiepilogoDoc.Rows

                ' "X" is treated as no esigibilità and printed blank; any other value must be the
                ' name of an AdE.EsigibilitaIVAType member, or Enum.Parse throws and the method
                ' returns False.
                If riga("ESIGIBILITA") = "X" Then
                    riga("ESIGIBILITA") = ""
                Else
                    riga("ESIGIBILITA") = eDocumentoLoader.descrizioneEnumerazione(DirectCast([Enum].Parse(GetType(AdE.EsigibilitaIVAType), riga("ESIGIBILITA")), AdE.EsigibilitaIVAType))
                End If
                riga("ALIQUOTAIVA") = SPCV(riga("ALIQUOTAIVA"))
                riga("IMPONIBILEIMPORTO") = SPCV(riga("IMPONIBILEIMPORTO"))
                riga("IMPOSTA") = SPCV(riga("IMPOSTA"))
                riga("ARROTONDAMENTO") = SPCV(DecimalValidator(riga("ARROTONDAMENTO").trim, "."c, -8, 21, "#.00"))

            Next

            ' The array has 40 slots, indices 0 to 39, and each slot pairs a report field name
            ' with its text value.
            Dim paramRep(39) As _Strutture.ParametroReport
            paramRep(0).NomeCampo = "Cessionario_Denominazione"
            ' With no company name, the customer is shown as "surname - first name".
            If (cliente.denominazione.Trim <> String.Empty) Then
                paramRep(0).Valore = cliente.denominazione.Trim
            Else
                paramRep(0).Valore = cliente.cognome.Trim & " - " & cliente.nome.Trim
            End If
            paramRep(1).NomeCampo = "Cessionario_Via"
            paramRep(1).Valore = cliente.via & " n. " & cliente.ADE_NumeroCivico
            paramRep(2).NomeCampo = "Cessionario_Indirizzo"
            paramRep(2).Valore = cliente.cap & " - " & cliente.nomecomune & " (" & cliente.prov & ") - " & cliente.ADE_Nazione
            paramRep(3).NomeCampo = "Cessionario_PartitaIva"
            paramRep(3).Valore = cliente.piva
            paramRep(4).NomeCampo = "Cessionario_CodiceFiscale"
            paramRep(4).Valore = cliente.codfisc
            paramRep(5).NomeCampo = "Agente"
            paramRep(5).Valore = Operatore._nome
            paramRep(6).NomeCampo = "NumeroDocumento"
            paramRep(6).Valore = numeroDDT
            paramRep(7).NomeCampo = "DataDocumento"
            paramRep(7).Valore = dataDDT
            paramRep(8).NomeCampo = "Causale"
            paramRep(8).Valore = ""
            paramRep(9).NomeCampo = "TotaleDocumento"
            paramRep(9).Valore = SPCV(_DatiGeneraliDoc.ImportoTotaleDocumento)
            paramRep(10).NomeCampo = "Vettori"
            paramRep(10).Valore = ""
            paramRep(11).NomeCampo = "Cedente_Denominazione"
            If (esercente._DA_denominazione.Trim <> String.Empty) Then
                paramRep(11).Valore = esercente._DA_denominazione.Trim
            Else
                paramRep(11).Valore = esercente._DA_cognome.Trim & " - " & esercente._DA_nome.Trim
            End If
            paramRep(12).NomeCampo = "Cedente_Via"
            paramRep(12).Valore = esercente._DA_indirizzo & " n. " & esercente._DA_numCivico
            paramRep(13).NomeCampo = "Cedente_Indirizzo"
            paramRep(13).Valore = esercente._DA_cap & " " & esercente._DA_comune & "(" & esercente._DA_prov & ") - " & esercente._DA_nazione
            paramRep(14).NomeCampo = "Cedente_DatiFiscali"
            Dim DatiFiscali = ""
            ' Each fiscal identifier is added only when present, so a merchant with neither gets
            ' an empty string.
            If Not esercente._DA_codice = "" Then
                DatiFiscali = "P.Iva " & esercente._DA_codice & " "
            End If
            If Not esercente._DA_cFiscale = "" Then
                DatiFiscali = DatiFiscali & "C. Fisc." & esercente._DA_cFiscale & " "
            End If

            paramRep(14).Valore = DatiFiscali
            paramRep(15).NomeCampo = "Note"
            paramRep(15).Valore = ""
            paramRep(16).NomeCampo = "Destinazione"
            paramRep(16).Valore = ""
            paramRep(17).NomeCampo = "divisa"
            paramRep(17).Valore = _DatiGeneraliDoc.Divisa
            paramRep(18).NomeCampo = "Arrotondamento"
            paramRep(18).Valore = SPCV(_DatiGeneraliDoc.Arrotondamento)
            paramRep(19).NomeCampo = "RegimeFiscale"
            ' Codes are printed as the enum name followed by its description, e.g. "code -
            ' description".
            paramRep(19).Valore = esercente._DA_regimeFiscale.ToString & " - " & eDocumentoLoader.descrizioneEnumerazione(esercente._DA_regimeFiscale)
            paramRep(20).NomeCampo = "CondizioniPagamento"
            paramRep(20).Valore = cliente.ADE_CodeCondizionePagamento.ToString & " - " & eDocumentoLoader.descrizioneEnumerazione(cliente.ADE_CodeCondizionePagamento)
            paramRep(21).NomeCampo = "ModalitaPagamento"
            paramRep(21).Valore = cliente.ADE_CodeModalitaPagamento.ToString & " - " & eDocumentoLoader.descrizioneEnumerazione(cliente.ADE_CodeModalitaPagamento)
            paramRep(22).NomeCampo = "ImportoPagamento"
            paramRep(22).Valore = ""
            paramRep(23).NomeCampo = "Cedente_DatiBancari"
            paramRep(23).Valore = "Iban: " & esercente._DA_Iban
            paramRep(24).NomeCampo = "Cedente_telefono"
            paramRep(24).Valore = esercente._DA_telefono
            paramRep(25).NomeCampo = "Cedente_mail"
            paramRep(25).Valore = esercente._DA_mail
            paramRep(26).NomeCampo = "Cedente_fax"
            paramRep(26).Valore = esercente._DA_fax
            paramRep(27).NomeCampo = "SO_indirizzo"
            paramRep(27).Valore = esercente._SO_indirizzo
            paramRep(28).NomeCampo = "SO_comune"
            paramRep(28).Valore = esercente._SO_comune
            paramRep(29).NomeCampo = "SO_cap"
            paramRep(29).Valore = esercente._SO_cap
            paramRep(30).NomeCampo = "SO_prov"
            paramRep(30).Valore = esercente._SO_prov
            paramRep(31).NomeCampo = "SO_nazione"
            paramRep(31).Valore = esercente._SO_nazione
            paramRep(32).NomeCampo = "SO_numCivico"
            paramRep(32).Valore = esercente._SO_numCivico
            paramRep(33).NomeCampo = "RF_codice"
            paramRep(33).Valore = esercente._RF_codice
            paramRep(34).NomeCampo = "RF_cFiscale"
            paramRep(34).Valore = esercente._RF_cFiscale
            paramRep(35).NomeCampo = "RF_denominazione"
            paramRep(35).Valore = esercente._RF_denominazione
            paramRep(36).NomeCampo = "RF_cognome"
            paramRep(36).Valore = esercente._RF_cognome
            paramRep(37).NomeCampo = "RF_nome"
            paramRep(37).Valore = esercente._RF_nome
            paramRep(38).NomeCampo = "VarazioneFin"
            paramRep(38).Valore = ""
            paramRep(39).NomeCampo = "TipoDocumento"
            paramRep(39).Valore = "D.d.T."

            NomeFile = "BCK_" & Format(DatePart(DateInterval.Day, Now), "00") & "_" & Format(DatePart(DateInterval.Month, Now), "00") & "_" & Format(DatePart(DateInterval.Year, Now), "0000") & "_" & Format(DatePart(DateInterval.Hour, Now), "00") & Format(DatePart(DateInterval.Minute, Now), "00") & Format(DatePart(DateInterval.Second, Now), "00") & "_"

            ' A DataTable can belong to only one DataSet, so Add throws if either table is already
            ' in another set, which the handler turns into a False result.
            Dim dsReport As DataSet = New DataSet("SETDATI2")
            dsReport.Tables.Add(DettaglioLinee)
            dsReport.Tables.Add(_DatiRiepilogoDoc)
            ' The viewer is disposed on leaving the block; when visualizzaPdf is False the report
            ' is loaded but no dialog is shown.
            Using rptViewer As New NuovaReportViewer

                report = AppParameters.Path & "\Reports\Templates\DDT_EMESSI Templates\DDT_EMESSI.rpt"
                rptViewer.VisualizzaReport(report, paramRep, dsReport, "")
                If visualizzaPdf Then
                    rptViewer.ShowDialog(Me)
                End If
            End Using
            Return True

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0) 'scrittura su file txt
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Reads the document's lines through a stored procedure and throws when none come back.
    ''' </summary>
    Private Function GetDatiDettaglioLineeDocDDT(ByVal codDocumento As String) As DataTable

        Dim connRighe As New SqlConnection
        Dim DatiDettaglioLinee As DataTable = New DataTable("ADE_FT_ORDINARIA_DETTAGLIO_LINEE")

        Try


            connRighe.ConnectionString = GestioneDB.CNS(0)
            connRighe.Open()

            ' Seven inputs: the document code, the excluded product group, fixed flags @forFE =
            ' False and @button = 0, and the product-code settings.
            Dim parDCMs(6) As SqlParameter
            parDCMs(0) = GestioneDB.GetPar__IN("@codDocumento", codDocumento, SqlDbType.NChar, 16)
            parDCMs(1) = GestioneDB.GetPar__IN("@codGruppoEscluso", _VG_DOCUMENTI_GRUPPO_ESCLUSO, SqlDbType.NChar, 16)
            parDCMs(2) = GestioneDB.GetPar__IN("@forFE", False, SqlDbType.Bit, 0)
            parDCMs(3) = GestioneDB.GetPar__IN("@button", 0, SqlDbType.TinyInt, 0)
            parDCMs(4) = GestioneDB.GetPar__IN("@CodProdottoEnabled", _VG_ADE_CodProdottoEnabled, SqlDbType.Bit, 0)
            parDCMs(5) = GestioneDB.GetPar__IN("@CodProdottoOnDescrizioneEnabled", _VG_ADE_CodProdottoOnDescrizioneEnabled, SqlDbType.Bit, 0)
            parDCMs(6) = GestioneDB.GetPar__IN("@CodiceTipo", _VG_ADE_CodiceTipoCodProdottoOnXml, SqlDbType.NVarChar, 35)

            ' A Nothing transaction is passed; the helper receives it by name only.
            Dim trans As SqlTransaction = Nothing
            GestioneDB.FillDataTableBySPInTransazione(connRighe, trans, "SP_DOCUMENTI_VENDITA_DETTAGLIO_LINEE_FROM_STORICO", parDCMs, DatiDettaglioLinee)
            ' An empty result is an error, because a note with no lines cannot be printed; the
            ' message points to the excluded group as the likely cause.
            If DatiDettaglioLinee.Rows.Count = 0 Then Throw New Exception("Non sono presenti prodotti nel documento, controllare se i prodotti nel conto fanno parte del gruppo escluso.")


        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is released whether the fill succeeded or threw.
            GestioneDB.KillConn(connRighe)
        End Try

        Return DatiDettaglioLinee

    End Function
    ''' <summary>
    ''' Recomputes the summary rows and totals for a document; errCode is set to -2 only when the
    ''' procedure reports an error and is otherwise left as the caller passed it.
    ''' </summary>
    Private Sub CalcoloDatiRiepilogoDocDDT(ByVal codDocumento As String, ByRef errCode As Integer)

        Try

            ' A fresh table replaces the previous summary on every call, so stale rows never carry
            ' over.
            _DatiRiepilogoDoc = New DataTable("ADE_FT_ORDINARIA_DATI_RIEPILOGO")
            Dim myCommand As SqlCommand = Nothing

            ' The shared connection is reused only when it is already open; otherwise a new one is
            ' built and opened.
            If IsNothing(_conn) OrElse Not _conn.State = ConnectionState.Open Then
                _conn = New SqlConnection
                _conn.ConnectionString = GestioneDB.CNS(0)
                _conn.Open()
            End If

            myCommand = _conn.CreateCommand
            Dim adapter As New SqlClient.SqlDataAdapter(myCommand)

            With myCommand

                .Parameters.Clear()
                .CommandText = "SP_DOCUMENTI_VENDITA_DATI_RIEPILOGO_FROM_STORICO"
                .CommandType = CommandType.StoredProcedure

                AddParameter(myCommand, "@codDocumento", ParameterDirection.Input, codDocumento, SqlDbType.NChar, 16)
                ' The esigibilità sent to the procedure comes from the form's combo selection, so
                ' the combo must have a selected value or ToString fails.
                AddParameter(myCommand, "@esigibilitaIVA", ParameterDirection.Input, _cmbListaEsigibilitaIVA.SelectedValue.ToString, SqlDbType.NVarChar, 2)

                Dim paramOutImportoTotaleDocumento As SqlParameter = GestioneDB.GetPar_OUT("@importoTotaleDocumento", String.Empty, SqlDbType.NVarChar, 50)
                myCommand.Parameters.Add(paramOutImportoTotaleDocumento)

                Dim paramOutArrotondamento As SqlParameter = GestioneDB.GetPar_OUT("@arrotondamento", String.Empty, SqlDbType.NVarChar, 50)
                myCommand.Parameters.Add(paramOutArrotondamento)

                Dim paramOutErrorCode As SqlParameter = GestioneDB.GetPar_OUT("@errCode", 0, SqlDbType.Int, 0)
                myCommand.Parameters.Add(paramOutErrorCode)

                AddParameter(myCommand, "@codGruppoEscluso", ParameterDirection.Input, _VG_DOCUMENTI_GRUPPO_ESCLUSO, SqlDbType.NChar, 16)

                Dim paramOutImportoPagamento As SqlParameter = GestioneDB.GetPar_OUT("@importoPagamento", String.Empty, SqlDbType.NVarChar, 50)
                myCommand.Parameters.Add(paramOutImportoPagamento)

                ' Fill runs the procedure and closes its reader, which is when the output
                ' parameter values become readable.
                adapter.Fill(_DatiRiepilogoDoc)

                ' On a procedure error the summary table stays filled but _DatiGeneraliDoc is not
                ' updated, so callers must check errCode before printing.
                If Not paramOutErrorCode.Value = 0 Then
                    errCode = -2
                    Return
                End If

                _DatiGeneraliDoc.TipoDocumento = "DdT"

                _DatiGeneraliDoc.Divisa = "EUR"
                ' Totals are kept as the strings returned by the procedure; GeneraReportDDT
                ' formats them later.
                _DatiGeneraliDoc.ImportoTotaleDocumento = paramOutImportoTotaleDocumento.Value
                _DatiGeneraliDoc.Arrotondamento = paramOutArrotondamento.Value
                _DatiGeneraliDoc.Causale = String.Empty

            End With

        Catch ex As Exception
            Throw ex
        Finally
            ' This also runs on the early Return above, so the shared connection is released after
            ' every call.
            GestioneDB.KillConn(_conn)
        End Try

    End Sub

    ''' <summary>
    ''' Checks a decimal string's shape, optionally trims it, then matches it against the pattern
    ''' chosen by decimals: 2, -8 and 8 each pick a pattern, and any other value skips that step.
    ''' </summary>
    Private Function DecimalValidator(ByVal input As String, ByVal delimiter As Char, ByVal decimals As Integer, ByVal Lun As Byte, Optional formatter As String = "") As String
        Try
            If input.Length > Lun Then
                Throw New Exception("Valore troppo grande per il valore decimal: " & input)
            End If
            ' Fewer than four characters is rejected, so "1.5" fails while "1.50" passes.
            If input.Length < 4 Then
                Throw New Exception("Errore nella struttura del valore decimal: " & input)
            End If
            If UBound(Split(input, " ")) > 0 Then
                Throw New Exception("Errore nella struttura del valore decimal: " & input)
            End If
            ' Exactly one delimiter is required, so integers and values like "1.2.3" are rejected.
            If Not UBound(Split(input, delimiter)) = 1 Then
                Throw New Exception("Errore nella struttura del valore decimal: " & input)
            End If
            Select Case decimals
                Case 2
                    ' For 2 decimals the delimiter must be third from the end, e.g. "5.00" has it
                    ' at index 1 = 4 - 3.
                    If Not input.Substring(input.Length - 3, 1) = delimiter Then
                        Throw New Exception("Errore nella struttura del valore decimal: " & input)
                    End If
                Case 8
                    ' For 8 decimals it must be ninth from the end, e.g. "12.50000000" (11
                    ' characters) has it at index 2 = 11 - 9.
                    If Not input.Substring(input.Length - 9, 1) = delimiter Then
                        Throw New Exception("Errore nella struttura del valore decimal: " & input)
                    End If
            End Select

            Dim sResult As String = String.Empty

            Select Case formatter

                ' Only "#.00" trims; any other formatter, including the default empty one, leaves
                ' the input as it is.
                Case "#.00"
                    sResult = RimuoviZeriNonSignificativi(input, 2, "."c)

                Case Else
                    sResult = input

            End Select

            Select Case decimals
                Case 2

                    If Not IsValid(sResult, _VG_ADE_dictOfRegex("Amount2DecimalType")) Then
                        Throw New Exception("Errore nella formattazione del valore decimal: " & input)
                    End If

                Case -8

                    If Not IsValid(sResult, _VG_ADE_dictOfRegex("Amount8DecimalType")) Then
                        Throw New Exception("Errore nella formattazione del valore decimal: " & input)
                    End If

                Case 8

                    If Not IsValid(sResult, _VG_ADE_dictOfRegex("QuantitaType")) Then
                        Throw New Exception("Errore nella formattazione del valore decimal: " & input)
                    End If

            End Select

            DecimalValidator = sResult

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Strips trailing zeros after the separator and then pads back to numeroZeri decimals; an
    ''' input with more significant decimals is never truncated.
    ''' </summary>
    Private Function RimuoviZeriNonSignificativi(ByVal stringaNumero As String, ByVal numeroZeri As Byte, Optional ByVal separatore As Char = "."c) As String

        RimuoviZeriNonSignificativi = stringaNumero

        Try
            Dim ultimoCarattere As Object

            ' Blank input is returned as it came in.
            If stringaNumero.Trim.Length = 0 Then Exit Function

            ' The loop only runs while a separator is present, so zeros in an integer such as
            ' "100" are never touched.
            While RimuoviZeriNonSignificativi.Contains(separatore)

                If RimuoviZeriNonSignificativi.Length <= 1 Then
                    Exit While
                End If

                ultimoCarattere = Mid(RimuoviZeriNonSignificativi, Len(RimuoviZeriNonSignificativi), 1)

                Select Case ultimoCarattere

                    ' Reaching the separator means all decimals were zeros; it is dropped and
                    ' trimming stops, e.g. "7.000" becomes "7".
                    Case separatore

                        RimuoviZeriNonSignificativi = Mid(RimuoviZeriNonSignificativi, 1, Len(RimuoviZeriNonSignificativi) - 1)
                        Exit While

                    Case "0"

                        RimuoviZeriNonSignificativi = Mid(RimuoviZeriNonSignificativi, 1, Len(RimuoviZeriNonSignificativi) - 1)

                    ' A significant digit ends trimming, e.g. "1.23456" is kept whole.
                    Case Else

                        Exit While

                End Select

            End While

            If numeroZeri > 0 Then

                If Not RimuoviZeriNonSignificativi.Contains(separatore) Then
                    RimuoviZeriNonSignificativi = RimuoviZeriNonSignificativi & separatore
                End If

                ' Counts the decimals still present and pads the rest, e.g. "7." has 0 decimals,
                ' so 2 zeros are added giving "7.00"; a negative count adds nothing.
                Dim zeroRestanti As Integer = numeroZeri - (RimuoviZeriNonSignificativi.Length - (RimuoviZeriNonSignificativi.IndexOf(separatore) + 1))
                If zeroRestanti > 0 Then
                    RimuoviZeriNonSignificativi = RimuoviZeriNonSignificativi & New String("0"c, zeroRestanti)
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Function
    ''' <summary>
    ''' Matches the value against a pattern taken from the shared regex dictionary; the value is not
    ''' changed despite being passed ByRef.
    ''' </summary>
    Private Function IsValid(ByRef value As String, ByVal pattern As String) As Boolean

        Try
            Return Regex.IsMatch(value, pattern)
        Catch ex As Exception
            Throw ex
        End Try

    End Function
    ''' <summary>
    ''' True only when the customer is not exempt from electronic invoicing, _VG_ADE_stop is off and
    ''' the invoice option is selected.
    ''' </summary>
    Private Function isForFE() As Boolean

        Try
            If Not _Cliente.ADE_SoggettoNonObbligatoFE AndAlso Not _VG_ADE_stop AndAlso _rbFatture.Checked Then
                Return True
            Else
                Return False

            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Function
    ''' <summary>
    ''' True for a customer whose country code is not "IT" (case and spaces ignored) and who is not
    ''' a natural person.
    ''' </summary>
    Private Function isEsteraSocieta() As Boolean

        Try
            If Not _Cliente.ADE_PaeseAssegnante.ToUpper.Trim = "IT" AndAlso Not _Cliente.ADE_PersonaFisica Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Function
    Private Sub OpenAnaCliente()

        Try
            ' The customer form is loaded with the full record fetched by the search helper, which
            ' is disposed even if that lookup fails.
            Using fCliente As New A041_Clienti(Me, Nothing, 0, 0)
                Dim cRic As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "CLIENTI", _Enumerazioni.ValueCallerToReturned.Cliente, _Enumerazioni.ModalityQuery.General, "")

                Try
                    fCliente.Cliente = cRic.getfullclientebycode(_Cliente.codice)
                Finally
                    cRic.Dispose()
                End Try
                cRic = Nothing
                fCliente.ShowDialog(Me)
            End Using
            ' The customer is reloaded by code after the dialog closes, so edits made there reach
            ' this form before its fields and visibility are refreshed.
            _Cliente = getfullclientebycode(_Cliente.codice)
            riempiDatiCliente()
            ' The purchase-order, CIG and CUP fields and their labels are shown only for
            ' electronic invoices.
            _txtIdOrdAcquisto.Visible = isForFE()
            _lblIdAcq.Visible = isForFE()
            _txtCIG.Visible = isForFE()
            _lblCIG.Visible = isForFE()
            _txtCUP.Visible = isForFE()
            _lblCUP.Visible = isForFE()


        Catch ex As Exception
            ' Errors are logged and not rethrown, so the form stays open with its previous
            ' customer data.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0) 'scrittura su file txt
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when the external service is enabled with type 1, the user confirms, and
    ''' both merchant and customer mail addresses match the Mail pattern.
    ''' </summary>
    Private Function sendBccToCliente() As Boolean

        Try

            ' A warning is shown only when the merchant has PEC enabled; with PEC disabled the
            ' missing service just returns False silently.
            If Not _VG_ADE_serviceEnabled AndAlso _Esercente._PEC_enabled Then
                Msg.Info("Installare il Servizio esterno BELNEZA o disabilitare l'invio Pec dell'esercente se abilitato per errore, non sarà inviata la notifica al cliente per questo Documento.", True, 0)
                Return False
            End If

            If Not _VG_ADE_serviceEnabled Then
                Return False
            End If

            ' Same rule for a service installed with a type other than 1: warn only if PEC is
            ' enabled.
            If _VG_ADE_serviceEnabled AndAlso _VG_ADE_serviceType <> 1 AndAlso _Esercente._PEC_enabled Then
                Msg.Info("Installare il Servizio esterno BELNEZA con  i settaggi per l'Invio PEC o disabilitare l'invio Pec dell'esercente se abilitato per errore, non sarà inviata la notifica al cliente per questo Documento.", True, 0)
                Return False
            End If

            If _VG_ADE_serviceType <> 1 Then
                Return False
            End If

            If Not Msg.Question("Si desidera inviare Una Notifica tramite Mail al cliente del documento Elettronico Generato?", True, 0) Then
                Return False
            End If

            ' The merchant address is checked as stored, while the customer address is trimmed
            ' first.
            If Not IsValid(_Esercente._DA_mail, _VG_ADE_dictOfRegex("Mail")) Then
                Msg.Info("L'indirizzo Mail nei Contatti dell' Intestatario non risulta valido, non sarà inviata la notifica al cliente per questo Documento.", True, 0)
                Return False
            End If

            If Not IsValid(_Cliente.mail.Trim, _VG_ADE_dictOfRegex("Mail")) Then
                Msg.Info("L'indirizzo Mail nell'anagrafica del Cliente non risulta valido, non sarà inviata la notifica per questo Documento.", True, 0)
                Return False
            End If

            Return True

        Catch ex As Exception
            ' Any exception means no notification is sent.
            Return False
        End Try

    End Function

End Class
