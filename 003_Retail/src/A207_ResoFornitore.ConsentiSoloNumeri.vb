' Runs the supplier-return form's event handling: a button that either resets or closes the form,
' filters that keep numeric text boxes to valid keystrokes, pop-up mini grids over the products
' grid, and search grids that add a product. Closing depends on the `_chiudi` flag: FormClosing
' cancels every close until esci_Click sets it. The key filters turn a rejected key into code 0,
' beep, and let two helpers lower the same code by reference. A click on the products grid places
' a mini grid over the current cell. A click in that mini grid updates the product row and then
' hides the mini grid.
Option Explicit On

Imports System.Data.SqlClient
Imports Retail.F_Utility
Imports Retail.MDIMain
Imports Retail.F_Login
Imports Retail.A14_ConfigurazioneAzienda
Imports Retail.A029_Gestione_Funzionalita_Avanz
Imports Retail.A03_ScontrinoDaStampare
Imports Retail.F_Comanda
Imports Retail.A200_VenditaBanco
Imports Retail.F_Barcode
Imports Retail.StampaEtichette
Imports Retail.A065_TastieraCat
Imports System.ComponentModel
Imports Retail.A206_ElencoOrdini
Imports Retail.A09_Fatturazione_Accompagnatoria

Partial Public Class A207_ResoFornitore
    Inherits System.Windows.Forms.Form

#Region " Variables and const "

#End Region

