' Handles a goods-movement form: on load it fills the unit and departure/destination tables, loads
' the rows of document _nDocumento into the _dgv_righe grid, and puts focus on the barcode box.
' Only the QTA column of a row is edited in the grid: CellBeginEdit saves the row's QTA, RIGO and
' RIGOVENDITA, and CellEndEdit passes a changed quantity to aggiornaRiga and then writes the saved
' values back. While a cell is being edited, its TextBox gets KeyPress, Leave and, optionally,
' PreviewKeyDown handlers. The KeyPress handler filters keys through the numeric-input routines,
' and the Leave handler tidies the text and removes all three handlers.
Partial Public Class A206_SpostamentiMerci
    Inherits System.Windows.Forms.Form

    '----- CONTENGONO I VALORI DEL PRECEDENTE ED EVENTUALE VALORE DELLA RIGA PRIMA DI ESSERE EDITATA-----
    '----------

    Private Sub A206_SpostamentiMerci_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' All four steps share one Try, so a failure in an earlier load is reported once through
        ' Msg.Err and skips the later steps, including the focus on the barcode box.
        Try
            riempiGrigliaUnita()
            riempiGrigliaPartenzeDestinazioni()
            generaDocumento()
            _txt_barcode.Focus()
            ' _lastNameControlFocus is where txtBox_PreviewKeyDown sends focus when the configured
            ' key is pressed inside a grid cell.
            _lastNameControlFocus = _txt_barcode
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try

    End Sub
    'PER PERMETTERE L'IMMISSIONE DI TIPO NUMERICO INTERO DEVI UTILIZZARE LA FUNZIONE 
    '  "consentiSoloNumeriInteri"
    Private Function consentiSoloNumeriInteri(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs, ByVal limiteImmissioneCaratteri As Short, ByVal segno As Boolean, ByVal consentiZeroFirstchar As Boolean) As Boolean
        Try
            ' Each key is turned into its character code, and every rule below can reset that code
            ' to 0; 0 means the key is rejected.
            consentiSoloNumeriInteri = False
            Dim esitoControllo As Short
            Dim t As TextBox = CType(sender, TextBox)
            esitoControllo = Asc(e.KeyChar)
            ' Only digits (48-57), backspace (8), control code 24 and "-" (45) pass this first
            ' filter; every other character code becomes 0.
            If esitoControllo < 48 And esitoControllo <> 24 And esitoControllo <> 8 And e.KeyChar <> "-" Then
                esitoControllo = 0
            ElseIf esitoControllo > 57 Then
                esitoControllo = 0
            End If
            If esitoControllo = 45 And segno = False Then 'se è "-"
                esitoControllo = 0
            End If
            ' A minus sign is accepted only at the caret position 0, so it can only become the
            ' first character.
            If t.SelectionStart <> 0 And esitoControllo = 45 Then
                esitoControllo = 0
            End If
            If esitoControllo = 45 And t.Text.IndexOf("-") > 0 Then
                esitoControllo = 0
            End If
            ' When consentiZeroFirstchar is False, a leading "0" is refused; for example, typing 0
            ' into an empty box is rejected.
            If t.SelectionStart = 0 And esitoControllo = 48 And consentiZeroFirstchar = False Then  'consenti lo "0" come primo carattere se è "true"
                esitoControllo = 0
            End If
            ' This stops a second zero after a leading one: with "0" in the box and the caret at
            ' 1, another "0" is refused, so "00" cannot be typed.
            If t.SelectionStart = 1 And esitoControllo = 48 And t.Text.IndexOf("0") = 0 Then '  la stessa cosa ma considerando il caso del "-"
                esitoControllo = 0
            End If
            ' The length check is skipped while text is selected, because the typed key then
            ' replaces the selection instead of adding a character.
            If limiteImmissioneCaratteri <> -1 And t.SelectionLength = 0 Then
                ' The result comes back through the ByRef KeyAscii parameter; the function's
                ' return value is not used.
                controlloNumeroCaratteriTotali(esitoControllo, t, limiteImmissioneCaratteri)
            End If
            If esitoControllo = 0 Then
                Beep()
            End If
            If esitoControllo <> 0 Then consentiSoloNumeriInteri = True
            ' The possibly changed code is written back to the event, so a rejected key reaches
            ' the TextBox as character 0.
            e.KeyChar = Chr(esitoControllo)

        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ' PER PERMETTERE L'IMMISSIONE DI TIPO NUMERICO DECIMALE DEVI UTILIZZARE LA FUNZIONE 
    '  "consentiSoloNumeriDecimali"
    Private Function consentiSoloNumeriDecimali(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs, ByVal limiteImmissioneCaratteri As Short, ByVal limiteImmissioneDecimali As Short, ByVal segno As Boolean, ByVal consentiZeroFirstchar As Boolean) As Boolean
        Try
            consentiSoloNumeriDecimali = False
            Dim esitoControllo As Short
            Dim t As TextBox = CType(sender, TextBox)
            esitoControllo = Asc(e.KeyChar)

            ' Same first filter as the integer routine, except that "." and "," also pass.
            If esitoControllo < 48 And esitoControllo <> 24 And esitoControllo <> 8 And e.KeyChar <> "." And e.KeyChar <> "," And e.KeyChar <> "-" Then
                esitoControllo = 0
            ElseIf esitoControllo > 57 Then
                esitoControllo = 0
            End If
            ' A "." is rewritten as "," (44), so the decimal separator is always stored as a
            ' comma; typing "." after "12" yields "12,".
            If e.KeyChar = "." Then esitoControllo = 44
            If esitoControllo = 44 And t.SelectionStart = 0 Then 'se immissione inizia con "," 
                esitoControllo = 0
            End If
            ' A second comma is refused once one exists after the first position; a comma at the
            ' very start is already refused above.
            If esitoControllo = 44 And t.Text.IndexOf(",") > 0 Then
                esitoControllo = 0
            End If
            If esitoControllo = 45 And segno = False Then 'se è "-"
                esitoControllo = 0
            End If
            If t.SelectionStart <> 0 And esitoControllo = 45 Then
                esitoControllo = 0
            End If
            If esitoControllo = 45 And t.Text.IndexOf("-") > 0 Then
                esitoControllo = 0
            End If
            If t.SelectionStart = 0 And esitoControllo = 48 And consentiZeroFirstchar = False Then  'consenti lo "0" come primo carattere se è "true"
                esitoControllo = 0
            End If
            If t.SelectionStart = 1 And esitoControllo = 48 And t.Text.IndexOf("0") = 0 Then '  la stessa cosa ma considerando il caso del "-"
                esitoControllo = 0
            End If
            If limiteImmissioneCaratteri <> -1 And t.SelectionLength = 0 Then
                controlloNumeroCaratteriTotali(esitoControllo, t, limiteImmissioneCaratteri)
            End If
            ' The decimal-digit limit is applied after the total-length limit, and like it only
            ' when nothing is selected.
            If limiteImmissioneDecimali <> -1 And t.SelectionLength = 0 Then
                controlloCifreDecimali(esitoControllo, t, limiteImmissioneDecimali)
            End If
            ' Rejected keys beep, and the function returns True only for an accepted key.
            If esitoControllo = 0 Then
                Beep()
            End If
            If esitoControllo <> 0 Then consentiSoloNumeriDecimali = True
            e.KeyChar = Chr(esitoControllo)
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ' PER OGNI PER OGNI CHIAMATA DELLE FUNZIONI PRECEDENTI DEVE ESSERE CHIAMANTE '
    '------------------ Obbligatoriamente la seguente funzione ----------------------'

    Private Function controlloNumeroCaratteriTotali(ByRef KeyAscii As Short, ByVal t As TextBox, ByVal limiteImmissioneCaratteri As Short) As Short
        ' The limit counts the text before the key is added: with a limit of 5 and "12345" in the
        ' box, 5 + 1 > 5, so every key except 8 and 24 is refused.
        Try
            With t
                If .Text.Length + 1 > limiteImmissioneCaratteri Then
                    If KeyAscii <> 24 And KeyAscii <> 8 Then KeyAscii = 0
                End If
            End With
        Catch ex As Exception
            Throw ex
        End Try
        Return KeyAscii
    End Function

    Private Function controlloCifreDecimali(ByRef KeyAscii As Short, ByVal t As TextBox, ByVal limiteImmissioneDecimali As Short) As Short
        Try
            With t
                ' When a comma already exists, the check applies only when the caret is to the
                ' right of it; digits typed before the comma are not counted here.
                If .Text.IndexOf(",") > 0 Then
                    If .SelectionStart > .Text.IndexOf(",") Then
                        ' The substring runs from the comma to the end and includes the comma.
                        ' With a limit of 2, "3,4" gives ",4" of length 2, so one more digit is
                        ' allowed; "3,45" gives length 3, so the next digit is refused.
                        If .Text.Substring(.Text.LastIndexOf(","), .TextLength - .Text.LastIndexOf(",")).Length > limiteImmissioneDecimali Then
                            If KeyAscii <> 24 And KeyAscii <> 8 Then KeyAscii = 0
                        End If
                    End If
                ElseIf KeyAscii = 44 Then
                    ' When a comma is typed into text that has none, the characters after the
                    ' caret would become decimals. With a limit of 2 and "12345" with the caret at
                    ' 2, "345" has length 3, so the comma is refused.
                    If .Text.Substring(.SelectionStart, .TextLength - .SelectionStart).Length > limiteImmissioneDecimali Then
                        KeyAscii = 0
                    End If
                End If

            End With
        Catch ex As Exception
            Throw ex
        End Try
        Return KeyAscii
    End Function

    ''' <summary>
    ''' Apre il documento di spostamento corrente (_nDocumento) con la data di oggi, che le righe
    ''' inserite e la stampa riportano (@DATADOC), e ne carica le righe.
    ''' </summary>
    Private Sub generaDocumento()
        _dataDocumento = Now
        ' The rows depend on _nDocumento, so it must be set before this runs.
        riempiGrigliaRighe()
    End Sub

    Private Sub riempiGrigliaRighe()
        Dim cn As New SqlClient.SqlConnection
        Try
            ' The table is cleared first so that a reload replaces the rows instead of adding to
            ' them.
            TABELLARIGHE.Rows.Clear()
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()
            '-------------
            Dim parNames(3) As SqlClient.SqlParameter
            parNames(0) = GestioneDB.GetPar__IN("@NUMDOC", _nDocumento, SqlDbType.Int, 0)
            parNames(1) = GestioneDB.GetPar__IN("@KEYAZ", AppParameters.Azienda, SqlDbType.NChar, 3)
            ' @TOTDOCUMENTO is an output parameter; its returned value is not read afterward.
            parNames(2) = GestioneDB.GetParDecimal_OUT("@TOTDOCUMENTO", 0, 18, 9, 0)
            parNames(3) = GestioneDB.GetPar__IN("@TIPOOGGETTO", Libreria_Impostazioni._VG_STORICO_SPOSTAMENTI_TIPOOGGETTO, SqlDbType.NVarChar, 400)
            GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_STORICO_SPOSTAMENTI_SELECT", parNames, TABELLARIGHE)
            ' The grid is unbound and then rebound to the same table so that it rebuilds its
            ' columns from the freshly filled table.
            _dgv_righe.DataSource = Nothing : _dgv_righe.DataSource = TABELLARIGHE
            ' These lines index the columns by name, so the procedure must return SEGNO and
            ' DATARIGA, or the error handler below is reached.
            _dgv_righe.Columns("SEGNO").DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 20, FontStyle.Regular)
            _dgv_righe.Columns("DATARIGA").DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Underline)
            _dgv_righe.ClearSelection()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            ' The connection is released in Finally, so it is closed whether the fill succeeds or
            ' fails.
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    Private Sub riempiGrigliaUnita()
        Dim cn As New SqlClient.SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()
            ' TABELLAUNITA is filled with no parameters, so it holds the same list for every
            ' document.
            TABELLAUNITA.Rows.Clear()
            GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_NEW_ORDINI_SELECT_UDM_FOR_RIGHE_ORDINE", Nothing, TABELLAUNITA)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    Private Sub riempiGrigliaPartenzeDestinazioni()
        Dim cn As New SqlClient.SqlConnection
        Try
            TABELLAPARTENZE_DESTINAZIONI.Rows.Clear()
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()
            '-------------
            Dim parNames(0) As SqlClient.SqlParameter
            parNames(0) = GestioneDB.GetPar__IN("@TIPOOGGETTO", Libreria_Impostazioni._VG_STORICO_SPOSTAMENTI_TIPOOGGETTO, SqlDbType.NVarChar, 400)
            GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_STORICO_SPOSTAMENTI_SELECT_PARTENZE_DESTINAZIONI", parNames, TABELLAPARTENZE_DESTINAZIONI)
            '-------------

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    Private Sub CellbeginEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles _dgv_righe.CellBeginEdit
        Dim g As DataGridView = Nothing
        Try
            g = CType(sender, DataGridView)

            ' The saved values let CellEndEdit tell whether the quantity changed and put the
            ' pre-edit values back afterward.
            _editRigaCorpoOrdine = True
            _qta = g.Item("QTA", e.RowIndex).Value
            _rigo = g.Item("RIGO", e.RowIndex).Value
            _rigoV = g.Item("RIGOVENDITA", e.RowIndex).Value

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            If Not IsNothing(g) Then
                g = Nothing
            End If
        End Try
    End Sub

    Private Sub CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles _dgv_righe.CellEndEdit
        Dim g As DataGridView = Nothing

        Try
            g = CType(sender, DataGridView)
            ' The handler is detached while it works and reattached in Finally, so the cell writes
            ' made in Finally cannot re-enter it.
            RemoveHandler g.CellEndEdit, AddressOf CellEndEdit
            Dim nomecol As String = g.Columns(g.CurrentCell.ColumnIndex).Name

            Select Case nomecol
                Case "QTA"
                    ' An empty cell, an unchanged quantity, or any column other than QTA leaves
                    ' without updating. Exit Sub still runs Finally, so the saved values are
                    ' written back in every case.
                    If IsDBNull(g.CurrentCell.Value) Then
                        Exit Sub
                    Else
                        If CDec(g.Item("QTA", g.CurrentCell.RowIndex).Value) = _qta Then
                            Exit Sub
                        End If
                    End If
                Case Else
                    Exit Sub
            End Select
            ' The update runs only after CellBeginEdit has set the flag for this edit; the flag is
            ' cleared in Finally.
            If _editRigaCorpoOrdine = True Then
                aggiornaRiga(g.Item("IDRIGA", g.CurrentCell.RowIndex).Value, _
                               g.Item("QTA", g.CurrentCell.RowIndex).Value, _
                               _dgv_righe.Item("PRZ_ACQ", e.RowIndex).Value, _
                               _dgv_righe.Item("PRZ_VEN", e.RowIndex).Value)
            End If
            g.ClearSelection()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            'ripristina il valore della cella
            g.Item("QTA", g.CurrentCell.RowIndex).Value = _qta
            ' The row's cells are always set back to the values saved in CellbeginEdit, even after
            ' aggiornaRiga has run.
            g.Item("RIGO", g.CurrentCell.RowIndex).Value = _rigo
            g.Item("RIGOVENDITA", g.CurrentCell.RowIndex).Value = _rigoV
            _editRigaCorpoOrdine = False
            AddHandler g.CellEndEdit, AddressOf CellEndEdit
            If Not IsNothing(g) Then
                g = Nothing
            End If
        End Try
    End Sub

    Private Sub _dgv_righeDataGridView_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles _dgv_righe.EditingControlShowing
        Try
            ' The grid reuses its editing TextBox from cell to cell, so these handlers are added
            ' on every edit and removed in txtBox_Leave to keep them from piling up.
            If TypeOf _dgv_righe.EditingControl Is TextBox And (Not e.Control Is Nothing) Then
                Dim t As TextBox = CType(e.Control, TextBox)

                AddHandler t.KeyPress, AddressOf Me.txtBox_Keypress
                AddHandler t.Leave, AddressOf Me.txtBox_Leave
                ' A value of -1 for _buttonPressedOnCellGridForFocus turns off the focus key, so
                ' the PreviewKeyDown handler is not attached at all.
                If _buttonPressedOnCellGridForFocus <> -1 Then
                    AddHandler t.PreviewKeyDown, AddressOf txtBox_PreviewKeyDown
                End If

            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub txtBox_Keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            Dim nomecol As String = _dgv_righe.Columns(_dgv_righe.CurrentCell.ColumnIndex).Name
            Select Case nomecol
                Case "QTA"
                    ' The QTA rules are no total-length limit (-1), at most 9 decimals, no minus
                    ' sign, and a leading zero allowed.
                    consentiSoloNumeriDecimali(sender, e, -1, 9, False, True)
            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub txtBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim t As TextBox
        Try

            t = CType(sender, TextBox)
            Dim nomecol As String = _dgv_righe.Columns(_dgv_righe.CurrentCell.ColumnIndex).Name
            Select Case nomecol
                Case "QTA"
                    ' A lone "," is cleared, and a trailing comma gets a zero: "12," becomes
                    ' "12,0", so the cell never keeps a dangling separator.
                    If t.Text.EndsWith(",") And t.Text.Length = 1 Then
                        t.Text = Nothing
                    End If
                    If t.Text.EndsWith(",") And t.Text.Length > 1 Then
                        t.Text = t.Text & "0"
                    End If
            End Select
            ' Removing a handler that was never added is harmless, so PreviewKeyDown can be
            ' detached even when the editing code skipped attaching it.
            RemoveHandler t.KeyPress, AddressOf Me.txtBox_Keypress
            RemoveHandler t.Leave, AddressOf Me.txtBox_Leave
            RemoveHandler t.PreviewKeyDown, AddressOf txtBox_PreviewKeyDown
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' gestione degli eventi "PreviewKeyDown" solo se l'utente preme il tasto TAB o PRINT SCREEN nel   C O N T R O L L O  G R I D  E N T R Y
    ''' </summary>
    Private Sub txtBox_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        Try
            If _buttonPressedOnCellGridForFocus <> -1 Then
                ' The pressed key's code is compared with _buttonPressedOnCellGridForFocus; on a
                ' match, focus leaves the grid cell for the saved control, which is the barcode
                ' box after load.
                If e.KeyValue = _buttonPressedOnCellGridForFocus Then _lastNameControlFocus.Focus()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

End Class
