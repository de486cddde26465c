' Builds, reloads and prints a credit note as an electronic invoice for this form.
' ADE_Genera_FT_Ordinaria fills an eDocumento from the current merchant, customer, header, lines
' and VAT summary, generates it, saves the XML to the database and keeps the returned id.
' ADE_carica_FT_Ordinaria reads the same pieces back from an XML path or string into the caller's
' references and into the form fields _DatiRiepilogoDoc, _DatiGeneraliDoc and _DatiPagamentoDoc.
' GeneraReportNotaDiCredito reads those form fields together with its arguments to build 45 report
' parameters and a dataset for the viewer. The remaining helpers bind the payment combo, call
' stored procedures, reopen the customer record and decide on a mail notice.
Imports System.IO
Imports System.Data.SqlClient

Partial Public Class A135_Documentistica : Inherits System.Windows.Forms.Form

#Region "Dichiarazioni Variabili"

#End Region

    ''' <summary>
    ''' Any failure surfaces as an exception to the caller, with the generic assistance message when
    ''' the document reports no text. percorsiFile receives the document's complete paths and docXml
    ''' is handed to salvaXmlOnDb.
    ''' </summary>
    Private Sub ADE_Genera_FT_Ordinaria(ByRef percorsiFile As Dictionary(Of String, String), ByRef docXml As String)
        ' The merchant's IBAN is saved here because it is blanked on the shared _EsercenteAttuale
        ' for generation. The Finally block puts it back whether generation succeeds or throws.
        Dim CFOldValue As String = _EsercenteAttuale._DA_Iban
        Try
            Using docEleco As New eDocumento(False, "")
                With docEleco
                    _EsercenteAttuale._DA_Iban = String.Empty
                    ._Cedente_ = _EsercenteAttuale
                    ' The combo's payment method is written onto _clienteCorrente itself, so the
                    ' choice stays on the shared customer object after this call.
                    _clienteCorrente.ADE_CodeModalitaPagamento = _cmbDenPagamento.SelectedValue
                    ._Cessionario_ = _clienteCorrente
                    ' A recipient code of exactly six characters selects B2G and any other length
                    ' selects B2B. For example, a six-character code gives B2G and a
                    ' seven-character code gives B2B.
                    ._formatoTrasmissione_ = IIf(_clienteCorrente.ADE_CodiceDestinatario.Length = 6, "B2G", "B2B")
                    ._DatiGenerali_ = _DatiGeneraliDoc
                    ' Foreign companies take their body lines from the ESTERA variant. Both
                    ' variants are keyed on the current document code.
                    If isEsteraSocieta() Then ._righeCorpo_ = Me.GetDatiDettaglioLineeDocESTERA(Me._codDocumento) Else ._righeCorpo_ = Me.GetDatiDettaglioLineeDoc(Me._codDocumento)
                    ._righeAliquoteIva_ = _DatiRiepilogoDoc
                    ._pathFile_ = _EsercenteAttuale._FE_PathFile
                    ' The complete paths are read back only after _pathFile_ has been assigned
                    ' from the merchant's setting.
                    percorsiFile = ._pathComplete_

                    Dim errore As String = String.Empty
                    ' The header is generated before the body. Each step reports its problem
                    ' through errore, and an empty errore falls back to the generic assistance
                    ' message.
                    If Not .generaIntestazione(errore) Then
                        If (errore <> String.Empty) Then Throw New Exception(errore) Else Throw New Exception("Errore Documento Elettronico, Contattare Assistenza")
                    End If
                    If Not .generaCorpo(errore) Then
                        If (errore <> String.Empty) Then Throw New Exception(errore) Else Throw New Exception("Errore Documento Elettronico, Contattare Assistenza")
                    End If
                    ' The document code is set after the header and body exist and before the XML
                    ' is saved.
                    ._codiceDocumentoBELNEZA = _ADE_belnezaCodNotadiCredito

                    If Not .salvaXmlOnDb(docXml) Then Throw New Exception("Errore salvataggio Documento Elettronico, Contattare Assistenza")

                    ' The database id of the saved file is kept on the form for later steps.
                    _ADE_idDBInfoFile = ._idDBInfoFile_

                End With
            End Using
        Catch ex As Exception
            Throw ex
        Finally
            _EsercenteAttuale._DA_Iban = CFOldValue
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when every section is read. On any failure the error is shown through
    ''' Msg.Err and False is returned, and the ByRef outputs may already be partly filled.
    ''' </summary>
    Private Function ADE_carica_FT_Ordinaria(ByRef esercente As Esercente, ByRef cliente As _Strutture.Cliente, ByRef DettaglioLinee As DataTable, ByVal adePathXml As String, ByVal adeDocXml As String) As Boolean
        Try
            Using docLoader As New eDocumentoLoader()
                With docLoader
                    ._pathFile_ = adePathXml
                    ._docXML_ = adeDocXml
                    ' The DOM must be loaded before any of the reads below. Each read then fails
                    ' the whole load when it comes back empty or false.
                    If Not .caricaFileDOM Then Throw New Exception("Errore nel carico in memoria del file Xml.")

                    esercente = .Cedente
                    If IsNothing(esercente) Then Throw New Exception("Errore nella lettura dei dati Esercente dal file Xml.")
                    If Not .Cessionario(cliente) Then Throw New Exception("Errore nella lettura dei dati Cliente dal file Xml.")
                    DettaglioLinee = .DettaglioLinee
                    ' An empty line table or an empty summary table counts as a failure, just like
                    ' a false return from the reader.
                    If DettaglioLinee.Rows.Count = 0 Then Throw New Exception("Errore nella lettura dei dati Corpo dal file Xml.")
                    _DatiRiepilogoDoc = .DatiRiepilogo
                    If _DatiRiepilogoDoc.Rows.Count = 0 Then Throw New Exception("Errore nella lettura dei dati Corpo dal file Xml.")
                    If Not .DatiGenerali(_DatiGeneraliDoc) Then Throw New Exception("Errore nella lettura dei dati Corpo dal file Xml.")
                    If Not .DatiPagamento(_DatiPagamentoDoc) Then Throw New Exception("Errore nella lettura dei dati Pagamento dal file Xml.")

                End With
            End Using
            Return True
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' With ForFE False, the line and summary rows are reformatted in place, the number gets the
    ''' sectional, the date is rebuilt and a timestamped PDF path replaces PathPdf. With ForFE True,
    ''' the stored strings are used as they are and the given PathPdf is kept. Returns False after
    ''' showing the error.
    ''' </summary>
    Private Function GeneraReportNotaDiCredito(ByVal esercente As Esercente, ByVal cliente As _Strutture.Cliente, ByVal DettaglioLinee As DataTable, ByVal PathPdf As String, Optional ByVal ForFE As Boolean = True) As Boolean
        Try
            If Not ForFE Then

                ' The caller's DataTable rows are overwritten here, so the formatted strings
                ' replace the original values.
                For Each rigadett As DataRow In DettaglioLinee.Rows
                    rigadett("QUANTITA") = SPCV(DecimalValidator(rigadett("QUANTITA"), "."c, 8, 21, "#.00"))
                    rigadett("PREZZOUNITARIO") = SPCV(DecimalValidator(rigadett("PREZZOUNITARIO").trim, "."c, -8, 21, "#.00"))
                    rigadett("PREZZOTOTALE") = SPCV(DecimalValidator(rigadett("PREZZOTOTALE").trim, "."c, -8, 21, "#.00"))

                    rigadett("VALSCMAG") = SPCV(DecimalValidator(rigadett("VALSCMAG").trim, "."c, 2, 15, ""))
                    ' The VAT rate must match the RateType pattern, otherwise the whole report is
                    ' abandoned. Only after the check is a percent sign appended to the rate.
                    If Not Me.IsValid(rigadett("ALIQIVA"), _VG_ADE_dictOfRegex("RateType")) Then Throw New Exception("Formato Aliquota Iva dettaglio righe non valido")

                    rigadett("ALIQIVA") = SPCV(rigadett("ALIQIVA")) & "%"
                Next

                ' The summary amounts are passed through SPCV only, while rounding also goes
                ' through DecimalValidator like the line prices.
                For Each riga As DataRow In _DatiRiepilogoDoc.Rows
                    riga("IMPONIBILEIMPORTO") = SPCV(riga("IMPONIBILEIMPORTO"))
                    riga("IMPOSTA") = SPCV(riga("IMPOSTA"))
                    riga("ARROTONDAMENTO") = SPCV(DecimalValidator(riga("ARROTONDAMENTO").trim, "."c, -8, 21, "#.00"))
                Next

            End If
            ' The array has upper bound 44, so it holds 45 entries with indices 0 to 44. Each
            ' entry pairs a template field name with its value, and adding a field means raising
            ' the bound.
            Dim parametri As _Strutture.ParametroReport() = New _Strutture.ParametroReport(44) {}

            parametri(0).NomeCampo = "Cessionario_Denominazione"

            ' A blank company name falls back to "surname - name" built from the trimmed parts.
            If Not (cliente.denominazione.Trim() = String.Empty) Then
                parametri(0).Valore = cliente.denominazione.Trim()
            Else
                parametri(0).Valore = cliente.cognome.Trim() + " - " + cliente.nome.Trim()
            End If

            parametri(1).NomeCampo = "Cessionario_Via"
            parametri(1).Valore = cliente.via + " n. " + cliente.ADE_NumeroCivico

            parametri(2).NomeCampo = "Cessionario_Indirizzo"
            parametri(2).Valore = cliente.cap + " - " & cliente.nomecomune & " (" + cliente.prov + ") - " & cliente.ADE_Nazione

            parametri(3).NomeCampo = "Cessionario_PartitaIva"
            parametri(3).Valore = cliente.piva

            parametri(4).NomeCampo = "Cessionario_CodiceFiscale"
            parametri(4).Valore = cliente.codfisc

            parametri(5).NomeCampo = "Agente"
            parametri(5).Valore = Operatore._nome

            parametri(6).NomeCampo = "NumeroDocumento"
            Dim NumeroDocu As String = String.Empty
            If Not ForFE Then
                ' _FE_TipoSezionale True puts the sectional before the number, and False appends
                ' it. For example, number "15" with sectional "/A" gives "15/A" when False.
                NumeroDocu = IIf(esercente._FE_TipoSezionale, esercente._FE_sezionale + _DatiGeneraliDoc.Numero, _DatiGeneraliDoc.Numero + esercente._FE_sezionale)
            Else
                NumeroDocu = _DatiGeneraliDoc.Numero
            End If
            parametri(6).Valore = NumeroDocu

            parametri(7).NomeCampo = "DataDocumento"
            If Not ForFE Then
                ' Builds a year-month-day string with zero padding, so month 3 becomes "03" and
                ' the year is padded to four digits.
                parametri(7).Valore = _DatiGeneraliDoc.Data.Year.ToString().PadLeft(4, "0"c) & "-" & _DatiGeneraliDoc.Data.Month.ToString().PadLeft(2, "0"c) & "-" & _DatiGeneraliDoc.Data.Day.ToString().PadLeft(2, "0"c)
            Else
                parametri(7).Valore = _DatiGeneraliDoc.DataStr
            End If


            parametri(8).NomeCampo = "Causale"
            parametri(8).Valore = IIf(_DatiGeneraliDoc.Causale = String.Empty, String.Empty, _DatiGeneraliDoc.Causale)


            parametri(9).NomeCampo = "TotaleDocumento"
            If Not ForFE Then
                parametri(9).Valore = SPCV(_DatiGeneraliDoc.ImportoTotaleDocumento)
            Else
                parametri(9).Valore = _DatiGeneraliDoc.ImportoTotaleDocumento
            End If

            parametri(10).NomeCampo = "Vettori"
            parametri(10).Valore = ""

            parametri(11).NomeCampo = "Cedente_Denominazione"

            If Not (esercente._DA_denominazione.Trim() = String.Empty) Then
                parametri(11).Valore = esercente._DA_denominazione.Trim()
            Else
                parametri(11).Valore = esercente._DA_cognome.Trim() + " - " + esercente._DA_nome.Trim()
            End If

            parametri(12).NomeCampo = "Cedente_Via"
            parametri(12).Valore = esercente._DA_indirizzo + " n. " + esercente._DA_numCivico

            parametri(13).NomeCampo = "Cedente_Indirizzo"
            parametri(13).Valore = esercente._DA_cap + " " + esercente._DA_comune + "(" + esercente._DA_prov + ") - " + esercente._DA_nazione

            parametri(14).NomeCampo = "Cedente_DatiFiscali"
            Dim datiFiscali As String = ""
            If esercente._DA_codice <> "" Then
                datiFiscali = "P.Iva " & esercente._DA_codice & " "
            End If
            If esercente._DA_cFiscale <> "" Then
                datiFiscali = datiFiscali & " C.Fisc. " & esercente._DA_cFiscale & " "
            End If
            parametri(14).Valore = datiFiscali

            parametri(15).NomeCampo = "Note"
            parametri(15).Valore = _txt_note.Text.Trim()

            parametri(16).NomeCampo = "Destinazione"
            parametri(16).Valore = _txt_destinazione.Text.Trim()

            parametri(17).NomeCampo = "divisa"
            parametri(17).Valore = _DatiGeneraliDoc.Divisa

            parametri(18).NomeCampo = "Arrotondamento"
            If Not ForFE Then
                parametri(18).Valore = SPCV(_DatiGeneraliDoc.Arrotondamento)
            Else
                ' An empty rounding value is shown as "0,00".
                parametri(18).Valore = IIf(_DatiGeneraliDoc.Arrotondamento = String.Empty, "0,00", _DatiGeneraliDoc.Arrotondamento)
            End If


            parametri(19).NomeCampo = "RegimeFiscale"
            ' Each enum field is shown as its code followed by the loader's description of it.
            parametri(19).Valore = esercente._DA_regimeFiscale.ToString & " - " & eDocumentoLoader.descrizioneEnumerazione(esercente._DA_regimeFiscale)

            parametri(20).NomeCampo = "CondizioniPagamento"
            parametri(20).Valore = _DatiPagamentoDoc.CondizioniPagamento.ToString & " - " & eDocumentoLoader.descrizioneEnumerazione(_DatiPagamentoDoc.CondizioniPagamento)

            parametri(21).NomeCampo = "ModalitaPagamento"
            parametri(21).Valore = _DatiPagamentoDoc.ModalitaPagamento.ToString & " - " & eDocumentoLoader.descrizioneEnumerazione(_DatiPagamentoDoc.ModalitaPagamento)

            ' Both branches set the same bank label. Only the amount's source differs: the
            ' formatted general data here, and the payment data in the FE branch.
            If Not ForFE Then
                parametri(22).NomeCampo = "ImportoPagamento"
                parametri(22).Valore = SPCV(_DatiGeneraliDoc.ImportoPagamento)

                parametri(23).NomeCampo = "Cedente_DatiBancari"
                parametri(23).Valore = "Iban: "
            Else
                parametri(22).NomeCampo = "ImportoPagamento"
                parametri(22).Valore = _DatiPagamentoDoc.ImportoPagamento

                parametri(23).NomeCampo = "Cedente_DatiBancari"
                parametri(23).Valore = "Iban: "
            End If


            parametri(24).NomeCampo = "Cedente_telefono"
            parametri(24).Valore = esercente._DA_telefono

            parametri(25).NomeCampo = "Cedente_mail"
            parametri(25).Valore = esercente._DA_mail

            parametri(26).NomeCampo = "Cedente_fax"
            parametri(26).Valore = esercente._DA_fax

            parametri(27).NomeCampo = "SO_indirizzo"
            parametri(27).Valore = esercente._SO_indirizzo

            parametri(28).NomeCampo = "SO_comune"
            parametri(28).Valore = esercente._SO_comune

            parametri(29).NomeCampo = "SO_cap"
            parametri(29).Valore = esercente._SO_cap

            parametri(30).NomeCampo = "SO_prov"
            parametri(30).Valore = esercente._SO_prov


            parametri(31).NomeCampo = "SO_nazione"
            parametri(31).Valore = esercente._SO_nazione

            parametri(32).NomeCampo = "SO_numCivico"
            parametri(32).Valore = esercente._SO_numCivico


            parametri(33).NomeCampo = "RF_codice"
            parametri(33).Valore = esercente._RF_codice

            parametri(34).NomeCampo = "RF_cFiscale"
            parametri(34).Valore = esercente._RF_cFiscale

            parametri(35).NomeCampo = "RF_denominazione"
            parametri(35).Valore = esercente._RF_denominazione

            parametri(36).NomeCampo = "RF_cognome"
            parametri(36).Valore = esercente._RF_cognome

            parametri(37).NomeCampo = "RF_nome"
            parametri(37).Valore = esercente._RF_nome

            parametri(38).NomeCampo = "VarazioneFin"
            parametri(38).Valore = ""

            parametri(39).NomeCampo = "TipoDocumento"
            parametri(39).Valore = "Nota di Credito"

            parametri(40).NomeCampo = "NumOrdAcq"
            parametri(40).Valore = String.Empty

            parametri(41).NomeCampo = "CUP"
            parametri(41).Valore = String.Empty

            parametri(42).NomeCampo = "CIG"
            parametri(42).Valore = String.Empty

            parametri(43).NomeCampo = "CodiceDestinatario"
            parametri(43).Valore = cliente.ADE_CodiceDestinatario

            parametri(44).NomeCampo = "PECDestinatario"
            ' The PEC field is filled from the customer's fax member.
            parametri(44).Valore = cliente.fax


            ' ADO.NET lets a DataTable belong to only one DataSet. Both tables must therefore not
            ' already be in another set when they are added here.
            Dim ds As New DataSet("SETDATI2")
            ds.Tables.Add(DettaglioLinee)
            ds.Tables.Add(_DatiRiepilogoDoc)

            Dim PathReport As String = String.Empty
            If Not ForFE Then
                ' Builds a file-name prefix, not a folder, since it contains no path separator. It
                ' follows the pattern BCK_NOTA_CREDITO + day_month_year_ + hhmmss + "_", all taken
                ' from the current clock.
                Dim Cartella As String = "BCK_NOTA_CREDITO" & Format(DatePart(DateInterval.Day, Now), "00") & "_" & Format(DatePart(DateInterval.Month, Now), "00") & "_" & Format(DatePart(DateInterval.Year, Now), "0000") & "_" & Format(DatePart(DateInterval.Hour, Now), "00") & Format(DatePart(DateInterval.Minute, Now), "00") & Format(DatePart(DateInterval.Second, Now), "00") + "_"

                ' The file name uses the form's _clienteCorrente name with spaces turned into
                ' underscores, not the cliente argument. PathPdf is ByVal, so the new path stays
                ' local.
                PathPdf = AppParameters.Path + "\Reports\Effettivi\FATTURE_EMESSE\" + Cartella + _clienteCorrente.denominazione.Trim().Replace(Space(1), "_") + "_" + NumeroDocu + "__" & Format(_DatiGeneraliDoc.Data.Day, "00") & Format(_DatiGeneraliDoc.Data.Month, "00") & _DatiGeneraliDoc.Data.Year.ToString() + ".pdf"
            End If
            ' The template path follows AppParameters.Path.
            PathReport = AppParameters.Path + "\Reports\Templates\FATTURE_EMESSE Templates\FATTURE_EMESSE.rpt"

            ' The viewer receives the template, parameters, dataset and output path, and is then
            ' shown modally over this form.
            Using viewer As New NuovaReportViewer()

                viewer.VisualizzaReport(PathReport, parametri, ds, PathPdf)

                viewer.ShowDialog(Me)
            End Using

            Return True
        Catch ex As Exception
            ' Any failure removes whatever file exists at PathPdf. This applies to a
            ' caller-supplied path as well as the generated one.
            If File.Exists(PathPdf) Then File.Delete(PathPdf)
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Return False
        End Try
    End Function


#Region "Funzioni Interne Dirette"

    ''' <summary>
    ''' Every enum value is mapped to its description and bound through a BindingSource as Key and
    ''' Value. The members are set before DataSource, and the selection is applied last so that the
    ''' items already exist.
    ''' </summary>
    Private Sub gestioneComboListaPagamenti(ByVal selectedValue As AdE.ModalitaPagamentoType)
        Try
            Dim listItems As New Dictionary(Of AdE.ModalitaPagamentoType, String)
            For Each tipoPag As AdE.ModalitaPagamentoType In [Enum].GetValues(GetType(AdE.ModalitaPagamentoType))
                listItems.Add(tipoPag, eDocumentoLoader.descrizioneEnumerazione(tipoPag))
            Next
            With _cmbDenPagamento
                .DisplayMember = "Value"
                .ValueMember = "Key"
                .DataSource = New BindingSource(listItems, Nothing)
                .SelectedValue = selectedValue
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


