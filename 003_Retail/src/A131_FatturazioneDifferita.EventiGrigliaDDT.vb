' Grid handlers for a deferred-invoicing form, running in one of two modes chosen by _rbFatture
' (document type 1 or 6 in every query). In the customers grid, ticking the automatic-invoice
' column keeps the all-rows checkbox in step. In the documents grid, ticking the exclusion column
' recalculates totals, and ending that edit writes every row's exclusion flag to the database and
' updates the customer row and the register button. The view button, by click or Enter, either
' checks the VAT summary and prints the DDT, or loads totals into shared fields that
' generazioneReportATT then reads, so that load must come first.
Imports System.Data.SqlClient

Partial Public Class A131_FatturazioneDifferita
    Inherits System.Windows.Forms.Form


#Region "Variabili"


#End Region

    ''' <summary>
    ''' Header clicks (RowIndex -1) are ignored. EndEdit commits the pending checkbox value so the
    ''' loop below reads the new state rather than the old one.
    ''' </summary>
    Private Sub _dgv_Clienti_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles _dgv_Clienti.CellContentClick

        Try

            If e.RowIndex = -1 Then
                Exit Sub
            End If

            _dgv_Clienti.EndEdit()

            Select Case _dgv_Clienti.Columns(_dgv_Clienti.CurrentCell.ColumnIndex).DataPropertyName

                Case "FATTAUTOMATICA"

                    ' The handler is detached so that setting Checked below does not run
                    ' _chk_AllRows_CheckedChanged and rewrite every row in turn.
                    RemoveHandler _chk_AllRows.CheckedChanged, AddressOf _chk_AllRows_CheckedChanged

                    ' The first unchecked row sets the box to False and jumps past the True
                    ' assignment. For three rows with the second unchecked, the result is False.
                    ' With every row checked, or with no rows at all, it ends as True.
                    For Each rigaDgv As DataGridViewRow In _dgv_Clienti.Rows
                        If Not CType(_dgv_Clienti("FATTAUTOMATICA", rigaDgv.Index).Value, Boolean) Then
                            _chk_AllRows.Checked = False
                            GoTo proseguiConElaborazione
                        End If
                    Next

                    _chk_AllRows.Checked = True