#Region " Inizializza form"

    Private Sub CaricaImmagini()
        Try
            With Me

            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", , _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaTesti()

        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", , _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region " Controlli evento form"

    ''' <summary>
    ''' The button's caption picks the action. On "Ripulisci" the form resets in place: the
    ''' current-year order flag is zeroed, controls are reset and refilled, and the document number
    ''' is reloaded. Any other caption closes the form.
    ''' </summary>
    Private Sub esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnEsci.Click
        Try
            If CType(sender, Button).Text = "Ripulisci" Then
                _VisualizzaOrdiniAnnoCorrente = 0
                resetControlli(0)
                riempiControlli(False, False)
                caricaNumeroDocumento()
            Else
                ' `_chiudi` must be set before Close, otherwise the FormClosing handler cancels
                ' the close.
                _chiudi = True
                Me.Close()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", , _VG_errMode), True)
        End Try
    End Sub

    Private Sub A207_ResoFornitore_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any close request while `_chiudi` is False is cancelled, whatever its reason, so
        ' esci_Click is the only route out of the form.
        If Not _chiudi Then
            e.Cancel = True
        End If
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", , _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            ' A False result from Clean_GC is raised as an exception so that it reaches the same
            ' error reporting as other failures.
            If Not F_Application.Clean_GC Then
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", , _VG_errMode), True)
        End Try
    End Sub
    Private Function IsNothingOrIsDBNull(ByVal obj As Object) As Boolean
        Dim result As Boolean = False
        Try
            ' True for both Nothing and DBNull.Value. Or evaluates both tests, which does no harm
            ' because neither test throws.
            result = IsNothing(obj) Or IsDBNull(obj)
        Catch ex As Exception
            Throw ex
        End Try
        Return result
    End Function


#End Region

#Region " Controlli inseriti dal programmatore"

    Private Sub A207_ResoFornitore_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Exactly "4" decimals gives the format "0.0000", and any other number gives "0.00".
            ' CByte throws on text that is not a number from 0 to 255, and the Catch below reports
            ' it.
            _stringaFormattazione = IIf(CByte(_txtDecimali.Text) = 4, "0.0000", "0.00")
            ' The causals group is shown only when the setting equals "SI", compared
            ' case-insensitively.
            If _VG_CAUSALI_ON_DEMAND.ToUpper = "SI" Then _gbCausali.Visible = True
            resetControlli(0)
            caricaNumeroDocumento()
            riempiGrigliaUnita()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs as a KeyPress filter for whole numbers. Besides digits 48-57 it lets through only
    ''' backspace (8), Ctrl+X (24) and "-". A rejected key leaves with KeyChar set to Chr(0) and a
    ''' return of False, and an accepted key returns True.
    ''' </summary>
    Private Function consentiSoloNumeriInteri(ByVal sender As Object, ByVal e As KeyPressEventArgs, ByVal limiteImmissioneCaratteri As Short, ByVal segno As Boolean, ByVal consentiZeroFirstchar As Boolean) As Boolean
        Try
            consentiSoloNumeriInteri = False
            Dim k As Short
            Dim t As TextBox = CType(sender, TextBox)
            k = Asc(e.KeyChar)
            ' Example: "a" is 97, which is above 57, so it becomes 0. "+" is 43, which is below 48
            ' and not an allowed code, so it also becomes 0.
            If k < 48 And k <> 24 And k <> 8 And e.KeyChar <> "-" Then
                k = 0
            ElseIf k > 57 Then
                k = 0
            End If
            'permette il - solo se al primo carattere
            If k = 45 And Not segno Then
                ' A minus is refused when `segno` is False, and the next check also refuses it
                ' anywhere except at the caret position 0.
                k = 0
            End If
            If t.SelectionStart <> 0 And k = 45 Then
                k = 0
            End If
            ' Refuses a second minus. With text "-12" and no selection, IndexOf is 0, and 0 >= 0
            ' rejects it. If all three characters are selected, 0 >= 3 is false, so the minus
            ' replaces the selection. With no minus in the text, IndexOf returns -1 and the minus
            ' is accepted.
            If k = 45 And t.Text.IndexOf("-") >= t.SelectionLength Then
                k = 0
            End If
            'impostazione primo carattere non 0
            If t.SelectionStart = 0 And k = 48 And Not consentiZeroFirstchar Then
                ' A zero typed at position 0 is refused unless `consentiZeroFirstchar` allows it.
                k = 0
            End If
            'dal secondo carattere in poi non ci può essere uno zero se il primo è zero
            If t.SelectionStart = 1 And k = 48 And t.Text.IndexOf("0") = 0 Then
                ' Blocks "00": with text "0" and the caret at 1, a further zero is refused. A zero
                ' typed later, as in "10", is unaffected.
                k = 0
            End If
            'controllo numero massimo di caratteri
            If limiteImmissioneCaratteri <> -1 And t.SelectionLength = 0 Then
                ' The length cap applies only when nothing is selected, because typing over a
                ' selection does not lengthen the text. The helper changes `k` by reference, and
                ' its return value is not used.
                controlloNumeroCaratteriTotali(k, t, limiteImmissioneCaratteri)
            End If

            If k = 0 Then Beep()
            If k <> 0 Then consentiSoloNumeriInteri = True
            e.KeyChar = Chr(k)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Works like the whole-number filter but also accepts "." and ",", both stored as a comma
    ''' (44). It then enforces one separator and an optional cap on decimal digits.
    ''' </summary>
    Private Function consentiSoloNumeriDecimali(ByVal sender As Object, ByVal e As KeyPressEventArgs, ByVal limiteImmissioneCaratteri As Short, ByVal limiteImmissioneDecimali As Short, ByVal segno As Boolean, ByVal consentiZeroFirstchar As Boolean) As Boolean
        Try
            consentiSoloNumeriDecimali = False
            Dim k As Short
            Dim t As TextBox = CType(sender, TextBox)
            k = Asc(e.KeyChar)
            'devono essere immessi solo numeri, separatori e segno
            If k < 48 And k <> 24 And k <> 8 And e.KeyChar <> "." And e.KeyChar <> "," And e.KeyChar <> "-" Then
                k = 0
            ElseIf k > 57 Then
                k = 0
            End If
            'da tastiera numerico . diventa ,
            If e.KeyChar = "." Then k = 44
            'permette il separatore decimale solo se non al primo carattere
            If k = 44 And t.SelectionStart = 0 Then
                ' "." was turned into 44 just above, so both separators arrive here as a comma. A
                ' separator at position 0 is refused, so ",5" cannot be started.
                k = 0
            End If
            'permette l' inserimento di un solo separatore
            If k = 44 And t.Text.IndexOf(",") > 0 Then
                ' Allows only one separator. In "12,5" the comma is at index 2, which is above 0,
                ' so a second comma is refused.
                k = 0
            End If
            'permette il - solo se al primo carattere
            If k = 45 And Not segno Then
                k = 0
            End If
            If t.SelectionStart <> 0 And k = 45 Then
                k = 0
            End If
            If k = 45 And t.Text.IndexOf("-") >= t.SelectionLength Then
                k = 0
            End If
            'impostazione primo carattere non 0
            If t.SelectionStart = 0 And k = 48 And Not consentiZeroFirstchar Then
                k = 0
            End If
            'dal secondo carattere in poi non ci può essere uno zero se il primo è zero
            If t.SelectionStart = 1 And k = 48 And t.Text.IndexOf("0") = 0 Then
                k = 0
            End If
            'controllo numero massimo di caratteri
            If limiteImmissioneCaratteri <> -1 And t.SelectionLength = 0 Then
                ' Skipped when text is selected. The total cap and then the decimal cap both act
                ' on `k` by reference, and either can set it to 0.
                controlloNumeroCaratteriTotali(k, t, limiteImmissioneCaratteri)
            End If
            'controllo limite cifre decimali
            If limiteImmissioneDecimali <> -1 And t.SelectionLength = 0 Then
                controlloCifreDecimali(k, t, limiteImmissioneDecimali)
            End If
            If k = 0 Then Beep()
            If k <> 0 Then consentiSoloNumeriDecimali = True
            e.KeyChar = Chr(k)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Refuses any key other than backspace or Ctrl+X once one more character would go past the
    ''' limit. Example: limit 5 and text "12345" give 6 &gt; 5, so a digit is refused while
    ''' backspace still passes. The result is written to `KeyAscii` and also returned.
    ''' </summary>
    Private Function controlloNumeroCaratteriTotali(ByRef KeyAscii As Short, ByVal t As TextBox, ByVal limiteImmissioneCaratteri As Short) As Short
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
    ''' <summary>
    ''' Limits digits after the comma, in two cases: typing after an existing comma, and typing a
    ''' new comma in front of existing digits. A caret before the comma is not limited here.
    ''' </summary>
    Private Function controlloCifreDecimali(ByRef KeyAscii As Short, ByVal t As TextBox, ByVal limiteImmissioneDecimali As Short) As Short
        Try
            With t
                'controllo che non ci siano troppe cifre decimali se trova il separatore
                If .Text.IndexOf(",") > 0 Then
                    If .SelectionStart > .Text.IndexOf(",") Then
                        ' The substring includes the comma, so its length is the number of
                        ' decimals plus one. With limit 2, "3,45" gives ",45", length 3 > 2, and
                        ' the key is refused. "3,4" gives length 2, and the key is allowed.
                        If .Text.Substring(.Text.LastIndexOf(","), .TextLength - .Text.LastIndexOf(",")).Length > limiteImmissioneDecimali Then
                            If KeyAscii <> 24 And KeyAscii <> 8 Then KeyAscii = 0
                        End If
                    End If
                Else
                    If KeyAscii = 44 Then
                        ' For a new comma, the characters after the caret would become decimals.
                        ' With limit 2 and text "1234", a caret at 1 leaves "234", length 3, and
                        ' the comma is refused. A caret at 2 leaves "34", and "12,34" is allowed.
                        If .Text.Substring(.SelectionStart, .TextLength - .SelectionStart).Length > limiteImmissioneDecimali Then
                            KeyAscii = 0
                        End If
                    End If
                End If

            End With
        Catch ex As Exception
            Throw ex
        End Try
        Return KeyAscii
    End Function
#End Region

#Region "Contextual Menu codice dgv_Prodotti"

    Private Sub _dgv_Prodotti_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgv_Prodotti.CellMouseUp
        Dim griglia As DataGridView = Nothing
        Try
            griglia = CType(sender, DataGridView)
            ' Both mini grids are hidden on every mouse-up, so clicking anywhere closes an open
            ' one before another may be shown.
            _dgv_unita.Visible = False
            _dgv_RifOrdine.Visible = False

            Select Case griglia.Name
                Case "_dgv_Prodotti"

                    ' Header clicks (row -1) and clicks while a body row is being edited open no
                    ' mini grid.
                    If e.RowIndex = -1 Or _editRigaCorpoOrdine Then Exit Sub
                    ' The column's bound field chooses the pop-up: "UDMR" opens the units grid,
                    ' and "NOTE" opens the order-reference grid, filled for the row's CODPRODOTTO.
                    Select Case griglia.Columns(griglia.CurrentCell.ColumnIndex).DataPropertyName
                        Case "UDMR"
                            gestioneMiniGriglie(griglia, _dgv_unita)
                        Case "NOTE"
                            gestioneMiniGriglie(griglia, _dgv_RifOrdine)
                            riempiGrigliaRifOrdine(_dgv_Prodotti.Item("CODPRODOTTO", _dgv_Prodotti.CurrentCell.RowIndex).Value)
                    End Select
            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", , _VG_errMode), True)
        Finally
            If Not IsNothing(griglia) Then
                griglia = Nothing
            End If
        End Try
    End Sub

#End Region

#Region "MiniGriglie"
    ''' <summary>
    ''' Adds the mini grid as a child of the products grid, so its Location is measured in that
    ''' grid's coordinates, the same ones GetCellDisplayRectangle returns. The mini grid's top-left
    ''' corner then sits on the current cell.
    ''' </summary>
    Private Sub gestioneMiniGriglie(ByVal grigliaContenitore As DataGridView, ByVal grigliaContenuta As DataGridView)
        Dim r As New Rectangle

        Try
            grigliaContenitore.Controls.Add(grigliaContenuta)
            r = grigliaContenitore.GetCellDisplayRectangle(grigliaContenitore.CurrentCell.ColumnIndex, grigliaContenitore.CurrentRow.Index, True)
            grigliaContenuta.Location = New Point(r.X, r.Y)
            grigliaContenuta.Visible = True
        Catch ex As Exception
            Throw ex
        Finally
            ' Runs even if placement fails, so the mini grid never opens with a row preselected.
            grigliaContenuta.ClearSelection()
            r = Nothing
        End Try
    End Sub

    Private Sub _miniGriglie_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgv_RifOrdine.CellMouseClick, _dgv_unita.CellMouseClick
        Dim griglia As DataGridView = Nothing
        Dim riferimento As String
        If e.RowIndex = -1 Then Exit Sub
        Try
            griglia = CType(sender, DataGridView)

            Select Case griglia.Name
                Case "_dgv_RifOrdine"
                    'aggiorno la colonna riferimento
                    riferimento = "Riferimento Ordine N°  " & CLng(griglia.Item("NUMORDINE", griglia.CurrentCell.RowIndex).Value) & "   del " & CStr(griglia.Item("DATA", griglia.CurrentCell.RowIndex).Value.trim)

                    ' Sends aggiornaRiga the row's IDRIGA and QTA, the chosen order's PRZ_ACQ, and
                    ' a text made of its NUMORDINE and trimmed DATA. Only on True does the row
                    ' change: the NOTE cell takes the text, IMPONIBILE takes the form-level
                    ' `_totaleRiga`, and PRZ_ACQ takes the order's price.
                    If aggiornaRiga(_dgv_Prodotti.Item("IDRIGA", _dgv_Prodotti.CurrentCell.RowIndex).Value, _dgv_Prodotti.Item("QTA", _dgv_Prodotti.CurrentCell.RowIndex).Value, _
                                    griglia.Item("PRZ_ACQ", griglia.CurrentCell.RowIndex).Value, riferimento) Then
                        _dgv_Prodotti.CurrentCell.Value = riferimento
                        _dgv_Prodotti.Item("IMPONIBILE", _dgv_Prodotti.CurrentCell.RowIndex).Value = _totaleRiga
                        _dgv_Prodotti.Item("PRZ_ACQ", _dgv_Prodotti.CurrentCell.RowIndex).Value = CDec(griglia.Item("PRZ_ACQ", griglia.CurrentCell.RowIndex).Value)

                        ' Focus returns to the recorded control only when
                        ' `_buttonPressedOnCellGridForFocus` is not -1 and a control has been
                        ' recorded.
                        If _buttonPressedOnCellGridForFocus <> -1 AndAlso Not IsNothing(_lastNameControlFocus) Then _lastNameControlFocus.Focus()
                        coloraRigaGrigliaModificata(_dgv_Prodotti, _dgv_Prodotti.CurrentCell.RowIndex, _dgv_Prodotti.CurrentCell.ColumnIndex)
                    End If

                Case "_dgv_unita"
                    'aggiorno la colonna unita di misura
                    Dim _totaleRiga As Decimal
                    ' This local `_totaleRiga` hides the form-level field of the same name. It
                    ' starts at 0, goes to aggiornaUnitaRiga, and is then written to IMPONIBILE.
                    _totaleRiga = 0
                    ' Choosing the unit already in the cell exits without an update, and the
                    ' Finally still hides the grid.
                    If _dgv_Prodotti.CurrentCell.Value = CStr(griglia.Item("VALORE", griglia.CurrentCell.RowIndex).Value) Then Exit Sub
                    If aggiornaUnitaRiga(_dgv_Prodotti.Item("IDRIGA", _dgv_Prodotti.CurrentCell.RowIndex).Value, griglia.Item("ID", griglia.CurrentCell.RowIndex).Value, _totaleRiga) Then
                        _dgv_Prodotti.CurrentCell.Value = CStr(griglia.Item("VALORE", griglia.CurrentCell.RowIndex).Value.trim)
                        _dgv_Prodotti.Item("IMPONIBILE", _dgv_Prodotti.CurrentCell.RowIndex).Value = _totaleRiga
                        coloraRigaGrigliaModificata(_dgv_Prodotti, _dgv_Prodotti.CurrentCell.RowIndex, _dgv_Prodotti.CurrentCell.ColumnIndex)
                    End If

            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", , _VG_errMode), True)
        Finally
            If Not IsNothing(griglia) Then
                ' The clicked mini grid is hidden after every data-row click, whether or not the
                ' update succeeded.
                griglia.Visible = False
                griglia = Nothing
            End If
        End Try
    End Sub

