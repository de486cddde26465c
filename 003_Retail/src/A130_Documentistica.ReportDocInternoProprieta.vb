' Builds and exports the PDF of an internal document from the form's current data, and reopens
' archived documents by matching a file name inside fixed archive folders. GeneraReportDOC_INTERNO
' converts the detail and summary tables in place, fills forty named report parameters from the
' customer, the merchant and form controls, and hands them with both tables to a report viewer
' that writes the PDF to a timestamped path under the application's Reports folder. The archive
' path runs from the write-only document properties through ShowReportFromFolder to OpenFile,
' which compares each file's bare name with "Numero_Data.pdf" and starts any match with the
' default application. The other members expose form state to callers, compute the next receipt
' number with two stored procedures that share one command and transaction, and fill the bank
' description from the IBAN as it is typed.
Imports System.IO
Imports System.ComponentModel
Imports ExcelEngine
Imports Retail.PrintFarmac
Imports Retail.ReportFarmacia
Imports Interop.OposFiscalPrinter_1_11_Lib
Imports Retail.CashDrawer
Imports System.Data.SqlClient
Imports Retail.OpportunityModule
Imports Retail.ClientModule
Imports Retail.AzzeramentoProvvisorio
Imports Retail.CustomerSiae
Imports Interop.CGACTIVEXAPI
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Web

Imports EldeRa
Imports System.Runtime.Serialization.Formatters.Binary
Imports Retail.ConnessioneRistoT
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports StampeDiretteModule
Imports Retail.AdE
Imports Retail.FilesXML
Imports Retail.eDocumentoLoader
Imports System.Web.Services.Protocols
Imports CashDrawerModule
Imports Retail.AtolDrv
Partial Public Class A130_Documentistica
    Inherits System.Windows.Forms.Form

#Region " variables "

    ' Codice impegno playa

    'Flag per la gestione del pdf report

    'Flag per la gestione del listino da un menu differente rispetto a quello degli ordini



#End Region