#End Region

#Region "Funzioni Interne DataLayer"

    ''' <summary>
    ''' Runs the stored procedure with the 16-character document code and returns its unbounded
    ''' string output. Any error is shown and yields an empty string.
    ''' </summary>
    Private Function recuperaFatturaFromNotaCredito() As String
        Dim myPars(1) As SqlParameter
        Try
            Using myConnection As New SqlConnection(GestioneDB.CNS(0))
                myConnection.Open()
                myPars(0) = GestioneDB.GetPar__IN("@codeDocumento", _codDocumento, SqlDbType.NChar, 16)
                myPars(1) = GestioneDB.GetPar_OUT("@numOUT", String.Empty, SqlDbType.NVarChar, -1)
                GestioneDB.EseguiSPInTransazione(myConnection, Nothing, "SP_FATTURA_NOTE_DI_CREDITO_RETURN", myPars, 0)
                Return myPars(1).Value
            End Using
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Returns the procedure's bit output for the current customer code. Because a database error
    ''' also returns False, callers cannot tell a failed check from an error.
    ''' </summary>
    Private Function ADE_CheckCessionario() As Boolean
        Try
            Using myConnection As New SqlConnection(GestioneDB.CNS(0))
                myConnection.Open()
                Dim myPars(1) As SqlParameter
                myPars(0) = GestioneDB.GetPar__IN("@cliente", _codCliente, SqlDbType.NChar, 16)
                myPars(1) = GestioneDB.GetPar_OUT("@result", False, SqlDbType.Bit, 0)
                GestioneDB.EseguiSPInTransazione(myConnection, Nothing, "SP_ADE_CHECK_CLIENTE", myPars, 0)
                Return myPars(1).Value
            End Using
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Return False
        End Try
    End Function

