
' Drives the keyboard and focus behaviour of a product-entry form. Leaving an input resets its
' caption label to ControlDarkDark, and focusing a combo closes every drop-down and lookup grid.
' Enter moves focus forward, except in the two barcode boxes, where it adds the typed code to the
' single-unit or package grid after checking both grids for duplicates. Key-ups in the purchase or
' sale price box recalculate the other price from _calcoloPrezzi, _valoreIva, _agio and _tipoAgio.
' Handlers report errors through Msg.Err. generaBarcodeAutomatico is the exception: it rethrows to
' _txt_KeyPress, which clears the box before reporting.
Partial Public Class A196_New_Ordini_Insert_Anagrafica_Prodotto
    Inherits System.Windows.Forms.Form

#Region " EVENTI        ------------------------------------------------------------------------------------------------------------------------------------------------------------------"
    ''' <summary>
    ''' Dispatches on the control's Name string, so renaming a text box in the designer silently
    ''' drops its case here and in the other Name-based handlers.
    ''' </summary>
    Private Sub _txt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txt_descrizione.LostFocus, _txt_codice.LostFocus, _txt_barcode.LostFocus, _txt_przacq.LostFocus, _prz_Ven.LostFocus, _txt_Bc_Conf.LostFocus, _txtPeso.LostFocus, _txt_qtaInConf.LostFocus
        Try
            ' Every handled sender is cast to TextBox, so each control in the Handles list,
            ' _prz_Ven included, must be a TextBox or the cast fails into the Catch.
            Select Case CType(sender, TextBox).Name

                Case Is = "_txt_codice"
                    _lbl1.BackColor = Drawing.SystemColors.ControlDarkDark

                Case Is = "_txt_descrizione"
                    _lbl2.BackColor = Drawing.SystemColors.ControlDarkDark

                Case Is = "_txt_barcode"
                    _lbl3.BackColor = Drawing.SystemColors.ControlDarkDark
                    ' An empty grid is hidden when the box loses focus; a grid holding codes stays
                    ' on screen so the user can still see and double-click entries.
                    If _dgv_MultiBcSingolo.Rows.Count = 0 Then _dgv_MultiBcSingolo.Visible = False

                Case Is = "_txt_przacq"
                    _lbl4.BackColor = Drawing.SystemColors.ControlDarkDark
                    ' A blank price becomes "0" through implicit conversion, so later CDec calls
                    ' on this text never see an empty string.
                    If _txt_przacq.Text = "" Then _txt_przacq.Text = 0

                Case Is = "_prz_Ven"
                    _lbl5.BackColor = Drawing.SystemColors.ControlDarkDark
                    If _prz_Ven.Text = "" Then _prz_Ven.Text = 0

                Case Is = "_txt_Bc_Conf"
                    _lbl7.BackColor = Drawing.SystemColors.ControlDarkDark
                    If _dgv_MultiBcConfezione.Rows.Count = 0 Then _dgv_MultiBcConfezione.Visible = False

                Case Is = "_txt_qtaInConf"
                    _lbl8.BackColor = Drawing.SystemColors.ControlDarkDark

                Case Is = "_txtPeso"
                    _lbl9.BackColor = Drawing.SystemColors.ControlDarkDark

            End Select
        Catch ex As Exception
            ' Errors are only reported, never rethrown, so a failure here does not stop focus from
            ' moving.
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Paired with _bn_LostFocus: yellow text marks the focused button, and white restores it.
    ''' </summary>
    Private Sub _bn_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnInserisci.GotFocus, _bn_annulla.GotFocus
        Try
            Select Case CType(sender, Button).Name

                Case Is = "_bnInserisci"
                    _bnInserisci.ForeColor = Color.Yellow
                Case Is = "_bn_annulla"
                    _bn_annulla.ForeColor = Color.Yellow
            End Select

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _bn_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnInserisci.LostFocus, _bn_annulla.LostFocus
        Try
            Select Case CType(sender, Button).Name

                Case Is = "_bnInserisci"
                    _bnInserisci.ForeColor = Color.White
                Case Is = "_bn_annulla"
                    _bn_annulla.ForeColor = Color.White
            End Select

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Closes all four combo drop-downs and hides all four lookup grids, so no list from another
    ''' field stays open. The same block is repeated in each combo GotFocus handler, so a new list
    ''' must be added to all four.
    ''' </summary>
    Private Sub _cmb_Categoria_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_Categoria.GotFocus
        Try

            _cmb_uma.DroppedDown = False
            _cmb_umr.DroppedDown = False
            _cmb_Categoria.DroppedDown = False
            _cmbFornitori.DroppedDown = False
            _dgv_ListaXDescrizione.Visible = False
            _dgv_unita.Visible = False
            _dgv_unita2.Visible = False
            _dgv_ListaFornitori.Visible = False
            ' Stays yellow until _cmb_Categoria_LostFocus sets it back.
            _lbl6.BackColor = Color.Yellow
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _cmb_Categoria_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_Categoria.LostFocus
        Try
            _lbl6.BackColor = Drawing.SystemColors.ControlDarkDark
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Same close-everything block as the category combo; only the highlighted label differs.
    ''' </summary>
    Private Sub _cmb_uma_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_uma.GotFocus
        Try

            _cmb_uma.DroppedDown = False
            _cmb_umr.DroppedDown = False
            _cmb_Categoria.DroppedDown = False
            _cmbFornitori.DroppedDown = False
            _dgv_ListaXDescrizione.Visible = False
            _dgv_unita.Visible = False
            _dgv_unita2.Visible = False
            _dgv_ListaFornitori.Visible = False
            _lbl12.BackColor = Color.Yellow
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _cmb_uma_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_uma.LostFocus
        Try
            _lbl12.BackColor = Drawing.SystemColors.ControlDarkDark
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Same block again, highlighting _lbl13, which its LostFocus resets.
    ''' </summary>
    Private Sub _cmb_umr_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_umr.GotFocus
        Try

            _cmb_uma.DroppedDown = False
            _cmb_umr.DroppedDown = False
            _cmb_Categoria.DroppedDown = False
            _cmbFornitori.DroppedDown = False
            _dgv_ListaXDescrizione.Visible = False
            _dgv_unita.Visible = False
            _dgv_unita2.Visible = False
            _dgv_ListaFornitori.Visible = False
            _lbl13.BackColor = Color.Yellow
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _cmb_umr_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_umr.LostFocus
        Try
            _lbl13.BackColor = Drawing.SystemColors.ControlDarkDark
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Same block again, highlighting _lbl_14 for the supplier combo.
    ''' </summary>
    Private Sub _cmbFornitori_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbFornitori.GotFocus
        Try

            _cmb_uma.DroppedDown = False
            _cmb_umr.DroppedDown = False
            _cmb_Categoria.DroppedDown = False
            _cmbFornitori.DroppedDown = False
            _dgv_ListaXDescrizione.Visible = False
            _dgv_unita.Visible = False
            _dgv_unita2.Visible = False
            _dgv_ListaFornitori.Visible = False
            _lbl_14.BackColor = Color.Yellow
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _cmbFornitori_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbFornitori.LostFocus
        Try
            _lbl_14.BackColor = Drawing.SystemColors.ControlDarkDark
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Order matters. Auto-EAN generation runs first and may replace the text, set e.Handled and
    ''' move focus. Then Enter (code 13) either stores a barcode or advances focus, and any other
    ''' key is filtered only for the purchase price box.
    ''' </summary>
    Private Sub _txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txt_descrizione.KeyPress, _txt_codice.KeyPress, _txt_barcode.KeyPress, _txt_przacq.KeyPress, _prz_Ven.KeyPress, _txt_Bc_Conf.KeyPress, _txtPeso.KeyPress, _txt_qtaInConf.KeyPress
        Dim i As Integer
        Dim x As Integer
        Dim z As Integer
        Dim y As Integer

        Try
            ' ToUpper makes the "SI" switch case-insensitive. Generation is attempted only from
            ' the single-unit barcode box, never from the package one.
            If _VG_GENERA_EAN_AUTO_ENABLED.ToUpper = "SI" AndAlso CType(sender, TextBox).Name = "_txt_barcode" Then
                generaBarcodeAutomatico(sender, e)
            End If


            '--- Controllo il carattere premuto ---
            If Asc(e.KeyChar) = 13 Then  'INVIO
                '--- Controlli ---
                Select Case CType(sender, TextBox).Name
                    ' A code is rejected if it already appears in either grid (column "bc" for
                    ' units, "bcconf" for packages), so one barcode cannot be both a unit and a
                    ' package code.
                    Case Is = "_txt_barcode"
                        '--- Se la casella è vuota non entro qui
                        If _txt_barcode.Text = String.Empty Then
                            ' Enter on an empty barcode box skips the checks and just advances
                            ' focus.
                            GoTo esciControllo
                        End If


                        ' The grid is shown before the duplicate search, so even a rejected entry
                        ' leaves it visible until LostFocus hides it again if it is still empty.
                        _dgv_MultiBcSingolo.Visible = True
                        '--- Cerco se il codice è già inserito
                        For i = 0 To _dgv_MultiBcSingolo.Rows.Count - 1
                            ' Example: if "8001234" is already a unit code, typing it again and
                            ' pressing Enter shows the message and clears the box.
                            If _dgv_MultiBcSingolo.Rows.Item(i).Cells("bc").Value = _txt_barcode.Text Then
                                MsgBox("Bc già inserito!")
                                _txt_barcode.Text = String.Empty
                                ' Exit Sub leaves focus in the barcode box so the user can type or
                                ' scan again at once.
                                Exit Sub
                            End If
                        Next


                        '--- Cerco se il codice è già inserito
                        For x = 0 To _dgv_MultiBcConfezione.Rows.Count - 1
                            If _dgv_MultiBcConfezione.Rows.Item(x).Cells("bcconf").Value = _txt_barcode.Text Then
                                MsgBox("Bc già inserito!")
                                _txt_barcode.Text = String.Empty
                                Exit Sub
                            End If
                        Next

                        '--- Inserisco il codice
                        _dgv_MultiBcSingolo.Rows.Add(_txt_barcode.Text)
                        _txt_barcode.Text = String.Empty
                        ' Focus deliberately stays here after adding, so several codes can be
                        ' entered in a row; only Enter on an empty box moves on.
                        Exit Sub

                    ' Mirror of the unit case: the same two-grid duplicate check, but the code is
                    ' added to the package grid.
                    Case Is = "_txt_Bc_Conf"
                        '--- Se la casella è vuota non entro qui
                        If _txt_Bc_Conf.Text = String.Empty Then
                            GoTo esciControllo
                        End If

                        ' Shown before the checks for the same reason as the unit grid.
                        _dgv_MultiBcConfezione.Visible = True

                        '--- Cerco se il codice è già inserito
                        For y = 0 To _dgv_MultiBcSingolo.Rows.Count - 1
                            If _dgv_MultiBcSingolo.Rows.Item(y).Cells("bc").Value = _txt_Bc_Conf.Text Then
                                MsgBox("Bc già inserito!")
                                _txt_Bc_Conf.Text = String.Empty
                                Exit Sub
                            End If
                        Next


                        '--- Cerco se il codice è già inserito
                        For z = 0 To _dgv_MultiBcConfezione.Rows.Count - 1
                            If _dgv_MultiBcConfezione.Rows.Item(z).Cells("bcconf").Value = _txt_Bc_Conf.Text Then
                                MsgBox("Bc già inserito!")
                                _txt_Bc_Conf.Text = String.Empty
                                Exit Sub
                            End If
                        Next

                        '--- Inserisco il codice
                        _dgv_MultiBcConfezione.Rows.Add(_txt_Bc_Conf.Text)
                        _txt_Bc_Conf.Text = String.Empty
                        Exit Sub
                End Select