#Region "REPORT"
    ''' <summary>
    ''' Generazione documento interno allo stesso sistema
    ''' </summary>
    Private Function GeneraReportDOC_INTERNO(ByVal esercente As Esercente, ByVal cliente As _Strutture.Cliente, ByVal DettaglioLinee As DataTable, Optional visualizzaPdf As Boolean = True) As Boolean
        ' _PathPdf is cleared before anything else so the Catch block, which deletes whatever file
        ' _PathPdf points to, cannot remove a PDF produced by an earlier call when this call fails
        ' before a new path is assigned.
        _PathPdf = String.Empty
        Dim isOk As New Boolean
        Dim viewer As NuovaReportViewer = Nothing
        Dim ArrayOfParamReport() As _Strutture.ParametroReport
        Dim nomeReportPassHeader As String
        Dim ds As DataSet
        Dim intestazioneCodFisc As String


        Try

            ' Each detail row is rewritten in place, so the caller's DataTable comes back holding
            ' the converted values rather than the originals. A single row whose VAT rate fails
            ' validation throws, and the whole report is abandoned through the Catch block.
            For Each dettaglioLinea As DataRow In DettaglioLinee.Rows
                dettaglioLinea.Item("QUANTITA") = GestioneStringhe.SPCV(DecimalValidator(dettaglioLinea.Item("QUANTITA"), ".", 8, 21, "#.00"))
                ' Trim is called late-bound on the raw cell, so these columns are expected to hold
                ' text when the method is entered.
                dettaglioLinea.Item("PREZZOUNITARIO") = GestioneStringhe.SPCV(DecimalValidator((dettaglioLinea.Item("PREZZOUNITARIO")).trim(), ".", -8, 21, "#.00"))
                dettaglioLinea.Item("PREZZOTOTALE") = GestioneStringhe.SPCV(DecimalValidator((dettaglioLinea.Item("PREZZOTOTALE")).trim(), ".", -8, 21, "#.00"))
                dettaglioLinea.Item("VALSCMAG") = GestioneStringhe.SPCV(DecimalValidator((dettaglioLinea.Item("VALSCMAG")).trim(), ".", 2, 15, ""))

                ' The rate has to match the "RateType" pattern in _VG_ADE_dictOfRegex. Only then
                ' is it converted and given a trailing percent sign, so a valid rate of 22.00 is
                ' shown as the converted value followed by "%".
                If Not (IsValid(dettaglioLinea.Item("ALIQIVA"), _VG_ADE_dictOfRegex("RateType"))) Then
                    Throw New Exception("Formato Aliquota Iva dettaglio righe non valido")
                Else
                    dettaglioLinea.Item("ALIQIVA") = GestioneStringhe.SPCV(dettaglioLinea.Item("ALIQIVA")) + "%"
                End If
            Next

            'VALORIZZAZIONE DEI CAMPI DEL RIEPILOGO
            For Each riga As DataRow In _DatiRiepilogoDoc.Rows

                ' "X" marks a summary row with no VAT collectability value and becomes an empty
                ' string. Any other value must be a member name of EsigibilitaIVAType, or
                ' Enum.Parse throws and the report is abandoned. A valid code is replaced by the
                ' enum's description text.
                If (riga("ESIGIBILITA") = "X") Then
                    riga("ESIGIBILITA") = ""
                Else
                    riga("ESIGIBILITA") = descrizioneEnumerazione(CType([Enum].Parse(GetType(EsigibilitaIVAType), riga("ESIGIBILITA")), EsigibilitaIVAType))
                End If

                ' _DatiRiepilogoDoc is form-level state that is modified here and then added to
                ' the report DataSet, so a second call works on values that were already
                ' converted.
                riga("ALIQUOTAIVA") = GestioneStringhe.SPCV(riga("ALIQUOTAIVA"))
                riga("IMPONIBILEIMPORTO") = GestioneStringhe.SPCV(riga("IMPONIBILEIMPORTO"))
                riga("IMPOSTA") = GestioneStringhe.SPCV(riga("IMPOSTA"))
                riga("ARROTONDAMENTO") = GestioneStringhe.SPCV(DecimalValidator((riga("ARROTONDAMENTO")).trim(), ".", -8, 21, "#.00"))
            Next

            ' An upper bound of 39 gives forty slots, 0 through 39, and every one of them is
            ' filled below. The NomeCampo strings are the names passed to the viewer together with
            ' the template path.
            ReDim ArrayOfParamReport(39)

            ArrayOfParamReport(0).NomeCampo = "Cessionario_Denominazione"
            ' The company name is preferred. When it is blank, the buyer is shown as "surname -
            ' name".
            If cliente.denominazione.Trim <> String.Empty Then
                ArrayOfParamReport(0).Valore = cliente.denominazione.Trim
            Else
                ArrayOfParamReport(0).Valore = cliente.cognome.Trim & " - " & cliente.nome.Trim
            End If

            ArrayOfParamReport(1).NomeCampo = "Cessionario_Via"
            ArrayOfParamReport(1).Valore = cliente.via & " n. " & cliente.ADE_NumeroCivico

            ArrayOfParamReport(2).NomeCampo = "Cessionario_Indirizzo"
            ArrayOfParamReport(2).Valore = cliente.cap & " - " & cliente.nomecomune & " (" & cliente.prov & ") - " & cliente.ADE_Nazione

            ArrayOfParamReport(3).NomeCampo = "Cessionario_PartitaIva"
            ArrayOfParamReport(3).Valore = cliente.piva

            ArrayOfParamReport(4).NomeCampo = "Cessionario_CodiceFiscale"
            ArrayOfParamReport(4).Valore = cliente.codfisc

            ArrayOfParamReport(5).NomeCampo = "Agente"
            ArrayOfParamReport(5).Valore = _nome


            ArrayOfParamReport(6).NomeCampo = "NumeroDocumento"
            ArrayOfParamReport(6).Valore = _DatiGeneraliDoc.Numero.ToString

            ArrayOfParamReport(7).NomeCampo = "DataDocumento"
            ' The date is assembled as year-month-day with zero padding, so month 3 and day 5
            ' become "03" and "05".
            ArrayOfParamReport(7).Valore = _DatiGeneraliDoc.Data.Year.ToString.PadLeft(4, "0"c) & "-" & _DatiGeneraliDoc.Data.Month.ToString.PadLeft(2, "0"c) & "-" & _DatiGeneraliDoc.Data.Day.ToString.PadLeft(2, "0"c)

            ArrayOfParamReport(8).NomeCampo = "Causale"
            ArrayOfParamReport(8).Valore = _DatiGeneraliDoc.Causale

            ArrayOfParamReport(9).NomeCampo = "TotaleDocumento"
            ArrayOfParamReport(9).Valore = GestioneStringhe.SPCV(_DatiGeneraliDoc.ImportoTotaleDocumento)

            ArrayOfParamReport(10).NomeCampo = "Vettori"
            ArrayOfParamReport(10).Valore = ""

            ArrayOfParamReport(11).NomeCampo = "Cedente_Denominazione"
            ' The merchant follows the same rule as the buyer: company name first, otherwise
            ' "surname - name".
            If esercente._DA_denominazione.Trim <> String.Empty Then
                ArrayOfParamReport(11).Valore = esercente._DA_denominazione.Trim
            Else
                ArrayOfParamReport(11).Valore = esercente._DA_cognome.Trim & " - " & esercente._DA_nome.Trim
            End If

            ArrayOfParamReport(12).NomeCampo = "Cedente_Via"
            ArrayOfParamReport(12).Valore = esercente._DA_indirizzo & " n. " & esercente._DA_numCivico

            ArrayOfParamReport(13).NomeCampo = "Cedente_Indirizzo"
            ArrayOfParamReport(13).Valore = esercente._DA_cap & " " & esercente._DA_comune & "(" & esercente._DA_prov & ") - " & esercente._DA_nazione

            ArrayOfParamReport(14).NomeCampo = "Cedente_DatiFiscali"
            ' The text starts empty, and the VAT code and the tax code are each appended only when
            ' non-empty. With neither set, the parameter is an empty string.
            intestazioneCodFisc = ""
            If esercente._DA_codice <> "" Then
                intestazioneCodFisc = "P. Iva " & esercente._DA_codice & " "
            End If
            If esercente._DA_cFiscale <> "" Then
                intestazioneCodFisc = intestazioneCodFisc + " C.Fisc" & esercente._DA_cFiscale & " "
            End If
            ArrayOfParamReport(14).Valore = intestazioneCodFisc


            ArrayOfParamReport(15).NomeCampo = "Note"
            ArrayOfParamReport(15).Valore = _txt_note.Text.Trim

            ArrayOfParamReport(16).NomeCampo = "Destinazione"
            ArrayOfParamReport(16).Valore = _txt_destinazione.Text.Trim

            ArrayOfParamReport(17).NomeCampo = "divisa"
            ArrayOfParamReport(17).Valore = _DatiGeneraliDoc.Divisa

            ArrayOfParamReport(18).NomeCampo = "Arrotondamento"
            ArrayOfParamReport(18).Valore = GestioneStringhe.SPCV(_DatiGeneraliDoc.Arrotondamento)

            ArrayOfParamReport(19).NomeCampo = "RegimeFiscale"
            ArrayOfParamReport(19).Valore = esercente._DA_regimeFiscale.ToString & " - " & descrizioneEnumerazione(esercente._DA_regimeFiscale)

            ArrayOfParamReport(20).NomeCampo = "CondizioniPagamento"
            ArrayOfParamReport(20).Valore = cliente.ADE_CodeCondizionePagamento.ToString & " - " & descrizioneEnumerazione(cliente.ADE_CodeCondizionePagamento)

            ArrayOfParamReport(21).NomeCampo = "ModalitaPagamento"
            ' When noAdEPagamenti() is true, the combo's visible text is used as it stands.
            ' Otherwise SelectedValue is treated as a payment-method code and shown with its enum
            ' description, so it must not be Nothing in that branch.
            If noAdEPagamenti() Then
                ArrayOfParamReport(21).Valore = _cmbDenPagamento.Text.Trim
            Else
                ArrayOfParamReport(21).Valore = _cmbDenPagamento.SelectedValue.ToString & " - " & descrizioneEnumerazione(_cmbDenPagamento.SelectedValue)
            End If

            ArrayOfParamReport(22).NomeCampo = "ImportoPagamento"
            ArrayOfParamReport(22).Valore = ""


            ArrayOfParamReport(23).NomeCampo = "Cedente_DatiBancari"
            ' The "Iban: " prefix is always written, even when the IBAN box is empty.
            ArrayOfParamReport(23).Valore = "Iban: " + _txtIBan.Text.Trim

            ArrayOfParamReport(24).NomeCampo = "Cedente_telefono"
            ArrayOfParamReport(24).Valore = esercente._DA_telefono

            ArrayOfParamReport(25).NomeCampo = "Cedente_mail"
            ArrayOfParamReport(25).Valore = esercente._DA_mail


            ArrayOfParamReport(26).NomeCampo = "Cedente_fax"
            ArrayOfParamReport(26).Valore = esercente._DA_fax

            ArrayOfParamReport(27).NomeCampo = "SO_indirizzo"
            ArrayOfParamReport(27).Valore = esercente._SO_indirizzo

            ArrayOfParamReport(28).NomeCampo = "SO_comune"
            ArrayOfParamReport(28).Valore = esercente._SO_comune

            ArrayOfParamReport(29).NomeCampo = "SO_cap"
            ArrayOfParamReport(29).Valore = esercente._SO_cap

            ArrayOfParamReport(30).NomeCampo = "SO_prov"
            ArrayOfParamReport(30).Valore = esercente._SO_prov

            ArrayOfParamReport(31).NomeCampo = "SO_nazione"
            ArrayOfParamReport(31).Valore = esercente._SO_nazione

            ArrayOfParamReport(32).NomeCampo = "SO_numCivico"
            ArrayOfParamReport(32).Valore = esercente._SO_numCivico


            ArrayOfParamReport(33).NomeCampo = "RF_codice"
            ArrayOfParamReport(33).Valore = esercente._RF_codice

            ArrayOfParamReport(34).NomeCampo = "RF_cFiscale"
            ArrayOfParamReport(34).Valore = esercente._RF_cFiscale

            ArrayOfParamReport(35).NomeCampo = "RF_denominazione"
            ArrayOfParamReport(35).Valore = esercente._RF_denominazione

            ArrayOfParamReport(36).NomeCampo = "RF_cognome"
            ArrayOfParamReport(36).Valore = esercente._RF_cognome

            ArrayOfParamReport(37).NomeCampo = "RF_nome"
            ArrayOfParamReport(37).Valore = esercente._RF_nome

            ArrayOfParamReport(38).NomeCampo = "VarazioneFin"
            ArrayOfParamReport(38).Valore = ""

            ArrayOfParamReport(39).NomeCampo = "TipoDocumento"
            ArrayOfParamReport(39).Valore = "DOC. INTERNO"


            ' The prefix records the generation moment as BCK_dd_MM_yyyy_HHmmss_. Two documents
            ' with the same customer, number and date therefore get distinct files unless they are
            ' produced within the same second.
            nomeReportPassHeader = "BCK_" & _
           Format(DatePart(DateInterval.Day, Now), "00") & "_" & _
           Format(DatePart(DateInterval.Month, Now), "00") & "_" & _
           Format(DatePart(DateInterval.Year, Now), "0000") & "_" & _
           Format(DatePart(DateInterval.Hour, Now), "00") & _
           Format(DatePart(DateInterval.Minute, Now), "00") & _
           Format(DatePart(DateInterval.Second, Now), "00") & "_"

            ' The output folder is created on first use, so a fresh installation does not fail at
            ' export.
            If Not System.IO.Directory.Exists(AppParameters.Path & "\Reports\Effettivi\DOC_INTERNI\") Then
                System.IO.Directory.CreateDirectory(AppParameters.Path & "\Reports\Effettivi\DOC_INTERNI\")
            End If

            ' The file name takes the customer from _clienteCorrente, not from the cliente
            ' parameter. Invalid characters are replaced, and the name ends with the document
            ' number and the date written as ddMMyyyy.
            _PathPdf = AppParameters.Path & "\Reports\Effettivi\DOC_INTERNI\" & nomeReportPassHeader & ReplaceCaratteriNonValidi(_clienteCorrente.denominazione.Trim) & "_" & _DatiGeneraliDoc.Numero & "_" & Format(_DatiGeneraliDoc.Data.Day, "00") & Format(_DatiGeneraliDoc.Data.Month, "00") & _DatiGeneraliDoc.Data.Year.ToString & ".pdf"

            ' A DataTable can belong to only one DataSet. If either table is already attached to
            ' another DataSet, Tables.Add throws and the report is abandoned.
            ds = New DataSet("SETDATI2")
            ds.Tables.Add(DettaglioLinee)
            ds.Tables.Add(_DatiRiepilogoDoc)

            viewer = New NuovaReportViewer

            ' The template is always DOC_INTERNO.rpt under
            ' Reports\Templates\DOC_INTERNI_Templates, and _PathPdf is passed as the output
            ' target.
            viewer.VisualizzaReport(AppParameters.Path & "\Reports\Templates\DOC_INTERNI_Templates\" & "DOC_INTERNO" + ".rpt", ArrayOfParamReport, ds, _PathPdf)

            ' With visualizzaPdf set to False the report is still produced, but the viewer is
            ' never shown.
            If visualizzaPdf Then viewer.ShowDialog(Me)

            isOk = True

        Catch ex As Exception
            ' On any failure, a file already present at _PathPdf is deleted, the error is traced
            ' and shown, and False is returned. The Finally block still disposes the viewer.
            If File.Exists(_PathPdf) Then
                File.Delete(_PathPdf)
            End If

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", , _VG_errMode), True)

            Return False

        Finally
            If viewer IsNot Nothing Then viewer.Dispose()

        End Try

        ' isOk becomes True only after every step, including the optional modal view, has
        ' completed without an exception.
        Return isOk

    End Function

#End Region

#Region " To apply only after a document is searched in the archive "

    ''' <summary>
    ''' Chooses the archive folders from the form's _documentType, not from the value passed in.
    ''' Invoices try three folders in turn and sale certificates try two, stopping at the first
    ''' success. CorrispettivoNonRiscosso, ScontrinoParlante and unlisted types leave isOk False, so
    ''' the user always gets the not-found message for them.
    ''' </summary>
    Private Sub ShowReportFromFolder(ByVal value As _Strutture.DocumentoForRicerca)
        Dim isOk As Boolean
        Dim errCode As Short

        Try

            errCode = 0

            Select Case _documentType
                Case _Enumerazioni.ValueDocumentType.CorrispettivoNonRiscosso

                Case _Enumerazioni.ValueDocumentType.DDT
                    ' errCode is passed by reference to every attempt and is never reset between
                    ' them, so a -1 from any attempt survives a later successful one.
                    isOk = OpenFile(PATH_DDT_EMESSI, value, errCode)
                Case _Enumerazioni.ValueDocumentType.Fattura
                    isOk = OpenFile(PATH_FATTURE_EMESSE, value, errCode)
                    If Not isOk Then
                        isOk = OpenFile(PATH_FATTURE_DIFFERITE_SEMPLIFICATE, value, errCode)
                        If Not isOk Then
                            isOk = OpenFile(PATH_FATTURE_DIFFERITE_DETTAGLIATE, value, errCode)
                        End If
                    End If
                Case _Enumerazioni.ValueDocumentType.AttestatoVendita
                    isOk = OpenFile(PATH_ATTESTATI_EMESSI_DETTAGLIATI, value, errCode)
                    If Not isOk Then
                        isOk = OpenFile(PATH_ATTESTATI_EMESSI_SEMPLIFICATI, value, errCode)
                    End If
                Case _Enumerazioni.ValueDocumentType.Ricevuta
                    isOk = OpenFile(PATH_RICEVUTE_EMESSE, value, errCode)
                Case _Enumerazioni.ValueDocumentType.ScontrinoParlante

                Case _Enumerazioni.ValueDocumentType.U88_PAT
                    isOk = OpenFile(PATH_U88_PAT, value, errCode)
                Case _Enumerazioni.ValueDocumentType.VenditaCarteValori
                    isOk = OpenFile(PATH_VENDITE_CARTE_VALORI, value, errCode)
            End Select


            ' The not-found message and the error-code message are checked independently, so an
            ' exception inside OpenFile can lead to both being shown.
            If Not isOk Then
                Msg.Err(_DG("88880578"), True)
            End If

            Select Case errCode

                Case 0

                Case Else
                    Msg.Err(_DG("88880505"), True)
            End Select


        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", , _VG_errMode), True)

        End Try
    End Sub

    ''' <param name="nameFolder"> UNC of the directory to open </param>
    ''' <param name="valuesDoc"> was passed a structure that represents the certain document </param>
    ''' <param name="errCode"> function output, set to -1 if an exception was thrown </param>
    Private Function OpenFile(ByVal nameFolder As String, ByRef valuesDoc As _Strutture.DocumentoForRicerca, ByRef errCode As Short) As Boolean
        Dim isOk As Boolean
        Dim files() As String

        Try

            ' A missing folder shows the "no documents issued" message and returns False without
            ' touching errCode. An empty folder returns False silently.
            If Directory.Exists(nameFolder) Then

                files = Directory.GetFiles(nameFolder)

                If files.Length > 0 Then

                    isOk = False

                    Dim i As Integer
                    Dim nameFileFromFolder As String
                    Dim nomeDaTrovare As String

                    ' The target name is computed once and then compared with every file's bare
                    ' name after trimming. The comparison is ordinal and case-sensitive, and the
                    ' loop does not stop at the first match.
                    nomeDaTrovare = GetNameDocToFound(valuesDoc)

                    For i = 0 To files.Length - 1
                        nameFileFromFolder = OttieniNomeFile(files(i).Trim)
                        If nameFileFromFolder.Trim.Equals(nomeDaTrovare.Trim) Then
                            '-- l'utente vede il pdf aperto dall’applicazione di default
                            System.Diagnostics.Process.Start(files(i))
                            isOk = True
                        End If
                    Next

                End If

            Else
                Msg.Err(_DG("88880576"), True) '-- non ci sono documenti emessi
            End If

        Catch ex As Exception

            ' The exception is traced but not shown here. The caller learns of it only through
            ' errCode being set to -1, with isOk left as it stood.
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", , _VG_errMode)

            errCode = -1

        End Try

        Return isOk
    End Function

    ''' <summary>
    ''' Walks the path backwards one character at a time until it meets a backslash, rebuilding the
    ''' tail. "C:\A\12_x.pdf" gives "12_x.pdf". A path with no backslash returns whole, and a path
    ''' ending in a backslash returns "".
    ''' </summary>
    Private Function OttieniNomeFile(ByVal percorso As String) As String
        Dim Risultato As String = ""
        For N As Integer = Len(percorso) To 1 Step -1
            If Mid(percorso, N, 1) <> "\" Then
                Risultato = Mid(percorso, N, 1) & Risultato
            Else
                Exit For
            End If
        Next
        Return Risultato
    End Function

    ''' <summary>
    ''' No return type is declared, so the result is an Object. Numero and Data are joined by their
    ''' default string conversions, so Numero 12 and Data "X" give "12_X.pdf", and a match depends
    ''' entirely on how Data renders as text.
    ''' </summary>
    Private Function GetNameDocToFound(ByRef value As _Strutture.DocumentoForRicerca)
        Return value.Numero & "_" & value.Data & ".pdf"
    End Function

