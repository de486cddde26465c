' Lets the operator choose how many pieces of each of fifteen denominations make up a change
' amount, then passes the chosen counts back to the calling form. Each denomination has a picture,
' a count label and plus, minus and clear buttons. Every handler finds its denomination from the
' five digits in the control name and works through GET_DISPONIBILITA_BY_TAGLIO,
' GET_VALORE_BY_TAGLIO and SET_TAGLIO_BY_VALORE. RICALCOLO_TOTALI_REFRESH turns the _S counts into
' coin, note and overall totals and into the gap _gapAttuale against _importoDaCambiare, which the
' handlers read to limit how many pieces they add. In _prelievoDettagliatoMODE the limits come
' from availability only, and any positive total can be confirmed.
Partial Public Class B061_DispositivoGloryCashEVO_Cambio
    Inherits System.Windows.Forms.Form

#Region "Dichiarazioni"

    ''' <summary>
    ''' Recomputes every derived total from the fifteen _S counts and repaints the grid; it must run
    ''' after any count changes, because the click handlers read _gapAttuale to size their next
    ''' step. All amounts are integers in hundredths, which is why each display divides by 100
    ''' before formatting with two decimals.
    ''' </summary>
    Private Sub RICALCOLO_TOTALI_REFRESH()
        Try
            ' The coin total is count times face value summed over the eight denominations from 1
            ' to 200; for example, three of 200 and one of 50 give 650, shown as 6.50.
            _valoreAttualeCoin = _S00001 * 1 + _
                                 _S00002 * 2 + _
                                 _S00005 * 5 + _
                                 _S00010 * 10 + _
                                 _S00020 * 20 + _
                                 _S00050 * 50 + _
                                 _S00100 * 100 + _
                                 _S00200 * 200
            ' Denominations from 500 up are counted as notes; the split only affects the two
            ' subtotal labels, not the gap or the confirm rule.
            _valoreAttualeNote = _S00500 * 500 + _
                                 _S01000 * 1000 + _
                                 _S02000 * 2000 + _
                                 _S05000 * 5000 + _
                                 _S10000 * 10000 + _
                                 _S20000 * 20000 + _
                                 _S50000 * 50000
            _valoreAttuale = _valoreAttualeCoin + _valoreAttualeNote

            ' A positive gap means the selection is still short of the amount, zero means exact
            ' and negative means over; for example, amount 1000 with 1200 selected gives -200,
            ' shown as -2.00.
            _gapAttuale = _importoDaCambiare - _valoreAttuale

            _lblDIFFERENZA.Text = Format(_gapAttuale / 100, "#,##0.00")

            _lblSET_00001.Text = _S00001
            _lblSET_00002.Text = _S00002
            _lblSET_00005.Text = _S00005
            _lblSET_00010.Text = _S00010
            _lblSET_00020.Text = _S00020
            _lblSET_00050.Text = _S00050
            _lblSET_00100.Text = _S00100
            _lblSET_00200.Text = _S00200
            _lblSET_00500.Text = _S00500
            _lblSET_01000.Text = _S01000
            _lblSET_02000.Text = _S02000
            _lblSET_05000.Text = _S05000
            _lblSET_10000.Text = _S10000
            _lblSET_20000.Text = _S20000
            _lblSET_50000.Text = _S50000

            ' Denominations with at least one piece selected are shown white on red, and zero
            ' counts go back to black on white, so colours must be set on every refresh rather
            ' than only when a count rises.
            _lblSET_00001.ForeColor = IIf(_S00001 > 0, Color.White, Color.Black)
            _lblSET_00002.ForeColor = IIf(_S00002 > 0, Color.White, Color.Black)
            _lblSET_00005.ForeColor = IIf(_S00005 > 0, Color.White, Color.Black)
            _lblSET_00010.ForeColor = IIf(_S00010 > 0, Color.White, Color.Black)
            _lblSET_00020.ForeColor = IIf(_S00020 > 0, Color.White, Color.Black)
            _lblSET_00050.ForeColor = IIf(_S00050 > 0, Color.White, Color.Black)
            _lblSET_00100.ForeColor = IIf(_S00100 > 0, Color.White, Color.Black)
            _lblSET_00200.ForeColor = IIf(_S00200 > 0, Color.White, Color.Black)
            _lblSET_00500.ForeColor = IIf(_S00500 > 0, Color.White, Color.Black)
            _lblSET_01000.ForeColor = IIf(_S01000 > 0, Color.White, Color.Black)
            _lblSET_02000.ForeColor = IIf(_S02000 > 0, Color.White, Color.Black)
            _lblSET_05000.ForeColor = IIf(_S05000 > 0, Color.White, Color.Black)
            _lblSET_10000.ForeColor = IIf(_S10000 > 0, Color.White, Color.Black)
            _lblSET_20000.ForeColor = IIf(_S20000 > 0, Color.White, Color.Black)
            _lblSET_50000.ForeColor = IIf(_S50000 > 0, Color.White, Color.Black)

            _lblSET_00001.BackColor = IIf(_S00001 > 0, Color.Red, Color.White)
            _lblSET_00002.BackColor = IIf(_S00002 > 0, Color.Red, Color.White)
            _lblSET_00005.BackColor = IIf(_S00005 > 0, Color.Red, Color.White)
            _lblSET_00010.BackColor = IIf(_S00010 > 0, Color.Red, Color.White)
            _lblSET_00020.BackColor = IIf(_S00020 > 0, Color.Red, Color.White)
            _lblSET_00050.BackColor = IIf(_S00050 > 0, Color.Red, Color.White)
            _lblSET_00100.BackColor = IIf(_S00100 > 0, Color.Red, Color.White)
            _lblSET_00200.BackColor = IIf(_S00200 > 0, Color.Red, Color.White)
            _lblSET_00500.BackColor = IIf(_S00500 > 0, Color.Red, Color.White)
            _lblSET_01000.BackColor = IIf(_S01000 > 0, Color.Red, Color.White)
            _lblSET_02000.BackColor = IIf(_S02000 > 0, Color.Red, Color.White)
            _lblSET_05000.BackColor = IIf(_S05000 > 0, Color.Red, Color.White)
            _lblSET_10000.BackColor = IIf(_S10000 > 0, Color.Red, Color.White)
            _lblSET_20000.BackColor = IIf(_S20000 > 0, Color.Red, Color.White)
            _lblSET_50000.BackColor = IIf(_S50000 > 0, Color.Red, Color.White)

            _lblTotBanconote.Text = Format(_valoreAttualeNote / 100, "#,##0.00")
            _lblTotMonete.Text = Format(_valoreAttualeCoin / 100, "#,##0.00")
            _lblTotale.Text = Format(_valoreAttuale / 100, "#,##0.00")

            ' Confirm is offered only for a positive total that matches the amount exactly or, in
            ' detailed withdrawal mode, for any positive total; for example, amount 1000 with 500
            ' and 200 selected hides the button unless that mode is on.
            _btnCONFERMA.Visible = (_valoreAttuale = _importoDaCambiare Or _prelievoDettagliatoMODE) And _valoreAttuale > 0

        Catch ex As Exception

            ' Errors go to the shared error reporter instead of propagating, so a failure midway
            ' can leave some labels not updated.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub
    ''' <summary>
    ''' Clicking a denomination picture fills that denomination in one step: normally with as many
    ''' whole pieces as fit in the remaining gap, in detailed mode with every available piece,
    ''' capped by availability in both cases.
    ''' </summary>
    Private Sub _pcb_XXXXX_Click(sender As Object, e As EventArgs) Handles _pcb_50000.Click, _pcb_20000.Click, _pcb_10000.Click, _
                                                                           _pcb_05000.Click, _pcb_02000.Click, _pcb_01000.Click, _
                                                                           _pcb_00500.Click, _pcb_00200.Click, _pcb_00100.Click, _
                                                                           _pcb_00050.Click, _pcb_00020.Click, _pcb_00010.Click, _
                                                                           _pcb_00005.Click, _pcb_00002.Click, _pcb_00001.Click

        Try
            Dim _controllo As Control
            Dim _nomeControllo As String
            Dim _taglioChecked As Integer

            ' _stuff holds the pieces available for the denomination; the local _valoreAttuale
            ' hides the form field and holds this denomination's current piece count, not an
            ' amount.
            Dim _stuff As Integer
            Dim _valoreAttuale As Integer, _gapSuTaglio As Integer

            _controllo = CType(sender, Control)
            _nomeControllo = _controllo.Name

            ' The denomination is the five digits after the "_pcb_" prefix, converted implicitly
            ' to Integer; a handled control without five digits there throws and ends in the Catch
            ' below.
            _taglioChecked = Mid(_nomeControllo, 6, 5)

            _stuff = GET_DISPONIBILITA_BY_TAGLIO(_taglioChecked)
            _valoreAttuale = GET_VALORE_BY_TAGLIO(_taglioChecked)

            ' Whole pieces that fit in the gap; for example, gap 730 with denomination 200 gives
            ' floor(3.65) = 3.
            _gapSuTaglio = Math.Floor(_gapAttuale / _taglioChecked)
            ' In detailed mode the request becomes the full availability, which the cap below
            ' turns into exactly the available count.
            If _prelievoDettagliatoMODE Then
                _gapSuTaglio = _stuff
            End If

            ' The requested pieces are added if they fit in what is still available; for example,
            ' 3 requested, 1 already chosen and 5 available give 4. Otherwise the count becomes
            ' the availability itself, since current plus availability minus current equals
            ' availability.
            If _gapSuTaglio <= _stuff - _valoreAttuale Then
                SET_TAGLIO_BY_VALORE(_taglioChecked, _valoreAttuale + _gapSuTaglio)
            Else
                SET_TAGLIO_BY_VALORE(_taglioChecked, _valoreAttuale + _stuff - _valoreAttuale)
            End If

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub
    ''' <summary>
    ''' Clicking a count label opens a modal numeric keypad to type the piece count directly, then
    ''' clamps the typed value to what the gap allows and to availability.
    ''' </summary>
    Private Sub _lblSET_XXXXX_Click(sender As Object, e As EventArgs) Handles _lblSET_50000.Click, _lblSET_20000.Click, _lblSET_10000.Click, _
                                                                               _lblSET_05000.Click, _lblSET_02000.Click, _lblSET_01000.Click, _
                                                                               _lblSET_00500.Click, _lblSET_00200.Click, _lblSET_00100.Click, _
                                                                               _lblSET_00050.Click, _lblSET_00020.Click, _lblSET_00010.Click, _
                                                                               _lblSET_00005.Click, _lblSET_00002.Click, _lblSET_00001.Click

        Try

            Dim _controllo As Control
            Dim _nomeControllo As String
            Dim _taglioChecked As Integer
            Dim _stuff As Integer
            Dim _valoreAttuale As Integer, _valoreSuTaglio As Integer
            Dim _gapSuTaglio As Integer


            _controllo = CType(sender, Control)
            _nomeControllo = _controllo.Name

            ' "_lblSET_" is eight characters, so the denomination digits start at position 9.
            _taglioChecked = Mid(_nomeControllo, 9, 5)

            _stuff = GET_DISPONIBILITA_BY_TAGLIO(_taglioChecked)
            _valoreAttuale = GET_VALORE_BY_TAGLIO(_taglioChecked)
            ' The gap is measured as if this denomination had no pieces chosen, because the typed
            ' value replaces the count instead of adding to it; for example, gap 300 with 2 of 200
            ' already chosen gives 700, so floor(700/200) = 3 pieces at most.
            _valoreSuTaglio = _valoreAttuale * _taglioChecked
            _gapSuTaglio = _gapAttuale + _valoreSuTaglio

            _gapSuTaglio = Math.Floor(_gapSuTaglio / _taglioChecked)
            If _prelievoDettagliatoMODE Then
                _gapSuTaglio = _stuff
            End If

            ' The form caption shows the largest count this denomination will accept while the
            ' keypad is open.
            Me.Text = _gapSuTaglio

            ' Both buffers are written only by the keypad's events, so they are reset first;
            ' otherwise a previous entry or cancel would be reused.
            _bufferTastierino = 0
            _bufferAnnulloTastierino = False
            ' Handles clauses need _tastNum to be a WithEvents field, so assigning the new keypad
            ' here connects the handlers below; ShowDialog blocks until it closes, so the buffers
            ' are final when it returns. The keypad starts from the current count.
            _tastNum = New V006_CommonKeypad(Me.ParentForm, "Inserire il numero dei pezzi...", _valoreAttuale, False, False, False, 0, True)
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            ' A cancelled entry leaves the count unchanged; otherwise the value is clamped, for
            ' example to 3 when the gap allows 3, availability is 5 and 6 was typed.
            If Not _bufferAnnulloTastierino Then

                If _bufferTastierino > _gapSuTaglio Then
                    _bufferTastierino = _gapSuTaglio
                End If

                If _bufferTastierino > _stuff Then
                    _bufferTastierino = _stuff
                End If

                SET_TAGLIO_BY_VALORE(_taglioChecked, _bufferTastierino)

            End If


        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub

#End Region

#Region "TastiNumerici"
    ''' <summary>
    ''' Stores the confirmed keypad value for the label handler to read after ShowDialog returns;
    ''' the percentage flag goes to _bufferInPercentuale and suSingolo is not used.
    ''' </summary>
    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        Try
            _bufferTastierino = valore
            _bufferInPercentuale = inPercentuale
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato
        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the cancel flag so the label handler skips applying _bufferTastierino.
    ''' </summary>
    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            _bufferAnnulloTastierino = True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The plus button adds one piece of the denomination named in the control.
    ''' </summary>
    Private Sub _bnP_XXXXX_Click(sender As Object, e As EventArgs) Handles _bnP_50000.Click, _bnP_20000.Click, _bnP_10000.Click, _
                                                                           _bnP_05000.Click, _bnP_02000.Click, _bnP_01000.Click, _bnP_00500.Click, _
                                                                           _bnP_00200.Click, _bnP_00100.Click, _bnP_00050.Click, _bnP_00020.Click, _bnP_00010.Click, _bnP_00005.Click, _bnP_00002.Click, _bnP_00001.Click
        Try
            Dim _controllo As Control
            Dim _nomeControllo As String
            Dim _taglioChecked As Integer

            Dim _stuff As Integer
            Dim _valoreAttuale As Integer

            _controllo = CType(sender, Control)
            _nomeControllo = _controllo.Name

            _taglioChecked = Mid(_nomeControllo, 6, 5)

            _stuff = GET_DISPONIBILITA_BY_TAGLIO(_taglioChecked)
            _valoreAttuale = GET_VALORE_BY_TAGLIO(_taglioChecked)

            ' Nothing is added once every available piece is already chosen.
            If _stuff - _valoreAttuale = 0 Then
                Exit Sub
            Else
                ' Outside detailed mode a piece larger than the remaining gap is refused, so this
                ' button never takes the total past the amount; for example, gap 150 allows a 100
                ' but not a 200.
                If Not _prelievoDettagliatoMODE Then
                    If _gapAttuale < _taglioChecked Then
                        Exit Sub
                    End If
                End If
            End If
            SET_TAGLIO_BY_VALORE(_taglioChecked, _valoreAttuale + 1)

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub
    ''' <summary>
    ''' The minus button removes one piece and stops at zero; it ignores the gap, so a selection can
    ''' always be reduced.
    ''' </summary>
    Private Sub _bnM_XXXXX_Click(sender As Object, e As EventArgs) Handles _bnM_50000.Click, _bnM_20000.Click, _bnM_10000.Click, _
                                                                           _bnM_05000.Click, _bnM_02000.Click, _bnM_01000.Click, _bnM_00500.Click, _
                                                                           _bnM_00200.Click, _bnM_00100.Click, _bnM_00050.Click, _bnM_00020.Click, _
                                                                           _bnM_00010.Click, _bnM_00005.Click, _bnM_00002.Click, _bnM_00001.Click
        Try

            Dim _controllo As Control
            Dim _nomeControllo As String
            Dim _taglioChecked As Integer

            Dim _stuff As Integer
            Dim _valoreAttuale As Integer

            _controllo = CType(sender, Control)
            _nomeControllo = _controllo.Name

            _taglioChecked = Mid(_nomeControllo, 6, 5)

            _stuff = GET_DISPONIBILITA_BY_TAGLIO(_taglioChecked)
            _valoreAttuale = GET_VALORE_BY_TAGLIO(_taglioChecked)

            If _valoreAttuale <= 0 Then
                Exit Sub
            End If


            SET_TAGLIO_BY_VALORE(_taglioChecked, _valoreAttuale - 1)

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub
    ''' <summary>
    ''' The clear button sets the denomination's count to zero regardless of gap or availability.
    ''' </summary>
    Private Sub _bnX_XXXXX_Click(sender As Object, e As EventArgs) Handles _bnX_50000.Click, _bnX_20000.Click, _bnX_10000.Click, _
                                                                           _bnX_05000.Click, _bnX_02000.Click, _bnX_01000.Click, _bnX_00500.Click, _
                                                                           _bnX_00200.Click, _bnX_00100.Click, _bnX_00050.Click, _bnX_00020.Click, _
                                                                           _bnX_00010.Click, _bnX_00005.Click, _bnX_00002.Click, _bnX_00001.Click
        Try
            Dim _controllo As Control
            Dim _nomeControllo As String
            Dim _taglioChecked As Integer

            Dim _stuff As Integer
            Dim _valoreAttuale As Integer

            _controllo = CType(sender, Control)
            _nomeControllo = _controllo.Name

            _taglioChecked = Mid(_nomeControllo, 6, 5)

            _stuff = GET_DISPONIBILITA_BY_TAGLIO(_taglioChecked)
            _valoreAttuale = GET_VALORE_BY_TAGLIO(_taglioChecked)

            SET_TAGLIO_BY_VALORE(_taglioChecked, 0)

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub

    Private Sub _btnAZZERA_Click(sender As Object, e As EventArgs) Handles _btnAZZERA.Click
        Try
            RESET_QUOTE()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Automatic fill walks the denominations from largest to smallest, greedily adding whole
    ''' pieces of each to cover the gap within availability, on top of any counts already chosen.
    ''' </summary>
    Private Sub _btnAUTO_Click(sender As Object, e As EventArgs) Handles _btnAUTO.Click
        Try
            Dim _taglioAttuale As Integer()
            Dim _coin As Integer
            Dim _stuff As Integer
            Dim _valoreAttuale As Integer, _gapSuTaglio As Integer

            ' Face values in ascending order at indexes 0 to 14, one per _S count; the loops walk
            ' the indexes backwards so larger pieces are used first.
            _taglioAttuale = New Integer(0 To 14) { _
                                                    1, _
                                                    2, _
                                                    5, _
                                                    10, _
                                                    20, _
                                                    50, _
                                                    100, _
                                                    200, _
                                                    500, _
                                                    1000, _
                                                    2000, _
                                                    5000, _
                                                    10000, _
                                                    20000, _
                                                    50000 _
                                                        }

            For _coin = 14 To 0 Step -1
                ' The first pass uses only denominations strictly below the amount, so smaller
                ' pieces are tried before a single piece of the same value; for example, amount
                ' 3700 with ample stock takes one each of 2000, 1000, 500 and 200.
                If _taglioAttuale(_coin) < _importoDaCambiare Then

                    _stuff = GET_DISPONIBILITA_BY_TAGLIO(_taglioAttuale(_coin))
                    _valoreAttuale = GET_VALORE_BY_TAGLIO(_taglioAttuale(_coin))

                    ' Each step reads _gapAttuale again, so it relies on the gap being current
                    ' after the previous SET_TAGLIO_BY_VALORE; Math.Max stops an over-target gap
                    ' from giving a negative count, for example gap -200 with 100 gives 0 rather
                    ' than -2.
                    _gapSuTaglio = Math.Max(0, Math.Floor(_gapAttuale / _taglioAttuale(_coin)))
                    If _gapSuTaglio <= _stuff - _valoreAttuale Then
                        SET_TAGLIO_BY_VALORE(_taglioAttuale(_coin), _valoreAttuale + _gapSuTaglio)
                    Else
                        SET_TAGLIO_BY_VALORE(_taglioAttuale(_coin), _valoreAttuale + _stuff - _valoreAttuale)
                    End If
                End If
            Next

            ' The second pass repeats the fill over all denominations, including the amount's own
            ' value; for example, amount 500 with no smaller pieces available still has gap 500
            ' after the first pass, and here one 500 note closes it if available. Denominations
            ' above the remaining gap add nothing, since floor gives 0.
            For _coin = 14 To 0 Step -1

                _stuff = GET_DISPONIBILITA_BY_TAGLIO(_taglioAttuale(_coin))
                _valoreAttuale = GET_VALORE_BY_TAGLIO(_taglioAttuale(_coin))

                _gapSuTaglio = Math.Max(0, Math.Floor(_gapAttuale / _taglioAttuale(_coin)))
                If _gapSuTaglio <= _stuff - _valoreAttuale Then
                    SET_TAGLIO_BY_VALORE(_taglioAttuale(_coin), _valoreAttuale + _gapSuTaglio)
                Else
                    SET_TAGLIO_BY_VALORE(_taglioAttuale(_coin), _valoreAttuale + _stuff - _valoreAttuale)
                End If

            Next

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region "Conferma / Annulla"

    ''' <summary>
    ''' Copies the fifteen chosen counts to the calling form and closes; the cast requires the
    ''' caller to be a B060_DispositivoGloryCashEVO, and any other type throws into the Catch
    ''' without closing.
    ''' </summary>
    Private Sub _btnCONFERMA_Click(sender As Object, e As EventArgs) Handles _btnCONFERMA.Click

        Try
            With CType(_chiamante, B060_DispositivoGloryCashEVO)
                ._CAMBIO_00001 = _S00001
                ._CAMBIO_00002 = _S00002
                ._CAMBIO_00005 = _S00005
                ._CAMBIO_00010 = _S00010
                ._CAMBIO_00020 = _S00020
                ._CAMBIO_00050 = _S00050
                ._CAMBIO_00100 = _S00100
                ._CAMBIO_00200 = _S00200
                ._CAMBIO_00500 = _S00500
                ._CAMBIO_01000 = _S01000
                ._CAMBIO_02000 = _S02000
                ._CAMBIO_05000 = _S05000
                ._CAMBIO_10000 = _S10000
                ._CAMBIO_20000 = _S20000
                ._CAMBIO_50000 = _S50000
                ' In detailed mode the amount is whatever was selected, so the caller's amount is
                ' replaced with the form's total; _valoreAttuale here is the form field, not a
                ' handler local.
                If _prelievoDettagliatoMODE Then
                    ._CAMBIO_Importo = _valoreAttuale
                End If
                ' The confirmed flag is set only on this path.
                ._CAMBIO_Confermato = True
            End With
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub
    ''' <summary>
    ''' Cancel closes without writing anything to the caller, so no counts or confirmed flag are
    ''' passed back.
    ''' </summary>
    Private Sub _btnAnnulla_Click(sender As Object, e As EventArgs) Handles _btnAnnulla.Click
        Try
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

End Class
