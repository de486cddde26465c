' Supplier search, new-order header creation and product insertion into the current order, all
' through stored procedures. _bn_nuovoOrdine_Click calls creaIntestazione, which fills _codOrdine
' and _numeroOrdine, then reloads the grids and highlights the rows matching the current supplier,
' order type and order code. The two insert methods can first open a client-selection dialog, run
' their procedure, and may raise the quantity of an existing row. They then reload the order rows
' and put the cursor on the new row's quantity cell through findProdottoInGriglia. Each database
' method opens its own connection and releases it through GestioneDB.KillConn in Finally.
Imports System.Data.SqlClient

Partial Public Class A190_New_Ordini
    Inherits System.Windows.Forms.Form

    'codordine fornitore e tipo ordine correnti



#Region "Eventi Controlli Form"


    ''' <summary>
    ''' Works on whichever row grid is on screen: the MAXI grid when visible, otherwise the normal
    ''' one. The row whose "id" equals IDRIGA gets its "qta" cell made current and put into edit
    ''' mode, ready for the user to type a quantity.
    ''' </summary>
    Private Sub findProdottoInGriglia(ByVal IDRIGA As Long)

        Dim dgv_righe As DataGridView = Nothing

        Try

            dgv_righe = New DataGridView

            Dim rowCount As Integer = 0


            If Me._dgv_righeMAXI.Visible Then
                dgv_righe = Me._dgv_righeMAXI
            Else
                dgv_righe = Me._dgv_righe
            End If


            rowCount = 0

            rowCount = dgv_righe.RowCount

            For i As Integer = 0 To rowCount - 1


                If dgv_righe.Item("id", i).Value = IDRIGA Then
                    dgv_righe.CurrentCell = dgv_righe.Item("qta", i)
                    dgv_righe.ClearSelection()
                    ' Passing True selects the whole cell content, so typing replaces the existing
                    ' quantity instead of appending to it.
                    dgv_righe.BeginEdit(True)
                    ' Resetting IDRIGA stops any later row from matching, so only the first row
                    ' with this id gets the edit cursor; the loop still runs to the end.
                    IDRIGA = -1
                End If


            Next

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            If Not IsNothing(dgv_righe) Then
                dgv_righe = Nothing
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Toggles the supplier search box; when it is shown again it starts empty and focused, so the
    ''' next key press begins a new prefix search through the KeyUp handler.
    ''' </summary>
    Private Sub _bn_ricercaFornitore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bn_ricercaFornitore.Click

        Try

            If _txt_ricercaFornitore.Visible Then
                _txt_ricercaFornitore.Visible = False
            Else
                _txt_ricercaFornitore.Visible = True
                _txt_ricercaFornitore.Text = ""
                _txt_ricercaFornitore.Focus()
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Every key release reruns the supplier search, except Down arrow, which moves focus into the
    ''' supplier grid instead. The product search fields are then cleared and both product lists
    ''' hidden, so no stale product results stay on screen for a different supplier.
    ''' </summary>
    Private Sub _txt_ricercaFornitore_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txt_ricercaFornitore.KeyUp
        Try

            Dim spostaSuGriglia As Boolean = False

            If e.KeyData = Keys.Down Then
                spostaSuGriglia = True
            End If

            LoadGridRicercaFornitori(spostaSuGriglia)

            Me._txt_descrizione.Text = ""
            Me._txt_barcode.Text = ""
            Me._txt_codice.Text = ""

            Me._dgv_ListaXCodiceFornitore.Visible = False
            Me._dgv_ListaXDescrizione.Visible = False
            ' Same colouring call used per row in _bn_nuovoOrdine_Click, here with -1 in the
            ' row-index position.
            coloraRigheGriglia(Me._dgv_fornitori, Color.DarkGray, -1)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Two modes. With spostaSuGriglia, focus moves from the search box to the grid without
    ''' querying. Otherwise the grid is scrolled to the first supplier whose code the prefix search
    ''' returns, or back to the top when the box is empty. The grid itself is never refilled here,
    ''' only scrolled.
    ''' </summary>
    Private Sub LoadGridRicercaFornitori(ByVal spostaSuGriglia As Boolean)

        Dim cons As New SqlClient.SqlConnection
        Dim dt As New DataTable("TABELLA")

        Try

            If spostaSuGriglia Then
                Me._dgv_fornitori.ClearSelection()
                ' Selects column 1 of the top visible row, which is where the last prefix search
                ' scrolled to, so arrow keys continue from the found supplier.
                Me._dgv_fornitori.Rows(Me._dgv_fornitori.FirstDisplayedScrollingRowIndex).Cells(1).Selected = True
                Me._dgv_fornitori.Select()
                Me._txt_ricercaFornitore.Text = ""
                Me._txt_ricercaFornitore.Visible = False
            Else

                cons.ConnectionString = GestioneDB.CNS(0)

                cons.Open()

                ' Only the first row of the procedure's result is used; the rest of the matches
                ' are ignored.
                If Me._txt_ricercaFornitore.Text.Length > 0 And Not Me._txt_ricercaFornitore.Text.Equals("") Then

                    Dim myPar(0) As SqlParameter

                    myPar(0) = GestioneDB.GetPar__IN("@prefx", Me._txt_ricercaFornitore.Text, SqlDbType.VarChar, 200)

                    GestioneDB.FillDataTableBySPInTransazione(cons, Nothing, "SP_NEW_ORDINI_SELECT_FORNITORI_BY_PREFISSO", myPar, dt)

                    If dt.Rows.Count > 0 Then

                        ' The loop does not stop at a match, so if the same CODFORNITORE appears
                        ' on several rows the last one ends up at the top.
                        For Each row As DataGridViewRow In Me._dgv_fornitori.Rows

                            If CStr(Me._dgv_fornitori.Rows(row.Index).Cells("CODFORNITORE").Value) = dt.Rows(0)("CODFORNITORE") Then
                                Me._dgv_fornitori.FirstDisplayedScrollingRowIndex = row.Index
                            End If

                        Next

                    End If
                Else
                    Me._dgv_fornitori.FirstDisplayedScrollingRowIndex = 0
                End If

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
            ' Exit Sub still runs the Finally block, so the connection is released on errors too.
            Exit Sub
        Finally
            GestioneDB.KillConn(cons)
        End Try

    End Sub

