' Prints the document currently open in the form and lets the user replace a product on a receipt
' line by searching it by description. The search fills TABELLARICERCADESC from a stored procedure
' and shows it in _dgv_ListaXDescrizione. A click or Enter on a result rewrites the line
' identified by _univoco, reloads the body grid and puts the cursor on that line's quantity. The
' print button loads the customer into _clienteCorrente, picks a report by _bnAttivo and clears
' the customer again at the end, so the report builders only see it during that handler.
Imports System.Drawing
Imports System.Data.SqlClient

Partial Public Class A135_Documentistica
    Inherits System.Windows.Forms.Form


#Region "Dichiarazioni"

#End Region


#Region "Ricerca X DESCRIZIONE "

    ''' <summary>
    ''' Runs the prefix search on the text typed in tbc and shows the matches in the description
    ''' grid; with no text or no match the grid is hidden. Errors are shown to the user and the
    ''' connection is always released in Finally.
    ''' </summary>
    Private Sub LoadGridRicercaForDesc()
        Dim CNDESC As New SqlClient.SqlConnection
        Try

            ' Emptying the table first means that a search with no results leaves nothing from the
            ' previous search behind in the bound grid.
            TABELLARICERCADESC.Rows.Clear()


            CNDESC.ConnectionString = GestioneDB.CNS
            CNDESC.Open()


            ' Both conditions test for a non-empty text, so the stored procedure runs only when
            ' something has been typed.
            If tbc.Text.Length > 0 And tbc.Text.Equals("") = False Then


                ' The bound 4 gives five parameters, indexes 0 to 4. The supplier is fixed to
                ' empty with multi-supplier off, and the number of rows is capped by
                ' _VG_NEW_ORDINI_TOPN_RICERCA.
                Dim parDESC(4) As SqlClient.SqlParameter
                parDESC(0) = GestioneDB.GetPar__IN("@prefx", tbc.Text, SqlDbType.VarChar, 200)
                parDESC(1) = GestioneDB.GetPar__IN("@modalita", 2, SqlDbType.TinyInt)


                parDESC(2) = GestioneDB.GetPar__IN("@codFornitore", String.Empty, SqlDbType.NChar, 16)
                parDESC(3) = GestioneDB.GetPar__IN("@abilitaMultiFornitori", False, SqlDbType.Bit)
                parDESC(4) = GestioneDB.GetPar__IN("@topN", _VG_NEW_ORDINI_TOPN_RICERCA, SqlDbType.Int)


                GestioneDB.FillDataTableBySPInTransazione(CNDESC, Nothing, "SP_NEW_ORDINI_SELECT_PRODOTTO_BYPREFISSO", parDESC, TABELLARICERCADESC)


                If TABELLARICERCADESC.Rows.Count > 0 Then


                    ' Binding the same DataTable that the click handlers clear later is what lets
                    ' clearing its rows empty the grid.
                    _dgv_ListaXDescrizione.DataSource = TABELLARICERCADESC

                    _dgv_ListaXDescrizione.Visible = True
                    ' Clearing the selection leaves no row highlighted, so Enter or a click acts
                    ' only on the row the user picks.
                    _dgv_ListaXDescrizione.ClearSelection()

                    'LA VERIFICA VIEME FATA SE IL PRODOTTO RIENTRA RA QUELLI + VANTAGGIOSI PER IL CLIENTE O MENO. SE RIENTRA NEL + VANTAGGOSO AVRA' UNA COLORAZONE + PICCOLA SULLE CELLE PREZZO, NELLA TABELLA DELLA RICERCA + SPECIFICA.
                    For Each row As DataGridViewRow In _dgv_ListaXDescrizione.Rows
                        ' A row with VANTAGGIOSO equal to 1 gets a bold, size 10, light red price
                        ' cell. Any other value keeps the default style.
                        If _dgv_ListaXDescrizione.Rows(row.Index).Cells("VANTAGGIOSO").Value = 1 Then
                            ' The cell gets a new style built from its current one before font and
                            ' colour change, so the change applies to this cell only.
                            _dgv_ListaXDescrizione.Rows(row.Index).Cells("PREZZO").Style = New DataGridViewCellStyle(_dgv_ListaXDescrizione.Rows(row.Index).Cells("PREZZO").Style)
                            _dgv_ListaXDescrizione.Rows(row.Index).Cells("PREZZO").Style.Font = New Drawing.Font(_VG_FONT_ROW_RICERCA_NEW_ORDINI.Name, 10, FontStyle.Bold)
                            _dgv_ListaXDescrizione.Rows(row.Index).Cells("PREZZO").Style.ForeColor = Color.FromArgb(255, 128, 128)
                        End If
                    Next
                Else

                    _dgv_ListaXDescrizione.Visible = False
                End If
            Else
                ' The grid is checked for Nothing before it is hidden, so an empty search does not
                ' fail when the grid is not there.
                If IsNothing(_dgv_ListaXDescrizione) = False Then
                    _dgv_ListaXDescrizione.Visible = False
                End If

            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, String.Empty, String.Empty, _VG_errMode), True)
        Finally
            GestioneDB.KillConn(CNDESC)
        End Try
    End Sub


    ''' <summary>
    ''' Replaces the product on the receipt line with the clicked result, reloads the body and moves
    ''' to the edited line. The grid is hidden and the results are cleared in every case.
    ''' </summary>
    Private Sub _dgv_ListaXDescrizione_CellMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgv_ListaXDescrizione.CellMouseClick

        ' RowIndex -1 is the column header, so sorting clicks never change a line.
        If e.RowIndex = -1 Then Exit Sub
        Dim QualeGriglia As DataGridView = Nothing
        Try
            QualeGriglia = New DataGridView
            QualeGriglia = CType(sender, DataGridView)
            ' Code, price and supplier code are read from the grid's current row. A null PREZZO or
            ' CODICE makes the conversion throw, which ends in the Catch.
            If Me.modificaRigaScontrino(CStr(QualeGriglia("CODICE", QualeGriglia.CurrentCell.RowIndex).Value), CDec(QualeGriglia("PREZZO", QualeGriglia.CurrentCell.RowIndex).Value), CStr(QualeGriglia("CODICEFORNITORE", QualeGriglia.CurrentCell.RowIndex).Value)) Then
                Me.caricaCorpo()
                findProdottoInGriglia()
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, String.Empty, String.Empty, _VG_errMode), True)
        Finally

            If IsNothing(QualeGriglia) = False Then
                QualeGriglia.Visible = False
                QualeGriglia = Nothing
                ' The clear is posted with BeginInvoke, so it runs after the mouse event has
                ' finished dispatching, not while the grid is still handling the click on a row of
                ' its own data source.
                BeginInvoke(New MethodInvoker(AddressOf TABELLARICERCADESC.Rows.Clear))
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Does the same as the click handler, but only for the Enter key. Other keys go through
    ''' without touching the grid or the table.
    ''' </summary>
    Private Sub _dgv_ListaXDescrizione_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles _dgv_ListaXDescrizione.KeyDown
        Dim QualeGriglia As DataGridView = Nothing
        Try
            If e.KeyData = Keys.Enter Then

                QualeGriglia = New DataGridView
                QualeGriglia = CType(sender, DataGridView)

                If Me.modificaRigaScontrino(CStr(QualeGriglia("CODICE", QualeGriglia.CurrentCell.RowIndex).Value), CDec(QualeGriglia("PREZZO", QualeGriglia.CurrentCell.RowIndex).Value), CStr(QualeGriglia("CODICEFORNITORE", QualeGriglia.CurrentCell.RowIndex).Value)) Then
                    Me.caricaCorpo()
                    findProdottoInGriglia()
                End If

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, String.Empty, String.Empty, _VG_errMode), True)
        Finally

            ' The cleanup repeats the Enter test, because QualeGriglia is only set for Enter. For
            ' other keys the results must stay visible.
            If e.KeyData = Keys.Enter Then
                If Not IsNothing(QualeGriglia) Then
                    QualeGriglia.Visible = False
                    QualeGriglia = Nothing
                    ' Here the rows are cleared at once rather than posted, unlike in the mouse
                    ' handler.
                    TABELLARICERCADESC.Rows.Clear()
                End If
            End If

        End Try

    End Sub


    Private Function modificaRigaScontrino(ByVal codiceProdotto As String, ByVal prezzo As Decimal, ByVal codiceFornitore As String) As Boolean

        Dim res As Boolean = False

        Dim CN As New SqlClient.SqlConnection
        Try
            CN.ConnectionString = GestioneDB.CNS
            CN.Open()

            ' The bound 5 gives six parameters. The last one is the output flag read after the
            ' call.
            Dim Par(5) As SqlClient.SqlParameter

            Par(0) = GestioneDB.GetPar__IN("@univoco", _univoco, SqlDbType.NChar, 16)

            Par(1) = GestioneDB.GetPar__IN("@codoperatore", Operatore._codice, SqlDbType.NChar, 16)

            Par(2) = GestioneDB.GetPar__IN("@codazienda", AppParameters.Azienda, SqlDbType.NChar, 3)

            Par(3) = GestioneDB.GetPar__IN("@codiceProdotto", codiceProdotto, SqlDbType.NChar, 16)

            ' The price is sent with precision 18 and scale 9, matching the decimal read from the
            ' PREZZO column.
            Par(4) = GestioneDB.GetParDecimal__IN("@prezzo", prezzo, 18, 9)

            Par(5) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit)

            GestioneDB.EseguiSPInTransazione(CN, Nothing, "SP_NEWDOCUMENTI_CHANGE_PRODOTTO_IN_RIGA_SCONTRINO", Par)

            ' False stays the result unless the procedure sets @esito, so a caller that gets False
            ' skips the reload and the focus step.
            res = CBool(Par(5).Value)

        Catch ex As Exception
            Throw ex
        Finally

            GestioneDB.KillConn(CN)

        End Try

        Return res

    End Function

    ''' <summary>
    ''' After caricaCorpo has reloaded _dgv_corpo, looks for the row whose UNIVOCO matches _univoco,
    ''' makes its QTA cell current and opens it for editing.
    ''' </summary>
    Private Sub findProdottoInGriglia()

        Dim qualeGriglia As DataGridView = Nothing

        Try
            qualeGriglia = New DataGridView
            qualeGriglia = _dgv_corpo
            Dim conta As Integer
            conta = 0
            ' RowCount is read once. The loop only moves the current cell and never adds or
            ' removes rows, so the bound stays valid.
            conta = qualeGriglia.RowCount

            For indice As Integer = 0 To conta - 1

                If qualeGriglia("UNIVOCO", indice).Value = _univoco Then

                    qualeGriglia.CurrentCell = qualeGriglia("QTA", indice)
                    qualeGriglia.ClearSelection()
                    ' BeginEdit(True) selects the whole cell content, so typing a number replaces
                    ' the old quantity.
                    qualeGriglia.BeginEdit(True)
                    ' Clearing _univoco ends the link to the edited line. Later rows in the loop
                    ' are compared with an empty string instead.
                    _univoco = String.Empty
                    tbc = Nothing
                End If
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, String.Empty, String.Empty, _VG_errMode), True)
        Finally
            If IsNothing(qualeGriglia) = False Then

                qualeGriglia = Nothing
            End If

        End Try

    End Sub


#End Region


#Region "STAMPA DOCUMENTO"

    ''' <summary>
    ''' Prints the open document. It needs a customer code, and a causal code when causals are on
    ''' demand. The customer comes from the database, and _bnAttivo chooses among document reports,
    ''' U88 patentino, carte valori and sales certificates.
    ''' </summary>
    Private Sub _bnStampaDoc_Click(sender As Object, e As EventArgs) Handles _bnStampaDoc.Click

        Try

            ' With no customer code, nothing is printed and no message is shown.
            If _codCliente.Equals("") Then
                Exit Sub
            End If

            ' The causal is required only when _VG_CAUSALI_ON_DEMAND is "SI", in any letter case.
            If _VG_CAUSALI_ON_DEMAND.ToUpper = "SI" AndAlso _codCausale.Trim = String.Empty Then
                Msg.Info("Inserire la Causale per il Documento.", True)
                Exit Sub
            End If

            Dim ret As Short = 0

            _clienteCorrente = Me.GetClienteByCodeForDocumentistica(Me._codCliente, ret)

            ' The lookup reports failure with ret = -1, which here stops the print with a
            ' localized error.
            If ret = -1 Then

                Msg.Err(Localizzazione._DG("88880505"), True)

                Exit Sub

            End If

            Select Case _bnAttivo

                Case 1, 2, 3, 11, 13, 14, 15

                    ' Only types 2, 13 and 14 that already have an XML document are offered the
                    ' choice to rebuild the view from that XML. The normal report is skipped if
                    ' the user accepts.
                    If docXml() <> String.Empty AndAlso (_bnAttivo = 14 OrElse _bnAttivo = 2 OrElse _bnAttivo = 13) Then

                        If Msg.Question("Si desidera Visualizzare il documento in base al file xml generato?", True) Then
                            RigeneraReportfromXml(Nothing, Nothing, docXml)
                            Exit Sub
                        End If

                    End If

                    ' The summary and line data take the foreign-company variants when
                    ' isEsteraSocieta is true. The same test at 275 must agree, so summary and
                    ' lines come from the same source.
                    If isEsteraSocieta() Then
                        CalcoloDatiRiepilogoDocESTERA(_codDocumento, ret)
                    Else
                        CalcoloDatiRiepilogoDoc(_codDocumento, ret)
                    End If

                    ' ret is reused as an output of the summary step. Any non-zero value becomes
                    ' True and shows the split-payment / reverse-charge warning, but printing
                    ' still goes on.
                    If ret Then Msg.Info("La Scissione dei pagamenti nell'Esigibilità IVA non è compatibile con la natura Reverse Charge, modificare i dati.", True)

                    ' A grouped deferred invoice needs all three conditions. The user is asked
                    ' only when the type is 14 and the setting is "SI", because AndAlso stops
                    ' evaluating as soon as a condition is false.
                    If _bnAttivo = 14 _
                        AndAlso _VG_FT_DIFFERITA_raggruppaCorpo.ToUpper() = "SI" _
                        AndAlso Msg.Question("Si desidera Visualizzare la Fattura Differita raggruppando il corpo per Categoria?", True) Then

                        GeneraReportRaggruppato(_dataDocumento,
                                                _numDocumento.ToString,
                                                _sezionale,
                                                _tipoSezionale,
                                                _EsercenteAttuale,
                                                _clienteCorrente,
                                                GetDatiDettaglioLineeDocRaggruppate(_codDocumento),
                                                True)

                    Else

                        If isEsteraSocieta() Then
                            GeneraReport(_dataDocumento,
                                         _numDocumento.ToString,
                                         _sezionale,
                                         _tipoSezionale,
                                         _EsercenteAttuale,
                                         _clienteCorrente,
                                         GetDatiDettaglioLineeDocESTERA(_codDocumento),
                                         True)
                        Else
                            GeneraReport(_dataDocumento,
                                         _numDocumento.ToString,
                                         _sezionale,
                                         _tipoSezionale,
                                         _EsercenteAttuale,
                                         _clienteCorrente,
                                         GetDatiDettaglioLineeDoc(_codDocumento),
                                         True)
                        End If

                    End If

                ' Each of cases 5, 6 and 12 calls FindTotalsForReports before its report, so the
                ' totals fields and _tabellaAliquote hold this document's values. Types 7 to 10
                ' print nothing.
                Case 4
                    generazioneReportU88PAT()

                Case 5
                    Me.FindTotalsForReports()
                    Me.generazioneReportCartevalori()


                Case 6
                    Me.FindTotalsForReports()

                    ' When _lngClick is set, the certificate is printed for the invoicing period
                    ' returned by ReturnPeriodoFatturazione. That call also says whether the dates
                    ' are missing, so the report can leave them out.
                    If _lngClick = True Then


                        Dim dateFatturazioneNonPresenti As Boolean = False

                        Dim DataInizioFatturazione As Date
                        Dim DataFineFatturazione As Date

                        ReturnPeriodoFatturazione(DataInizioFatturazione, DataFineFatturazione, dateFatturazioneNonPresenti)

                        StampaReportAttestatoVenditaSemplificato(DataInizioFatturazione, DataFineFatturazione, dateFatturazioneNonPresenti)

                    Else
                        StampaReportAttestatoVenditaIMMSemplificato()
                    End If

                Case 12
                    Me.FindTotalsForReports()

                    StampaReportAttestatoVenditaIMMSemplificato()

                Case 7
                Case 8
                Case 9
                Case 10

            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, String.Empty, String.Empty, _VG_errMode), True)
        Finally

            ' _clienteCorrente is cleared on every exit, so each print loads the customer again.
            _clienteCorrente = Nothing

        End Try

    End Sub

    Private Function getPagamentoDocumento() As String

        Dim res As String = String.Empty

        Try
            ' The Using block closes the connection even when the call throws.
            Using CN As New SqlConnection(GestioneDB.CNS)

                CN.Open()

                Dim par(1) As SqlParameter

                par(0) = GestioneDB.GetPar__IN("@codDoc", _codDocumento, SqlDbType.NChar, 16)

                par(1) = GestioneDB.GetPar_OUT("@descrizionePagamento", String.Empty, SqlDbType.NVarChar, 100)

                GestioneDB.EseguiSPInTransazione(CN, Nothing, "SP_NEWDOCUMENTI_RETURN_PAGAMENTO_FROM_CODEDOCUMENTO", par, 0)

                res = par(1).Value.ToString


            End Using

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, String.Empty, String.Empty, _VG_errMode), True)

            res = String.Empty

        End Try

        Return res

    End Function

    ''' <summary>
    ''' Recomputes the document totals for the current _bnAttivo and _codDocumento. Rows go into
    ''' _tabellaAliquote, and the four totals are formatted into fields that the reports read.
    ''' Errors are passed to the print handler.
    ''' </summary>
    Private Sub FindTotalsForReports()

        Dim CN As SqlConnection = Nothing

        Try
            ' Clearing the table first keeps rows from a previous print from mixing with these.
            _tabellaAliquote.Clear()

            CN = New SqlConnection()
            CN.ConnectionString = GestioneDB.CNS
            CN.Open()

            Dim Par(7) As SqlClient.SqlParameter

            Par(0) = GestioneDB.GetPar__IN("@tipoDoc", _bnAttivo, SqlDbType.TinyInt)

            Par(1) = GestioneDB.GetPar__IN("@codDocumento", _codDocumento, SqlDbType.NChar, 16)

            ' Four decimals are used when price precision is active, otherwise two.
            Par(2) = GestioneDB.GetPar__IN("@decimali", IIf(_VG_PRECISIONEPREZZI_Attivo = True, 4, 2), SqlDbType.TinyInt)

            Par(3) = GestioneDB.GetParDecimal_OUT("@totaleImponibile", 0, 18, 9)

            Par(4) = GestioneDB.GetParDecimal_OUT("@totaleIva", 0, 18, 9)

            Par(5) = GestioneDB.GetParDecimal_OUT("@totaleMerce", 0, 18, 9)

            Par(6) = GestioneDB.GetParDecimal_OUT("@totaleVariazione", 0, 18, 9)

            Par(7) = GestioneDB.GetPar__IN("@lngClick", _lngClick, SqlDbType.Bit)

            GestioneDB.FillDataTableBySPInTransazione(CN, Nothing, "SP_NEWDOCUMENTI_CALCOLO_TOTALI_DOCUMENTO", Par, _tabellaAliquote)

            ' Each output decimal is formatted with _stringaFormattazione, so the report gets
            ' strings, not numbers.
            _totaleImponibile = Format(Par(3).Value, _stringaFormattazione)

            _totaleIva = Format(Par(4).Value, _stringaFormattazione)

            _totaleMerce = Format(Par(5).Value, _stringaFormattazione)

            _totaleVariazione = Format(Par(6).Value, _stringaFormattazione)


        Catch ex As Exception
            Throw ex

        Finally
            GestioneDB.KillConn(CN)

        End Try

    End Sub

    ''' <summary>
    ''' Builds the nine parameters and the data set for the carte valori report and shows it
    ''' modally. It has no Try, so an error goes to the print handler's Catch.
    ''' </summary>
    Private Sub generazioneReportCartevalori()

        Dim myParameter(8) As _Strutture.ParametroReport

        Dim nCopie As Short = 0

        myParameter(0).NomeCampo = "numeroCartaValori"
        myParameter(0).Valore = _numDocumento

        myParameter(1).NomeCampo = "data"
        myParameter(1).Valore = _dataDocumento.ToString


        myParameter(2).NomeCampo = "acquirente"
        myParameter(2).Valore = _clienteCorrente.denominazione

        myParameter(3).NomeCampo = "domicilioFiscale"
        With _clienteCorrente

            myParameter(3).Valore = .via & ControlChars.NewLine & .cap & " " & .nomecomune & " (" & .prov & ")"

        End With

        myParameter(4).NomeCampo = "codiceFiscaleOIva"

        ' Tax identifier: with an empty VAT number the fiscal code alone is printed, with an empty
        ' fiscal code the VAT number alone. When both are present the result is "VAT - fiscal
        ' code". If both are empty the first branch prints the empty fiscal code.
        If _clienteCorrente.piva.Equals("") Then
            myParameter(4).Valore = _clienteCorrente.codfisc
        ElseIf _clienteCorrente.codfisc.Equals("") Then
            myParameter(4).Valore = _clienteCorrente.piva
        ElseIf Not _clienteCorrente.codfisc.Equals("") Then
            myParameter(4).Valore = _clienteCorrente.piva & " - " & _clienteCorrente.codfisc
        End If

        myParameter(5).NomeCampo = "proprietarioCognome"
        myParameter(5).Valore = AppParameters.Cognome_u88datafax

        myParameter(6).NomeCampo = "proprietarioNome"
        myParameter(6).Valore = AppParameters.nome_u88datafax

        myParameter(7).NomeCampo = "proprietarioComune"
        myParameter(7).Valore = AppParameters.Comune

        myParameter(8).NomeCampo = "Nriv"
        myParameter(8).Valore = AppParameters.Nrivendita

        Dim dataset As New DataSet("SETDATI")

        dataset.Tables.Add(Me.GetDatiForDocumento)

        Dim frm As New NuovaReportViewer
        Dim reportPath As String = ""
        ' The folder comes from the pathReports/cartevaloriemesse path attribute in
        ' Impostazioni.xml, appended to AppParameters.Path, followed by the fixed report file
        ' name.
        reportPath = AppParameters.Path & GestioneXml.GetValoreXML("..\..\Configs\Impostazioni.xml", "//pathReports/cartevaloriemesse/@path") & "\NEW_CARTE_VALORI_EMESSE.rpt"

        frm.VisualizzaReport(reportPath, myParameter, dataset, "")

        frm.ShowDialog(Me)
        ' The viewer is disposed explicitly because a form shown with ShowDialog is not disposed
        ' when it closes.
        frm.Dispose()


    End Sub


    ''' <summary>
    ''' Loads the U88 patentino lines and their totals, then shows the report with fifteen
    ''' parameters. If no lines are found, nothing is shown.
    ''' </summary>
    Private Sub generazioneReportU88PAT()

        Try
            Dim dataset As New DataSet("SETDATI")

            Dim quantitaTotale As SqlClient.SqlParameter = Nothing
            Dim importoLordoTotale As SqlClient.SqlParameter = Nothing
            Dim aggiTotale As SqlClient.SqlParameter = Nothing
            Dim importoNettoTotale As SqlClient.SqlParameter = Nothing
            Dim dataDoc As SqlClient.SqlParameter = Nothing

            ' The five parameters start as Nothing and their Value is read below, so
            ' GetDatiForU88Pat must assign them while filling the table.
            dataset.Tables.Add(GetDatiForU88Pat(quantitaTotale, importoLordoTotale, aggiTotale, importoNettoTotale, dataDoc))


            ' The table is looked up by name, so the table returned must be named
            ' RPT_REPORTU88PATENTINO_FOR_ORDINI, or this line throws.
            If dataset.Tables("RPT_REPORTU88PATENTINO_FOR_ORDINI").Rows.Count = 0 Then
                Exit Sub
            End If


            Dim myParameter(14) As _Strutture.ParametroReport

            myParameter(0).NomeCampo = "totaleQuantita"
            myParameter(0).Valore = quantitaTotale.Value.ToString

            myParameter(1).NomeCampo = "totaleImportoLordo"
            myParameter(1).Valore = ReportViewer.addDoubleZero(importoLordoTotale.Value.ToString)

            myParameter(2).NomeCampo = "aggi"
            myParameter(2).Valore = ReportViewer.addDoubleZero(aggiTotale.Value.ToString)

            myParameter(3).NomeCampo = "importoNetto"
            myParameter(3).Valore = ReportViewer.addDoubleZero(importoNettoTotale.Value.ToString)

            ' Customs duties are always printed as zero, so the overall amount at index 5 is the
            ' same net total.
            myParameter(4).NomeCampo = "daziDoganali"
            myParameter(4).Valore = ReportViewer.addDoubleZero("0")

            myParameter(5).NomeCampo = "importoComplessivo"
            myParameter(5).Valore = ReportViewer.addDoubleZero(importoNettoTotale.Value.ToString)

            myParameter(6).NomeCampo = "numeroU88"
            myParameter(6).Valore = _numDocumento.ToString

            myParameter(7).NomeCampo = "comune"
            myParameter(7).Valore = _clienteCorrente.nomecomune.Trim

            myParameter(8).NomeCampo = "via"
            myParameter(8).Valore = _clienteCorrente.via

            myParameter(9).NomeCampo = "cliente"
            myParameter(9).Valore = _clienteCorrente.denominazione

            myParameter(10).NomeCampo = "viarivendita"
            myParameter(10).Valore = AppParameters.ProprietarioIndirizzo

            myParameter(11).NomeCampo = "comuneRivendita"
            myParameter(11).Valore = AppParameters.Comune

            myParameter(12).NomeCampo = "nrivendita"
            myParameter(12).Valore = AppParameters.Nrivendita

            myParameter(13).NomeCampo = "cognome"
            myParameter(13).Valore = AppParameters.Cognome_u88datafax

            myParameter(14).NomeCampo = "dataDoc"
            myParameter(14).Valore = dataDoc.Value.ToString

            Dim frm As New NuovaReportViewer
            Dim reportPath As String = AppParameters.Path & "\Reports\Templates\U88_PATENTINO Templates\NEW_U88_PATENTINO.rpt"

            frm.VisualizzaReport(reportPath, myParameter, dataset, "")

            frm.ShowDialog(Me)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, String.Empty, String.Empty, _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Fills the simplified sales certificate data with seller data from _EsercenteAttuale and
    ''' AppParameters, and buyer data from _clienteCorrente. It passes the sales period and document
    ''' identity to a ReportViewer and shows it modally. Errors are shown here, not passed on.
    ''' </summary>
    Private Sub StampaReportAttestatoVenditaSemplificato(ByVal DataInizioFatturazione As Date, ByVal DataFineFatturazione As Date, ByRef dateFatturazioneNonPresenti As Boolean)

        Try

            Dim ret As Short = 0

            Dim dataAttestatoEmesso As _Strutture.DatiReportATTESTATOVENDITAEMESSO

            _frmViewer = New ReportViewer(_Enumerazioni.Report.STAMPA_ATTESTATO_VENDITA_SEMPLIFICATO)

            ' The seller's first line is the company name, or "surname - name" when there is no
            ' company name.
            If _EsercenteAttuale._DA_denominazione.Trim <> String.Empty Then
                dataAttestatoEmesso.AziendaR1 = _EsercenteAttuale._DA_denominazione.Trim
            Else
                dataAttestatoEmesso.AziendaR1 = _EsercenteAttuale._DA_cognome.Trim & " - " & _EsercenteAttuale._DA_nome.Trim
            End If

            dataAttestatoEmesso.AziendaR2 = _EsercenteAttuale._DA_indirizzo & " n. " & _EsercenteAttuale._DA_numCivico

            dataAttestatoEmesso.AziendaR3 = _EsercenteAttuale._DA_cap & " " & _EsercenteAttuale._DA_comune & "(" & _EsercenteAttuale._DA_prov & ") - " & _EsercenteAttuale._DA_nazione

            dataAttestatoEmesso.AziendaR4 = "P.IVA: " & AppParameters.ProprietarioPIVA & vbNewLine & "C.FIS: " & AppParameters.ProprietarioCFIS

            dataAttestatoEmesso.DestinatarioR2 = Me._clienteCorrente.via

            dataAttestatoEmesso.DestinatarioR3 = Me._clienteCorrente.nomecomune

            dataAttestatoEmesso.DestinatarioR4 = Me._clienteCorrente.piva

            dataAttestatoEmesso.DestinatarioR7 = Me._clienteCorrente.codfisc

            dataAttestatoEmesso.Note = Me._txt_note.Text.Trim

            dataAttestatoEmesso.Iban = _clienteCorrente.IBAN
            dataAttestatoEmesso.Banca = _clienteCorrente.IBANDESC
            ' The payment description needs its own database call. If that fails, the description
            ' is empty and the report is still produced.
            dataAttestatoEmesso.Pagamento = Me.getPagamentoDocumento

            dataAttestatoEmesso.OmettiDate = dateFatturazioneNonPresenti

            dataAttestatoEmesso.DestinatarioR5 = Me._clienteCorrente.prov

            dataAttestatoEmesso.DestinatarioR6 = Me._clienteCorrente.cap

            dataAttestatoEmesso.codiceAzienda = AppParameters.Azienda

            ' The search range comes from the form's date pickers, while the sales period set at
            ' 640 comes from the arguments.
            dataAttestatoEmesso.dataInizioRicerca = Me._dtp_dal.Value

            dataAttestatoEmesso.dataFineRicerca = Me._dtp_al.Value

            dataAttestatoEmesso.NumeroDocumento = Me._numDocumento

            dataAttestatoEmesso.DataDocumento = Me._dataDocumento

            dataAttestatoEmesso.DestinatarioR1 = String.Empty


            ' The bank/IBAN line is built step by step: "Banca :<bank>" only when a bank is set.
            If AppParameters.ProprietarioBanca <> "" Then

                dataAttestatoEmesso.DestinatarioR1 = "Banca :" & AppParameters.ProprietarioBanca
            End If


            If _EsercenteAttuale._DA_Iban.Trim <> "" Then
                dataAttestatoEmesso.DestinatarioR1 = dataAttestatoEmesso.DestinatarioR1 & IIf(dataAttestatoEmesso.DestinatarioR1 = String.Empty, dataAttestatoEmesso.DestinatarioR1, vbNewLine) & "Iban: " & _EsercenteAttuale._DA_Iban.Trim

            End If


            With _frmViewer
                .DatiAttestatoVenditaEmesso = dataAttestatoEmesso
                .Azienda = AppParameters.Azienda
                .DataInizioVendita = DataInizioFatturazione
                .DataFineVendita = DataFineFatturazione
                .Cliente = Me._clienteCorrente.denominazione
                .codCliente = Me._clienteCorrente.codice
                .NumeroDocumento = Me._numDocumento
                .DataDocumento = Me._dataDocumento.ToString
                .codeDoc = Me._codDocumento
            End With

            ' _frmViewer is kept in a field and is not disposed here once the dialog closes.
            _frmViewer.ShowDialog(Me)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, String.Empty, String.Empty, _VG_errMode), True)

        End Try

    End Sub

#End Region

End Class
