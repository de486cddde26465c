''' <summary>
''' Dialog form that collects a return's matricola, document number, closing number and date, then
''' closes and leaves the caller to read the choice through the read-only properties and _tipoOp_.
''' Editing a text field runs REFRESHCTRL, which shows a check picture for each valid field and
''' enables the fiscal-return button only while all three checks are visible. The two number fields
''' are filled through a modal keypad whose events write into buffers that the click handlers read
''' after the dialog returns. Closing is refused unless one of the three buttons first sets _chiudi,
''' and each button also sets _tipoOp before closing.
''' </summary>
Public Class A218_AnnulloScontrinoRT

    ' ''''''''''''''''''''''''''''''
    '    VARIABILI gestione FORM
    ' ''''''''''''''''''''''''''''''
    Private Const NOMEFORM As String = "A218_AnnulloScontrinoRT"
    Private Const MSGPREFX As String = "XXXX" ''X'' = INT/MAGAZZ/REPARTI/CLIENTI/FORNIT  'R'mm/DEL            'U'10/VAL  'D'UTENTI/PROFILIAUT VENDITE/TEMPDOCREGFACILITATI/VERIFDOCREG/OPTDOCREG/DESTDIVERSA   '-'ULTIMOFLAG
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing ' ''per ridimensionare la maschera al volo e mantenere la posizione originale degli oggetti
    Private _contenitoreMDI As Form = Nothing
    ''' <summary>
    ''' Kept only to be passed on as the first argument when the on-screen keyboard is opened for
    ''' _txtMatricola.
    ''' </summary>
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' Added to the title and border sizes given to the rescaler; both are forced to 0 when there
    ''' is no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    ''' <summary>
    ''' Gate read by Me_Closing: while False every close request is cancelled, so only _btnChiudi,
    ''' _btnResoFiscale and _btnResoGestionale can close the form.
    ''' </summary>
    Private _chiudi As Boolean = False
    ''' <summary>
    ''' Result code for the caller: stays 0 when closed with _btnChiudi, becomes 1 after a confirmed
    ''' gestionale return and 2 after a confirmed fiscal return.
    ''' </summary>
    Private _tipoOp As Byte = 0
    ''' <summary>
    ''' Last control that lost focus, written by CommonLostFocus for every control reached by
    ''' AggancioEventiLostFocus.
    ''' </summary>
    Private _lastActiveCTRL As Control = Nothing
    ''' <summary>
    ''' After _btnChiudi this returns an empty string, because that button clears the field before
    ''' closing.
    ''' </summary>
    Public ReadOnly Property _txtMatricola_() As String
        Get
            Return _txtMatricola.Text.Trim
        End Get
    End Property
    ''' <summary>
    ''' Trimmed, then zero-padded to at least 4 characters: "7" gives "0007", while "12345" is
    ''' returned unchanged because PadLeft never truncates.
    ''' </summary>
    Public ReadOnly Property _txtNumeroDoc_() As String
        Get
            Return _txtNumeroDoc.Text.Trim.PadLeft(4, "0"c)
        End Get
    End Property
    Public ReadOnly Property _txtChiusuraNumero_() As String
        Get
            Return _txtChiusuraNumero.Text.Trim.PadLeft(4, "0"c)
        End Get
    End Property
    Public ReadOnly Property _dtp_DataDoc_() As Date
        Get
            Return _dtp_DataDoc.Value
        End Get
    End Property
    Public ReadOnly Property _tipoOp_() As Byte
        Get
            Return _tipoOp
        End Get
    End Property