proseguiConElaborazione:

                    ' Both paths reach this label, so the handler is attached again whatever the
                    ' outcome.
                    AddHandler _chk_AllRows.CheckedChanged, AddressOf _chk_AllRows_CheckedChanged

            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            ' Restores the cursor even when the handler exits early or fails.
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The handler detaches itself while it runs. The Finally block attaches it again on every
    ''' exit, including the early Exit Sub for header rows and other columns.
    ''' </summary>
    Private Sub _dgv_DDT_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles _dgv_DDT.CellEndEdit
        Dim docEsclusoPresente As Boolean

        Try
            RemoveHandler _dgv_DDT.CellEndEdit, AddressOf _dgv_DDT_CellEndEdit
            If e.RowIndex = -1 OrElse Not _dgv_DDT.Columns(e.ColumnIndex).Name = "ESCLUSO" Then
                Exit Sub
            End If

            ' The register button starts disabled and is enabled by any row that is not excluded.
            ' docEsclusoPresente becomes True if any row is excluded. With two rows, one excluded,
            ' the button ends enabled and DOCESCLUSI is set to "SI".
            docEsclusoPresente = False
            _bnRegistra.Enabled = False

            For Each rigaDGv As DataGridViewRow In _dgv_DDT.Rows
                ' Every row's flag is written to the database, not only the one just edited. Each
                ' call opens its own connection.
                gestioneEscluso(rigaDGv.Cells("CODICE").Value.ToString(), rigaDGv.Cells("ESCLUSO").Value)
                If Not CType(rigaDGv.Cells("ESCLUSO").Value, Boolean) Then
                    _bnRegistra.Enabled = True
                Else
                    docEsclusoPresente = True
                End If

            Next

            ' The result goes to the customer row at _numRigaDgvClienti, which must still point at
            ' the customer whose documents are shown.
            _dgv_Clienti.Item("DOCESCLUSI", _numRigaDgvClienti).Value = CStr(IIf(docEsclusoPresente, "SI", "NO"))

        Catch ex As Exception
            ' A failed write leaves the button disabled, so nothing can be registered after a
            ' partial save.
            _bnRegistra.Enabled = False
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            AddHandler _dgv_DDT.CellEndEdit, AddressOf _dgv_DDT_CellEndEdit
        End Try

    End Sub

    Private Sub _dgv_DDT_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles _dgv_DDT.CellContentClick
        Dim riepilogoHasAliq0 As Short

        Try
            If e.RowIndex = -1 Then
                Exit Sub
            End If

            Select Case _dgv_DDT.Columns(_dgv_DDT.CurrentCell.ColumnIndex).DataPropertyName

                Case "ESCLUSO"

                    ' Commits the checkbox before calcoloTotali reads the grid.
                    _dgv_DDT.EndEdit()

                    calcoloTotali()

                Case Else

                    ' Only button columns act here, so clicks on other content cells do nothing.
                    If TypeOf (_dgv_DDT.Columns(_dgv_DDT.CurrentCell.ColumnIndex)) Is DataGridViewButtonColumn And e.RowIndex <> -1 Then
                        Cursor.Current = Cursors.WaitCursor

                        If _rbFatture.Checked Then

                            '***20130730 - APPLICO LA SCISSIONE DEI PAGAMENTI NELL'ESIGIBILITA' IVA
                            riepilogoHasAliq0 = 0

                            'SE IL CLIENTE RICHIEDE LA FATTURAZIONE DIFFERITA, PER IL SUO RIEPILOGO IVA COMUNQUE NON DEVE ESISTERE IL CASO DELL'IVA AL 0%
                            CalcoloDatiRiepilogoDocDDT(_dgv_DDT("CODICE", _dgv_DDT.CurrentCell.RowIndex).Value, riepilogoHasAliq0)

                            ' CalcoloDatiRiepilogoDocDDT sets riepilogoHasAliq0. Any nonzero value
                            ' stops the print and shows the incompatibility message instead.
                            If riepilogoHasAliq0 <> 0 Then
                                Msg.Info("La Scissione dei pagamenti nell'Esigibilità IVA non è compatibile con la natura Reverse Charge, modificare i dati.")
                                Exit Sub
                            End If 'CONTROLLO RIEPILOGO IVA DEL CLIENTE PER IL CASO DEL REVERSE CHARGE

                            '***20130730 ^^^^^^^^^^^^^^^^^^^^^^^
                            GeneraReportDDT(_dgv_DDT("DATA", _dgv_DDT.CurrentCell.RowIndex).Value,
                                            _dgv_DDT("NUMERO", _dgv_DDT.CurrentCell.RowIndex).Value,
                                            _Esercente, _Cliente,
                                            GetDatiDettaglioLineeDocDDT(CStr(_dgv_DDT("CODICE", _dgv_DDT.CurrentCell.RowIndex).Value)), True)
                        Else
                            ' Loads _totaleMerce and _totaleVariazione, which generazioneReportATT
                            ' formats into its parameters. It must run before the report is built.
                            CalcoloTotaliPerSingoloDoc(_dgv_DDT("CODICE", _dgv_DDT.CurrentCell.RowIndex).Value)

                            If Msg.Question("Modificare il documento?") Then
                                ' When the user chooses to edit, the document is handed to another
                                ' form through the event, and no report is shown.
                                RaiseEvent richiestaAperturaRemotaDocumentiscaA135(_dgv_DDT("CODICE", _dgv_DDT.CurrentCell.RowIndex).Value, Enumerators.A135.ModificaDaFatturazioneDifferita)

                                Exit Sub
                            End If

                            generazioneReportATT(_dgv_DDT("CODICE", _dgv_DDT.CurrentCell.RowIndex).Value,
                                _dgv_DDT("NUMERO", _dgv_DDT.CurrentCell.RowIndex).Value,
                                _dgv_DDT("DATA", _dgv_DDT.CurrentCell.RowIndex).Value)
                        End If
                    End If 'SE LA COLONNA E' UNA COLONNA DI BOTTONI

            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' Gives the Enter key on the view-button column the same behaviour as clicking it in the
    ''' documents grid.
    ''' </summary>
    Private Sub _dgv_DDT_KeyDown(sender As Object, e As KeyEventArgs) Handles _dgv_DDT.KeyDown
        Dim riepilogoHasAliq0 As Short


        Dim dgv As DataGridView = Nothing
        Try
            dgv = New DataGridView

            dgv = CType(sender, DataGridView)

            ' Only a plain Enter counts, because KeyData also carries modifier keys. The column is
            ' matched by DataPropertyName "btnVisualizza".
            If e.KeyData = Keys.Enter Then
                If dgv.Columns(dgv.CurrentCell.ColumnIndex).DataPropertyName = "btnVisualizza" Then
                    ' Marks the keystroke as handled so it produces no further key processing.
                    e.SuppressKeyPress = True
                    If _rbFatture.Checked Then

                        '***20130730 - APPLICO LA SCISSIONE DEI PAGAMENTI NELL'ESIGIBILITA' IVA
                        riepilogoHasAliq0 = 0

                        'SE IL CLIENTE RICHIEDE LA FATTURAZIONE DIFFERITA, PER IL SUO RIEPILOGO IVA COMUNQUE NON DEVE ESISTERE IL CASO DELL'IVA AL 0%
                        CalcoloDatiRiepilogoDocDDT(_dgv_DDT("CODICE", dgv.CurrentCell.RowIndex).Value, riepilogoHasAliq0)

                        If riepilogoHasAliq0 <> 0 Then
                            Msg.Info("La Scissione dei pagamenti nell'Esigibilità IVA non è compatibile con la natura Reverse Charge, modificare i dati.")
                            Exit Sub
                        End If 'CONTROLLO RIEPILOGO IVA DEL CLIENTE PER IL CASO DEL REVERSE CHARGE

                        '***20130730 ^^^^^^^^^^^^^^^^^^^^^^^
                        GeneraReportDDT(dgv("DATA", dgv.CurrentCell.RowIndex).Value,
                                        dgv("NUMERO", dgv.CurrentCell.RowIndex).Value,
                                        _Esercente, _Cliente,
                                        GetDatiDettaglioLineeDocDDT(CStr(_dgv_DDT("CODICE", dgv.CurrentCell.RowIndex).Value)), True)
                    Else

                        CalcoloTotaliPerSingoloDoc(_dgv_DDT("CODICE", dgv.CurrentCell.RowIndex).Value)

                        If Msg.Question("Modificare il documento?") Then
                            e.SuppressKeyPress = True
                            RaiseEvent richiestaAperturaRemotaDocumentiscaA135(dgv("CODICE", dgv.CurrentCell.RowIndex).Value, Enumerators.A135.ModificaDaFatturazioneDifferita)

                            Exit Sub
                        End If

                        ' NUMERO is converted with CInt and then passed to a String parameter.
                        generazioneReportATT(dgv("CODICE", dgv.CurrentCell.RowIndex).Value,
                                        CInt(dgv("NUMERO", dgv.CurrentCell.RowIndex).Value),
                                        dgv("DATA", dgv.CurrentCell.RowIndex).Value)
                    End If
                End If
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            ' Only the local reference is cleared. The grid itself belongs to the form.
            If Not IsNothing(dgv) Then
                dgv = Nothing
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Builds six named report parameters and a single-table DataSet, then shows the single
    ''' detailed sale-certificate report modally. The totals come from the form fields filled by
    ''' CalcoloTotaliPerSingoloDoc.
    ''' </summary>
    Private Sub generazioneReportATT(ByVal codDocumento As String, ByVal numero As String, ByVal data As String)

        Dim parametri(5) As _Strutture.ParametroReport
        Dim myReportViewer As NuovaReportViewer = Nothing
        Dim rptPath As String
        Dim datiReport As DataSet

        Try
            ' The format follows the price-precision setting: "0.0000" when it is on, "0.00" when
            ' it is off.
            Dim stringheFormat As String = CStr(IIf(_VG_PRECISIONEPREZZI_Attivo, "0.0000", "0.00"))

            'VALORIZZAZIONE PARAMETRI REPORT

            parametri(0).NomeCampo = "DataDocumento"
            parametri(0).Valore = data

            parametri(1).NomeCampo = "NumeroDocumento"
            parametri(1).Valore = numero

            parametri(2).NomeCampo = "nomeRagioneSociale"
            parametri(2).Valore = AppParameters.Proprietario

            'IMPONIBILE SCONTATO - SOLO VISUALIZZAZIONE
            parametri(3).NomeCampo = "TotaleMerceScontata"
            ' Adds the variation to the goods total. With _totaleMerce 100 and _totaleVariazione
            ' -10, the value is 90 with two decimals, using the current culture's separator.
            parametri(3).Valore = Format(_totaleMerce + _totaleVariazione, stringheFormat)

            parametri(4).NomeCampo = "ScontoSuTotale"
            parametri(4).Valore = Format(_totaleVariazione, stringheFormat)

            parametri(5).NomeCampo = "TotaleMerce"
            parametri(5).Valore = Format(_totaleMerce, stringheFormat)

            datiReport = New DataSet("SETDATI")
            datiReport.Tables.Add(GetDatiForDocumento(codDocumento))

            myReportViewer = New NuovaReportViewer()

            ' The template is resolved under the application path.
            rptPath = AppParameters.Path & "\Reports\Templates\ATTESTATI_EMESSI Templates\AttestatoVenditaDettagliatoSingolo.rpt"

            myReportViewer.VisualizzaReport(rptPath, parametri, datiReport, "")
            myReportViewer.ShowDialog(Me)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            If myReportViewer IsNot Nothing Then
                ' The viewer is disposed once the modal dialog returns or an error occurs.
                myReportViewer.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns the document's body lines for the report. On error the message is shown and the
    ''' table is returned empty or partly filled, so the report still opens.
    ''' </summary>
    Private Function GetDatiForDocumento(ByVal codDocumento As String) As DataTable

        Dim cn As New SqlConnection()
        Dim dt As New DataTable("RPT_NEW_DOCUMENTO")

        Try
            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            ' The upper bound is 2 when an excluded group is configured and 1 otherwise. That
            ' gives three or two parameters, matching the stored procedure chosen below.
            Dim pars(CInt(IIf(Not _VG_DOCUMENTI_GRUPPO_ESCLUSO.Trim = String.Empty, 2, 1))) As SqlParameter 'AGGIUNTO PARAMETRO FACOLTATIVO

            pars(0) = GestioneDB.GetPar__IN("@codDocumento", codDocumento, SqlDbType.NChar, 16)
            ' Type 1 in invoice mode, 6 otherwise, the same mapping used by
            ' CalcoloTotaliPerSingoloDoc.
            pars(1) = GestioneDB.GetPar__IN("@tipoDoc", IIf(_rbFatture.Checked, 1, 6), SqlDbType.TinyInt)

            If Not _VG_DOCUMENTI_GRUPPO_ESCLUSO.Trim = String.Empty Then 'SE VA USATO

                pars(2) = GestioneDB.GetPar__IN("@codGruppoEscluso", _VG_DOCUMENTI_GRUPPO_ESCLUSO, SqlDbType.NChar, 16)
                GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_NEWDOCUMENTI_GET_CORPO_FOR_REPORT_WITH_ESCLUSIONE_CATEGORIA", pars, dt)

            Else

                GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_NEWDOCUMENTI_GET_CORPO_FOR_REPORT", pars, dt)

            End If


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            ' The connection is released whether or not the fill succeeded.
            GestioneDB.KillConn(cn)
        End Try

        Return dt

    End Function

    ''' <summary>
    ''' Asks the stored procedure for the document's totals. The rows go into _tabellaAliquote, and
    ''' four decimal output parameters go into the form's total fields.
    ''' </summary>
    Private Sub CalcoloTotaliPerSingoloDoc(ByVal codDocumento As String)
        Dim cn As SqlConnection = Nothing
        Dim pars(7) As SqlParameter

        Try
            ' The table is cleared first so rows from a previously viewed document do not mix with
            ' this one.
            _tabellaAliquote.Clear()

            cn = New SqlConnection()
            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            pars(0) = GestioneDB.GetPar__IN("@tipoDoc", IIf(_rbFatture.Checked, 1, 6), SqlDbType.TinyInt)
            pars(1) = GestioneDB.GetPar__IN("@codDocumento", codDocumento, SqlDbType.NChar, 16)
            ' Requests 4 decimals when price precision is on, and 2 otherwise.
            pars(2) = GestioneDB.GetPar__IN("@decimali", CInt(IIf(_VG_PRECISIONEPREZZI_Attivo, 4, 2)), SqlDbType.TinyInt)
            pars(3) = GestioneDB.GetParDecimal_OUT("@totaleImponibile", 0, 18, 9)
            pars(4) = GestioneDB.GetParDecimal_OUT("@totaleIva", 0, 18, 9)
            pars(5) = GestioneDB.GetParDecimal_OUT("@totaleMerce", 0, 18, 9)
            pars(6) = GestioneDB.GetParDecimal_OUT("@totaleVariazione", 0, 18, 9)
            pars(7) = GestioneDB.GetPar__IN("@lngClick", False, SqlDbType.Bit)

            GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, _
                                        "SP_NEWDOCUMENTI_CALCOLO_TOTALI_DOCUMENTO", _
                                        pars, _tabellaAliquote)

            ' Each output value is formatted with _stringaFormattazione and parsed back with CDec,
            ' so the fields keep the rounded figure rather than the 9-decimal value returned.
            _totaleImponibile = CDec(Format(pars(3).Value, _stringaFormattazione))
            _totaleIva = CDec(Format(pars(4).Value, _stringaFormattazione))
            _totaleMerce = CDec(Format(pars(5).Value, _stringaFormattazione))
            _totaleVariazione = CDec(Format(pars(6).Value, _stringaFormattazione))

        Catch ex As Exception
            ' Errors go to the caller, whose handler shows the message.
            Throw ex
        Finally
            GestioneDB.KillConn(cn)
        End Try

    End Sub

    ''' <summary>
    ''' Saves one document's exclusion flag. The invoice code is empty and the invoiced and deleted
    ''' flags are False. The stored procedure used depends on the mode.
    ''' </summary>
    Private Sub gestioneEscluso(ByVal codDdt As String, ByVal escluso As Boolean)
        Dim pars(6) As SqlParameter
        Dim cn As New SqlConnection()

        Try

            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            pars(0) = GestioneDB.GetPar__IN("@codazienda", AppParameters.Azienda, SqlDbType.NChar, 3)
            pars(1) = GestioneDB.GetPar__IN("@codDdt", codDdt, SqlDbType.NChar, 16)
            ' Records the current operator's code with the change.
            pars(2) = GestioneDB.GetPar__IN("@codOpertore", Operatore._codice, SqlDbType.NChar, 16)


            pars(3) = GestioneDB.GetPar__IN("@codFattura", String.Empty, SqlDbType.NChar, 16)
            pars(4) = GestioneDB.GetPar__IN("@escluso", escluso, SqlDbType.Bit)
            pars(5) = GestioneDB.GetPar__IN("@fatturato", False, SqlDbType.Bit)
            pars(6) = GestioneDB.GetPar__IN("@eliminato", False, SqlDbType.Bit)

            ' Invoice mode updates the issued DDTs. The other mode updates the sale certificates.
            If _rbFatture.Checked Then

                GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_UPDATE_DDT_EMESSI", pars)
            Else
                GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_UPDATE_ATTESTATIVENDITA", pars)
            End If

        Catch ex As Exception
            ' Rethrown so that _dgv_DDT_CellEndEdit stops at the first failed row and disables the
            ' register button.
            Throw
        Finally
            GestioneDB.KillConn(cn)
        End Try

    End Sub


End Class