#End Region

#Region " Properties "

    Public Property CodCliente() As String
        Get
            Return _codCliente
        End Get
        Set(ByVal Value As String)
            _codCliente = Value
        End Set
    End Property

    ''' <summary>
    ''' The value 4997 switches _openFromOrdini on. Any other value leaves that flag as it was and
    ''' never sets it back to False.
    ''' </summary>
    Public WriteOnly Property ContoAttivo() As Integer
        Set(ByVal Value As Integer)
            _contoAttivo = Value

            If Value = 4997 Then
                _openFromOrdini = True
            End If

        End Set
    End Property

    Public WriteOnly Property PLAYAcodImpegno() As String
        Set(ByVal Value As String)
            _PLAYAcodImpegno = Value
        End Set
    End Property

    Public WriteOnly Property PLAYAdocType() As Byte
        Set(ByVal Value As Byte)
            _PLAYAdocType = Value
        End Set
    End Property

    Public ReadOnly Property IsMakeDocument() As Boolean
        Get
            Return _isBeenMakeDocument
        End Get
    End Property

    ''' <summary>
    ''' Reading this property has side effects. When AdE payments are in use and
    ''' _VG_Documenti_SMALL_Type is not 2, it writes the code from ADE_returnCodicePagamentoBELNEZA
    ''' into _txtCodPagamento. Otherwise it re-runs the combo's SelectedValueChanged handler with
    ''' Nothing arguments. Either way it then returns the text box content.
    ''' </summary>
    Public ReadOnly Property CodPagamento() As String
        Get


            If Not noAdEPagamenti() AndAlso _VG_Documenti_SMALL_Type <> 2 Then
                _txtCodPagamento.Text = ADE_returnCodicePagamentoBELNEZA()
            Else
                _cmbDenPagamento_SelectedValueChanged(Nothing, Nothing)
            End If

            Return _txtCodPagamento.Text
        End Get
    End Property

    Public ReadOnly Property CodDocumento() As String
        Get
            Return _codDocumento
        End Get
    End Property

    Public WriteOnly Property VariazionePrecendente() As Decimal
        Set(ByVal Value As Decimal)
            _variazionePrec = Value
        End Set
    End Property

    Public WriteOnly Property VariazioneClienteGiaApplicata() As Boolean
        Set(ByVal Value As Boolean)
            _variazioneClienteGiaApplicata = Value
        End Set
    End Property

    Public ReadOnly Property VariazioneNuova() As Decimal
        Get
            Return _variazione
        End Get
    End Property

    Public WriteOnly Property TotaleScontatoPrecedente() As Decimal
        Set(ByVal Value As Decimal)
            ' The previous discounted total is stored in _totaleNonScontato.
            _totaleNonScontato = Value
        End Set
    End Property

    Public ReadOnly Property DocType() As _Enumerazioni.ValueDocumentType
        Get
            Return _documentType
        End Get
    End Property

    ''' <summary>
    ''' This property and the five like it below all call ShowReportFromFolder when Numero is not
    ''' Nothing. The folder searched depends on _documentType, not on which property was set.
    ''' </summary>
    Public WriteOnly Property DdtEmessi() As _Strutture.DocumentoForRicerca
        Set(ByVal Value As _Strutture.DocumentoForRicerca)
            If Not IsNothing(Value.Numero) Then
                ShowReportFromFolder(Value)
            End If
        End Set
    End Property

    Public WriteOnly Property FattureEmesse() As _Strutture.DocumentoForRicerca
        Set(ByVal Value As _Strutture.DocumentoForRicerca)
            If Not IsNothing(Value.Numero) Then
                ShowReportFromFolder(Value)
            End If
        End Set
    End Property

    Public WriteOnly Property AttestatiEmessi() As _Strutture.DocumentoForRicerca
        Set(ByVal Value As _Strutture.DocumentoForRicerca)
            If Not IsNothing(Value.Numero) Then
                ShowReportFromFolder(Value)
            End If
        End Set
    End Property

    Public WriteOnly Property RicevuteEmesse() As _Strutture.DocumentoForRicerca
        Set(ByVal Value As _Strutture.DocumentoForRicerca)
            If Not IsNothing(Value.Numero) Then
                ShowReportFromFolder(Value)
            End If
        End Set
    End Property

    Public WriteOnly Property U88Pat() As _Strutture.DocumentoForRicerca
        Set(ByVal Value As _Strutture.DocumentoForRicerca)
            If Not IsNothing(Value.Numero) Then
                ShowReportFromFolder(Value)
            End If
        End Set
    End Property

    Public WriteOnly Property CarteValori() As _Strutture.DocumentoForRicerca
        Set(ByVal Value As _Strutture.DocumentoForRicerca)
            If Not IsNothing(Value.Numero) Then
                ShowReportFromFolder(Value)
            End If
        End Set
    End Property

    Public ReadOnly Property FatturaImmediata() As _Strutture.DatiReportFATTURE_EMESSE
        Get
            Return _structFattImm
        End Get
    End Property

    ''' <summary>
    ''' Runs two stored procedures through one command, one adapter and the caller's transaction.
    ''' The output flag of the first is fed as input to the second. The receipt number comes from
    ''' the first result, and it is blanked whenever the second returns any row.
    ''' </summary>
    Private Function NextNumeroScontrino(ByVal IDConto As Long, ByVal CodOperatore As String, ByVal CodPostazione As String, ByVal pCmd As SqlClient.SqlCommand, ByVal trans As SqlClient.SqlTransaction) As String
        Dim ret As String = ""
        Dim parameter As SqlClient.SqlParameter = Nothing
        Dim iErr As Integer
        Dim errMsg As String
        Dim ultimoScontrinoSet As Boolean = False
        Dim dtspc As New DataTable("SCONTRINO")
        Dim dtspcnonfisc As New DataTable("SCONTRINONONFISC")
        Dim cont As Integer = 0
        Dim contNonFisc As Integer = 0

        Try
            ' The adapter wraps pCmd itself, so each Fill runs whatever text and parameters the
            ' command holds at that moment.
            Dim da As New SqlClient.SqlDataAdapter(pCmd)
            With pCmd
                .Parameters.Clear()
                .Transaction = trans
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_SCONTRINO"
                AddParameter(pCmd, "@idConto", ParameterDirection.Input, IDConto, SqlDbType.BigInt)
                AddParameter(pCmd, "@codOperatore", ParameterDirection.Input, CodOperatore, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@codPostazione", ParameterDirection.Input, CodPostazione, SqlDbType.NChar, 10)
                AddParameter(pCmd, "@cnr", ParameterDirection.Input, 0, SqlDbType.Bit)
                pCmd.Parameters.Add(GetParDecimal__IN("@restoTicket", 0D, 18, 9))
                pCmd.Parameters.Add(GetParDecimal__IN("@restoConto", 0D, 18, 9))
                parameter = AddParameter(pCmd, "@ultimoScontrinoSet", ParameterDirection.Output, 0, SqlDbType.Bit)
            End With

            da.Fill(dtspc)

            ' The output flag is read only after Fill has run the procedure. A DBNull value leaves
            ' the flag False.
            If Not IsDBNull(parameter.Value) Then ultimoScontrinoSet = Boolean.Parse(parameter.Value)

            ' Parameters.Clear leaves Transaction set, so the second procedure runs inside the
            ' same transaction as the first.
            With pCmd
                .Parameters.Clear()
                ' gestione dello scontrino non fiscale
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_SCONTRINO_NON_FISCALE"
                AddParameter(pCmd, "@idConto", ParameterDirection.Input, IDConto, SqlDbType.BigInt)
                AddParameter(pCmd, "@codOperatore", ParameterDirection.Input, CodOperatore, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@codPostazione", ParameterDirection.Input, CodPostazione, SqlDbType.NChar, 10)
                AddParameter(pCmd, "@cnr", ParameterDirection.Input, 0, SqlDbType.Bit)
                pCmd.Parameters.Add(GetParDecimal__IN("@restoTicket", 0D, 18, 9))
                pCmd.Parameters.Add(GetParDecimal__IN("@restoConto", 0D, 18, 9))
                AddParameter(pCmd, "@ultimoScontrinoSet", ParameterDirection.Input, ultimoScontrinoSet, SqlDbType.Bit)
                AddParameter(pCmd, "@nonFiscaleOnDemand", ParameterDirection.Input, 0, SqlDbType.Bit)
            End With

            da.Fill(dtspcnonfisc)
            ' Plancia._Controllo is called again until it returns 0. Each positive code is decoded
            ' and shown modally before the retry, while a negative non-zero code loops without any
            ' message.
            If dtspc.Rows.Count > 0 Then
                Do
                    iErr = Plancia._Controllo(dtspc, True)
                    If iErr > 0 Then
                        errMsg = Plancia._DecodeERR(iErr)
                        Msg.Err(errMsg, True)
                    End If
                Loop While (iErr <> 0)

                ret = Plancia._NProssimoScontrino(dtspc)
            End If

            If dtspcnonfisc.Rows.Count > 0 Then
                ' in pratica quando c'è lo scontrino non fiscale non viene
                ' assegnato un numero di scontrino
                ret = ""
            End If


            ' The tables are disposed only on the success path. After an exception the error is
            ' shown and ret is returned as it stood, which is "" if the failure came before the
            ' number was read.
            dtspc.Dispose()
            dtspcnonfisc.Dispose()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", , _VG_errMode), True)
        End Try

        Return ret
    End Function

#End Region

    Public WriteOnly Property _visualizzaReportDaRemoto_() As Boolean
        Set(ByVal value As Boolean)
            _visualizzaReportDaRemoto = value
        End Set
    End Property


    Private Sub _txtIBan_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtIBan.KeyUp
        Try
            Select Case _txtIBan.Text.Trim.Length
                ' Under 14 characters nothing happens. At exactly 14, Backspace clears the bank
                ' description. From 15 characters on, the bank is looked up when its box is empty
                ' or Enter is pressed.
                Case 0 To 13

                Case 14
                    If e.KeyCode = Keys.Back Then
                        _txtBanca.Text = ""
                    End If
                Case Else
                    ' Mid is 1-based, so characters 6 to 15 of the trimmed IBAN are passed. In the
                    ' Italian IBAN layout these are the five-digit ABI followed by the five-digit
                    ' CAB.
                    If _txtBanca.Text.Trim = "" Or e.KeyCode = Keys.Enter Then _txtBanca.Text = ARCHIVIO_BANCHE_AGENZIE_GetDescrizione_ByABICAB(Mid(_txtIBan.Text.Trim, 6, 10))
            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", , _VG_errMode), True)
        End Try
    End Sub


End Class
