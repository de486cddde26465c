' Looks up towns by typed prefix for two address sections of the customer form, copies the picked
' town into the town, CAP and province boxes, creates a town record on demand, and manages
' fidelity cards. LoadGridRicerca fills TABELLACOMUNI_ANA or TABELLACOMUNI_STABILE from a stored
' procedure and shows the matching grid. A click or Enter on that grid copies the row into the
' boxes, stores its code in _codComune or _codComune_STABILE, hides the grid and empties the
' table. Editing CAP or province afterwards blanks that stored code. For cards, the type chosen
' decides which fields are editable and the barcode prefix, and the insert button inserts or
' updates depending on _modalitaInserimentoCard.
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Text

Partial Public Class A041_Clienti
    Inherits System.Windows.Forms.Form

#Region "Dichiarazioni"

#End Region

#Region "Load Combo"

    ''' <summary>
    ''' The grid's Name decides which text box supplies the prefix and which DataTable is bound; any
    ''' other name runs no query. With spostaSuGriglia True and the grid already visible, it only
    ''' moves focus into the grid and returns.
    ''' </summary>
    Private Sub LoadGridRicerca(ByVal spostaSuGriglia As Boolean, ByRef DGW As DataGridView)

        Dim _conn As New SqlConnection
        Dim DGW_Copy As DataGridView = Nothing

        Try

            DGW_Copy = DGW

            If spostaSuGriglia And DGW_Copy.Visible Then

                DGW_Copy.ClearSelection()
                ' The first cell is selected before focusing, so Enter acts on row 0 by default; a
                ' visible grid with no rows makes Rows(0) throw, and the Catch reports it.
                DGW_Copy.Rows(0).Cells(0).Selected = True
                DGW_Copy.Select()
                Exit Sub

            End If

            ' Both branches are identical apart from the text box and the table, so a change to
            ' one normally has to be mirrored in the other.
            Select Case DGW.Name
                Case "_dgv_ListaComuni"
                    ' The table is emptied before querying, so an empty or failed lookup never
                    ' leaves towns from the previous prefix.
                    TABELLACOMUNI_ANA.Rows.Clear()

                    _conn.ConnectionString = GestioneDB.CNS
                    ' The connection is opened even when the prefix turns out empty; the Finally
                    ' closes it through KillConn in every case.
                    _conn.Open()

                    If _txt_comune.Text.Length > 0 And _txt_comune.Text <> "" Then

                        Dim prs(0) As SqlClient.SqlParameter
                        prs(0) = GestioneDB.GetPar__IN("@prefx", _txt_comune.Text)
                        ' The typed text travels as the @prefx parameter rather than inside the
                        ' SQL text, and the helper fills the table in place with no transaction.
                        GestioneDB.FillDataTableBySPInTransazione(_conn, Nothing, "SP_NEW_SELECT_COMUNE_BY_PREFISSO", prs, TABELLACOMUNI_ANA)

                        If Not TABELLACOMUNI_ANA.Rows.Count <= 0 Then

                            ' The grid stays hidden while its DataSource is swapped and is shown
                            ' afterwards; ClearSelection leaves no row selected until the user
                            ' picks one.
                            DGW_Copy.Visible = False

                            DGW_Copy.DataSource = TABELLACOMUNI_ANA

                            DGW_Copy.Visible = True
                            DGW_Copy.ClearSelection()

                        Else
                            ' No match hides the grid but leaves the typed text untouched.
                            DGW_Copy.Visible = False
                        End If

                    Else
                        If Not IsNothing(DGW_Copy) Then

                            DGW_Copy.Visible = False
                            ' Setting the variable to Nothing only drops this local reference; the
                            ' grid stays on the form, hidden.
                            DGW_Copy = Nothing

                        End If
                    End If

                ' Second address section: same steps, reading _STAORG_txt_comune and filling
                ' TABELLACOMUNI_STABILE.
                Case "_STAORG_dgv_ListaComuni"

                    TABELLACOMUNI_STABILE.Rows.Clear()

                    _conn.ConnectionString = GestioneDB.CNS
                    _conn.Open()

                    If _STAORG_txt_comune.Text.Length > 0 And _STAORG_txt_comune.Text <> "" Then

                        Dim prs(0) As SqlClient.SqlParameter
                        prs(0) = GestioneDB.GetPar__IN("@prefx", _STAORG_txt_comune.Text)
                        GestioneDB.FillDataTableBySPInTransazione(_conn, Nothing, "SP_NEW_SELECT_COMUNE_BY_PREFISSO", prs, TABELLACOMUNI_STABILE)

                        If Not TABELLACOMUNI_STABILE.Rows.Count <= 0 Then

                            DGW_Copy.Visible = False

                            DGW_Copy.DataSource = TABELLACOMUNI_STABILE

                            DGW_Copy.Visible = True
                            DGW_Copy.ClearSelection()

                        Else
                            DGW_Copy.Visible = False
                        End If

                    Else
                        If Not IsNothing(DGW_Copy) Then

                            DGW_Copy.Visible = False
                            DGW_Copy = Nothing

                        End If
                    End If

            End Select

        Catch ex As Exception
            ' Database and grid errors are shown to the user and swallowed, so the grid keeps
            ' whatever visibility it had at the failure.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)


        Finally
            KillConn(_conn)
        End Try

    End Sub

#Region "Load Combo per area"
    ''' <summary>
    ''' Mouse pick for the first section. RowIndex -1 is the column header and is ignored. Values
    ''' come from the CurrentCell row, and the CODICE, DESCRIZIONE, CAP and PROV columns must exist
    ''' in the procedure's result, or Item throws and the error is shown.
    ''' </summary>
    Private Sub _dgv_ListaComuni_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgv_ListaComuni.CellMouseClick

        If e.RowIndex = -1 Then Exit Sub

        Dim grigliaComuni As DataGridView = Nothing

        Try

            grigliaComuni = CType(sender, DataGridView)

            ' The code is kept apart from the visible description; a later key in CAP or province
            ' resets it.
            _codComune = grigliaComuni.Item("CODICE", grigliaComuni.CurrentCell.RowIndex).Value
            _txt_comune.Text = grigliaComuni.Item("DESCRIZIONE", grigliaComuni.CurrentCell.RowIndex).Value
            _txt_cap.Text = grigliaComuni.Item("CAP", grigliaComuni.CurrentCell.RowIndex).Value
            _txt_prov.Text = grigliaComuni.Item("PROV", grigliaComuni.CurrentCell.RowIndex).Value


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        Finally

            ' The Finally runs even when copying failed, so a click on a data row always hides the
            ' grid.
            If Not IsNothing(grigliaComuni) Then
                grigliaComuni.Visible = False
                grigliaComuni = Nothing

                ' The clear is posted with BeginInvoke, so it runs after this handler returns
                ' rather than while the grid is still handling its own click on the rows bound to
                ' that table.
                BeginInvoke(New MethodInvoker(AddressOf TABELLACOMUNI_ANA.Rows.Clear))

            End If

        End Try


    End Sub
    ''' <summary>
    ''' Mirror of the first-section click handler, writing _codComune_STABILE and the _STAORG_ boxes
    ''' and clearing TABELLACOMUNI_STABILE.
    ''' </summary>
    Private Sub _STAORG_dgv_ListaComuni_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _STAORG_dgv_ListaComuni.CellMouseClick

        If e.RowIndex = -1 Then Exit Sub

        Dim grigliaComuni As DataGridView = Nothing

        Try

            grigliaComuni = CType(sender, DataGridView)

            _codComune_STABILE = grigliaComuni.Item("CODICE", grigliaComuni.CurrentCell.RowIndex).Value
            _STAORG_txt_comune.Text = grigliaComuni.Item("DESCRIZIONE", grigliaComuni.CurrentCell.RowIndex).Value
            _STAORG_txt_cap.Text = grigliaComuni.Item("CAP", grigliaComuni.CurrentCell.RowIndex).Value
            _STAORG_txt_prov.Text = grigliaComuni.Item("PROV", grigliaComuni.CurrentCell.RowIndex).Value


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        Finally

            If Not IsNothing(grigliaComuni) Then
                grigliaComuni.Visible = False
                grigliaComuni = Nothing

                BeginInvoke(New MethodInvoker(AddressOf TABELLACOMUNI_STABILE.Rows.Clear))

            End If

        End Try


    End Sub

    ''' <summary>
    ''' Only a bare Enter selects, because KeyData includes modifier bits, so Shift+Enter does not
    ''' match; other keys keep normal grid navigation. Unlike the click handler, the table is
    ''' cleared at once here.
    ''' </summary>
    Private Sub _dgv_ListaComuni_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _dgv_ListaComuni.KeyDown

        Dim grigliaComuni As DataGridView = Nothing

        Try

            If e.KeyData = Keys.Enter Then

                grigliaComuni = CType(sender, DataGridView)

                _codComune = grigliaComuni.Item("CODICE", grigliaComuni.CurrentCell.RowIndex).Value
                _txt_comune.Text = grigliaComuni.Item("DESCRIZIONE", grigliaComuni.CurrentCell.RowIndex).Value
                _txt_cap.Text = grigliaComuni.Item("CAP", grigliaComuni.CurrentCell.RowIndex).Value
                _txt_prov.Text = grigliaComuni.Item("PROV", grigliaComuni.CurrentCell.RowIndex).Value

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        Finally

            ' The Enter test is repeated in the Finally so that other keys never hide the grid or
            ' clear the table.
            If e.KeyData = Keys.Enter Then
                If Not IsNothing(grigliaComuni) Then
                    grigliaComuni.Visible = False
                    grigliaComuni = Nothing

                    TABELLACOMUNI_ANA.Rows.Clear()

                End If
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Mirror of the first-section Enter handler for the second section.
    ''' </summary>
    Private Sub _STAORG_dgv_ListaComuni_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _STAORG_dgv_ListaComuni.KeyDown

        Dim grigliaComuni As DataGridView = Nothing

        Try

            If e.KeyData = Keys.Enter Then

                grigliaComuni = CType(sender, DataGridView)

                _codComune_STABILE = grigliaComuni.Item("CODICE", grigliaComuni.CurrentCell.RowIndex).Value
                _STAORG_txt_comune.Text = grigliaComuni.Item("DESCRIZIONE", grigliaComuni.CurrentCell.RowIndex).Value
                _STAORG_txt_cap.Text = grigliaComuni.Item("CAP", grigliaComuni.CurrentCell.RowIndex).Value
                _STAORG_txt_prov.Text = grigliaComuni.Item("PROV", grigliaComuni.CurrentCell.RowIndex).Value

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        Finally

            If e.KeyData = Keys.Enter Then
                If Not IsNothing(grigliaComuni) Then
                    grigliaComuni.Visible = False
                    grigliaComuni = Nothing

                    TABELLACOMUNI_STABILE.Rows.Clear()

                End If
            End If

        End Try

    End Sub

