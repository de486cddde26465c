' Builds and renders the detailed sales-certificate report, and loads certificate line data from
' the database. StampaReportAttestatoVendita fills 22 named report parameters from the merchant,
' the customer, form controls and form-level totals and document data. It then wraps the supplied
' line table in a DataSet and passes both to NuovaReportViewer with a timestamped PDF path, which
' is kept in _PathPdf. GetDatiForATTImmediato replaces _DatiLineeDoc with the rows returned by the
' SP_GET_ATT_IMMEDIATI stored procedure for the active account and workstation.
Option Explicit On
Imports System.Data.SqlClient
Imports System.Data.OleDb

Partial Public Class A130_Documentistica
    Inherits System.Windows.Forms.Form


#Region "Dichiarazioni"


#End Region

#Region "ATTESTATI DI VENDITA DETTAGLIATI"

    ''' <summary>
    ''' Returns True once the report has been handed to the viewer (and shown, if requested). It
    ''' returns False after any exception, having reported the error and removed any PDF already
    ''' present at _PathPdf.
    ''' </summary>
    Private Function StampaReportAttestatoVendita(ByVal esercente As Esercente, ByVal cliente As _Strutture.Cliente, ByVal DettaglioLinee As DataTable, Optional ByVal visualizzaPdf As Boolean = True) As Boolean
        Try
            ' Resetting the path first means a failure before the path is built finds no file to
            ' delete in the Catch block.
            _PathPdf = String.Empty
            ' With price precision active, 12.5 is formatted as "12.5000"; otherwise it is
            ' "12.50". This applies to the three totals below.
            Dim mask As String = IIf(Libreria_Impostazioni._VG_PRECISIONEPREZZI_Attivo, "0.0000", "0.00")

            ' Upper bound 21 gives 22 slots (0 to 21), one per report field set below. Adding a
            ' field means enlarging this array.
            Dim _ParRPT(21) As _Strutture.ParametroReport

            '
            ' ### AZIENDA/MITTENTE
            ' 
            _ParRPT(0).NomeCampo = "AziendaR1"
            ' Uses the company name when present, otherwise "Surname - Name". The customer name at
            ' index 17 follows the same rule.
            If Not esercente._DA_denominazione.Trim = String.Empty Then
                _ParRPT(0).Valore = esercente._DA_denominazione.Trim
            Else
                _ParRPT(0).Valore = esercente._DA_cognome.Trim & " - " & esercente._DA_nome.Trim
            End If

            _ParRPT(1).NomeCampo = "AziendaR2"
            _ParRPT(1).Valore = esercente._DA_indirizzo & " n. " & esercente._DA_numCivico

            _ParRPT(2).NomeCampo = "AziendaR3"
            _ParRPT(2).Valore = esercente._DA_cap & " " & esercente._DA_comune & "(" & esercente._DA_prov & ") - " & esercente._DA_nazione

            _ParRPT(3).NomeCampo = "AziendaR4"

            Dim _PIVA_CFis As String = ""
            ' Each later item is appended after a CRLF, so the report shows VAT number, tax code,
            ' bank and IBAN on separate lines, skipping empty ones.
            If Not esercente._DA_codice = "" Then
                _PIVA_CFis = "P.IVA: " & esercente._DA_codice & " "
            End If
            If Not esercente._DA_cFiscale = "" Then
                _PIVA_CFis = _PIVA_CFis & vbCrLf & "C.FISC: " & esercente._DA_cFiscale & " "
            End If

            If Not AppParameters.ProprietarioBanca = "" Then
                _PIVA_CFis = _PIVA_CFis & vbCrLf & "Banca: " & AppParameters.ProprietarioBanca.Trim
            End If
            If Not _txtIBan.Text.Trim.Trim = "" Then
                _PIVA_CFis = _PIVA_CFis & vbCrLf & "Iban: " & _txtIBan.Text.Trim
            End If

            _ParRPT(3).Valore = _PIVA_CFis
            '
            ' ### DESTINATARIO
            ' 
            _ParRPT(4).NomeCampo = "DestinatarioR2"
            _ParRPT(4).Valore = cliente.via & " n. " & cliente.ADE_NumeroCivico

            _ParRPT(5).NomeCampo = "DestinatarioR3"
            _ParRPT(5).Valore = cliente.nomecomune

            _ParRPT(6).NomeCampo = "DestinatarioR4"
            _ParRPT(6).Valore = cliente.piva

            _ParRPT(7).NomeCampo = "DestinatarioR7"
            _ParRPT(7).Valore = cliente.codfisc

            _ParRPT(8).NomeCampo = "Note"
            _ParRPT(8).Valore = _txt_note.Text.Trim
            _ParRPT(9).NomeCampo = "Iban"
            _ParRPT(9).Valore = cliente.IBAN
            _ParRPT(10).NomeCampo = "Banca"
            _ParRPT(10).Valore = cliente.IBANDESC
            _ParRPT(11).NomeCampo = "Pagamento"
            _ParRPT(11).Valore = _cmbDenPagamento.Text.Trim


            ' Province and postcode come from _clienteCorrente, not from the cliente argument.
            _ParRPT(12).NomeCampo = "DestinatarioR5"
            _ParRPT(12).Valore = _clienteCorrente.prov

            _ParRPT(13).NomeCampo = "DestinatarioR6"
            _ParRPT(13).Valore = _clienteCorrente.cap


            ' ### DATI GENERALI DOCUMENTO
            _ParRPT(14).NomeCampo = "Numero"
            _ParRPT(14).Valore = _DatiGeneraliDoc.Numero

            ' ### Data documento formato DD/MM/YYYY
            _ParRPT(15).NomeCampo = "DataDocumento"
            ' Day 5 and month 3 become "05/03/" followed by the four-digit year.
            _ParRPT(15).Valore = Format(Me._DatiGeneraliDoc.Data.Day, "00").ToString & "/" & Format(Me._DatiGeneraliDoc.Data.Month, "00").ToString & "/" & Format(Me._DatiGeneraliDoc.Data.Year, "0000").ToString

            '
            ' ### DESTINATARIO
            ' 
            _ParRPT(16).NomeCampo = "DestinatarioR1"
            _ParRPT(16).Valore = ""

            _ParRPT(17).NomeCampo = "Cliente"

            If Not cliente.denominazione.Trim = String.Empty Then
                _ParRPT(17).Valore = cliente.denominazione.Trim
            Else
                _ParRPT(17).Valore = cliente.cognome.Trim & " - " & cliente.nome.Trim
            End If

            _ParRPT(18).NomeCampo = "TotaleMerceScontata"
            ' The discounted total is goods plus variation, so a 100 total with a -10 variation
            ' prints 90 when the mask is "0.00".
            _ParRPT(18).Valore = Format(_totaleMerce + _totaleVariazione, mask)

            _ParRPT(19).NomeCampo = "ScontoSuTotale"
            _ParRPT(19).Valore = Format(_totaleVariazione, mask)

            _ParRPT(20).NomeCampo = "TotaleMerce"
            _ParRPT(20).Valore = Format(_totaleMerce, mask)

            _ParRPT(21).NomeCampo = "TIPO"
            _ParRPT(21).Valore = ""

            '
            ' ### DEFINIZIONI DOC/REPORTS
            '
            Dim TipoStampa As String = "BCK_" & Format(DatePart(DateInterval.Day, Now), "00") & "_" & Format(DatePart(DateInterval.Month, Now), "00") & "_" & Format(DatePart(DateInterval.Year, Now), "0000") & "_" & Format(DatePart(DateInterval.Hour, Now), "00") & Format(DatePart(DateInterval.Minute, Now), "00") & Format(DatePart(DateInterval.Second, Now), "00") & "_"

            ' TipoStampa is "BCK_" plus DD_MM_YYYY_HHMMSS_ of the current time, for example
            ' "..._090703_" at 09:07:03. A partial certificate also sets TIPO to "PARZIALE" and
            ' adds "PARZ_"; every other type adds "IMM_".
            If _documentType = _Enumerazioni.ValueDocumentType.AttestatoVendita Then
                _ParRPT(21).Valore = "PARZIALE"
                TipoStampa &= "PARZ_"
            Else
                TipoStampa &= "IMM_"
            End If

            ' The file name joins the prefix, the sanitised customer name, the document number and
            ' DDMM plus the year. The time-of-day part keeps repeated prints apart.
            _PathPdf = AppParameters.Path & "\Reports\Effettivi" & "\ATTESTATI_VENDITA_DETTAGLIATI\" & TipoStampa & ReplaceCaratteriNonValidi(_clienteCorrente.denominazione.Trim) & "_" & _DatiGeneraliDoc.Numero & "_" & Format(Me._DatiGeneraliDoc.Data.Day, "00") & Format(Me._DatiGeneraliDoc.Data.Month, "00") & Me._DatiGeneraliDoc.Data.Year.ToString & ".pdf"

            Dim mySet As New DataSet("SETDATI")
            ' DataTable.Add throws if this table already belongs to another DataSet. The exception
            ' then lands in the Catch block.
            mySet.Tables.Add(DettaglioLinee)

            Dim myPReviewer As New NuovaReportViewer

            myPReviewer.VisualizzaReport(AppParameters.Path & "\Reports\Templates\ATTESTATI_EMESSI Templates" & "\StampaAttestatoVenditaImmediatoDettagliato.rpt", _ParRPT, mySet, Me._PathPdf)

            ' ShowDialog blocks until the preview is closed. The viewer is disposed in both cases.
            If visualizzaPdf = True Then myPReviewer.ShowDialog(Me)
            myPReviewer.Dispose()

            Return True
        Catch ex As Exception
            ' Deletes the PDF only if it already exists, so a failed print does not leave a file
            ' behind at this path.
            If System.IO.File.Exists(_PathPdf) = True Then
                System.IO.File.Delete(_PathPdf)
            End If
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Return False
        End Try

    End Function

#End Region

#Region "GET-DATI"

    Private Sub GetDatiForATTImmediato(ByRef errCode As Int32)
        Try
            ' Each call discards the previous table and starts from an empty one named
            ' RPT_ATT_EMESSI.
            _DatiLineeDoc = New DataTable("RPT_ATT_EMESSI")
            Dim SqlParam(2) As SqlClient.SqlParameter

            Using cn As New SqlClient.SqlConnection(GestioneDB.CNS(0))
                cn.Open()

                ' The three parameters filter by active account, excluded group code and current
                ' workstation.
                SqlParam(0) = GestioneDB.GetPar__IN("@idconto", _contoAttivo, SqlDbType.BigInt, 0)
                SqlParam(1) = GestioneDB.GetPar__IN("@codGruppoEscluso", _VG_DOCUMENTI_GRUPPO_ESCLUSO, SqlDbType.NChar, 16)
                SqlParam(2) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)

                GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_GET_ATT_IMMEDIATI", SqlParam, _DatiLineeDoc)

            End Using

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            ' errCode is only written on failure. On success it keeps whatever value the caller
            ' passed in.
            errCode = -1
        End Try
    End Sub

#End Region

End Class
