' Runs the box and tile editor of the label form: rectangular boxes kept in the array _MATCAS are
' drawn by dragging on the _pictPreview picture box, picked by click or from the list, and edited
' through the panel controls. Mouse down, move and up work as one gesture: a drag sets the
' rectangle, then either appends a box (insert mode) or rewrites the selected one, while a click
' with no movement hit-tests the boxes. _indiceCasellaInAggiornamento holds the selected array
' index, with -1 meaning none. Every panel change handler calls AGGIORNA_CASELLA only when that
' index is above -1, and _inibizioneAggiornamentoCasella blocks those writes while a box is being
' loaded into the controls. The tile tab derives a tile from the boxes' bounding rectangle and
' counts how many tiles fit across and down the sheet.
#Region "Imports"

Imports System.IO.Path
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports Retail.A004_FormAziende
#End Region ' Imports

Partial Public Class A300_LabelSystem
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns the whole editor tab on for a non-blank box name and off for an empty or
    ''' whitespace-only one, then shows the name as given. A Nothing name fails at Trim and goes to
    ''' the Catch.
    ''' </summary>
    Private Sub AbilitaEditorCasella(nomeCasella As String)
        Try
            With Me
                ' Abilita o disabilita tutti i controlli del tabpage Editor
                For Each ctl As Control In ._tbpEditor.Controls
                    ctl.Enabled = Not (nomeCasella.Trim = "")
                Next
                ' Visualizza il nome della casella
                ._lblDinNomeCasella.Text = nomeCasella
            End With

        Catch ex As Exception
            ' Handlers in this file pass exceptions to Msg.Err with a GestioneErrori trace instead
            ' of letting them leave the method; the helpers that use Throw ex hand them to their
            ' caller's Catch instead.
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all five up-downs. It copies all five into the _casella* fields whichever
    ''' one fired, so those fields always mirror the panel.
    ''' </summary>
    Private Sub _nupEtichettaXYWHF_ValueChanged _
                    (ByVal sender As System.Object,
                     ByVal e As System.EventArgs) _
                    Handles _nupEtichettaFontSize.ValueChanged,
                            _nupEtichettaH.ValueChanged,
                            _nupEtichettaW.ValueChanged,
                            _nupEtichettaY.ValueChanged,
                            _nupEtichettaX.ValueChanged


        Try
            '
            _casellaX = CInt(_nupEtichettaX.Value)
            _casellaY = CInt(_nupEtichettaY.Value)
            _casellaW = CInt(_nupEtichettaW.Value)
            _casellaH = CInt(_nupEtichettaH.Value)
            _casellaFontSize = CInt(_nupEtichettaFontSize.Value)
            '
            ' Se è in modalità aggiornamento casella, aggiorna la casella a video
            If _indiceCasellaInAggiornamento > -1 Then AGGIORNA_CASELLA()
            '
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Puts the panel back to defaults. Each assignment raises the controls' change events, which
    ''' reach AGGIORNA_CASELLA only while _indiceCasellaInAggiornamento is above -1, so callers that
    ''' clear the selection rely on the order in which they reset the panel and the index.
    ''' _ckbNumeroStandard is not touched here.
    ''' </summary>
    Private Sub resetPannelloCasella()
        Try
            _casellaFont = _casellaFontDefault
            _casellaFontSize = _casellaFontSizeDefault
            _casellaColor = Color.Black
            _nupEtichettaX.Value = 0
            _nupEtichettaY.Value = 0
            _nupEtichettaW.Value = 0
            _nupEtichettaH.Value = 0
            _cmbFont.Text = _casellaFont
            _nupEtichettaFontSize.Value = _casellaFontSize
            _ckbFontBold.Checked = False
            _ckbFontItalic.Checked = False
            _ckbFontUnderline.Checked = False
            _lblFontColor.BackColor = _casellaColor
            _txtTesto.Text = ""
            _ckbStampaBordi.Checked = False
            _ckbAggiungiAsterischi.Checked = False
        Catch ex As Exception
            ' Passes the failure up to the calling method's Catch, which reports it.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Fills the font combo with the name of each font family that FontFamily.Families returns,
    ''' showing the default font name as the combo text.
    ''' </summary>
    Private Sub caricaListaFonts()
        Try
            Dim ff As FontFamily

            _cmbFont.Text = _casellaFontDefault
            _cmbFont.Items.Clear()
            For Each ff In System.Drawing.FontFamily.Families
                _cmbFont.Items.Add(ff.Name)
            Next

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Opens the colour dialog; Cancel leaves everything unchanged.
    ''' </summary>
    Private Sub _lblFontColor_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) _
                                    Handles _lblFontColor.Click
        Try
            ' The label's BackColor is the only place the chosen colour is kept: AGGIORNA_CASELLA
            ' and INSERISCE_CASELLA read TextColor from it.
            If _ColorDialogFont.ShowDialog() <> DialogResult.OK Then Exit Sub
            ' Takes the colour chosen in the dialog.
            _lblFontColor.BackColor = _ColorDialogFont.Color
            ' Se è in modalità aggiornamento casella, aggiorna la casella a video
            If _indiceCasellaInAggiornamento > -1 Then AGGIORNA_CASELLA()
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the check boxes, the text box and the font combo. The combo is wired through
    ''' SelectedIndexChanged, so a font counts as changed when the selected list item changes.
    ''' </summary>
    Private Sub controlliVari_GenericChanged(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) _
                                             Handles _ckbStampaBordi.CheckedChanged,
                                                     _ckbAggiungiAsterischi.CheckedChanged,
                                                     _ckbNumeroStandard.CheckedChanged,
                                                     _cmbFont.SelectedIndexChanged,
                                                     _txtTesto.TextChanged,
                                                     _ckbFontUnderline.CheckedChanged,
                                                     _ckbFontItalic.CheckedChanged,
                                                     _ckbFontBold.CheckedChanged
        Try
            ' Se è in modalità aggiornamento casella, aggiorna la casella a video
            If _indiceCasellaInAggiornamento > -1 Then AGGIORNA_CASELLA()
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The list holds one item per _MATCAS element in array order, so the list index is the array
    ''' index. With nothing selected, SelectedIndex is -1 and SELEZIONA_CASELLA_PER_INDICE switches
    ''' to insert mode.
    ''' </summary>
    Private Sub _lsbElencoCaselle_Click(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) _
                                        Handles _lsbElencoCaselle.Click
        Try
            _indiceCasellaInAggiornamento = _lsbElencoCaselle.SelectedIndex
            SELEZIONA_CASELLA_PER_INDICE(_lsbElencoCaselle.SelectedIndex)
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the click handler, so moving the selection with the keyboard also loads the box into
    ''' the panel.
    ''' </summary>
    Private Sub _lsbElencoCaselle_KeyUp(ByVal sender As Object, _
                                        ByVal e As System.Windows.Forms.KeyEventArgs) _
                                        Handles _lsbElencoCaselle.KeyUp
        Try
            _indiceCasellaInAggiornamento = _lsbElencoCaselle.SelectedIndex
            SELEZIONA_CASELLA_PER_INDICE(_lsbElencoCaselle.SelectedIndex)
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the list from _MATCAS as "index : text". A box bound to a field shows the first
    ''' entry of CampoMatriceValori in braces instead: an unbound box 0 with text ABC gives "0 :
    ''' ABC", and a bound box 2 whose values start with Codice gives "2 : {Codice}".
    ''' </summary>
    Private Sub aggiornaListaCaselle()
        Try
            Dim valoreNomeCampo As String

            _lsbElencoCaselle.Items.Clear()
            If Not IsNothing(_MATCAS) Then
                For i As Integer = 0 To UBound(_MATCAS)
                    If _MATCAS(i).CampoAssociato Then
                        valoreNomeCampo = ""
                        ' With no value array the braces stay empty, giving "{}".
                        If Not IsNothing(_MATCAS(i).CampoMatriceValori) Then valoreNomeCampo = _MATCAS(i).CampoMatriceValori(0)
                        _lsbElencoCaselle.Items.Add(i.ToString & " : {" & valoreNomeCampo & "}")
                    Else
                        _lsbElencoCaselle.Items.Add(i.ToString & " : " & _MATCAS(i).Text)
                    End If
                Next
            End If

            ' Setting SelectedIndex in code does not raise Click, so restoring the selection does
            ' not re-run the selection handlers. An index at or beyond the item count makes the
            ' assignment throw, which the Catch reports.
            If _indiceCasellaInAggiornamento > -1 Then
                _lsbElencoCaselle.SelectedIndex = _indiceCasellaInAggiornamento
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a gesture for any mouse button: the start point is stored and the moved flag cleared,
    ''' so MouseUp can tell a click from a drag.
    ''' </summary>
    Private Sub _pictPreview_MouseDown(ByVal sender As Object, _
                                        ByVal e As System.Windows.Forms.MouseEventArgs) _
                                        Handles _pictPreview.MouseDown
        Try
            _mouseSpostato = False
            _mouseTastoPremuto = True
            _mouseStartX = e.X
            _mouseStartY = e.Y

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Only moves made while a button is held count. Each one marks the gesture as a drag and
    ''' redraws with True, while other redraws in this file pass False.
    ''' </summary>
    Private Sub _pictPreview_MouseMove(ByVal sender As Object, _
                                       ByVal e As System.Windows.Forms.MouseEventArgs) _
                                        Handles _pictPreview.MouseMove
        Try
            If _mouseTastoPremuto Then
                _mouseSpostato = True
                ' Normalises the rectangle so X,Y is always the top-left corner and W,H are never
                ' negative. For example, a start of (100,50) and a pointer at (60,80) give X=60,
                ' W=40, Y=50, H=30.
                If e.X < _mouseStartX Then
                    ' Setting the up-downs raises _nupEtichettaXYWHF_ValueChanged, so while a box
                    ' is selected the drag reshapes it live through AGGIORNA_CASELLA.
                    _nupEtichettaX.Value = e.X
                    _nupEtichettaW.Value = _mouseStartX - e.X
                Else
                    _nupEtichettaX.Value = _mouseStartX
                    _nupEtichettaW.Value = e.X - _mouseStartX
                End If
                _casellaX = CInt(_nupEtichettaX.Value)
                _casellaW = CInt(_nupEtichettaW.Value)
                If e.Y < _mouseStartY Then
                    _nupEtichettaY.Value = e.Y
                    _nupEtichettaH.Value = _mouseStartY - e.Y
                Else
                    _nupEtichettaY.Value = _mouseStartY
                    _nupEtichettaH.Value = e.Y - _mouseStartY
                End If
                _casellaY = CInt(_nupEtichettaY.Value)
                _casellaH = CInt(_nupEtichettaH.Value)
                AGGIORNA_VISUALIZZAZIONE(True)
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Ends the gesture. A drag in insert mode appends a new box; otherwise it rewrites the
    ''' selected box, which does nothing when none is selected. A press without movement selects by
    ''' position.
    ''' </summary>
    Private Sub _pictPreview_MouseUp(ByVal sender As Object, _
                                     ByVal e As System.Windows.Forms.MouseEventArgs) _
                                     Handles _pictPreview.MouseUp
        Try
            _mouseTastoPremuto = False
            If _mouseSpostato Then
                If _modalitaInserimentoCaselle Then
                    INSERISCE_CASELLA()
                Else
                    AGGIORNA_CASELLA()
                End If
            Else
                SELEZIONA_CASELLA_PER_POSIZIONE(e.X, e.Y)
            End If
            ' Cleared here as well as in MouseDown, so a later MouseUp without a MouseDown is
            ' treated as a click.
            _mouseSpostato = False

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The new box takes its geometry from the dragged rectangle. Font, size, style, colour and
    ''' text are forced to their defaults, both in the box and in the panel controls, so the panel
    ''' matches what was stored.
    ''' </summary>
    Private Sub INSERISCE_CASELLA()
        Try
            ' INSERISCE_CASELLA: 
            ' - aggiunge la nuova casella all'array delle caselle
            ' - setta modalita_inserimento_caselle = true in modo da poter inserire una nuova casella
            '   senza influenzare impostazioni della precedente
            ' - resetta il pannello impostazioni casella
            ' - setta Me._indiceCasellaInAggiornamento = -1 
            Dim casella As casellaDinamica

            casella.X = _casellaX
            casella.Y = _casellaY
            casella.W = _casellaW
            casella.H = _casellaH
            _cmbFont.Text = _casellaFontDefault : casella.FontName = _cmbFont.Text
            _casellaFontSize = _casellaFontSizeDefault
            _nupEtichettaFontSize.Value = _casellaFontSize
            casella.FontSize = _casellaFontSize
            _ckbFontBold.Checked = False : casella.FontBold = _ckbFontBold.Checked
            _ckbFontItalic.Checked = False : casella.FontItalic = _ckbFontItalic.Checked
            _ckbFontUnderline.Checked = False : casella.FontUnderline = _ckbFontUnderline.Checked
            _lblFontColor.BackColor = Color.Black : casella.TextColor = _lblFontColor.BackColor
            _txtTesto.Text = _casellaTestoDefault : casella.Text = _txtTesto.Text
            ' A new box is never bound to a field. CampoIndice -1 and an empty value array mark it
            ' as plain text, which aggiornaListaCaselle shows as its text.
            casella.CampoAssociato = False
            casella.CampoIndice = -1
            casella.CampoMatriceValori = Nothing
            casella.StampaBordo = False
            casella.AggiungiAsterischi = False
            casella.FormatoNumeroStandard = False
            ' Grows the array by one slot, and the next line stores the box in the new last slot,
            ' so the box's index is UBound(_MATCAS).
            aggiungiElementoMatriceCaselle(_MATCAS)
            _MATCAS(UBound(_MATCAS)) = casella
            ' Stays in insert mode, so the next drag makes another box instead of reshaping this
            ' one.
            Me.modalitaInserimentoCaselle = True
            resetPannelloCasella()
            _indiceCasellaInAggiornamento = -1
            AGGIORNA_VISUALIZZAZIONE(False)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the selected box from the panel and the _casella* fields, then writes it back over
    ''' the array entry.
    ''' </summary>
    Private Sub AGGIORNA_CASELLA()
        Try
            ' L'elenco delle caselle contiene le caselle nell'ordine dell'array delle caselle;
            ' il primo elemento dell'array ha indice 0.
            ' La funzione modifica la casella correntemente visualizzata nel pannello di selezione,
            ' ovvero la casella il cui indice è Me._indiceCasellaInAggiornamento
            If _inibizioneAggiornamentoCasella Then Exit Sub
            '
            If _indiceCasellaInAggiornamento > -1 Then
                Dim casella As casellaDinamica
                '
                casella.X = _casellaX
                casella.Y = _casellaY
                casella.W = _casellaW
                casella.H = _casellaH
                casella.FontName = _cmbFont.Text
                ' Size comes from the _casellaFontSize field, which the up-down handler keeps in
                ' step, not from the control itself.
                casella.FontSize = _casellaFontSize
                casella.FontBold = _ckbFontBold.Checked
                casella.FontItalic = _ckbFontItalic.Checked
                casella.FontUnderline = _ckbFontUnderline.Checked
                casella.TextColor = _lblFontColor.BackColor
                casella.Text = _txtTesto.Text
                ' The panel has no controls for the field binding, so CampoAssociato, CampoIndice
                ' and CampoMatriceValori are carried over from the existing entry.
                casella.CampoAssociato = _MATCAS(_indiceCasellaInAggiornamento).CampoAssociato
                casella.CampoIndice = _MATCAS(_indiceCasellaInAggiornamento).CampoIndice
                casella.CampoMatriceValori = _MATCAS(_indiceCasellaInAggiornamento).CampoMatriceValori
                casella.StampaBordo = _ckbStampaBordi.Checked
                casella.AggiungiAsterischi = _ckbAggiungiAsterischi.Checked
                casella.FormatoNumeroStandard = _ckbNumeroStandard.Checked
                _MATCAS(_indiceCasellaInAggiornamento) = casella
                AGGIORNA_VISUALIZZAZIONE(False)
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Hit-tests from the highest index down, so where boxes overlap the one added or kept last
    ''' wins. Edges are inclusive: a box with X=10 and W=20 matches any X from 10 to 30. A miss
    ''' passes -1, which switches to insert mode.
    ''' </summary>
    Private Sub SELEZIONA_CASELLA_PER_POSIZIONE(ByVal X As Integer,
                                                ByVal Y As Integer)
        Try
            Dim indiceCasellaSelezionata As Integer = -1

            If Not IsNothing(_MATCAS) Then
                For i As Integer = UBound(_MATCAS) To 0 Step -1
                    If X >= _MATCAS(i).X And _
                       X <= _MATCAS(i).X + _MATCAS(i).W And _
                       Y >= _MATCAS(i).Y And _
                       Y <= _MATCAS(i).Y + _MATCAS(i).H Then
                        indiceCasellaSelezionata = i
                        Exit For
                    End If
                Next
            End If
            SELEZIONA_CASELLA_PER_INDICE(indiceCasellaSelezionata)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Loads box indice into the panel and leaves insert mode. An index past UBound throws and is
    ''' reported. With -1, only insert mode is switched on and the panel keeps its last values.
    ''' </summary>
    Private Sub SELEZIONA_CASELLA_PER_INDICE(ByVal indice As Integer)
        Try
            _indiceCasellaInAggiornamento = indice
            If indice > -1 Then
                ' Guards the loads below: each control assignment fires a change handler that
                ' would otherwise save a half-loaded box.
                _inibizioneAggiornamentoCasella = True
                Me.modalitaInserimentoCaselle = False
                With _MATCAS(indice)
                    _nupEtichettaX.Value = .X
                    _nupEtichettaY.Value = .Y
                    _nupEtichettaW.Value = .W
                    _nupEtichettaH.Value = .H
                    _casellaX = .X
                    _casellaY = .Y
                    _casellaW = .W
                    _casellaH = .H
                    _cmbFont.Text = .FontName
                    _nupEtichettaFontSize.Value = .FontSize
                    ' Kept alongside the up-down because AGGIORNA_CASELLA reads the size from this
                    ' field.
                    _casellaFontSize = CInt(.FontSize)
                    _ckbFontBold.Checked = .FontBold
                    _ckbFontItalic.Checked = .FontItalic
                    _ckbFontUnderline.Checked = .FontUnderline
                    _lblFontColor.BackColor = .TextColor
                    _txtTesto.Text = .Text
                    _ckbStampaBordi.Checked = .StampaBordo
                    _ckbAggiungiAsterischi.Checked = .AggiungiAsterischi
                    _ckbNumeroStandard.Checked = .FormatoNumeroStandard
                End With
                _inibizioneAggiornamentoCasella = False
            Else
                Me.modalitaInserimentoCaselle = True
            End If
            AGGIORNA_VISUALIZZAZIONE(False)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the last element again and again; the loop ends only once _MATCAS itself is Nothing,
    ''' so it relies on rimuoviElementoMatriceCaselle leaving Nothing after the last removal. It
    ''' then returns to insert mode with a default panel and no selection.
    ''' </summary>
    Private Sub ELIMINA_TUTTO()
        Try
            While Not IsNothing(_MATCAS)
                rimuoviElementoMatriceCaselle(_MATCAS, UBound(_MATCAS))
            End While
            Me.modalitaInserimentoCaselle = True
            resetPannelloCasella()
            _indiceCasellaInAggiornamento = -1
            AGGIORNA_VISUALIZZAZIONE(False)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The guard tests _indiceCasellaInAggiornamento, but the element removed is the one at the
    ''' list's SelectedIndex, so the two must refer to the same box when this runs.
    ''' </summary>
    Private Sub ELIMINA_CASELLA()
        Try
            If _indiceCasellaInAggiornamento > -1 Then
                rimuoviElementoMatriceCaselle(_MATCAS, _lsbElencoCaselle.SelectedIndex)
                With Me
                    .modalitaInserimentoCaselle = True
                    resetPannelloCasella()
                    ._indiceCasellaInAggiornamento = -1
                    AGGIORNA_VISUALIZZAZIONE(False)
                End With
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Forces a repaint of the preview so that drawing picks up the new state of the border check
    ''' box.
    ''' </summary>
    Private Sub _ckbVisualizzaBordi_CheckedChanged(ByVal sender As System.Object, _
                                                   ByVal e As System.EventArgs) _
                                                    Handles _ckbVisualizzaBordi.CheckedChanged
        Try
            ' Visualizza/nasconde i bordi delle caselle
            _pictPreview.Refresh()

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes all boxes only when Msg.Question returns True for the prompt.
    ''' </summary>
    Private Sub _btnEliminaTutto_Click(ByVal sender As Object, _
                                        ByVal e As System.EventArgs) _
                                        Handles _btnEliminaTutto.Click
        Try
            If Msg.Question("Eliminare tutto?", True, 0) Then
                ELIMINA_TUTTO()
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnEliminaCasella_Click(ByVal sender As System.Object, _
                                         ByVal e As System.EventArgs) _
                                         Handles _btnEliminaCasella.Click
        Try
            ELIMINA_CASELLA()

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Counts the tiles that fit across and down. Column n+1 ends at X - SO + (W + SO) * (n+1),
    ''' which is X + (n+1)W + nSO. For example, X=10, W=100, SO=10 and a sheet width of 500 give
    ''' edges 220, 330, 440 and 550, so 4 columns. The strict less-than drops a tile ending exactly
    ''' on the sheet edge, and the count is never below 1.
    ''' </summary>
    Private Sub calcoloAutomaticoNumeroTegole()
        Try
            ' -------------------------------------------------------------------------------------
            ' Calcolo automatico numero tegole
            ' -------------------------------------------------------------------------------------
            Dim iContatoreColonne As Integer = 1
            ' With W and SO both 0 the left side never grows, so this guard is what prevents an
            ' endless loop in that case; W of 0 or less leaves one column.
            If _tegolaW > 0 Then
                While _tegolaX - _tegolaSO + (_tegolaW + _tegolaSO) * (iContatoreColonne + 1) < _foglioLarghezza
                    iContatoreColonne += 1
                End While
            End If

            _tegolaNC = iContatoreColonne
            If _nupTegolaNC.Value <> _tegolaNC Then
                _nupTegolaNC.Value = _tegolaNC
            End If
            '
            Dim iContatoreRighe As Integer = 1
            ' Rows follow the same rule with Y, H, vertical spacing SV and the sheet height.
            If _tegolaH > 0 Then
                While _tegolaY - _tegolaSV + (_tegolaH + _tegolaSV) * (iContatoreRighe + 1) < _foglioAltezza
                    iContatoreRighe += 1
                End While
            End If
            _tegolaNR = iContatoreRighe
            If _nupTegolaNR.Value <> _tegolaNR Then
                _nupTegolaNR.Value = _tegolaNR
            End If
            '
            If _ckbTegolaAttiva.Checked Then _pictPreview.Refresh()
            ' -------------------------------------------------------------------------------------

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Sizes the tile to the bounding rectangle of all boxes and sets both spacings to 10. For
    ''' example, boxes (10,20,50,30) and (40,5,100,10) give AX=10, AY=5, WX=140, WY=50, so a tile at
    ''' (10,5) that is 130 by 45. With no boxes, the defaults give a 150 by 100 tile at the origin.
    ''' </summary>
    Private Sub calcoloAutomaticoDimensioneTegola()
        Try
            ' -------------------------------------------------------------------------------------
            ' Calcolo automatico dimensioni tegola
            ' -------------------------------------------------------------------------------------
            Dim AX As Integer
            Dim AY As Integer
            Dim WX As Integer
            Dim WY As Integer
            Dim i As Integer
            '

            ' 1 Calcolo degli estremi
            AX = 0 : AY = 0 : WX = 150 : WY = 100
            If Not IsNothing(_MATCAS) Then
                AX = _MATCAS(0).X : AY = _MATCAS(0).Y
                WX = _MATCAS(0).X + _MATCAS(0).W : WY = _MATCAS(0).Y + _MATCAS(0).H

                For i = 0 To UBound(_MATCAS)
                    If _MATCAS(i).X < AX Then AX = _MATCAS(i).X
                    If _MATCAS(i).Y < AY Then AY = _MATCAS(i).Y
                    If (_MATCAS(i).X + _MATCAS(i).W) > WX Then WX = (_MATCAS(i).X + _MATCAS(i).W)
                    If (_MATCAS(i).Y + _MATCAS(i).H) > WY Then WY = (_MATCAS(i).Y + _MATCAS(i).H)
                Next
            End If
            ' Both sides must exceed 9; otherwise the tile settings are left unchanged and nothing
            ' is recounted.
            If (WX - AX > 9 And WY - AY > 9) Then
                ' 2 Calcolo dimensione e posizione di riferimento per la tegola
                _tegolaX = AX
                _tegolaY = AY
                _tegolaW = WX - AX
                _tegolaH = WY - AY
                _tegolaSO = 10
                _tegolaSV = 10
                _nupTegolaX.Value = _tegolaX
                _nupTegolaY.Value = _tegolaY
                _nupTegolaW.Value = _tegolaW
                _nupTegolaH.Value = _tegolaH
                _nupTegolaSO.Value = _tegolaSO
                _nupTegolaSV.Value = _tegolaSV
                ' 3 Calcolo numero tegole nella pagina
                calcoloAutomaticoNumeroTegole()
            End If
            ' -------------------------------------------------------------------------------------

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Switches every control on the tile tab except the activation check box, matched by name, so
    ''' tiles can always be switched back on.
    ''' </summary>
    Private Sub AbilitaEditorTegole(enable As Boolean)
        Try
            With Me
                ' Abilita o disabilita tutti i controlli del tabpage Tegola
                For Each ctl As Control In ._tbpTegola.Controls
                    If ctl.Name <> "_ckbTegolaAttiva" Then
                        ctl.Enabled = enable
                    End If
                Next
            End With

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Each time tiles are switched on, the tile is recomputed from the current boxes, replacing
    ''' any values typed before. The preview is repainted in both states.
    ''' </summary>
    Private Sub _ckbTegolaAttiva_CheckedChanged(sender As Object, _
                                                e As EventArgs) _
                                                Handles _ckbTegolaAttiva.CheckedChanged
        Try
            AbilitaEditorTegole(_ckbTegolaAttiva.Checked)
            If _ckbTegolaAttiva.Checked Then
                calcoloAutomaticoDimensioneTegola()
            End If
            _pictPreview.Refresh()

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Each tile up-down handler copies its value into the matching field, recounts columns and
    ''' rows, and repaints only while tiles are active.
    ''' </summary>
    Private Sub _nupTegolaX_ValueChanged(sender As Object, _
                                         e As EventArgs) _
                                         Handles _nupTegolaX.ValueChanged
        Try
            _tegolaX = CInt(_nupTegolaX.Value)
            calcoloAutomaticoNumeroTegole()
            If _ckbTegolaAttiva.Checked Then
                _pictPreview.Refresh()
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _nupTegolaY_ValueChanged(sender As Object, _
                                         e As EventArgs) _
                                         Handles _nupTegolaY.ValueChanged
        Try
            _tegolaY = CInt(_nupTegolaY.Value)
            calcoloAutomaticoNumeroTegole()
            If _ckbTegolaAttiva.Checked Then
                _pictPreview.Refresh()
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _nupTegolaW_ValueChanged(sender As Object, _
                                         e As EventArgs) _
                                         Handles _nupTegolaW.ValueChanged
        Try
            _tegolaW = CInt(_nupTegolaW.Value)
            calcoloAutomaticoNumeroTegole()
            If _ckbTegolaAttiva.Checked Then
                _pictPreview.Refresh()
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Height enters only the row count, but the full recount runs anyway.
    ''' </summary>
    Private Sub _nupTegolaH_ValueChanged(sender As Object, _
                                         e As EventArgs) _
                                         Handles _nupTegolaH.ValueChanged
        Try
            _tegolaH = CInt(_nupTegolaH.Value)
            calcoloAutomaticoNumeroTegole()
            If _ckbTegolaAttiva.Checked Then
                _pictPreview.Refresh()
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Horizontal spacing enters only the column formula; in the worked count above, raising SO
    ''' from 10 to 40 gives edges 250, 390 and 530, so 3 columns instead of 4.
    ''' </summary>
    Private Sub _nupTegolaSO_ValueChanged(sender As Object, _
                                          e As EventArgs) _
                                          Handles _nupTegolaSO.ValueChanged
        Try
            _tegolaSO = CInt(_nupTegolaSO.Value)
            calcoloAutomaticoNumeroTegole()
            If _ckbTegolaAttiva.Checked Then
                _pictPreview.Refresh()
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


End Class