#End Region

#Region "Funzioni Esterne"
    ''' <summary>
    ''' Opens the customer form on the record found through the search form, which is disposed right
    ''' after use. After the dialog closes, _clienteCorrente is reloaded so that edits are picked
    ''' up. A result of -1 shows the localized error and stops.
    ''' </summary>
    Private Sub OpenAnaCliente()
        Try
            Using ana As New A041_Clienti(Me, Nothing, 0D, 0D)
                Dim ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0D, 0D, "CLIENTI", _Enumerazioni.ValueCallerToReturned.Cliente, _Enumerazioni.ModalityQuery.General, "")
                ana.Cliente = ricerca.getfullclientebycode(_codCliente)
                ricerca.Dispose()
                ricerca = Nothing
                ana.ShowDialog(Me)
            End Using
            Dim ris As Short = 0
            _clienteCorrente = GetClienteByCodeForDocumentistica(_codCliente, ris)
            If ris = -1 Then
                Msg.Err(Localizzazione._DG("88880505"), True, 0)
                Exit Sub
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub
#End Region

#Region "ADE FatturaELettronica"

    ''' <summary>
    ''' Returns True only when the service is enabled, its type is 1, the user confirms, and both
    ''' the merchant and customer mails match the Mail pattern. Explanatory messages for a missing
    ''' or misconfigured service appear only when the merchant has PEC enabled, and exceptions
    ''' quietly return False.
    ''' </summary>
    Private Function sendBccToCliente() As Boolean
        Try
            If Not _VG_ADE_serviceEnabled AndAlso _EsercenteAttuale._PEC_enabled Then
                Msg.Info("Installare il Servizio esterno BELNEZA o disabilitare l'invio Pec dell'esercente se abilitato per errore, non sarà inviata la notifica al cliente per questo Documento.", True, 0)
                Return False
            End If
            ' A disabled service without PEC ends here with no message.
            If Not _VG_ADE_serviceEnabled Then Return False

            If _VG_ADE_serviceEnabled AndAlso _VG_ADE_serviceType <> 1 AndAlso _EsercenteAttuale._PEC_enabled Then
                Msg.Info("Installare il Servizio esterno BELNEZA con  i settaggi per l'Invio PEC o disabilitare l'invio Pec dell'esercente se abilitato per errore, non sarà inviata la notifica al cliente per questo Documento.", True, 0)
                Return False
            End If
            ' A service type other than 1 without PEC also ends silently.
            If _VG_ADE_serviceType <> 1 Then Return False

            If Not Msg.Question("Si desidera inviare Una Notifica tramite Mail al cliente del documento Elettronico Generato?", True, 0) Then
                Return False
            End If

            If Not Me.IsValid(_EsercenteAttuale._DA_mail, _VG_ADE_dictOfRegex("Mail")) Then
                Msg.Info("L'indirizzo Mail nei Contatti dell' Intestatario non risulta valido, non sarà inviata la notifica al cliente per questo Documento.", True, 0)
                Return False
            End If
            ' The customer's mail is trimmed before the check, while the merchant's mail is
            ' checked as stored.
            If Not Me.IsValid(_clienteCorrente.mail.Trim(), _VG_ADE_dictOfRegex("Mail")) Then
                Msg.Info("L'indirizzo Mail nell'anagrafica del Cliente non risulta valido, non sarà inviata la notifica per questo Documento.", True, 0)
                Return False
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function


#End Region

End Class
