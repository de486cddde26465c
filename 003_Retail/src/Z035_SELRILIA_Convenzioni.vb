''' <summary>
''' Edits one row of the Z1_SELRILIA_CONVENZIONI table at a time through a Queen object held in
''' _JOLLY. AGGIORNA_DATI copies its fields into the controls, INNESTO_DATI copies the controls
''' back, and CONTROLLO_DATI checks the name and discount before the insert-or-update button writes
''' to the database. After a confirmed insert, update, delete or cancel, _JOLLY is replaced by a new
''' Queen built with an empty ID and the form is redrawn, so it returns to a blank record in insert
''' mode. Existing rows are picked through a modal search form whose valoreConfermato event rebuilds
''' _JOLLY from the chosen row's ID. The discount is entered through a modal numeric keypad whose
''' events fill two buffer fields that are read after ShowDialog returns, and a percentage discount
''' is capped at 100.
''' </summary>
Public Class Z035_SELRILIA_Convenzioni
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "Z035_SELRILIA_Convenzioni"
    Private Const MSGPREFX As String = "????"
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' Assigning Nothing to a Decimal gives 0, so both offsets start at zero until the constructor
    ''' stores the caller's values.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing
    '
    Private Const _tableName As String = "Z1_SELRILIA_CONVENZIONI"
    ''' <summary>
    ''' Built with an empty ID, so the form opens on a new record: AGGIORNA_DATI sees the blank ID
    ''' and shows the INSERISCI caption with the delete button hidden.
    ''' </summary>
    Private _JOLLY As New Queen(_tableName, "")
    '
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        Try

            InitializeComponent()

            ' salvo impostazioni
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            '
            '------------------------------------------------------------
            'DEFINIZIONE DIMENSIONI E POSIZIONE DELLA FORM
            '------------------------------------------------------------
            Dim OBJwidthMASS As Integer = 650
            Dim OBJheightMASS As Integer = 430
            '
            Dim OBJxCornice As Integer 'coordinata x alto sx
            Dim OBJyCornice As Integer 'coordinata y alto sx
            '
            '........
            ' calcolo le coord. gerarchiche:
            OBJxCornice = (1024 - OBJwidthMASS) / 2
            OBJyCornice = (768 - OBJheightMASS) / 2
            '........
            '
            '
            With Me
                .Width = OBJwidthMASS
                .Height = OBJheightMASS
                ' Keeps the current font family and style but fixes the size at 8.25 points before
                ' the rescale helper is created from the form's dimensions.
                .Font = New Drawing.Font(.Font.FontFamily, 8.25D, .Font.Style)
                '
                If Not IsNothing(_contenitoreMDI) Then
                    ' forzo le coord.
                    .Location = New Point(0, 0)
                Else
                    ' forzo le coord.
                    .Location = New Point(OBJxCornice, OBJyCornice)
                End If
                '
                If Not IsNothing(._contenitoreMDI) Then
                    ' sono nell'MDI
                    .MdiParent = ._contenitoreMDI
                Else
                    ' sono fuori, azzero gli offset
                    ._offsetMDIX = 0
                    ' With no MDI container the offsets are zeroed, so the RidimensionamentoForm
                    ' built below adds nothing to the global title height and border width it
                    ' receives.
                    ._offsetMDIY = 0
                End If
                '
            End With
            '
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _
                                                        _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, OBJwidthMASS, OBJheightMASS)
            '
            ' inizializzo immagini
            CaricaImmagini()
            ' AGGIORNA_DATI then fills the controls from the blank _JOLLY before focus goes to the
            ' name box and the caret is moved to its end.
            CaricaTesti()
            '
            Select Case _VG_errMode
                Case 144
                Case Else
            End Select
            '
            AGGIORNA_DATI()
            '
            _txtDenominazione.Focus()
            '
            SendKeys.Send("{END}")
            '
        Catch ex As Exception
            ' mostro errore
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
        '
    End Sub
    '
    Private Sub CaricaImmagini()
        Try
            With Me
                '
            End With
        Catch ex As Exception
            ' mostro errore
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub CaricaTesti()
        Try
            With Me
                '
            End With
        Catch ex As Exception
            ' mostro errore
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _btnChiudi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnChiudi.Click
        '
        Try
            '
            Me.Close()
            '
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub Me_Deactivate(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Deactivate
        Try
            '
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            '
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            'killo classe rescale
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            '
            ' pulizia GC
            If Not F_Application.Clean_GC Then Throw New Exception("Error on cleaning GC.")
            '
        Catch ex As Exception
            ' error
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    '
    Private Sub AGGIORNA_DATI()
        Try
            '
            With Me
                ' Copies the current record into the controls, the reverse of INNESTO_DATI; these
                ' two methods must read and write the same four columns.
                ._lblID.Text = ._JOLLY.ID
                ._txtDenominazione.Text = ._JOLLY.Item("DENOMINAZIONE")
                ._txtNote.Text = ._JOLLY.Item("NOTE")
                '
                Dim varTipo As Integer = ._JOLLY.Item("TIPOVARIAZIONE")
                ' A TIPOVARIAZIONE of 1 selects the percentage option and any other value selects
                ' the absolute option; INNESTO_DATI writes back only 1 or 0, so a stored 2 would
                ' be saved again as 0.
                Select Case varTipo
                    Case 1
                        ._rdbScontoPercentuale.Checked = True
                    Case Else
                        ._rdbScontoAssoluto.Checked = True
                End Select
                '
                ._lblValore.Text = CDec(._JOLLY.Item("VARIAZIONE"))
                '
                If ._JOLLY.ID.Trim = "" Then
                    ._btnInserisciAggiorna.Text = "INSERISCI"
                    ._btnElimina.Visible = False
                Else
                    ._btnInserisciAggiorna.Text = "AGGIORNA"
                    ._btnElimina.Visible = True
                End If
                '
            End With
            '
        Catch EX As Exception 'aggiorna_dati
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub INNESTO_DATI()
        Try
            '
            With Me
                ' Writes the control values into _JOLLY without checking them; CONTROLLO_DATI
                ' validates afterwards by reading the controls, not the object.
                ._JOLLY.Item("DENOMINAZIONE") = ._txtDenominazione.Text
                ._JOLLY.Item("NOTE") = ._txtNote.Text
                '
                If _rdbScontoPercentuale.Checked Then
                    ._JOLLY.Item("TIPOVARIAZIONE") = 1
                Else
                    ._JOLLY.Item("TIPOVARIAZIONE") = 0
                End If
                '
                ._JOLLY.Item("VARIAZIONE") = CDec(._lblValore.Text)
                '
            End With
            '
        Catch EX As Exception 'innesto_dati
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Function CONTROLLO_DATI() As Boolean
        ' The default result is True, so when an exception is caught below, for example a
        ' non-numeric value label, the function reports the error and still returns True.
        CONTROLLO_DATI = True
        Try
            '
            If _txtDenominazione.Text.Trim = "" Then
                Msg.Info("Inserire una DENOMINAZIONE valida.", True, 0)
                _txtDenominazione.Focus()
                Return False
            End If
            ' A zero discount is refused; the keypad handler can put 0 in the label whenever the
            ' keypad closes without a confirmed value and without a cancel.
            If CDec(_lblValore.Text) = 0 Then
                Msg.Info("Il valore dello SCONTO non può essere 0.", True, 0)
                Return False
            End If
            '
        Catch EX As Exception
            '
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Function
    '
    Private Sub _btnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            '
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    '
    Private Sub _btnInserisciAggiorna_Click(sender As System.Object, e As System.EventArgs) Handles _btnInserisciAggiorna.Click
        Try
            '
            INNESTO_DATI()
            '
            If CONTROLLO_DATI() = False Then Exit Sub
            '
            If _JOLLY.ID.Trim = "" Then
                _JOLLY.Insert_DB(Nothing, Nothing)
            Else
                _JOLLY.Update_DB(Nothing, Nothing)
            End If
            '
            _JOLLY = Nothing
            ' After a successful write the record is dropped and a fresh empty one is shown, ready
            ' for the next entry; an exception in Insert_DB or Update_DB skips this reset and
            ' leaves the form on the edited record.
            _JOLLY = New Queen(_tableName, "")
            '
            AGGIORNA_DATI()
            '
            _txtDenominazione.Focus()
            '
            SendKeys.Send("{END}")
            '
        Catch EX As Exception 'handles _btnInserisciAggiorna.Click
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _btnElimina_Click(sender As System.Object, e As System.EventArgs) Handles _btnElimina.Click
        Try
            '
            If Msg.Question("Eliminare il record?", True, 0) = False Then Exit Sub
            ' Runs only after the user confirms; the reset that follows clears the form just as
            ' after a save.
            _JOLLY.Delete_DB(Nothing, Nothing)
            _JOLLY = Nothing
            _JOLLY = New Queen(_tableName, "")
            '
            AGGIORNA_DATI()
            '
            _txtDenominazione.Focus()
            '
            SendKeys.Send("{END}")
            '
        Catch EX As Exception 'handles _btnElimina.Click
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    '
    Private Sub _btnAnnulla_Click(sender As Object, e As EventArgs) Handles _btnAnnulla.Click
        Try
            '
            If Msg.Question("Cancellare tutti i dati?", True, 0) = False Then Exit Sub
            ' Discards the edits without touching the database, after confirmation, by replacing
            ' _JOLLY with a new empty record.
            _JOLLY = Nothing
            _JOLLY = New Queen(_tableName, "")
            '
            AGGIORNA_DATI()
            '
            _txtDenominazione.Focus()
            '
            SendKeys.Send("{END}")
            '
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    '
    Private Sub _rdbTipoSconto_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles _rdbScontoAssoluto.CheckedChanged, _rdbScontoPercentuale.CheckedChanged
        Try
            'si gestisca anche checked=false
            '
            If IsNumeric(_lblValore.Text) = False Then Exit Sub
            ' Handles both radio buttons, so one switch raises it twice, once for the unchecked
            ' button and once for the checked one; the cap does the same thing both times.
            ' Example: 150 with absolute selected becomes 100 when percentage is chosen, and
            ' switching back does not restore 150.
            If _rdbScontoPercentuale.Checked = True And CDec(_lblValore.Text) > 100 Then _lblValore.Text = 100
            '
        Catch EX As Exception 'handles rdbTipoSconto.CheckedChanged
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _lblValore_Click(sender As System.Object, e As System.EventArgs) Handles _lblValore.Click
        Try
            '
            _bufferTastierino = 0
            _bufferAnnulloTastierino = False
            _tastNum = New V006_CommonKeypad(Me.ParentForm, "Inserire il valore dello sconto.", CDec(_lblValore.Text), False, True, False, 2, True)
            ' ShowDialog blocks until the keypad closes, so by the next line RicezioneDaTastierino
            ' or ImmissioneAnnullataDaTastierino has already set the buffers.
            _tastNum.ShowDialog()
            _tastNum = Nothing
            '
            If _bufferAnnulloTastierino = False Then
                ' se non è stato premuto l'X imposto il valore alla label, altrimenti no.
                If _rdbScontoPercentuale.Checked = True And _bufferTastierino > 100 Then
                    _lblValore.Text = 100
                Else
                    _lblValore.Text = _bufferTastierino
                End If
            End If
            '
        Catch EX As Exception 'handles lblSconto.MouseClick
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    '
    Friend WithEvents _frmRicerca As X010_RicercaGeneralizzata
    ''' <summary>
    ''' Records which search was opened so valoreConfermato knows how to use the returned row; only
    ''' mode 5010 is handled there.
    ''' </summary>
    Private _ricercaMODE As Integer = 0
    Private Sub _btnRicerca_Click(sender As System.Object, e As System.EventArgs) Handles _btnRicerca.Click
        Try
            '
            If IsNothing(_frmRicerca) = False Then
                ' chiudi
                _frmRicerca.Close()
            Else
                'ricerca nuova
                _ricercaMODE = 5010
                ' Mode 5010 is also passed to the search form; the field is set first so the
                ' confirmed-row handler matches it.
                _frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, 0, 0, 5010, 1, Nothing, Nothing, False, False)
                _frmRicerca.ShowDialog(Me)
            End If
            '
        Catch EX As Exception 'handles btnRicerca.Click
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _frmRicerca_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles _frmRicerca.FormClosed
        Try
            '
            _frmRicerca.Dispose()
            ' Clearing the reference on close lets the next search click create a new search form
            ' instead of closing this one.
            _frmRicerca = Nothing
            '
        Catch EX As Exception 'handles FRMricercaGeneralizzata.FormClosed
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _frmRicerca_valoreConfermato(ByVal valore As System.Data.DataRow) Handles _frmRicerca.valoreConfermato
        Try
            '
            Select Case _ricercaMODE
                Case 5010
                    _JOLLY = Nothing
                    ' A DBNull ID becomes an empty string, which gives a blank record that
                    ' AGGIORNA_DATI shows in insert mode.
                    Dim varID As String = IIf(IsDBNull(valore("ID")), "", valore("ID"))
                    _JOLLY = New Queen(_tableName, varID)
                    AGGIORNA_DATI()
            End Select
            '
        Catch EX As Exception 'handles FRMricercaGeneralizzata.valoreConfermato
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    '
    Friend WithEvents _tastNum As V006_CommonKeypad
    Private _bufferTastierino As Decimal
    Private _bufferAnnulloTastierino As Boolean
    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        Try
            ' Only the value is kept; inPercentuale and suSingolo are ignored, and the cap is
            ' applied later in _lblValore_Click.
            _bufferTastierino = valore
            '
        Catch EX As Exception 'handles _tastNum.valoreConfermato
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato
        Try
            '
        Catch EX As Exception 'handles _tastNum.valoreCambiato
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            ' This flag tells _lblValore_Click to leave the label unchanged once the keypad's
            ' ShowDialog returns.
            _bufferAnnulloTastierino = True
        Catch EX As Exception 'handles _tastNum.annullamento
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


End Class