#End Region

#Region " Ricerca "

    Private Sub _dgv_ListeRicerca_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgv_ListaXCodiceFornitore.CellMouseClick, _dgv_ListaXDescrizione.CellMouseClick
        If e.RowIndex = -1 Then Exit Sub
        Dim griglia As DataGridView = Nothing
        Try
            griglia = CType(sender, DataGridView)

            ' Adds the clicked result's CODICE, CODICEFORNITORE and PREZZO via insertProdotto. The
            ' last argument is False for both click and Enter.
            insertProdotto(griglia.Item("CODICE", griglia.CurrentCell.RowIndex).Value, griglia.Item("CODICEFORNITORE", griglia.CurrentCell.RowIndex).Value, CDec(griglia.Item("PREZZO", griglia.CurrentCell.RowIndex).Value), False)
            ' Focus goes back only if chkLastFocus is checked and
            ' `_buttonPressedOnCellGridForFocus` is not -1.
            If chkLastFocus.Checked Then If _buttonPressedOnCellGridForFocus <> -1 Then _lastNameControlFocus.Focus()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", , _VG_errMode), True)
        Finally
            If Not IsNothing(griglia) Then
                griglia.Visible = False
                griglia = Nothing

                ' The clears are queued with BeginInvoke, so both search tables empty after this
                ' click handler and the grid's own handling of the click have returned.
                BeginInvoke(New MethodInvoker(AddressOf TABELLARICERCADESC.Rows.Clear))
                BeginInvoke(New MethodInvoker(AddressOf TABELLARICERCACOD.Rows.Clear))
            End If
            ' Both search boxes are emptied after any data-row click, even when the insert failed.
            _txt_descrizione.Text = "" : _txt_codice.Text = ""
        End Try
    End Sub
    Private Sub _dgv_ListeRicerca_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _dgv_ListaXCodiceFornitore.KeyDown, _dgv_ListaXDescrizione.KeyDown
        Dim griglia As DataGridView = Nothing
        Try
            ' KeyData must equal Enter exactly, so Shift+Enter or Ctrl+Enter insert nothing.
            If e.KeyData = Keys.Enter Then
                griglia = CType(sender, DataGridView)
                insertProdotto(griglia.Item("CODICE", griglia.CurrentCell.RowIndex).Value, griglia.Item("CODICEFORNITORE", griglia.CurrentCell.RowIndex).Value, CDec(griglia.Item("PREZZO", griglia.CurrentCell.RowIndex).Value), False)
                If chkLastFocus.Checked Then If _buttonPressedOnCellGridForFocus <> -1 Then _lastNameControlFocus.Focus()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", , _VG_errMode), True)
        Finally
            ' Cleanup runs only for Enter, so arrow keys and other keys leave the results grid
            ' open. Here the tables are cleared immediately rather than through BeginInvoke.
            If e.KeyData = Keys.Enter Then
                _txt_descrizione.Text = "" : _txt_codice.Text = ""
                If Not IsNothing(griglia) Then
                    griglia.Visible = False
                    griglia = Nothing
                    TABELLARICERCADESC.Rows.Clear()
                    TABELLARICERCACOD.Rows.Clear()
                End If
            End If
        End Try
    End Sub
#End Region


End Class