#Region "Bacground Cap"

    ''' <summary>
    ''' Shared by the first section's CAP and province boxes. Any key release, even Tab or an arrow,
    ''' blanks _codComune, so after a manual edit the fields no longer carry a code taken from the
    ''' list.
    ''' </summary>
    Private Sub _txt_cap_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txt_cap.KeyUp, _txt_prov.KeyUp


        Try


            _codComune = String.Empty


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub
    ''' <summary>
    ''' Same reset for the second section's CAP and province, blanking _codComune_STABILE.
    ''' </summary>
    Private Sub _STAORG_txt_cap_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _STAORG_txt_prov.KeyUp, _STAORG_txt_cap.KeyUp

        Try

            _codComune_STABILE = String.Empty

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub
#End Region

#End Region

    Private Function creaComune() As String
        Dim codice As String = String.Empty
        Dim _conn As New SqlClient.SqlConnection
        Try

            '''''''''''''FONDAMENTALE PER EVITARE ERRORE DI LOCK DATABASE''''''''''''
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()
            ''''''''''''''''''''''''

            Dim prs(3) As SqlClient.SqlParameter

            prs(0) = GestioneDB.GetPar_OUT("@codice", String.Empty, SqlDbType.VarChar, 5)
            prs(1) = GestioneDB.GetPar__IN("@descrizione", Trim(_txt_comune.Text), SqlDbType.VarChar, 50)
            prs(2) = GestioneDB.GetPar__IN("@cap", Trim(_txt_cap.Text), SqlDbType.VarChar, 5)
            prs(3) = GestioneDB.GetPar__IN("@prov", Trim(_txt_prov.Text), SqlDbType.VarChar, 2)

            GestioneDB.EseguiSPInTransazione(_conn, Nothing, "SP_INSERT_COMUNE_ON_FLY", prs, 0)

            ' The output is read only after execution; if the procedure leaves it DBNull, CStr
            ' throws and that exception also reaches the caller.
            codice = CStr(prs(0).Value)

        Catch ex As Exception
            Throw ex
        Finally
            KillConn(_conn)
        End Try


        Return codice
    End Function

#End Region

#Region "Gestione FIDELITY"

    ''' <summary>
    ''' The list is reloaded each time the dropdown opens, so types added elsewhere appear without
    ''' reopening the form.
    ''' </summary>
    Private Sub _cmbTipologiaFidelity_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbTipologiaFidelity.DropDown

        Call caricaComboTipologie(_cmbTipologiaFidelity, _codiciTipologieFidelity)

    End Sub


    ''' <summary>
    ''' Builds the combo and matriceCodici in the same order: a blank at index 0 in both, then one
    ''' name and one code per row. This keeps combo index i matching matriceCodici(i). It uses the
    ''' form-level _conn, created on first use and closed by KillConn in the Finally.
    ''' </summary>
    Private Sub caricaComboTipologie(ByRef cmbToLoad As ComboBox, ByRef matriceCodici() As String)

        matriceCodici = Nothing

        aggiungiElementoMatriceStringhe(matriceCodici)
        ' This blank code pairs with the blank item added to the combo below.
        matriceCodici(0) = ""

        Dim _comm As SqlClient.SqlCommand = Nothing

        Try


            ' _conn here is the form field, not a local variable as in LoadGridRicerca and
            ' creaComune.
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If

            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()

            _comm = _conn.CreateCommand
            With _comm
                .CommandText = "SP_SELECT_TIPOLOGIA_FIDELITY"
                .CommandType = CommandType.StoredProcedure

                'parametri in input
                AddParameter(_comm, "@prefx", ParameterDirection.Input, "", SqlDbType.NVarChar, 100)


                cmbToLoad.Items.Clear()
                cmbToLoad.Items.Add("")

                Dim _reader As SqlClient.SqlDataReader
                _reader = _comm.ExecuteReader
                While _reader.Read

                    ' IsNothing returns False for a reader value even when it is DBNull, so every
                    ' row adds an item and the two lists stay aligned one to one.
                    If Not IsNothing(_reader("DENOMINAZIONE")) Then
                        cmbToLoad.Items.Add(_reader("DENOMINAZIONE"))
                    End If

                    ' Each row grows the array and writes into its last slot, so the first row's
                    ' code lands at index 1, next to the combo's first real item.
                    aggiungiElementoMatriceStringhe(matriceCodici)
                    matriceCodici(UBound(matriceCodici)) = _reader("CODICE")

                End While
                _reader.Close()

            End With


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        Finally
            KillConn(_conn)
        End Try

    End Sub


    ''' <summary>
    ''' Reloads the unit combo and its code array each time the dropdown opens.
    ''' </summary>
    Private Sub _cmbUnitaMisuraFidelity_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbUnitaMisuraFidelity.DropDown

        Call caricaComboUnita(_cmbUnitaMisuraFidelity, _codiciUnitaFidelity)

    End Sub


    ''' <summary>
    ''' Same pairing scheme as caricaComboTipologie, using SP_SELECT_UNITA_MISURA_FIDELITY; index 0
    ''' is blank in both the combo and matriceCodici.
    ''' </summary>
    Private Sub caricaComboUnita(ByRef cmbToLoad As ComboBox, ByRef matriceCodici() As String)

        matriceCodici = Nothing

        aggiungiElementoMatriceStringhe(matriceCodici)
        matriceCodici(0) = ""

        Dim _comm As SqlClient.SqlCommand = Nothing

        Try


            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If

            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()

            _comm = _conn.CreateCommand
            With _comm
                .CommandText = "SP_SELECT_UNITA_MISURA_FIDELITY"
                .CommandType = CommandType.StoredProcedure

                'parametri in input
                AddParameter(_comm, "@prefx", ParameterDirection.Input, "", SqlDbType.NVarChar, 100)


                cmbToLoad.Items.Clear()
                cmbToLoad.Items.Add("")

                Dim _reader As SqlClient.SqlDataReader
                _reader = _comm.ExecuteReader
                While _reader.Read

                    If Not IsNothing(_reader("DENOMINAZIONE")) Then
                        cmbToLoad.Items.Add(_reader("DENOMINAZIONE"))
                    End If

                    aggiungiElementoMatriceStringhe(matriceCodici)
                    matriceCodici(UBound(matriceCodici)) = _reader("CODICE")

                End While
                _reader.Close()

            End With


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        Finally
            KillConn(_conn)
        End Try

    End Sub
    ''' <summary>
    ''' Picks the layout by comparing the shown text with strings looked up through _DG, with five
    ''' known types plus a fallback that matches the first branch. The two branches that show the
    ''' logo force the current amount to a greyed read-only 0 and disable the movements group. Only
    ''' the third branch shows the residual fields.
    ''' </summary>
    Private Sub _cmbTipologiaFidelity_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbTipologiaFidelity.SelectedIndexChanged

        If _cmbTipologiaFidelity.Text = _DG("00150557") Then
            'SENZA LOGO'
            _pcbLogoCard.Visible = False

            _lblFidoMassimoFidelity.Text = ""
            _lblFidoMassimoFidelity.Visible = False
            _txtFidoFidelity.Visible = False

            _lblResiduoRossaFidelity.Visible = False
            _txtResiduoRossaFidelity.Visible = False

            _txtImportoCorrenteFidelity.ReadOnly = False
            _txtImportoCorrenteFidelity.BackColor = SystemColors.Window

            _grbMovimenti.Enabled = True


        ElseIf _cmbTipologiaFidelity.Text = _DG("00150558") Then
            'ROSSO'
            _pcbLogoCard.Visible = False

            _lblFidoMassimoFidelity.Text = _DG("00150559")
            _lblFidoMassimoFidelity.Visible = True
            _txtFidoFidelity.Visible = True

            _lblResiduoRossaFidelity.Visible = True
            _txtResiduoRossaFidelity.Visible = True

            _txtImportoCorrenteFidelity.ReadOnly = False
            _txtImportoCorrenteFidelity.BackColor = SystemColors.Window

            _grbMovimenti.Enabled = True

        ElseIf _cmbTipologiaFidelity.Text = _DG("00150560") Then
            'SCALARE'
            _pcbLogoCard.Visible = False

            _lblFidoMassimoFidelity.Text = ""
            _lblFidoMassimoFidelity.Visible = False
            _txtFidoFidelity.Visible = False

            _lblResiduoRossaFidelity.Visible = False
            _txtResiduoRossaFidelity.Visible = False

            _txtImportoCorrenteFidelity.ReadOnly = False
            _txtImportoCorrenteFidelity.BackColor = SystemColors.Window

            _grbMovimenti.Enabled = True

        ElseIf _cmbTipologiaFidelity.Text = _DG("00150561") Then
            'DIRECT PAY'
            _pcbLogoCard.Visible = True

            _lblFidoMassimoFidelity.Text = _DG("00150562")
            _lblFidoMassimoFidelity.Visible = True
            _txtFidoFidelity.Visible = True

            _lblResiduoRossaFidelity.Visible = False
            _txtResiduoRossaFidelity.Visible = False

            ' The amount is set to 0 before locking, so an earlier value cannot stay in a field
            ' the user can no longer edit.
            _txtImportoCorrenteFidelity.Text = CStr(0)
            _txtImportoCorrenteFidelity.ReadOnly = True
            _txtImportoCorrenteFidelity.BackColor = SystemColors.Control

            _grbMovimenti.Enabled = False

        ElseIf _cmbTipologiaFidelity.Text = _DG("00150563") Then
            'MAXI PAY'
            _pcbLogoCard.Visible = True

            _lblFidoMassimoFidelity.Text = _DG("00150564")
            _lblFidoMassimoFidelity.Visible = True
            _txtFidoFidelity.Visible = True

            _lblResiduoRossaFidelity.Visible = False
            _txtResiduoRossaFidelity.Visible = False

            _txtImportoCorrenteFidelity.Text = CStr(0)
            _txtImportoCorrenteFidelity.ReadOnly = True
            _txtImportoCorrenteFidelity.BackColor = SystemColors.Control

            _grbMovimenti.Enabled = False


        Else
            'SENZA LOGO'
            _pcbLogoCard.Visible = False

            _lblFidoMassimoFidelity.Text = ""
            _lblFidoMassimoFidelity.Visible = False
            _txtFidoFidelity.Visible = False

            _lblResiduoRossaFidelity.Visible = False
            _txtResiduoRossaFidelity.Visible = False

            _txtImportoCorrenteFidelity.ReadOnly = False
            _txtImportoCorrenteFidelity.BackColor = SystemColors.Window

            _grbMovimenti.Enabled = True

        End If

        ' In insert mode the barcode is recomputed, because its prefix depends on the type just
        ' chosen.
        If _modalitaInserimentoCard = True Then
            _txtBarcodeFidelity.Text = Me.getFirstFreeBarcodeFidelity
        End If

    End Sub
    ''' <summary>
    ''' Resets the card editor for a new card: 1 euro per 1 point, zero amounts and thresholds,
    ''' validity from today, voucher printing on. The type is blanked and insert mode set before the
    ''' barcode is computed, so the barcode uses the prefix that a blank type yields.
    ''' </summary>
    Private Sub clearFidelityField()

        _cmbTipologiaFidelity.Text = ""
        _cmbUnitaMisuraFidelity.Text = ""

        _txtEuroFidelity.Text = "1"
        _txtPuntiFidelity.Text = "1"
        _txtImportoCorrenteFidelity.Text = "0"
        _txtFidoFidelity.Text = "0"

        _txtImmagineFidelity.Text = ""

        aggiornaModalitaInserimento(True)

        aggiornaVisualizzazioneListaCards()

        _txtBarcodeFidelity.Text = Me.getFirstFreeBarcodeFidelity
        _txtBarcode2DFidelity.Text = ""
        _txtImprontaBiometricaFidelity.Text = ""

        _dtpDataInizioValiditaFidelity.Value = Now.Date
        _dtpDataScadenzaFidelity.Value = Now.Date
        _chkValiditaPeriodicaFidelity.Checked = False

        _txtBonusApplicatoFidelity.Text = "0"
        _txtSogliaBonusFidelity.Text = "0"
        _chkBonusRipetitivoFidelity.Checked = False
        _chkStampaTagliandoFidelity.Checked = True
        _txtResiduoRossaFidelity.Text = "0"

        _txtPassword.Text = ""

    End Sub
    ''' <summary>
    ''' Probes candidates made of the prefix, the counter padded to five digits, and a trailing "0",
    ''' until controlloUnivocitaBarcode accepts one. For example, counter 1 gives "0000"+"1"+"0", so
    ''' PAY000010, and counter 12 gives PAY000120. Each probe calls the prefix function and the
    ''' uniqueness check again, so the cost grows with the number of codes in use. Past 99999 the
    ''' Mid length becomes negative and Mid throws ArgumentException.
    ''' </summary>
    Private Function getFirstFreeBarcodeFidelity() As String

        Dim counter As Integer = 1

        Do While Not Me.controlloUnivocitaBarcode(Me.getPrefxByTipoFidelity & Mid("00000", 1, 5 - Len(counter.ToString)) & counter.ToString & "0")

            counter = counter + 1

            Continue Do
        Loop

        ' Rebuilds exactly the string that the last probe accepted.
        Return Me.getPrefxByTipoFidelity & Mid("00000", 1, 5 - Len(counter.ToString)) & counter.ToString & "0"

    End Function

    ''' <summary>
    ''' Builds 8 characters from the 62 letters and digits. Each character takes 4 bytes from the
    ''' cryptographic generator as a UInt32 modulo 62; for example, 100 mod 62 = 38, which is the
    ''' letter m (26 upper-case letters, then index 12 of the lower-case ones). Any exception
    ''' returns "", so an empty result means failure.
    ''' </summary>
    Private Function getRandomPassword() As String


        Dim PasswordLength As Integer = 8
        Dim allowedChars As String = ""
        Dim sb As New StringBuilder
        Dim rd As RandomNumberGenerator = RandomNumberGenerator.Create()
        Dim rndBytes(3) As Byte

        Dim pswToReturn As String = ""

        Try

            allowedChars = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789"

            For i As Integer = 1 To PasswordLength
                rd.GetBytes(rndBytes)
                Dim sIndex As Integer = CInt(BitConverter.ToUInt32(rndBytes, 0) Mod CUInt(allowedChars.Length))
                sb.Append(allowedChars.Substring(sIndex, 1))
            Next

            pswToReturn = sb.ToString

        Catch ex As Exception
            pswToReturn = ""
        End Try


        Return pswToReturn

    End Function
    ''' <summary>
    ''' Returns DPY or MPY for two type names looked up through _DG, and PAY for anything else,
    ''' including a blank type.
    ''' </summary>
    Private Function getPrefxByTipoFidelity() As String


        Dim prefxToReturn As String = ""

        If _cmbTipologiaFidelity.Text = _DG("00150565") Then
            prefxToReturn = "DPY"
        ElseIf _cmbTipologiaFidelity.Text = _DG("00150566") Then
            prefxToReturn = "MPY"
        Else
            prefxToReturn = "PAY"
        End If

        Return prefxToReturn

    End Function

    ''' <summary>
    ''' Inserts in insert mode and otherwise updates. After an insertion that returns True, and only
    ''' while _VG_CALLANIA_State is True, card type 2 or 3 is passed to the extra add routine with
    ''' False or True. Type 0 is skipped.
    ''' </summary>
    Private Sub _bnInserisciFidelity_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnInserisciFidelity.Click

        If _modalitaInserimentoCard = True Then
            'faccio direttamente l'inserimento della card'

            Dim _callaniaFidelityCardCode As String = _txtBarcodeFidelity.Text

            ' The type byte comes from the literal texts SCALARE (2) and ROSSO (3) rather than
            ' from _DG lookups; any other text stays 0. The barcode read above is upper-cased and
            ' trimmed only when it is passed on.
            Dim _callaniaFidelityCardType As Byte = 0

            Select Case _cmbTipologiaFidelity.Text
                Case "SCALARE"
                    _callaniaFidelityCardType = 2
                Case "ROSSO"
                    _callaniaFidelityCardType = 3
            End Select


            If Me.inserimentoFidelity = True Then

                If _VG_CALLANIA_State = True Then

                    Select Case _callaniaFidelityCardType
                        Case 2 'ZENDERIX_UNIVOCO
                            AggiuntaAutomaticaCALLANIACard(_callaniaFidelityCardCode.ToUpper.Trim, False)
                        Case 3 'ZENDERIX_CREDITO
                            AggiuntaAutomaticaCALLANIACard(_callaniaFidelityCardCode.ToUpper.Trim, True)
                        Case Else
                            'DO NOTHING
                    End Select

                End If

            End If

        Else
            'uscita in mod aggiornamento dal database
            Me.aggiornamentoFidelity()

        End If
    End Sub
#End Region
End Class
