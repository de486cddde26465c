''' <summary>
''' A user control that pairs a text box (_TXB) with a list box (_LSB) so the user can pick a row
''' from a DataTable with DESCRIZIONE and CODICE columns by typing a prefix. While the text box has
''' focus, each keystroke runs refreshLista, which filters the rows by prefix, rebinds the list and
''' then trims or autocompletes the text depending on how many rows match. The chosen code is held
''' in _CODICE, and every change is announced through A_CodiceCambiato. Assigning HideList to itself
''' re-runs its setter, which recomputes the layout; this happens after resizes, count changes and
''' refreshes. Focus events show the list, and Load or losing focus hides it.
''' </summary>
Public Class V040_CTRL_ComboBoxErs

    ''' <summary>
    ''' Carries the current code, which is empty when no row is chosen, together with the text box
    ''' contents.
    ''' </summary>
    Event A_CodiceCambiato(ByVal codice As String, ByVal descrizione As String)

#Region "Variabili"
    ''' <summary>
    ''' Rows the list shows; the list height is the font height times this value plus one.
    ''' </summary>
    Private _NElements As Integer = 5
    Public _DT_Items As DataTable = Nothing
    Private _CODICE As String = ""
    Private _HideList As Boolean = False
    ''' <summary>
    ''' Last description autocompleted from a single match. refreshLista compares its length with
    ''' the text, so deleting characters after an autocomplete does not complete the text again.
    ''' </summary>
    Public _bufferSoloUno As String = ""
#End Region

#Region "Proprieta"

    Property A_NElements() As Integer
        Get
            Return _NElements
        End Get
        Set(ByVal NElem As Integer)
            _NElements = NElem
            ' Self-assignment re-runs the layout in the HideList setter with the new count.
            HideList = HideList
        End Set
    End Property

    Property A_DT_Items() As DataTable
        Get
            Return _DT_Items
        End Get
        Set(ByVal t As DataTable)
            Try
                _DT_Items = t
                refreshLista()
            Catch ex As Exception
                Throw ex
            End Try
        End Set
    End Property

    Public Property A_DESCRIZIONE() As String
        Get
            Return _TXB.Text
        End Get
        Set(ByVal val As String)
            Try
                ' The text is cleared first so that refreshLista filters with an empty prefix and
                ' lists every row. The case-insensitive search below then runs over the whole
                ' table. If nothing matches, code and text stay empty and the event still fires.
                _TXB.Text = ""
                _CODICE = ""
                refreshLista()
                If _LSB.Items.Count > 0 Then
                    Dim obj As Object
                    For Each obj In _LSB.Items
                        If obj("DESCRIZIONE").ToString.ToUpper = val.ToUpper Then
                            _TXB.Text = obj("DESCRIZIONE")
                            _CODICE = obj("CODICE")
                            Exit For
                        End If
                    Next
                End If
                RaiseEvent A_CodiceCambiato(_CODICE, _TXB.Text)
            Catch ex As Exception
                Throw ex
            End Try
        End Set
    End Property
    Public Property A_CODICE() As String
        Get
            Return _CODICE
        End Get
        Set(ByVal val As String)
            Try
                _TXB.Text = ""
                _CODICE = ""
                refreshLista()
                If _LSB.Items.Count > 0 Then
                    Dim obj As Object
                    For Each obj In _LSB.Items
                        ' This is an exact, case-sensitive comparison, unlike the match on
                        ' DESCRIZIONE in A_DESCRIZIONE.
                        If obj("CODICE").ToString = val Then
                            _TXB.Text = obj("DESCRIZIONE")
                            _CODICE = obj("CODICE")
                            Exit For
                        End If
                    Next
                End If
                RaiseEvent A_CodiceCambiato(_CODICE, _TXB.Text)
            Catch ex As Exception
                Throw ex
            End Try
        End Set
    End Property

    Private Property HideList() As Boolean
        Get
            Return _HideList
        End Get
        Set(ByVal t As Boolean)
            Try
                _HideList = t

                _LSB.Location = New Point(0, _TXB.Height)
                _TXB.Width = Me.Width
                _LSB.Width = Me.Width
                ' With a font height of 13 and 5 elements, the list is 13 × 6 = 78 pixels tall.
                _LSB.Height = _TXB.Font.Height * (_NElements + 1)
                ' When the list is hidden or holds fewer than two rows, the control is only as
                ' tall as the text box, so the list is clipped out of view.
                Me.Height = _TXB.Height + IIf(HideList, 0, IIf(_LSB.Items.Count > 1, _LSB.Height, 0))

            Catch ex As Exception
                Throw ex
            End Try
        End Set
    End Property