' Reached by an empty barcode box and by every other text box on Enter. It moves forward to the
' next tab stop, including nested controls and wrapping at the end.
esciControllo:
                SelectNextControl(CType(sender, Control), True, True, False, True)

            Else     '--- Se non ho premuto invio
                Select Case CType(sender, TextBox).Name
                    Case Is = "_txt_przacq"
                        ' Only the purchase price gets a per-key filter here; the sale price box
                        ' accepts any character.
                        consentiSoloNumeriDecimali(sender, e, -1, CShort(_decimaliPrz), False, True)
                End Select
            End If
        Catch ex As Exception
            ' Any failure, including one rethrown by generaBarcodeAutomatico, clears the box that
            ' raised it before the error is shown.
            CType(sender, TextBox).Text = String.Empty
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Recalculates prices on key-up, after the text already holds the new character, so each edit
    ''' immediately updates the other price box.
    ''' </summary>
    Private Sub _prz_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _prz_Ven.KeyUp, _txt_przacq.KeyUp
        Dim valore As Decimal
        Dim valoreScorporato As Decimal

        ' Only digits, the numpad decimal key, Backspace and Delete trigger a recalculation; the
        ' main-keyboard period or comma does not.
        Try
        '--- Controllo il carattere premuto ---
        If (e.KeyCode < Keys.D0 Or e.KeyCode > Keys.D9) And (e.KeyCode < Keys.NumPad0 Or e.KeyCode > Keys.NumPad9) And e.KeyCode _
        <> Keys.Decimal And e.KeyCode <> Keys.Back And e.KeyCode <> Keys.Delete Then Exit Sub

        '--- Controlli ---
        Select Case CType(sender, TextBox).Name

            ' Purchase price edited: the sale price is derived forward from it.
            Case Is = "_txt_przacq"
                _lbl4.BackColor = Drawing.SystemColors.ControlDarkDark
                '--- Casella vuota ---
                If _txt_przacq.Text = "" Then _txt_przacq.Text = 0

                ' Mode 1 adds VAT, then a markup percentage on the VAT-inclusive price, rounding
                ' at each step.
                Select Case _calcoloPrezzi
                    Case 1
                        '--- Calcolo prezzo ivato ---
                        _prz_Ven.Text = Math.Round(CDec(_txt_przacq.Text) * (1 + (_valoreIva / 100)), 2, MidpointRounding.AwayFromZero)  'calcolo prezzo ivato
                        ' Example: purchase 10, VAT 22, _calcoloPrezziPerc 30 gives 12.20; the
                        ' markup is round(12.20 / 100 * 30) = 3.66, so the sale price is 15.86.
                        valore = Math.Round(CDec(_prz_Ven.Text / 100) * _calcoloPrezziPerc, 2, MidpointRounding.AwayFromZero)
                        _prz_Ven.Text = Format(Math.Round(_prz_Ven.Text + valore, 2, MidpointRounding.AwayFromZero), "0.#########")


                    ' Modes 3 and 4 apply the agio. When _tipoAgio is not 1, the agio is a
                    ' percentage of the sale price: purchase 10 with agio 20 gives 10 * 100 / 80 =
                    ' 12.50.
                    Case 3, 4
                        '--- Calcolo del prezzo ---
                        If _tipoAgio <> 1 Then
                            _prz_Ven.Text = Format(Math.Round(CDec(_txt_przacq.Text) * 100 / (100 - _agio), 2, MidpointRounding.AwayFromZero), "0.#########")
                        Else
                            ' When _tipoAgio is 1, a fixed agio is added after VAT: purchase 10,
                            ' VAT 22, agio 2 gives 12.20 + 2 = 14.20.
                            _prz_Ven.Text = Format(Math.Round((CDec(_txt_przacq.Text) * (1 + (_valoreIva / 100))) + _agio, 2, MidpointRounding.AwayFromZero), "0.#########")
                        End If

                    ' Mode 2 never changes the sale price when the purchase price is edited.
                    Case 2  'Non calcolo
                End Select


            ' Sale price edited: only modes 2 and 3 derive the purchase price backward.
            Case Is = "_prz_Ven"
                _lbl5.BackColor = Drawing.SystemColors.ControlDarkDark
                '--- Casella vuota ---
                If _prz_Ven.Text = "" Then _prz_Ven.Text = 0


                Select Case _calcoloPrezzi
                    Case 2, 3
                        valoreScorporato = 0
                        If _tipoAgio <> 1 Then
                            ' The percentage agio is taken from the sale price, inverting the
                            ' forward formula: sale 12.50 with agio 20 gives 2.50, so the purchase
                            ' price is 10.00.
                            valoreScorporato = Math.Round(CDec(_prz_Ven.Text / 100) * _agio, _decimaliPrz, MidpointRounding.AwayFromZero)
                        Else
                            ' With a fixed agio, mode 3 removes the agio and then VAT, matching the
                            ' forward formula. Mode 2 only subtracts the agio.
                            If _calcoloPrezzi = 3 Then
                                ' Example: sale 14.20, agio 2, VAT 22 gives (14.20 - 2) / 1.22 =
                                ' 10, so the deduction is 4.20 and the purchase price is 10.00.
                                valoreScorporato = CDec(_prz_Ven.Text) - ((CDec(_prz_Ven.Text) - _agio) / (1 + (_valoreIva / 100)))
                            Else
                                ' Mode 2 with a fixed agio: sale 14.20 and agio 2 give a purchase
                                ' price of 12.20.
                                valoreScorporato = _agio
                            End If
                        End If

                        ' When the deduction exceeds the sale price (e.g. sale 1 with fixed agio
                        ' 2), the purchase price is set to 0 instead of going negative.
                        If CDec(_prz_Ven.Text) >= valoreScorporato Then
                            _txt_przacq.Text = Format(Math.Round(CDec(_prz_Ven.Text) - valoreScorporato, _decimaliPrz, MidpointRounding.AwayFromZero), "0.#########")
                        Else
                            _txt_przacq.Text = 0
                        End If
                    ' Modes 1 and 4 only calculate forward, so typing a sale price leaves the
                    ' purchase price unchanged.
                    Case Else   ' 1,4
                End Select

        End Select

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' The four combo KeyPress handlers are identical: Enter moves to the next tab stop, and other
    ''' keys go to the combo's default handling.
    ''' </summary>
    Private Sub _cmb_umr_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles _cmb_umr.KeyPress
        Try

            If Asc(e.KeyChar) = 13 Then
                SelectNextControl(CType(sender, Control), True, True, False, True)
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _cmb_uma_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles _cmb_uma.KeyPress
        Try

            If Asc(e.KeyChar) = 13 Then
                SelectNextControl(CType(sender, Control), True, True, False, True)
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _cmb_Categoria_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles _cmb_Categoria.KeyPress
        Try

            If Asc(e.KeyChar) = 13 Then
                SelectNextControl(CType(sender, Control), True, True, False, True)
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Same Enter-to-advance behaviour for the supplier combo.
    ''' </summary>
    Private Sub _cmbFornitori_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles _cmbFornitori.KeyPress
        Try

            If Asc(e.KeyChar) = 13 Then
                SelectNextControl(CType(sender, Control), True, True, False, True)
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by both barcode grids: double-clicking a cell removes that code from the grid that
    ''' was clicked.
    ''' </summary>
    Private Sub _dgv_MultiBcSingolo_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _dgv_MultiBcSingolo.MouseDoubleClick, _dgv_MultiBcConfezione.MouseDoubleClick
        Dim griglia As DataGridView = Nothing

        Try

            griglia = CType(sender, DataGridView)
            Dim hti As DataGridView.HitTestInfo
            hti = griglia.HitTest(e.X, e.Y)
            ' A double-click on a column header or on empty space below the rows exits without
            ' touching the grid or focus.
            If hti.RowIndex = -1 Then Exit Sub
            ' Only a cell hit deletes a row; a double-click on a row header deletes nothing but
            ' still runs the visibility check and the focus move below.
            If hti.Type = DataGridViewHitTestType.Cell Then
                griglia.Rows.RemoveAt(hti.RowIndex)
            End If

            ' Hides an emptied grid, matching what the barcode boxes' LostFocus does.
            If griglia.Rows.Count = 0 Then
                griglia.Visible = False
            End If

            ' Focus moves on from the grid after every handled double-click, whether or not a row
            ' was removed.
            SelectNextControl(CType(sender, Control), True, True, False, True)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If IsNothing(griglia) = False Then
                griglia = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Turns a space typed into a barcode box of at most one character into a generated EAN. The
    ''' box must not start with "2", and a single character must be numeric. The generated code
    ''' stays in the text box and is not added to the grid.
    ''' </summary>
    Private Sub generaBarcodeAutomatico(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            '--- se è il primo carattere esci
            If CDbl(CStr(CType(sender, TextBox).Text.Length)) > 1 Then Exit Sub

            '--- se carattere per isola non generare nulla
            If Microsoft.VisualBasic.Left(CType(sender, TextBox).Text, 1) = "2" Then Exit Sub

            '--- se non è punto possible esci
            If e.KeyChar <> " " Then Exit Sub

            '--- se primo carattere non è numerico
            Select Case CStr(CType(sender, TextBox).Text.Length)
                Case 1
                    '--- se non numerico esci
                    If Not IsNumeric(Microsoft.VisualBasic.Left(CType(sender, TextBox).Text, 1)) Then Exit Sub
            End Select

            ' Handled is set before generation, so the space never reaches the box, even if
            ' generation then fails.
            e.Handled = True

            '--- genera codice ean13 per prodotto ---
            '------------------------------------------------------------------------
            Using ean As New GenerazioneEan

                With ean
                    ' The existing first character (if any) is handed to GenerazioneEan with the
                    ' numeric type and the configured length.
                    ._eanFirstChar_ = Strings.Left(CType(sender, TextBox).Text, 1)
                    ._eanType_ = "numerico"
                    ._eanLenght_ = _VG_GENERA_EAN_AUTO_LENGHT
                    .generaEan()
                    ' The generated code replaces the box's text. Back in _txt_KeyPress the key is
                    ' still a space, so the Enter branch does not run and nothing is added to the
                    ' grid.
                    CType(sender, TextBox).Text = ._eanResult_
                End With

            End Using
            '-----------------------------------------------------------------------

            SelectNextControl(CType(sender, Control), True, True, False, True)
        Catch ex As Exception
            ' Rethrown rather than reported, so the caller's Catch clears the barcode box and
            ' shows the error.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Both flags are set before Close, so they already read True while the form is closing.
    ''' </summary>
    Private Sub _bn_annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_annulla.Click
        Try

            _bnAnnulla = True
            _chiudi = True
            Me.Close()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

End Class