#Region " Init & Close "

    ''' <summary>
    ''' InitializeComponent must run first, because every later step touches designer controls; any
    ''' exception here is reported and the form is left as far as it got.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        ' ''Aggiunge parametri personalizzati
        Try
            ' ''Contenitore MDI
            InitializeComponent()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            Dim L As Integer
            Dim H As Integer
            L = 659 ' ''Me.Width
            H = 464   ' ''Me.Height
            ' Centres the form on a 1024x768 reference screen; the / result is a Double rounded on
            ' conversion, so (1024-659)/2 = 182.5 becomes 182 (round half to even) and (768-464)/2
            ' gives 152.
            Dim LeftPadding As Integer = (1024 - L) / 2
            Dim TopPadding As Integer = (768 - H) / 2
            With Me
                .Width = L
                .Height = H
                .Font = New Font(.Font.FontFamily, CSng(8.25D), .Font.Style)
                ' An MDI child is pinned to the top-left of the container's client area, while a
                ' standalone form uses the centred position.
                If Not IsNothing(_contenitoreMDI) Then
                    .Location = New Point(0, 0)
                Else
                    .Location = New Point(LeftPadding, TopPadding)
                End If
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Without a container there is no MDI frame to offset, so the rescaler
                    ' receives only the global title and border sizes.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' ''gestione dimensionamento maschera
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, L, H)

            ' ''Carica immagini
            CaricaImmagini()

            ' ''Carica testi
            CaricaTesti()

            ' ''#Azioni su riapertura
            If _VG_errMode = enErrorMode.eM_Debug Then
            End If

            ' The rounding group is usable only when the global RT mode flag is True.
            _grbArrotondamento.Enabled = _VG_REGISTRATORI_RT_Mode

            ' ''#Gestione eventi LostFocus
            AggancioEventiLostFocus(Me)

            ' ''#Inizializza il form
            RESETCTRL()
            ' A Nothing sender skips the per-field checks and only recomputes the fiscal button,
            ' which stays disabled because RESETCTRL has just hidden all three pictures.
            REFRESHCTRL(Nothing, Nothing)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub CaricaImmagini()
        Try
            ' ''Carica le icone
            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            ' ''Carica tutte le stringhe di testo
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Clearing _txtMatricola fires REFRESHCTRL and hides its check; _chiudi must be True before
    ''' Close, or Me_Closing would cancel it.
    ''' </summary>
    Private Sub _btnChiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnChiudi.Click
        Try
            _txtMatricola.Text = String.Empty
            _chiudi = True
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Cancels any close, including the title-bar button, unless a button handler set _chiudi
    ''' first.
    ''' </summary>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            If Not _chiudi Then e.Cancel = True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Releases the rescaler once the form is gone; a False from Clean_GC is turned into an
    ''' exception only so that it is reported by the local handler.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            If Not F_Application.Clean_GC Then
                Throw New Exception("Error on cleaning GC.")
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region " Controlli "
    ''' <summary>
    ''' Clearing the text boxes can fire REFRESHCTRL, which enables fields and paints them Azure;
    ''' the explicit resets that follow restore White backgrounds and hidden pictures, so their
    ''' order matters.
    ''' </summary>
    Private Sub RESETCTRL()
        Try
            _txtMatricola.Text = ""
            _txtNumeroDoc.Text = ""
            _txtChiusuraNumero.Text = ""
            _dtp_DataDoc.Value = Now
            _txtMatricola.Enabled = True
            _txtNumeroDoc.Enabled = True
            _txtChiusuraNumero.Enabled = True
            ' The fiscal return starts disabled until all three checks pass, while the gestionale
            ' return needs no field and is always available.
            _btnResoFiscale.Enabled = False
            _btnResoGestionale.Enabled = True
            _dtp_DataDoc.Enabled = True

            _pict_okNumDoc.Visible = False
            _pict_okNumZReport.Visible = False
            _pict_okMatricola.Visible = False
            _txtMatricola.BackColor = Color.White
            _txtNumeroDoc.BackColor = Color.White
            _txtChiusuraNumero.BackColor = Color.White
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Wired to TextChanged of the three text boxes and also called directly with Nothing; it tells
    ''' fields apart by control Name, so renaming a control silently skips its branch.
    ''' </summary>
    Private Sub REFRESHCTRL(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        _txtChiusuraNumero.TextChanged, _txtNumeroDoc.TextChanged, _txtMatricola.TextChanged
        Try
            If Not IsNothing(sender) Then
                Dim actCTRL As Control
                actCTRL = sender
                Select Case actCTRL.Name
                    Case "_txtMatricola"
                        ' Checks only the untrimmed length, which must be exactly 11:
                        ' "12345678901" shows the check, and 11 spaces would too.
                        _pict_okMatricola.Visible = actCTRL.Text.Length = 11
                        ' Any edit of the matricola unlocks the document number and date, in that
                        ' entry order.
                        _dtp_DataDoc.Enabled = True
                        _txtNumeroDoc.Enabled = True
                        _txtNumeroDoc.BackColor = Color.Azure
                    Case "_txtNumeroDoc"
                        ' The If yields 1 or 0, which converts to True or False for Visible; "123"
                        ' passes, "12345" fails on length and "" fails IsNumeric.
                        _pict_okNumDoc.Visible = If(actCTRL.Text.Length <= 4 AndAlso IsNumeric(actCTRL.Text), 1, 0)
                        _txtChiusuraNumero.Enabled = True
                        _txtChiusuraNumero.BackColor = Color.Azure
                    Case "_txtChiusuraNumero"
                        ' Same rule as the document number: at most 4 characters and accepted by
                        ' IsNumeric.
                        _pict_okNumZReport.Visible = If(actCTRL.Text.Length <= 4 AndAlso IsNumeric(actCTRL.Text), 1, 0)
                End Select
            End If
            ' The fiscal return is offered only when all three field checks are visible at the
            ' same time.
            If _pict_okNumDoc.Visible AndAlso _pict_okNumZReport.Visible AndAlso _pict_okMatricola.Visible Then
                _btnResoFiscale.Enabled = True
            Else
                _btnResoFiscale.Enabled = False
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

    Private Sub _btnResoFiscale_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnResoFiscale.Click
        Try
            ' Re-checks the trimmed text, because the picture checks use untrimmed text; 11 spaces
            ' in _txtMatricola pass REFRESHCTRL but are caught here.
            If _txtMatricola.Text.Trim = "" OrElse _txtNumeroDoc.Text.Trim = "" OrElse _txtChiusuraNumero.Text.Trim = "" Then
                Msg.Info("Riempire correttamente tutti i campi per procedere al reso dei prodotti", True, 0)
            Else
                If Msg.Question("Effettuare l'operazione di Reso FISCALE?", True, 0) Then
                    _tipoOp = 2
                    _chiudi = True
                    Me.Close()
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _btnResoGestionale_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnResoGestionale.Click
        Try
            If Msg.Question("Effettuare l'operazione di Reso GESTIONALE?", True, 0) Then
                _tipoOp = 1
                _chiudi = True
                Me.Close()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#Region " Gestione libera "

#Region " Impostazioni iniziali: eventi comuni , dimensionamento immagini, tasto Maiuscolo attivo al click "
    ''' <summary>
    ''' Walks the control tree depth-first, hooking LostFocus on every control; it recurses only
    ''' into types named exactly TabControl, Panel, GroupBox or TabPage, and rethrows so the
    ''' constructor's handler reports failures.
    ''' </summary>
    Private Sub AggancioEventiLostFocus(ByVal controlloPadre As Control)
        ''**** scorrimento di tutti i controlli che ci sono sulla form e aggancio degli eventi ****
        Try
            For Each cTRL As Control In controlloPadre.Controls
                ''A)qui si aggancia l'evento comune
                AddHandler cTRL.LostFocus, AddressOf CommonLostFocus
                ''B1)con questa IF si usa il ciclo ricorsivamente, in modo di coprire anche i controlli innestati nei vari raggruppamenti
                Select Case cTRL.GetType().Name
                    Case "TabControl", "Panel", "GroupBox", "TabPage"
                        ''richiamo la stessa procedura per tutti i controlli che possono contenerne altri e ricorsivamente 
                        AggancioEventiLostFocus(cTRL)
                End Select
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub CommonLostFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            ''memorizza il controllo attivo
            _lastActiveCTRL = sender
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

