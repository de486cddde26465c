' Backs the form's small lookup grids and its numeric text entry. The riempiGriglia* methods load
' customers, workstations and operators from stored procedures into form-level DataTables, build
' the IdTouch table in code, and rebind each table to its mini grid. Clicking a row in a mini grid
' runs _miniGriglie_CellMouseClick, which uses _tipo to choose one of five main grids, saves the
' chosen CODICE through an aggiorna*Riga call, shows the chosen name in that grid's current cell
' and then hides the mini grid. The two consentiSoloNumeri* KeyPress filters share the controllo*
' helpers, which reject a key by setting their ByRef key code to 0.
Imports System.Data.SqlClient

Partial Public Class C001_VendingMachine_Anagrafica
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' For each destination row, finds source rows whose campoMatchS cell equals the destination's
    ''' campoMatchD cell and writes the source's campoFinale value into that same campoMatchD cell,
    ''' replacing the key with the looked-up value. Because the cell is overwritten while the inner
    ''' loop is still running, later source rows are compared against the new value, not the
    ''' original one.
    ''' </summary>
    Private Sub CambiaValoriCampiGriglie(dgvSorgente As DataGridView, dgvDestinazione As DataGridView, campoMatchS As String, campoMatchD As String, campoFinale As String)
        Try
            For Each rigaDgvDestinazione As DataGridViewRow In dgvDestinazione.Rows
                For Each rigaDgvSorgente As DataGridViewRow In dgvSorgente.Rows
                    ' Destination rows with no matching source row keep their value unchanged.
                    If dgvDestinazione(campoMatchD, rigaDgvDestinazione.Index).Value = dgvSorgente(campoMatchS, rigaDgvSorgente.Index).Value Then
                        dgvDestinazione(campoMatchD, rigaDgvDestinazione.Index).Value = dgvSorgente(campoFinale, rigaDgvSorgente.Index).Value
                    End If
                Next
            Next
        Catch ex As Exception
            ' Any failure during the scan is reported through Msg.Err and is not rethrown, so the
            ' rows updated before the error keep their new values.
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#Region "Controllo input testo"
    ''' <summary>
    ''' KeyPress filter for integer text boxes. It works on the key's code, sets the code to 0 when
    ''' any rule rejects the key, and writes the result back into e.KeyChar. A limit of -1 means
    ''' there is no length limit. segno allows a leading minus sign, and consentiZeroFirstchar
    ''' allows a 0 as the first character. The function returns True when the key is kept.
    ''' </summary>
    Private Function consentiSoloNumeriInteri(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs, ByVal limiteImmissioneCaratteri As Short, segno As Boolean, consentiZeroFirstchar As Boolean) As Boolean
        Try
            consentiSoloNumeriInteri = False

            Dim KeyAscii As Short
            Dim t As TextBox = CType(sender, TextBox)
            KeyAscii = Asc(e.KeyChar)
            ' Keeps only digits 48–57, backspace (8), control code 24 (Ctrl+X) and "-". All other
            ' control keys and all letters are rejected.
            If KeyAscii < 48 And KeyAscii <> 24 And KeyAscii <> 8 And e.KeyChar <> "-" Then
                KeyAscii = 0
            ElseIf KeyAscii > 57 Then
                KeyAscii = 0
            End If

            If KeyAscii = 45 And segno = False Then
                KeyAscii = 0
            End If

            ' A minus sign is accepted only with the caret at position 0. For example, with text
            ' "12" and the caret at 2, "-" is rejected.
            If t.SelectionStart <> 0 And KeyAscii = 45 Then
                KeyAscii = 0
            End If

            ' Rejects a second minus sign. When text is selected, the existing "-" may be
            ' replaced, so the key is allowed through.
            If KeyAscii = 45 And t.Text.IndexOf("-") >= 0 And t.SelectionLength = 0 Then
                KeyAscii = 0
            End If

            If t.SelectionStart = 0 And KeyAscii = 48 And consentiZeroFirstchar = False Then
                KeyAscii = 0
            End If

            ' Stops a run of leading zeros. With text "0" and the caret at 1, another "0" is
            ' rejected. With text "-" the check does not apply, because IndexOf("0") is not 0.
            If t.SelectionStart = 1 And KeyAscii = 48 And t.Text.IndexOf("0") = 0 Then
                KeyAscii = 0
            End If

            ' The length check is skipped when text is selected, because the typed key replaces
            ' the selection and so does not make the text longer.
            If limiteImmissioneCaratteri <> -1 And t.SelectionLength = 0 Then
                controlloNumeroCaratteriTotali(KeyAscii, t, limiteImmissioneCaratteri)
            End If

            If KeyAscii = 0 Then Beep()

            If KeyAscii <> 0 Then
                consentiSoloNumeriInteri = True
            End If

            ' A rejected key becomes Chr(0), so no visible character is inserted. An accepted key
            ' passes through unchanged.
            e.KeyChar = Chr(KeyAscii)

        Catch EX As Exception
            Throw EX
        End Try
    End Function

    ''' <summary>
    ''' Decimal version of the integer filter. It also accepts "." and ",", always stores the
    ''' decimal separator as a comma, and applies an optional limit on digits after the comma (-1
    ''' means no limit) on top of the total length limit.
    ''' </summary>
    Private Function consentiSoloNumeriDecimali(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs, ByVal limiteImmissioneCaratteri As Short, ByVal limiteImmissioneDecimali As Short, segno As Boolean, consentiZeroFirstchar As Boolean) As Boolean
        Try
            consentiSoloNumeriDecimali = False

            Dim KeyAscii As Short
            Dim t As TextBox = CType(sender, TextBox)
            KeyAscii = Asc(e.KeyChar)
            If KeyAscii < 48 And KeyAscii <> 24 And KeyAscii <> 8 And e.KeyChar <> "." And e.KeyChar <> "," And e.KeyChar <> "-" Then
                KeyAscii = 0
            ElseIf KeyAscii > 57 Then
                KeyAscii = 0
            End If

            ' A typed "." is turned into code 44, so the TextBox receives "," instead. All later
            ' checks see only the comma form.
            If e.KeyChar = "." Then KeyAscii = 44

            ' The decimal separator cannot be the first character, so ",5" cannot be typed.
            If KeyAscii = 44 And t.SelectionStart = 0 Then
                KeyAscii = 0
            End If

            ' Only one comma is allowed. Because a comma is never accepted at index 0, testing for
            ' an index greater than 0 is enough to find an existing one.
            If KeyAscii = 44 And t.Text.IndexOf(",") > 0 Then
                KeyAscii = 0
            End If

            If KeyAscii = 45 And segno = False Then
                KeyAscii = 0
            End If

            If t.SelectionStart <> 0 And KeyAscii = 45 Then
                KeyAscii = 0
            End If

            If KeyAscii = 45 And t.Text.IndexOf("-") >= 0 And t.SelectionLength = 0 Then
                KeyAscii = 0
            End If

            If t.SelectionStart = 0 And KeyAscii = 48 And consentiZeroFirstchar = False Then
                KeyAscii = 0
            End If

            If t.SelectionStart = 1 And KeyAscii = 48 And t.Text.IndexOf("0") = 0 Then
                KeyAscii = 0
            End If

            ' The total-length check and then the decimal-digit check may each set KeyAscii to 0.
            ' Both checks are skipped while text is selected.
            If limiteImmissioneCaratteri <> -1 And t.SelectionLength = 0 Then
                controlloNumeroCaratteriTotali(KeyAscii, t, limiteImmissioneCaratteri)
            End If

            If limiteImmissioneDecimali <> -1 And t.SelectionLength = 0 Then
                controlloCifreDecimali(KeyAscii, t, limiteImmissioneDecimali)
            End If

            If KeyAscii = 0 Then Beep()

            If KeyAscii <> 0 Then
                consentiSoloNumeriDecimali = True
            End If

            e.KeyChar = Chr(KeyAscii)

        Catch EX As Exception
            Throw EX
        End Try
    End Function

    ''' <summary>
    ''' Rejects any key other than backspace or Ctrl+X once one more character would pass the limit.
    ''' For example, with a limit of 5 and text "12345", Length + 1 = 6 &gt; 5, so a digit is
    ''' rejected but backspace still works. The function changes the caller's KeyAscii through ByRef
    ''' and also returns it. The callers use only the ByRef result.
    ''' </summary>
    Private Function controlloNumeroCaratteriTotali(ByRef KeyAscii As Short, t As TextBox, limiteImmissioneCaratteri As Short) As Short
        Try
            With t
                If .Text.Length + 1 > limiteImmissioneCaratteri Then
                    If KeyAscii <> 24 And KeyAscii <> 8 Then KeyAscii = 0
                End If
            End With

        Catch EX As Exception
            Throw EX
        End Try
        Return KeyAscii
    End Function

    ''' <summary>
    ''' Limits digits after the comma. With an existing comma and the caret after it, the checked
    ''' substring includes the comma itself, so its length is the decimal count plus 1. With a limit
    ''' of 2, text "3,4" gives ",4" (length 2, accepted, so "3,45" can be typed), while "3,45" gives
    ''' ",45" (length 3 &gt; 2, rejected).
    ''' </summary>
    Private Function controlloCifreDecimali(ByRef KeyAscii As Short, t As TextBox, limiteImmissioneDecimali As Short) As Short
        Try
            With t
                If .Text.IndexOf(",") > 0 Then

                    ' When the caret is at or before the comma, the user is editing the integer
                    ' part, so no decimal limit applies.
                    If .SelectionStart > .Text.IndexOf(",") Then
                        If .Text.Substring(.Text.LastIndexOf(","), .TextLength - .Text.LastIndexOf(",")).Length > limiteImmissioneDecimali Then
                            If KeyAscii <> 24 And KeyAscii <> 8 Then KeyAscii = 0
                        End If
                    End If

                Else
                    ' When there is no comma yet, a comma typed now would turn everything to the
                    ' right of the caret into decimals. With a limit of 2 and text "12345", a
                    ' comma at caret 2 leaves "345" (3 > 2) and is rejected, while at caret 3 it
                    ' leaves "45" and is accepted.
                    If KeyAscii = 44 Then
                        If .Text.Substring(.SelectionStart, .TextLength - .SelectionStart).Length > limiteImmissioneDecimali Then
                            KeyAscii = 0
                        End If
                    End If
                End If
            End With

        Catch EX As Exception
            Throw EX
        End Try
        Return KeyAscii
    End Function

#End Region

    ''' <summary>
    ''' Reloads TABELLACLIENTI from the stored procedure, with no transaction and no parameters, and
    ''' binds it to the customer mini grid.
    ''' </summary>
    Private Sub riempiGrigliaClienti()

        Dim Dbconn As New SqlConnection
        Try
            Dbconn.ConnectionString = GestioneDB.CNS
            ' This ToggleConn call is paired with the one in Finally, so the second call runs even
            ' when the query fails.
            GestioneDB.ToggleConn(Dbconn)

            ' Clears the rows first so that rows from an earlier load are not left in the table.
            TABELLACLIENTI.Rows.Clear()

            GestioneDB.FillDataTableBySPInTransazione(Dbconn, Nothing, _
                                                      "SP_NEW_ORDINI_SELECT_CLIENTI_FOR_RIGHE_ORDINE", Nothing, _
                                                      TABELLACLIENTI)
            ' Setting DataSource to Nothing before setting the same table again makes the grid
            ' rebind, even though the table object has not changed.
            _dgv_clienti.DataSource = Nothing : _dgv_clienti.DataSource = TABELLACLIENTI

        Catch ex As Exception
            ' Errors are shown and not rethrown, so the grid may stay empty after a failed load.
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            GestioneDB.ToggleConn(Dbconn)
        End Try
    End Sub

    Private Sub riempiGrigliaPostazioni()

        Dim Dbconn As New SqlConnection
        Try
            Dbconn.ConnectionString = GestioneDB.CNS
            GestioneDB.ToggleConn(Dbconn)

            TABELLAPOSTAZIONI.Rows.Clear()

            Dim IN_Param(0) As SqlParameter
            ' The stored procedure receives an empty @prefx value (NVarChar 100).
            IN_Param(0) = GetPar__IN("@prefx", String.Empty, SqlDbType.NVarChar, 100)

            GestioneDB.FillDataTableBySPInTransazione(Dbconn, Nothing, _
                                                      "SP_SELECT_POSTAZIONI", IN_Param, _
                                                      TABELLAPOSTAZIONI)
            _dgv_postazioni.DataSource = Nothing : _dgv_postazioni.DataSource = TABELLAPOSTAZIONI

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            GestioneDB.ToggleConn(Dbconn)
        End Try
    End Sub

    Private Sub riempiGrigliaOperatori()
        Dim Dbconn As New SqlConnection

        Try
            Dbconn.ConnectionString = GestioneDB.CNS
            GestioneDB.ToggleConn(Dbconn)

            TABELLAOPERATORI.Rows.Clear()

            Dim IN_Param(0) As SqlParameter
            IN_Param(0) = GetPar__IN("@prefx", String.Empty, SqlDbType.NVarChar, 100)

            GestioneDB.FillDataTableBySPInTransazione(Dbconn, Nothing, _
                                                      "SP_SELECT_OPERATORI", IN_Param, _
                                                      TABELLAOPERATORI)
            _dgv_operatori.DataSource = Nothing : _dgv_operatori.DataSource = TABELLAOPERATORI

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            GestioneDB.ToggleConn(Dbconn)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the IdTouch choices in code instead of reading them from the database. Each row pairs
    ''' a label with a CODICE string from "-1" to "8", and the click handler reads that CODICE.
    ''' </summary>
    Private Sub riempiGrigliaIdTouch()
        Try
            IDTOUCH.Rows.Clear()

            ' The columns are added without checking whether they already exist. A second call on
            ' the same table therefore fails on the duplicate column name and goes to the Catch
            ' before any row is added.
            IDTOUCH.Columns.Add("DENOMINAZIONE", Type.GetType("System.String"))
            IDTOUCH.Columns.Add("CODICE", Type.GetType("System.String"))

            With IDTOUCH
                .Rows.Add("Esterno Retail", "-1")
                .Rows.Add("Slave", "0")
                .Rows.Add("Primo Tasto in alto", "1")
                .Rows.Add("Secondo Tasto in alto", "2")
                .Rows.Add("Terzo Tasto in alto", "3")
                .Rows.Add("Quarto Tasto in alto", "4")
                .Rows.Add("Primo Tasto in basso", "5")
                .Rows.Add("Secondo Tasto in basso", "6")
                .Rows.Add("Terzo Tasto in basso", "7")
                .Rows.Add("Quarto Tasto in basso", "8")
            End With
            ' Rebinds the grid in the same way as the database-loaded grids.
            _dgv_IdTouch.DataSource = Nothing : _dgv_IdTouch.DataSource = IDTOUCH

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Shared click handler for all four mini grids. _tipo selects which main grid is the target.
    ''' The target's current row IDRIGA and the clicked row's CODICE go to the matching
    ''' aggiorna*Riga call. Only when that call returns True does the target cell receive the
    ''' trimmed display name: CLIENTE for customers, DENOMINAZIONE for the others.
    ''' </summary>
    Private Sub _miniGriglie_CellMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgv_clienti.CellMouseClick, _dgv_postazioni.CellMouseClick, _dgv_operatori.CellMouseClick, _dgv_IdTouch.CellMouseClick
        ' Clicks on the column header (RowIndex -1) return before the Try, so the mini grid stays
        ' visible.
        If e.RowIndex = -1 Then Exit Sub

        Dim gr As DataGridView = Nothing

        Try
            gr = New DataGridView
            ' From here on, gr refers to the mini grid that raised the event.
            gr = sender

            Select Case _tipo
                Case 1
                    ' The early exit compares the target cell with the clicked CODICE, while a
                    ' successful update writes the name text into that cell. Exit Sub still runs
                    ' the Finally block, so the mini grid is hidden in that case as well.
                    If _dgvLSRV.CurrentCell.Value = CStr(gr.Item("CODICE", gr.CurrentCell.RowIndex).Value) Then Exit Sub

                    'LSRV

                    Select Case gr.Name
                        Case "_dgv_clienti"
                            If aggiornaClienteRiga(CInt(_dgvLSRV.Item("IDRIGA", _dgvLSRV.CurrentCell.RowIndex).Value), CStr(gr.Item("CODICE", gr.CurrentCell.RowIndex).Value)) = True Then
                                _dgvLSRV.CurrentCell.Value = CStr(gr.Item("CLIENTE", gr.CurrentCell.RowIndex).Value.trim)
                            End If

                        Case "_dgv_operatori"
                            If aggiornaOperatoreRiga(CInt(_dgvLSRV.Item("IDRIGA", _dgvLSRV.CurrentCell.RowIndex).Value), CStr(gr.Item("CODICE", gr.CurrentCell.RowIndex).Value)) = True Then
                                _dgvLSRV.CurrentCell.Value = CStr(gr.Item("DENOMINAZIONE", gr.CurrentCell.RowIndex).Value.trim)
                            End If

                        Case "_dgv_postazioni"
                            If aggiornaPostazioneRiga(CInt(_dgvLSRV.Item("IDRIGA", _dgvLSRV.CurrentCell.RowIndex).Value), CStr(gr.Item("CODICE", gr.CurrentCell.RowIndex).Value)) = True Then
                                _dgvLSRV.CurrentCell.Value = CStr(gr.Item("DENOMINAZIONE", gr.CurrentCell.RowIndex).Value.trim)
                            End If
                        ' Only target 1 handles the IdTouch grid. For targets 2–5, an IdTouch
                        ' click changes nothing, but the grid is still hidden.
                        Case "_dgv_IdTouch"
                            If aggiornaIdTouchRiga(CInt(_dgvLSRV.Item("IDRIGA", _dgvLSRV.CurrentCell.RowIndex).Value), CStr(gr.Item("CODICE", gr.CurrentCell.RowIndex).Value)) = True Then
                                _dgvLSRV.CurrentCell.Value = CStr(gr.Item("DENOMINAZIONE", gr.CurrentCell.RowIndex).Value.trim)
                            End If
                    End Select

                ' Targets 2–5 repeat the same steps as target 1, each on its own main grid, for
                ' the customer, operator and workstation grids.
                Case 2
                    'EVX
                    If _dgvEVX.CurrentCell.Value = CStr(gr.Item("CODICE", gr.CurrentCell.RowIndex).Value) Then Exit Sub

                    Select Case gr.Name
                        Case "_dgv_clienti"
                            If aggiornaClienteRiga(CInt(_dgvEVX.Item("IDRIGA", _dgvEVX.CurrentCell.RowIndex).Value), CStr(gr.Item("CODICE", gr.CurrentCell.RowIndex).Value)) = True Then
                                _dgvEVX.CurrentCell.Value = CStr(gr.Item("CLIENTE", gr.CurrentCell.RowIndex).Value.trim)
                            End If

                        Case "_dgv_operatori"
                            If aggiornaOperatoreRiga(CInt(_dgvEVX.Item("IDRIGA", _dgvEVX.CurrentCell.RowIndex).Value), CStr(gr.Item("CODICE", gr.CurrentCell.RowIndex).Value)) = True Then
                                _dgvEVX.CurrentCell.Value = CStr(gr.Item("DENOMINAZIONE", gr.CurrentCell.RowIndex).Value.trim)
                            End If

                        Case "_dgv_postazioni"
                            If aggiornaPostazioneRiga(CInt(_dgvEVX.Item("IDRIGA", _dgvEVX.CurrentCell.RowIndex).Value), CStr(gr.Item("CODICE", gr.CurrentCell.RowIndex).Value)) = True Then
                                _dgvEVX.CurrentCell.Value = CStr(gr.Item("DENOMINAZIONE", gr.CurrentCell.RowIndex).Value.trim)
                            End If
                    End Select

                Case 3
                    'AM
                    If _dgvAM.CurrentCell.Value = CStr(gr.Item("CODICE", gr.CurrentCell.RowIndex).Value) Then Exit Sub

                    Select Case gr.Name
                        Case "_dgv_clienti"
                            If aggiornaClienteRiga(CInt(_dgvAM.Item("IDRIGA", _dgvAM.CurrentCell.RowIndex).Value), CStr(gr.Item("CODICE", gr.CurrentCell.RowIndex).Value)) = True Then
                                _dgvAM.CurrentCell.Value = CStr(gr.Item("CLIENTE", gr.CurrentCell.RowIndex).Value.trim)
                            End If

                        Case "_dgv_operatori"
                            If aggiornaOperatoreRiga(CInt(_dgvAM.Item("IDRIGA", _dgvAM.CurrentCell.RowIndex).Value), CStr(gr.Item("CODICE", gr.CurrentCell.RowIndex).Value)) = True Then
                                _dgvAM.CurrentCell.Value = CStr(gr.Item("DENOMINAZIONE", gr.CurrentCell.RowIndex).Value.trim)
                            End If

                        Case "_dgv_postazioni"
                            If aggiornaPostazioneRiga(CInt(_dgvAM.Item("IDRIGA", _dgvAM.CurrentCell.RowIndex).Value), CStr(gr.Item("CODICE", gr.CurrentCell.RowIndex).Value)) = True Then
                                _dgvAM.CurrentCell.Value = CStr(gr.Item("DENOMINAZIONE", gr.CurrentCell.RowIndex).Value.trim)
                            End If
                    End Select

                Case 4
                    'TECNOD
                    If _dgvTecnoD.CurrentCell.Value = CStr(gr.Item("CODICE", gr.CurrentCell.RowIndex).Value) Then Exit Sub

                    Select Case gr.Name
                        Case "_dgv_clienti"
                            If aggiornaClienteRiga(CInt(_dgvTecnoD.Item("IDRIGA", _dgvTecnoD.CurrentCell.RowIndex).Value), CStr(gr.Item("CODICE", gr.CurrentCell.RowIndex).Value)) = True Then
                                _dgvTecnoD.CurrentCell.Value = CStr(gr.Item("CLIENTE", gr.CurrentCell.RowIndex).Value.trim)
                            End If

                        Case "_dgv_operatori"
                            If aggiornaOperatoreRiga(CInt(_dgvTecnoD.Item("IDRIGA", _dgvTecnoD.CurrentCell.RowIndex).Value), CStr(gr.Item("CODICE", gr.CurrentCell.RowIndex).Value)) = True Then
                                _dgvTecnoD.CurrentCell.Value = CStr(gr.Item("DENOMINAZIONE", gr.CurrentCell.RowIndex).Value.trim)
                            End If

                        Case "_dgv_postazioni"
                            If aggiornaPostazioneRiga(CInt(_dgvTecnoD.Item("IDRIGA", _dgvTecnoD.CurrentCell.RowIndex).Value), CStr(gr.Item("CODICE", gr.CurrentCell.RowIndex).Value)) = True Then
                                _dgvTecnoD.CurrentCell.Value = CStr(gr.Item("DENOMINAZIONE", gr.CurrentCell.RowIndex).Value.trim)
                            End If
                    End Select

                Case 5
                    'Automatika
                    If _dgvAutoMatika.CurrentCell.Value = CStr(gr.Item("CODICE", gr.CurrentCell.RowIndex).Value) Then Exit Sub

                    Select Case gr.Name
                        Case "_dgv_clienti"
                            If aggiornaClienteRiga(CInt(_dgvAutoMatika.Item("IDRIGA", _dgvAutoMatika.CurrentCell.RowIndex).Value), CStr(gr.Item("CODICE", gr.CurrentCell.RowIndex).Value)) = True Then
                                _dgvAutoMatika.CurrentCell.Value = CStr(gr.Item("CLIENTE", gr.CurrentCell.RowIndex).Value.trim)
                            End If

                        Case "_dgv_operatori"
                            If aggiornaOperatoreRiga(CInt(_dgvAutoMatika.Item("IDRIGA", _dgvAutoMatika.CurrentCell.RowIndex).Value), CStr(gr.Item("CODICE", gr.CurrentCell.RowIndex).Value)) = True Then
                                _dgvAutoMatika.CurrentCell.Value = CStr(gr.Item("DENOMINAZIONE", gr.CurrentCell.RowIndex).Value.trim)
                            End If

                        Case "_dgv_postazioni"
                            If aggiornaPostazioneRiga(CInt(_dgvAutoMatika.Item("IDRIGA", _dgvAutoMatika.CurrentCell.RowIndex).Value), CStr(gr.Item("CODICE", gr.CurrentCell.RowIndex).Value)) = True Then
                                _dgvAutoMatika.CurrentCell.Value = CStr(gr.Item("DENOMINAZIONE", gr.CurrentCell.RowIndex).Value.trim)
                            End If
                    End Select

            End Select

        Catch ex As Exception
            ' Failures in the update calls or in cell access are shown and not rethrown. The
            ' Finally block below still runs.
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' Hides the mini grid in every path inside the Try: after an update, after an early
            ' exit, after an error, and when _tipo is outside 1–5.
            If Not IsNothing(gr) Then
                gr.Visible = False

                gr = Nothing
            End If
        End Try
    End Sub


End Class