#End Region


    Public Property _codFornitore_() As String
        Get
            Return _codFornitore
        End Get
        Set(ByVal value As String)
            _codFornitore = value
        End Set
    End Property

    Public Property _numeroOrdine_() As Long
        Get
            Return _numeroOrdine
        End Get
        Set(ByVal value As Long)
            _numeroOrdine = value
        End Set
    End Property

    ''' <summary>
    ''' Reading this property runs setImpostazionivarie and returns its result, so a plain get has
    ''' side effects.
    ''' </summary>
    Public ReadOnly Property _setInfoFornitore_() As Boolean
        Get
            Return setImpostazionivarie()
        End Get
    End Property

    ''' <summary>
    ''' Reading this creates a new order header. It returns True even when creaIntestazione refused
    ''' the "TUTTI" supplier or the procedure reported failure; only an exception reaches the
    ''' caller.
    ''' </summary>
    Public ReadOnly Property _nuovaIntestazione_() As Boolean
        Get
            creaIntestazione()
            Return True
        End Get
    End Property

    Public ReadOnly Property _codFornitoreOnlyNumeric_() As Boolean
        Get
            Return _codFornitoreOnlyNumeric
        End Get
    End Property
    Public ReadOnly Property _aumentoOrdinePerc_() As Decimal
        Get
            Return _aumentoOrdinePerc
        End Get
    End Property

    Public ReadOnly Property _tipoGgVenditaStatistica_() As Boolean
        Get
            Return _tipoGgVenditaStatistica
        End Get
    End Property
    Public ReadOnly Property _decimaliPrz_() As Integer
        Get
            Return _decimaliPrz
        End Get
    End Property
    Public ReadOnly Property _ggVenditaStatistica_() As Integer
        Get
            Return _ggVenditaStatistica
        End Get
    End Property

    ''' <summary>
    ''' Only assigning True does anything; assigning False is ignored and there is no getter.
    ''' </summary>
    Public WriteOnly Property _visualizzaErrori_() As Boolean
        Set(ByVal value As Boolean)
            If value = True Then
                segnalaEventualiErroriGenerazione()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Order matters: creaIntestazione must run first, because the row colouring below compares
    ''' against the _codOrdine it sets. If it exits early, the refresh still runs and highlights the
    ''' previously held order code.
    ''' </summary>
    Private Sub _bn_nuovoOrdine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_nuovoOrdine.Click

        Dim dr As DataGridViewRow

        Try

            creaIntestazione()

            riempiGrigliaTipoOrdine()
            riempiGrigliaNumeroOrdine()
            setImpostazionivarie()
            riempiGrigliaRigheOrdine()

            ' Clearing the selection first leaves the background colour as the only marker of the
            ' current supplier.
            Me._dgv_fornitori.ClearSelection()

            For Each dr In Me._dgv_fornitori.Rows

                If CStr(Me._dgv_fornitori.Rows(dr.Index).Cells("CODFORNITORE").Value) = Me._codFornitore Then
                    coloraRigheGriglia(Me._dgv_fornitori, Color.LemonChiffon, dr.Index)
                Else
                    coloraRigheGriglia(Me._dgv_fornitori, Color.DarkGray, dr.Index)
                End If

            Next

            Me._dgv_TipoOrdini.ClearSelection()

            For Each dr In Me._dgv_TipoOrdini.Rows
                ' Each row is painted either LemonChiffon for the current order type or DarkGray,
                ' so every row's colour is reset, not only the matching one.
                If Me._dgv_TipoOrdini.Rows(dr.Index).Cells("ID").Value = Me._tipoOrdine Then
                    coloraRigheGriglia(Me._dgv_TipoOrdini, Color.LemonChiffon, dr.Index)
                Else
                    coloraRigheGriglia(Me._dgv_TipoOrdini, Color.DarkGray, dr.Index)
                End If
            Next

            For Each dr In Me._dgv_numero.Rows
                If Me._dgv_numero.Rows(dr.Index).Cells("CODORDINE").Value = Me._codOrdine Then
                    coloraRigheGriglia(Me._dgv_numero, Color.LemonChiffon, dr.Index)
                Else
                    coloraRigheGriglia(Me._dgv_numero, Color.DarkGray, dr.Index)
                End If
            Next

            ' The import/export button simply follows the result of abilitaPulsanteImportExport
            ' each time a new order is created.
            If abilitaPulsanteImportExport() Then
                Me._bn_ImportExport.Visible = True
            Else
                Me._bn_ImportExport.Visible = False
            End If

            abilitaControlli()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub creaIntestazione()

        Dim cons As New SqlClient.SqlConnection

        Try

            ' "TUTTI" stands for no single supplier selected, as the message says; no header is
            ' created and the order fields keep their old values.
            If Me._codFornitore = "TUTTI" Then
                Msg.Info("Selezionare prima il fornitore per cui inserire un NUOVO ordine!", True, 0)
                Exit Sub
            End If

            cons.ConnectionString = GestioneDB.CNS(0)

            cons.Open()

            Dim myPar(7) As System.Data.SqlClient.SqlParameter

            myPar(0) = GestioneDB.GetPar__IN("@codazienda", AppParameters.Azienda, SqlDbType.NChar, 3)
            myPar(1) = GestioneDB.GetPar__IN("@codFornitore", Me._codFornitore, SqlDbType.NChar, 16)
            myPar(2) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit, 0)
            myPar(3) = GestioneDB.GetPar_OUT("@codeordine", "", SqlDbType.NChar, 16)
            myPar(4) = GestioneDB.GetPar__IN("@key", AppParameters.Radice.ToUpper(), SqlDbType.NChar, 3)
            myPar(5) = GestioneDB.GetPar_OUT("@numeroOrdine", "", SqlDbType.BigInt, 0)
            ' New headers are always created with order type 1, whatever _tipoOrdine currently
            ' holds.
            myPar(6) = GestioneDB.GetPar__IN("@tipoOrdine", 1, SqlDbType.TinyInt, 0)

            ' Seconds are dropped to match SmallDateTime's minute precision; for example 14:37:52
            ' becomes 14:37:00.
            Dim data As New DateTime(Now.Year, Now.Month, Now.Day, Now.Hour, Now.Minute, 0)
            myPar(7) = GestioneDB.GetPar__IN("@dataevento", data, SqlDbType.SmallDateTime, 0)

            GestioneDB.EseguiSPInTransazione(cons, Nothing, "SP_NEW_ORDINI_INSERT_ORDINE", myPar, 0)

            ' @esito is the procedure's success flag. On False the order code and number stay
            ' unchanged, so later inserts still target the previous order.
            If Not CBool(myPar(2).Value) Then
                Msg.Err("Creazione Nuovo Ordine Non Riuscita!", True, 0)
            Else
                Me._codOrdine = myPar(3).Value
                Me._numeroOrdine = myPar(5).Value
            End If

        Catch ex As Exception
            ' Errors are not shown here; they go to the caller, such as _bn_nuovoOrdine_Click,
            ' whose Catch displays them.
            Throw ex
        Finally
            GestioneDB.KillConn(cons)
        End Try


    End Sub

    ''' <summary>
    ''' Adds one product, identified by its own code and the supplier's code, to the order in
    ''' _codOrdine. The procedure returns the row id and, for a product already in the order, its
    ''' current quantity, prices and discounts, which are reused to raise that quantity.
    ''' </summary>
    Private Sub insertProdottoInOrdine(ByVal codiceProdotto As String, ByVal codiceProdottoFornitore As String, ByVal prezzo As Decimal, ByVal inserimentoAutomatico As Boolean)

        Dim cons As New SqlClient.SqlConnection
        Dim idriga As Int64 = 0
        Try

            ' With _rigaMultipla set to 2, the client-selection dialog opens modally before the
            ' insert; _codCliente is sent below as @codCliente.
            If _rigaMultipla = 2 Then
                frmSelezioneCliente = New B015_SelezioneCliente(Me, Nothing, 0, 0, False, "")
                frmSelezioneCliente.ShowDialog(Me)

                If Not IsNothing(frmSelezioneCliente) Then
                    frmSelezioneCliente.Dispose()
                End If

            End If

            cons.ConnectionString = GestioneDB.CNS(0)

            cons.Open()

            Dim myPar(19) As System.Data.SqlClient.SqlParameter

            myPar(0) = GestioneDB.GetPar__IN("@codOrdine", Me._codOrdine, SqlDbType.NChar, 16)
            myPar(1) = GestioneDB.GetPar__IN("@codiceProdotto", codiceProdotto, SqlDbType.NChar, 16)
            myPar(2) = GestioneDB.GetPar__IN("@codiceArtfornProdotto", codiceProdottoFornitore, SqlDbType.NChar, 16)
            myPar(3) = GestioneDB.GetParDecimal__IN("@prezzo", prezzo, 18, 9, 0)
            myPar(4) = GestioneDB.GetPar__IN("@codoperatore", Operatore._codice, SqlDbType.NChar, 16)
            myPar(5) = GestioneDB.GetPar__IN("@codazienda", AppParameters.Azienda, SqlDbType.NChar, 3)
            myPar(6) = GestioneDB.GetPar__IN("@inserimentoAutomatico", inserimentoAutomatico, SqlDbType.Bit, 0)
            myPar(7) = GestioneDB.GetPar_OUT("@idriga", 0, SqlDbType.BigInt, 0)
            myPar(8) = GestioneDB.GetPar__IN("@tipoOrdine", Me._tipoOrdine, SqlDbType.TinyInt, 0)
            myPar(9) = GestioneDB.GetPar__IN("@codCliente", Me._codCliente, SqlDbType.NChar, 16)
            myPar(10) = GestioneDB.GetParDecimal_OUT("@prezzoVendita", 0, 18, 9, 0)
            myPar(11) = GestioneDB.GetPar__IN("@ggStatistica", Me._ggVenditaStatistica, SqlDbType.Int, 0)
            myPar(12) = GestioneDB.GetPar__IN("@tipoGgStatistica", Me._tipoGgVenditaStatistica, SqlDbType.Bit, 0)
            myPar(13) = GestioneDB.GetPar__IN("@rigaMultipla", Me._rigaMultipla, SqlDbType.Int, 0)
            myPar(14) = GestioneDB.GetPar__IN("@controlloCodiceFornitoreNumerico", Me._codFornitoreOnlyNumeric, SqlDbType.Bit, 0)
            myPar(15) = GestioneDB.GetParDecimal_OUT("@qtaGiaPresente", 0, 18, 9, 0)
            myPar(16) = GestioneDB.GetPar_OUT("@isPresent", 0, SqlDbType.Int, 0)
            myPar(17) = GestioneDB.GetParDecimal_OUT("@scontoAssoluto", 0, 18, 9, 0)
            myPar(18) = GestioneDB.GetParDecimal_OUT("@scontoPerc", 0, 18, 9, 0)
            myPar(19) = GestioneDB.GetParDecimal_OUT("@prezzoAcq", 0, 18, 9, 0)

            GestioneDB.EseguiSPInTransazione(cons, Nothing, "SP_NEW_ORDINI_INSERT_PRODOTTO_IN_ORDINE", myPar, 0)

            idriga = myPar(7).Value

            ' A row id of 0 or below means nothing was inserted, and nothing happens: no message,
            ' no grid refresh.
            If idriga > 0 Then

                ' With _rigaMultipla 1 and @isPresent above zero, the product is already in the
                ' order. _rigaMultiplaGestioneQTA 1 asks before adding one unit, 0 adds it
                ' silently, and any other value leaves the quantity alone.
                If _rigaMultipla = 1 AndAlso CInt(myPar(16).Value) > 0 Then

                    If _rigaMultiplaGestioneQTA = 1 Then

                        If Msg.Question("Vuoi Aumentare la quantita già Presente ?", True, 0) Then

                            ' The new quantity is the existing one plus one, for example 3 becomes
                            ' 4. Arguments follow the output order purchase price, sale price,
                            ' absolute discount, then percentage discount.
                            aumentaQtaRigaOrdine(idriga, CDec(myPar(15).Value) + 1, CDec(myPar(19).Value), CDec(myPar(10).Value), CDec(myPar(17).Value), CDec(myPar(18).Value), 0)

                        End If

                    ElseIf _rigaMultiplaGestioneQTA = 0 Then

                        aumentaQtaRigaOrdine(idriga, CDec(myPar(15).Value) + 1, CDec(myPar(19).Value), CDec(myPar(10).Value), CDec(myPar(17).Value), CDec(myPar(18).Value), 0)
                    End If
                End If


                ' The grid is reloaded before searching for the row, because the new row exists
                ' only in the database until then.
                riempiGrigliaRigheOrdine()
                findProdottoInGriglia(idriga)

            End If

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cons)
            ' The dialog reference is cleared after every insert, so a later call with
            ' _rigaMultipla 2 builds a fresh dialog.
            frmSelezioneCliente = Nothing
        End Try


    End Sub


    Private Sub InsertProdottoByBarcode(ByVal barcode As String, ByVal inserimentoAutomatico As Boolean)


        Dim cons As New SqlClient.SqlConnection


        Try

            If _rigaMultipla = 2 Then
                frmSelezioneCliente = New B015_SelezioneCliente(Me, Nothing, 0, 0, False, "")
                frmSelezioneCliente.ShowDialog(Me)

                If Not IsNothing(frmSelezioneCliente) Then
                    frmSelezioneCliente.Dispose()
                End If

            End If

            cons.ConnectionString = GestioneDB.CNS(0)

            cons.Open()

            ' Here @prezzo is an output and takes the place that @prezzoAcq has in
            ' insertProdottoInOrdine when the quantity is raised.
            Dim myPar(20) As System.Data.SqlClient.SqlParameter

            myPar(0) = GestioneDB.GetPar__IN("@codOrdine", Me._codOrdine, SqlDbType.NChar, 16)
            myPar(1) = GestioneDB.GetPar__IN("@prefx", barcode, SqlDbType.VarChar, 255)
            myPar(2) = GestioneDB.GetPar__IN("@codoperatore", Operatore._codice, SqlDbType.NChar, 16)
            myPar(3) = GestioneDB.GetPar__IN("@codazienda", AppParameters.Azienda, SqlDbType.NChar, 3)
            myPar(4) = GestioneDB.GetPar__IN("@inserimentoAutomatico", inserimentoAutomatico, SqlDbType.Bit, 0)
            myPar(5) = GestioneDB.GetPar_OUT("@idriga", 0, SqlDbType.BigInt, 0)
            myPar(6) = GestioneDB.GetPar__IN("@tipoOrdine", Me._tipoOrdine, SqlDbType.TinyInt, 0)
            myPar(7) = GestioneDB.GetPar__IN("@codCliente", Me._codCliente, SqlDbType.NChar, 16)
            myPar(8) = GestioneDB.GetPar__IN("@ggStatistica", Me._ggVenditaStatistica, SqlDbType.Int, 0)
            myPar(9) = GestioneDB.GetPar__IN("@tipoGgStatistica", Me._tipoGgVenditaStatistica, SqlDbType.Bit, 0)
            myPar(10) = GestioneDB.GetPar__IN("@rigaMultipla", _rigaMultipla, SqlDbType.Int, 0)
            myPar(11) = GestioneDB.GetPar__IN("@controlloCodiceFornitoreNumerico", Me._codFornitoreOnlyNumeric, SqlDbType.Bit, 0)
            myPar(12) = GestioneDB.GetPar__IN("@codFornitore", Me._codFornitore, SqlDbType.NChar, 16)
            myPar(13) = GestioneDB.GetPar__IN("@abilitaMultiFornitori", Me._abilitaMultiFornitori, SqlDbType.Bit, 0)

            myPar(14) = GestioneDB.GetParDecimal_OUT("@qtaGiaPresente", 0, 18, 9, 0)
            myPar(15) = GestioneDB.GetParDecimal_OUT("@prezzoVendita", 0, 18, 9, 0)
            myPar(16) = GestioneDB.GetParDecimal_OUT("@prezzo", 0, 18, 9, 0)

            myPar(17) = GestioneDB.GetPar_OUT("@isPresent", 0, SqlDbType.Int, 0)
            myPar(18) = GestioneDB.GetParDecimal_OUT("@scontoAssoluto", 0, 18, 9, 0)
            myPar(19) = GestioneDB.GetParDecimal_OUT("@scontoPerc", 0, 18, 9, 0)

            myPar(20) = GestioneDB.GetPar__IN("@selezionaConfByEanSingolo", Me._selezionaConfByEanSingolo, SqlDbType.Bit, 0)

            GestioneDB.EseguiSPInTransazione(cons, Nothing, "SP_NEW_ORDINI_INSERT_PRODOTTO_BY_BARCODE", myPar, 0)


            Dim idriga As Int64 = myPar(5).Value

            If idriga > 0 Then


                If _rigaMultipla = 1 AndAlso CInt(myPar(17).Value) > 0 Then

                    If _rigaMultiplaGestioneQTA = 1 Then
                        If Msg.Question("Vuoi Aumentare la quantita già Presente ?", True, 0) Then
                            aumentaQtaRigaOrdine(myPar(5).Value, CDec(myPar(14).Value) + 1, CDec(myPar(16).Value), CDec(myPar(15).Value), CDec(myPar(18).Value), CDec(myPar(19).Value), 0)
                        End If
                    ElseIf _rigaMultiplaGestioneQTA = 0 Then
                        aumentaQtaRigaOrdine(myPar(5).Value, CDec(myPar(14).Value) + 1, CDec(myPar(16).Value), CDec(myPar(15).Value), CDec(myPar(18).Value), CDec(myPar(19).Value), 0)
                    End If
                End If
                riempiGrigliaRigheOrdine()
                findProdottoInGriglia(myPar(5).Value)

            ElseIf idriga = 0 Then
                Msg.Err("Prodotto NON aggiunto!", True, 0)
            ElseIf idriga = -1 Then
                If Msg.Question("Prodotto NON presente nell'anagrafica, Crearlo ?", True, 0) Then
                    ' Code -1 means the barcode matched no product. The user may create a new
                    ' product or attach the barcode to an existing one, but the order gets no row
                    ' either way.
                    creaNuovoProdottoAnagrafica()
                Else
                    If Msg.Question("Associare Barcode a Prodotto Esistente?", True, 0) Then
                        associaBcAProdottoAnagrafica()
                    End If
                End If
            ElseIf idriga = -2 Then
                Msg.Err("Barcode NON univoco!", True, 0)
            ElseIf idriga = -3 Then
                Msg.Err("Prodotto NON aggiunto! Incongruenze nell'Anagrafica!", True, 0)
            ElseIf idriga = -4 Then
                Msg.Err("Prodotto NON aggiunto! Non Presente per il Fornitore Specificato!", True, 0)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cons)
            ' The three search boxes are cleared whatever the outcome, including after an
            ' exception, so the next scan starts from empty fields.
            Me._txt_descrizione.Text = ""
            Me._txt_codice.Text = ""
            Me._txt_barcode.Text = ""
            frmSelezioneCliente = Nothing
        End Try


    End Sub


End Class