#End Region

#Region " KeyBoard "

    ''' <summary>
    ''' Bound to _txtMatricola.Click; it opens the keyboard modally with the box's current text and
    ''' the box itself, then refocuses the box and sends END to put the caret after the text.
    ''' </summary>
    Private Sub _btnKeyboard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtMatricola.Click
        Try
            Dim tastKey As V014_CommonKeyboard
            tastKey = New V014_CommonKeyboard(_chiamante, Nothing, Decimal.Zero, Decimal.Zero, DirectCast(sender, TextBox).Text, "", DirectCast(sender, TextBox), 0)
            With tastKey
                .ShowDialog()
                .Dispose()
            End With
            tastKey = Nothing
            DirectCast(sender, TextBox).Focus()
            SendKeys.Send("{END}")

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region " KeyPad "
    ''' <summary>
    ''' Declared WithEvents so the handlers below receive the keypad's events while its modal dialog
    ''' is open; it is reset to Nothing after each use.
    ''' </summary>
    Friend WithEvents _tastNum As V006_CommonKeypad
    Private _bufferTastierino As Decimal
    Private _bufferInPercentuale As Boolean
    Private _bufferAnnulloTastierino As Boolean

    ''' <summary>
    ''' Runs on confirmation; the click handler reads _bufferTastierino only after ShowDialog
    ''' returns.
    ''' </summary>
    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        ' ''GESTIONE BUFFER DA TASTIERO
        Try
            _bufferTastierino = valore
            _bufferInPercentuale = inPercentuale
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato
        ' ''GESTIONE BUFFER DA TASTIERO
        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        ' ''GESTIONE BUFFER DA TASTIERO
        Try
            ' Tells the click handler not to overwrite the field with the buffer.
            _bufferAnnulloTastierino = True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _txtChiusuraNumero_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtChiusuraNumero.Click
        Try
            ' ''apre il tastierino   

            _bufferTastierino = 0
            ' Buffers are reset before each keypad opens, so a value or cancel from an earlier
            ' entry cannot leak in; if the keypad closes without either event, 0 is written.
            _bufferAnnulloTastierino = False

            _tastNum = New V006_CommonKeypad(ParentForm, "Inserire il numero della chiusura...", Decimal.Zero, False, False, False, 0, True)
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            If Not _bufferAnnulloTastierino Then
                With Me
                    ' Convert.ToInt32 rounds half to even (12.5 gives 12, 13.5 gives 14); writing
                    ' Text fires REFRESHCTRL, and a value such as 42 is later read back as "0042".
                    _txtChiusuraNumero.Text = Convert.ToInt32(_bufferTastierino)
                End With
            End If

            _txtChiusuraNumero.Focus()
            SendKeys.Send("{END}")

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Same keypad flow as _txtChiusuraNumero_Click, but without a Try block, so an exception here
    ''' is not reported through Msg.Err.
    ''' </summary>
    Private Sub _txtNumeroDoc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtNumeroDoc.Click

        ' ''apre il tastierino   

        _bufferTastierino = 0
        _bufferAnnulloTastierino = False

        _tastNum = New V006_CommonKeypad(ParentForm, "Inserire il numero del documento...", Decimal.Zero, False, False, False, 0, True)
        _tastNum.ShowDialog()
        _tastNum.Dispose()
        _tastNum = Nothing

        If Not _bufferAnnulloTastierino Then
            With Me
                _txtNumeroDoc.Text = Convert.ToInt32(_bufferTastierino)
            End With
        End If

        _txtNumeroDoc.Focus()
        SendKeys.Send("{END}")

    End Sub

#End Region

#End Region


End Class