#End Region

#Region "GraficaControllo"
    Private Sub ComboBoxEVO_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FontChanged
        Try
            _TXB.Font = Me.Font
            _LSB.Font = Me.Font
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub ComboBoxErs_ForeColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ForeColorChanged
        Try
            _TXB.ForeColor = Me.ForeColor
            _LSB.ForeColor = Me.ForeColor
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub ComboBoxErs_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.BackColorChanged
        Try
            _TXB.BackColor = Me.BackColor
            _LSB.BackColor = Me.BackColor
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Also handles the text box resize, because the list is placed at the text box height.
    ''' </summary>
    Private Sub ComboBoxEVO_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize, _TXB.Resize
        Try
            HideList = HideList
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub visualizzaLista(ByVal sender As Object, ByVal e As System.EventArgs) Handles _TXB.GotFocus, _LSB.GotFocus
        Try
            HideList = False
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Handling Load makes the control start with the list collapsed.
    ''' </summary>
    Private Sub nascondiLista(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load, _TXB.LostFocus, _LSB.LostFocus
        Try
            HideList = True
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

#Region "Eventi"

    ''' <summary>
    ''' Makes the text literal inside a DataTable.Select LIKE expression. Brackets, * and % are
    ''' wrapped in brackets, and a single quote is doubled because the pattern sits in a quoted
    ''' string. For example, "50%" becomes "50[%]".
    ''' </summary>
    Private Function escapeLike(ByVal testo As String) As String
        Dim filtro As String = ""
        For Each ch As Char In testo
            Select Case ch
                Case "["c, "]"c, "*"c, "%"c
                    filtro &= "[" & ch & "]"
                Case "'"c
                    filtro &= "''"
                Case Else
                    filtro &= ch
            End Select
        Next
        Return filtro
    End Function

    Private Sub refreshLista()
        Try
            If Not IsNothing(_DT_Items) Then
                ' Clone copies only the schema, and the matching rows are then imported into it.
                Dim _DTB As DataTable = _DT_Items.Clone()
                ' This is a prefix match that always appends %, sorted by description.
                Dim t() As DataRow = _DT_Items.Select("DESCRIZIONE Like '" & escapeLike(_TXB.Text) & "%'", "DESCRIZIONE ASC")
                Dim r As DataRow
                For Each r In t
                    _DTB.ImportRow(r)
                Next
                With _LSB
                    ' Resetting to Nothing before assigning the new table forces the list to
                    ' rebind.
                    .DataSource = Nothing
                    .DataSource = _DTB
                    .DisplayMember = "DESCRIZIONE"
                    .ValueMember = "CODICE"
                    ' Nothing is preselected. _LSB_SelectedIndexChanged ignores this change
                    ' because the list is not focused.
                    .SelectedIndex = -1
                End With
                Dim numElem As Integer
                ' Text adjustments apply only while the user is typing in the text box.
                If _TXB.Focused Then
                    numElem = _LSB.Items.Count
                    Select Case numElem
                        ' No match drops the last character. The new Text raises TextChanged,
                        ' which runs refreshLista again, until a prefix with rows remains: "ABX"
                        ' over rows starting with "AB" becomes "AB".
                        Case 0
                            If _TXB.Text.Length > 0 Then
                                _TXB.Text = Mid(_TXB.Text, 1, _TXB.Text.Length - 1)
                                SendKeys.Send("{END}")
                            End If
                        Case 1
                            ' A single match where the text has grown since the last autocomplete
                            ' fills in the full description, remembers it and takes its code.
                            If _TXB.Text.Length > _bufferSoloUno.Length Then
                                _TXB.Text = _LSB.Items(0)("DESCRIZIONE")
                                SendKeys.Send("{END}")
                                _bufferSoloUno = _LSB.Items(0)("DESCRIZIONE").ToString
                                _CODICE = _LSB.Items(0)("CODICE").ToString
                                RaiseEvent A_CodiceCambiato(_CODICE, _TXB.Text)
                            ElseIf _LSB.Items(0)("DESCRIZIONE").ToString.ToUpper = _TXB.Text.ToUpper Then
                                If _LSB.Items(0)("DESCRIZIONE").ToString <> _TXB.Text Then
                                    _TXB.Text = _LSB.Items(0)("DESCRIZIONE").ToString
                                    SendKeys.Send("{END}")
                                Else
                                    _CODICE = _LSB.Items(0)("CODICE").ToString
                                    RaiseEvent A_CodiceCambiato(_CODICE, _TXB.Text)
                                End If
                            Else
                                _CODICE = ""
                                RaiseEvent A_CodiceCambiato(_CODICE, _TXB.Text)
                            End If
                        ' Cases 0 and 1 are handled above, so this branch covers two or more
                        ' matches.
                        Case Is > 0
                            _bufferSoloUno = ""
                            _CODICE = ""
                            RaiseEvent A_CodiceCambiato(_CODICE, _TXB.Text)
                    End Select
                End If
            Else
                ' Without a table, the control resets to empty.
                _TXB.Text = ""
                _CODICE = ""
                RaiseEvent A_CodiceCambiato(_CODICE, _TXB.Text)
            End If
            HideList = HideList
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub _LSB_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _LSB.SelectedIndexChanged
        Try
            ' Only selections the user makes in the list count. Programmatic changes, such as the
            ' reset in refreshLista, are skipped.
            If _LSB.Focused Then
                If Not IsNothing(_LSB.SelectedValue) Then
                    _CODICE = _LSB.SelectedValue.ToString()
                    _TXB.Text = _LSB.SelectedItem("DESCRIZIONE")
                    RaiseEvent A_CodiceCambiato(_CODICE, _TXB.Text)
                Else
                    _CODICE = ""
                    RaiseEvent A_CodiceCambiato(_CODICE, _TXB.Text)
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub _LSB_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _LSB.GotFocus
        Try
            ' When the list is hidden or holds at most one row, focus is passed on with TAB.
            If HideList And _LSB.Items.Count < 2 Then SendKeys.Send("{TAB}")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub _LSB_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _LSB.KeyUp
        Try
            ' Return puts the caret at the end of the text box and then moves on to the next
            ' control.
            If e.KeyCode = Keys.Return Then
                _TXB.Focus()
                SendKeys.Send("{END}")
                SendKeys.Send("{TAB}")
            ElseIf e.KeyCode = Keys.Up AndAlso _LSB.SelectedIndex = 0 Then
                _TXB.Text = ""
                _CODICE = ""
                RaiseEvent A_CodiceCambiato(_CODICE, _TXB.Text)
                _TXB.Focus()
                SendKeys.Send("{END}")
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub _LSB_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _LSB.MouseClick
        Try
            ' The click has already selected the row through SelectedIndexChanged, so focus simply
            ' moves on.
            SendKeys.Send("{TAB}")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub _TXB_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _TXB.TextChanged
        Try
            ' Text set from code while unfocused, as in the property setters, does not refilter.
            ' Text set inside refreshLista while focused does re-enter it.
            If _TXB.Focused Then
                refreshLista()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub _TXB_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _TXB.GotFocus
        Try
            ' Clears the selection left from browsing the list before refiltering on the current
            ' text.
            _LSB.SelectedItems.Clear()
            refreshLista()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub _TXB_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _TXB.KeyDown
        Try
            If e.KeyCode = Keys.Down Then
                ' With only one match, the text is cut to its first character to widen the list
                ' before moving into it: "Rom" becomes "R".
                If _LSB.Items.Count = 1 AndAlso _TXB.Text.Length > 1 Then
                    _TXB.Text = Mid(_TXB.Text, 1, 1)
                    refreshLista()
                End If
                If Not HideList And _LSB.Items.Count > 0 Then
                    _LSB.Focus()
                    ' Selecting the first row while the list is focused copies its code and
                    ' description through _LSB_SelectedIndexChanged.
                    _LSB.SelectedIndex = 0
                End If
            ElseIf e.KeyCode = Keys.Return Then
                SendKeys.Send("{TAB}")
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

    Private Sub ComboBoxErs_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
        Try
            ' Leaving without a chosen code discards free text, so the text box never shows a
            ' value without a code.
            If _CODICE = "" Then
                _TXB.Text = ""
                RaiseEvent A_CodiceCambiato(_CODICE, _TXB.Text)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
End Class
