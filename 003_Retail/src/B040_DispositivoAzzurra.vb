''' <summary>
''' Windows Forms dialog that shows and edits the contents of the card held by the caller's
''' `_AZZURRA_Device`, reached by casting the caller to `A010_Principale`. The constructor sizes and
''' places the form, then `AGGIORNA_DATI` fills the code, the value and which buttons are visible;
''' the caller can later refresh, close or toggle the format button through the public methods.
''' Credit changes go through a modal numeric keypad whose event handlers fill `_bufferTastierino`
''' and `_bufferAnnulloTastierino`, so both must be reset before each `ShowDialog`. Choosing an area
''' radio button reads that area's record and its counter record (area + 20) into the sub-area
''' buttons, `DATA_DAL`/`DATA_AL` and the access labels. The operator edits these on screen, and
''' `_btnScriviArea_Click` encodes them back as hex with an XOR checksum.
''' </summary>
Public Class B040_DispositivoAzzurra

    '''<summary>
    '''Form per la gestione delle Smart Card "AZZURRA".
    '''</summary>
#Region " Codice Standard "

#Region "Dichiarazioni"

    ''' <summary>
    ''' Rescaling helper built in the constructor and disposed in `Me_FormClosed`, which then sets
    ''' it to Nothing; nothing else may use it after the form has closed.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm

    Private Const NOMEFORM As String = "B040_DispositivoAzzurra"
    Private Const MSGPREFX As String = "XXXX"

    Private _contenitoreMDI As Form
    Private _chiamante As Object

    ''' <summary>
    ''' Extra X/Y offsets added to the global border and title sizes passed to the rescaler; the
    ''' constructor forces them to zero when there is no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal
    Private _offsetMDIY As Decimal

#End Region 'Dichiarazioni

#Region " Variabili Modulo "

#End Region 'Variabili Modulo

#Region " Metodi "

    ''' <summary>
    ''' The offsets must be settled before `_CLSrescaleForm` is created, because it receives them
    ''' folded into its title and border arguments. `AGGIORNA_DATI` runs last because it needs the
    ''' labels and buttons that `InitializeComponent` creates.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        Try
            InitializeComponent()

            _chiamante = chiamante

            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            Dim myWidth As Integer = 500
            Dim myHeight As Integer = 500

            ' The form is designed against a 1024x768 reference; with 500x500 this centres it at
            ' (1024-500)/2 = 262 and (768-500)/2 = 134.
            Dim myX As Integer = ((1024 - myWidth) / 2)
            Dim myY As Integer = ((768 - myHeight) / 2)

            With Me
                .Width = myWidth
                .Height = myHeight

                .Font = New Drawing.Font(.Font.FontFamily, CSng(8.25D), .Font.Style)

                ' Inside an MDI container the form is pinned at the origin of the client area; a
                ' standalone form uses the centred point computed above.
                If Not IsNothing(_contenitoreMDI) Then
                    .Location = New Point(0, 0)
                Else
                    .Location = New Point(myX, myY)
                End If
                ' Without a container the offsets are cleared here so the rescaler below does not
                ' shift a top-level window by MDI amounts.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0D
                    ._offsetMDIY = 0D
                End If
            End With

            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, myWidth, myHeight)

            AddHandler Me.Deactivate, AddressOf Me_Deactivate
            AddHandler Me.Closing, AddressOf Me_Closing
            AddHandler Me.FormClosed, AddressOf Me_FormClosed

            CaricaImmagini()
            CaricaTesti()

            AGGIORNA_DATI()

        Catch ex As Exception
            ' Any failure during construction is reported here and not rethrown, so the caller
            ' still receives a form instance that may be only partly set up.
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            With Me
                ' The only window title; the leading spaces are part of the displayed text.
                .Text = "   Dispositivo Azzurra..."
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#End Region 'Metodi

#End Region 'Codice Standard

#Region "Metodi Modificabili"

    ''' <summary>
    ''' Reply slots for the date selector: `_BufferRicevuto` is cleared before each selector is
    ''' shown, and `_BufferData` is read only when the flag has come back True, so a cancelled pick
    ''' leaves both dates unchanged.
    ''' </summary>
    Public _BufferRicevuto As Boolean
    Public _BufferData As Date

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        Try

            ' The rescaler is released once the form has closed; the global cleanup that follows
            ' reports failure by returning False, and that is turned into an exception so it
            ' reaches the shared error message.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            If F_Application.Clean_GC = False Then
                Throw New Exception("Error on cleaning GC.")
            End If


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnChiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnChiudi.Click
        Try
            ' Closing through `Close` raises `Closing` and `FormClosed`, so the rescaler cleanup
            ' in `Me_FormClosed` also runs when `CHIUSURA_REMOTA` triggers this.
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#Region "Chiamate esterne"
    ''' <summary>
    ''' Rebuilds the card summary from the device every time it is called: after construction, after
    ''' each credit change, and whenever the caller asks. An empty `CODICE` means no card is
    ''' present, and everything that needs a card is hidden.
    ''' </summary>
    Public Sub AGGIORNA_DATI()
        Dim strbuffer As String

        Try
            With Me
                ' The caller is cast to `A010_Principale` on each access; any other caller type
                ' raises `InvalidCastException`, which is reported by the handler below.
                strbuffer = DirectCast(_chiamante, A010_Principale)._AZZURRA_Device.CODICE
                If strbuffer <> "" Then
                    ' The displayed code is the global prefix, a literal "00", the raw device code
                    ' and the global suffix. The area handlers later treat a non-blank label as
                    ' "card present".
                    ._lblCodice.Text = _VG_AZZURRAREADER_PREFISSO & "00" & strbuffer & _VG_AZZURRAREADER_CODA
                Else
                    ._lblCodice.Text = ""
                End If
                ._lblValore.Text = DirectCast(_chiamante, A010_Principale)._AZZURRA_Device.VALORE

                ' Load, unload and the access-control group are tied to a card code. The format
                ' button follows a separate device flag, so it can be visible while they are
                ' hidden.
                Me._btnCarica.Visible = (strbuffer <> "")
                Me._btnScarica.Visible = (strbuffer <> "")

                ._btnFormatta.Visible = DirectCast(_chiamante, A010_Principale)._AZZURRA_Device._FLAG_cartaVerginePresente

                Me._grbControlloAccessi.Visible = (strbuffer <> "")


            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    Public Sub CHIUSURA_REMOTA()
        Try
            ' The remote close reuses the button handler with Nothing arguments, which is harmless
            ' because that handler ignores both.
            Me._btnChiudi_Click(Nothing, Nothing)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub
    ''' <summary>
    ''' Called by the caller when a blank card appears or disappears, so the format button tracks
    ''' the device without a full `AGGIORNA_DATI` refresh.
    ''' </summary>
    Public Sub CARTA_VERGINE_AGGIUNTA()
        Try
            Me._btnFormatta.Visible = True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    Public Sub CARTA_VERGINE_RIMOSSA()
        Try
            Me._btnFormatta.Visible = False
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#End Region 'Chiamate esterne

#Region "Gestione Contatori"

    Private Sub _btnCarica_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnCarica.Click
        Try
            ' Buffers are reset before the keypad opens because they are filled only by the
            ' keypad's events during `ShowDialog`; stale values from an earlier dialog would
            ' otherwise be applied.
            _bufferTastierino = 0.0
            _bufferAnnulloTastierino = False
            _tastNum = New V006_CommonKeypad(Me, "Valore da caricare...", 0.0, False, False, False, 0, True)
            _tastNum.ShowDialog()
            _tastNum = Nothing

            ' A cancelled keypad or a zero amount sends nothing to the device. `CInt` rounds the
            ' decimal to the nearest integer, with halves going to the even value, so 12.5 is sent
            ' as 12.
            If _bufferAnnulloTastierino = False AndAlso _bufferTastierino <> 0 Then
                DirectCast(_chiamante, A010_Principale)._AZZURRA_Device.CARICA_SCARICA(CInt(_bufferTastierino))
            End If

            AGGIORNA_DATI()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    Private Sub _btnScarica_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnScarica.Click
        Try

            _bufferTastierino = 0.0
            _bufferAnnulloTastierino = False
            _tastNum = New V006_CommonKeypad(Me, "Valore da scaricare...", 0.0, False, False, False, 0, True)
            _tastNum.ShowDialog()
            _tastNum = Nothing

            If _bufferAnnulloTastierino = False AndAlso _bufferTastierino <> 0 Then
                ' Unloading uses the same device call as loading with the sign flipped; entering
                ' 20 sends -20.
                DirectCast(_chiamante, A010_Principale)._AZZURRA_Device.CARICA_SCARICA(CInt(-_bufferTastierino))
            End If

            AGGIORNA_DATI()


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>Tastierino numerico.</summary>
    Friend WithEvents _tastNum As V006_CommonKeypad
    ''' <summary>Buffer del tastierino numerico.</summary>
    Private _bufferTastierino As Decimal
    ''' <summary>Buffer dell'annullamento del tastierino numerico.</summary>
    Private _bufferAnnulloTastierino As Boolean

    ''' <summary>
    ''' Evento - Viene riportato il valore selezionato al costruttore del form.
    ''' </summary>
    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, _
                                      ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) _
                                      Handles _tastNum.valoreConfermato
        ' Runs inside the keypad's modal loop when a value is confirmed; the load, unload and
        ' access handlers read the result only after `ShowDialog` returns.
        Try
            'Aggiorno Variabili.
            _bufferTastierino = valore
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Evento - Viene ricevuto in tempo reale il valore che viene inserito.
    ''' </summary>
    Private Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, _
                                      ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) _
                                      Handles _tastNum.valoreCambiato
        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Evento - L'utente ha annullato l'inserimento da Tastierino.
    ''' </summary>
    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            ' Setting the flag makes every keypad caller skip its update, even if a value was
            ' confirmed earlier in the same dialog.
            _bufferAnnulloTastierino = True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#End Region 'Gestione Contatori

    Private Sub _btnFormatta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnFormatta.Click
        Try
            ' Formatting is sent only after the operator confirms. The form does not refresh
            ' itself here, and the format button's visibility is left for the caller to update
            ' through `CARTA_VERGINE_RIMOSSA`.
            If Msg.Question("Procedere con la formattazione?", True) = True Then
                DirectCast(_chiamante, A010_Principale)._AZZURRA_Device.FORMATTA()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' All six area radio buttons share this handler. WinForms raises `CheckedChanged` both on the
    ''' button being unchecked and on the one being checked, so colours are repainted every time and
    ''' the card is read only for the newly checked sender.
    ''' </summary>
    Private Sub _rdbAREA_X_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
                                        Handles _rdbAREA_0.CheckedChanged, _
                                                _rdbAREA_1.CheckedChanged, _
                                                _rdbAREA_2.CheckedChanged, _
                                                _rdbAREA_3.CheckedChanged, _
                                                _rdbAREA_4.CheckedChanged, _
                                                _rdbAREA_5.CheckedChanged
        Dim numArea As Byte
        Dim strLettura As String
        Dim bytSottoAree, bytSottoAree1 As Byte
        Dim strArea As String
        Dim numAccessi, numAccessiGiornalieri As Integer
        Dim numAccessiAttuali, numAccessiGiornalieriAttuali As Integer
        Dim numValidaDal, numFinoAl As Double
        Dim longValidaAl, bufferData As Long

        Try
            'Setto i colori dei RadioButton
            _rdbAREA_0.BackColor = CType(IIf(_rdbAREA_0.Checked, Color.Red, Color.Silver), Color)
            ' The selected area is shown in red with white text and the others in silver with
            ' black text. The sub-area buttons use the same convention, and the write handler
            ' depends on it.
            _rdbAREA_0.ForeColor = CType(IIf(_rdbAREA_0.Checked, Color.White, Color.Black), Color)
            _rdbAREA_1.BackColor = CType(IIf(_rdbAREA_1.Checked, Color.Red, Color.Silver), Color)
            _rdbAREA_1.ForeColor = CType(IIf(_rdbAREA_1.Checked, Color.White, Color.Black), Color)
            _rdbAREA_2.BackColor = CType(IIf(_rdbAREA_2.Checked, Color.Red, Color.Silver), Color)
            _rdbAREA_2.ForeColor = CType(IIf(_rdbAREA_2.Checked, Color.White, Color.Black), Color)
            _rdbAREA_3.BackColor = CType(IIf(_rdbAREA_3.Checked, Color.Red, Color.Silver), Color)
            _rdbAREA_3.ForeColor = CType(IIf(_rdbAREA_3.Checked, Color.White, Color.Black), Color)
            _rdbAREA_4.BackColor = CType(IIf(_rdbAREA_4.Checked, Color.Red, Color.Silver), Color)
            _rdbAREA_4.ForeColor = CType(IIf(_rdbAREA_4.Checked, Color.White, Color.Black), Color)
            _rdbAREA_5.BackColor = CType(IIf(_rdbAREA_5.Checked, Color.Red, Color.Silver), Color)
            _rdbAREA_5.ForeColor = CType(IIf(_rdbAREA_5.Checked, Color.White, Color.Black), Color)

            ' The area number is the tenth character of the control name: in "_rdbAREA_3" that is
            ' "3". This works only because each name ends in a single digit from 0 to 5.
            If CType(sender, RadioButton).Checked = True Then

                'Leggo il nome della RADIOBUTTON che invoca la procedura (RADIOBUTTON_X)
                numArea = CByte(Mid(CType(sender, RadioButton).Name, 10, 1))

                'VERIFICO CHE CI SIA LA CARTA AZZURRA...
                If _lblCodice.Text.Trim <> "" Then
                    'Leggo la sottoarea indicata
                    strLettura = DirectCast(_chiamante, A010_Principale)._AZZURRA_Device.LEGGI_AREA(numArea)

                    'SETTORI ABILITATI (max 16).
                    bytSottoAree = HexToByte(Mid(strLettura, 13, 2))
                    ' The area record is a hex string. Characters 13-14 hold the mask for
                    ' sub-areas 1-8 and characters 11-12 hold the mask for 9-16. Bit 0 maps to the
                    ' lowest-numbered button, so a mask of "05" turns buttons 1 and 3 red.
                    _btnSub01.BackColor = CType(IIf(bytSottoAree And &H1, Color.Red, Color.Silver), Color)
                    _btnSub01.ForeColor = CType(IIf(bytSottoAree And &H1, Color.White, Color.Black), Color)
                    _btnSub02.BackColor = CType(IIf(bytSottoAree And &H2, Color.Red, Color.Silver), Color)
                    _btnSub02.ForeColor = CType(IIf(bytSottoAree And &H2, Color.White, Color.Black), Color)
                    _btnSub03.BackColor = CType(IIf(bytSottoAree And &H4, Color.Red, Color.Silver), Color)
                    _btnSub03.ForeColor = CType(IIf(bytSottoAree And &H4, Color.White, Color.Black), Color)
                    _btnSub04.BackColor = CType(IIf(bytSottoAree And &H8, Color.Red, Color.Silver), Color)
                    _btnSub04.ForeColor = CType(IIf(bytSottoAree And &H8, Color.White, Color.Black), Color)
                    _btnSub05.BackColor = CType(IIf(bytSottoAree And &H10, Color.Red, Color.Silver), Color)
                    _btnSub05.ForeColor = CType(IIf(bytSottoAree And &H10, Color.White, Color.Black), Color)
                    _btnSub06.BackColor = CType(IIf(bytSottoAree And &H20, Color.Red, Color.Silver), Color)
                    _btnSub06.ForeColor = CType(IIf(bytSottoAree And &H20, Color.White, Color.Black), Color)
                    _btnSub07.BackColor = CType(IIf(bytSottoAree And &H40, Color.Red, Color.Silver), Color)
                    _btnSub07.ForeColor = CType(IIf(bytSottoAree And &H40, Color.White, Color.Black), Color)
                    _btnSub08.BackColor = CType(IIf(bytSottoAree And &H80, Color.Red, Color.Silver), Color)
                    _btnSub08.ForeColor = CType(IIf(bytSottoAree And &H80, Color.White, Color.Black), Color)

                    bytSottoAree1 = HexToByte(Mid(strLettura, 11, 2))
                    _btnSub09.BackColor = CType(IIf(bytSottoAree1 And &H1, Color.Red, Color.Silver), Color)
                    _btnSub09.ForeColor = CType(IIf(bytSottoAree1 And &H1, Color.White, Color.Black), Color)
                    _btnSub10.BackColor = CType(IIf(bytSottoAree1 And &H2, Color.Red, Color.Silver), Color)
                    _btnSub10.ForeColor = CType(IIf(bytSottoAree1 And &H2, Color.White, Color.Black), Color)
                    _btnSub11.BackColor = CType(IIf(bytSottoAree1 And &H4, Color.Red, Color.Silver), Color)
                    _btnSub11.ForeColor = CType(IIf(bytSottoAree1 And &H4, Color.White, Color.Black), Color)
                    _btnSub12.BackColor = CType(IIf(bytSottoAree1 And &H8, Color.Red, Color.Silver), Color)
                    _btnSub12.ForeColor = CType(IIf(bytSottoAree1 And &H8, Color.White, Color.Black), Color)
                    _btnSub13.BackColor = CType(IIf(bytSottoAree1 And &H10, Color.Red, Color.Silver), Color)
                    _btnSub13.ForeColor = CType(IIf(bytSottoAree1 And &H10, Color.White, Color.Black), Color)
                    _btnSub14.BackColor = CType(IIf(bytSottoAree1 And &H20, Color.Red, Color.Silver), Color)
                    _btnSub14.ForeColor = CType(IIf(bytSottoAree1 And &H20, Color.White, Color.Black), Color)
                    _btnSub15.BackColor = CType(IIf(bytSottoAree1 And &H40, Color.Red, Color.Silver), Color)
                    _btnSub15.ForeColor = CType(IIf(bytSottoAree1 And &H40, Color.White, Color.Black), Color)
                    _btnSub16.BackColor = CType(IIf(bytSottoAree1 And &H80, Color.Red, Color.Silver), Color)
                    _btnSub16.ForeColor = CType(IIf(bytSottoAree1 And &H80, Color.White, Color.Black), Color)

                    'VALIDA_DAL
                    bufferData = CLng(HexToByte(Mid(strLettura, 31 - 16, 2))) + (CLng(HexToByte(Mid(strLettura, 33 - 16, 2))) * 256) + (CLng(HexToByte(Mid(strLettura, 35 - 16, 2))) * 65536) + (CLng(HexToByte(Mid(strLettura, 37 - 16, 2))) * 16777216)
                    ' The four byte pairs at characters 15-22 are read lowest byte first and
                    ' treated as seconds; dividing by 86400 and subtracting one gives days after
                    ' 1/1/1990. Example: pairs "80 F4 03 00" give 259200, 259200/86400 - 1 = 2,
                    ' and the date becomes 1/3/1990.
                    numValidaDal = (bufferData / 86400) - 1
                    DATA_DAL = DateAdd(DateInterval.Day, numValidaDal, #1/1/1990#)

                    'FINO AL
                    longValidaAl = CLng(HexToByte(Mid(strLettura, 39 - 16, 2))) + (CLng(HexToByte(Mid(strLettura, 41 - 16, 2))) * 256) + (CLng(HexToByte(Mid(strLettura, 43 - 16, 2))) * 65536) + (CLng(HexToByte(Mid(strLettura, 45 - 16, 2))) * 16777216)
                    ' The end date uses the same little-endian seconds-plus-one-day encoding at
                    ' characters 23-30, so it round-trips with the write handler.
                    numFinoAl = (longValidaAl / 86400) - 1
                    DATA_AL = DateAdd(DateInterval.Day, numFinoAl, #1/1/1990#)

                    'NUMERO DI ACCESSI.
                    numAccessi = (HexToByte(Mid(strLettura, 47 - 16, 2)) * 256) + HexToByte(Mid(strLettura, 49 - 16, 2))
                    ' The access limit is two bytes at characters 31-34, high byte first, unlike
                    ' the dates: "01F4" gives 1*256 + 244 = 500.
                    _lblAccessi.Text = CStr(numAccessi)

                    'NUMERO DI ACCESSI GIORNALIERI.
                    numAccessiGiornalieri = HexToByte(Mid(strLettura, 51 - 16, 2))
                    ' The daily limit is a single byte at characters 35-36, so it ranges from 0 to
                    ' 255; the label is assigned through implicit string conversion.
                    _lblAccessiGiornalieri.Text = numAccessiGiornalieri


                    'CONTROLLO ACCESSI ATTUALE DELL'AREA
                    strArea = DirectCast(_chiamante, A010_Principale)._AZZURRA_Device.LEGGI_AREA(CByte(numArea + 20))

                    'NUMERO DI ACCESSI ATTUALI.
                    numAccessiAttuali = HexToByte(Mid(strArea, 35 - 16, 2))
                    ' The live counters for area N sit in device area N + 20. Characters 19-20
                    ' hold the current access count and characters 21-22 the current daily count,
                    ' one byte each.
                    _lblAccessiATTUALI.Text = CStr(numAccessiAttuali)

                    'NUMERO DI ACCESSI GIORNALIERI ATTUALI.
                    numAccessiGiornalieriAttuali = HexToByte(Mid(strArea, 37 - 16, 2))
                    _lblAccessiGiornalieriATTUALI.Text = numAccessiGiornalieriAttuali

                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Turns a one- or two-character hex string into a byte, padding a single digit with a leading
    ''' "0" ("A" becomes 10). Any other length, including an empty string, falls through the
    ''' `Select` and returns 0, while non-hex characters make `Convert.ToByte` throw.
    ''' </summary>
    Private Function HexToByte(ByVal hexValue As String) As Byte

        Dim returnValue As Long = 0

        Try
            Select Case hexValue.Length
                Case 1, 2
                    If hexValue.Length = 1 Then
                        hexValue = "0" & hexValue
                    End If
                    returnValue = Convert.ToByte(hexValue, 16)
            End Select

        Catch ex As Exception

            ' Conversion errors are passed back to the calling handler, which reports them through
            ' `Msg.Err`.
            Throw ex

        End Try
        Return CType(returnValue, Byte)

    End Function
    ''' <summary>
    ''' Formats a byte as exactly two uppercase hex digits, the width every field in the area record
    ''' expects.
    ''' </summary>
    Private Function ByteToHex(ByVal valore As Byte) As String
        Dim strRisultato As String = New String("0"c, 2)
        Dim esadecimale As String

        Try
            esadecimale = valore.ToString("X")
            ' Left-pads the value so that 10 becomes "0A" and 255 stays "FF".
            esadecimale = New String("0"c, 2 - esadecimale.Length) & esadecimale
            strRisultato = esadecimale

        Catch ex As Exception

            Throw ex

        End Try
        Return strRisultato
    End Function

    ''' <summary>
    ''' Backing value for the start date; it is written only through `DATA_DAL`, so the label always
    ''' shows the stored date.
    ''' </summary>
    Private _DataDal As Date
    ''' <summary>
    ''' Setting the date also refreshes the label. The write uses this stored value, not the label
    ''' text. The date is set when an area is read and when the operator picks it on the label.
    ''' </summary>
    Private Property DATA_DAL() As Date
        Get
            Return _DataDal
        End Get
        Set(ByVal value As Date)
            _DataDal = value
            _lblValidaDal.Text = F_Data.GetDataStandard(value, 2)
        End Set
    End Property

    ''' <summary>
    ''' Backing value for the end date. Reads and label picks set it through `DATA_AL`, which keeps
    ''' `_lblFinoAl` in step, and the write handler encodes it.
    ''' </summary>
    Private _DataAl As Date
    Private Property DATA_AL() As Date
        Get
            Return _DataAl
        End Get
        Set(ByVal value As Date)
            _DataAl = value
            _lblFinoAl.Text = F_Data.GetDataStandard(value, 2)
        End Set
    End Property

    ''' <summary>
    ''' The button's colour is the only record of whether a sub-area is enabled. A click flips it
    ''' between red (on) and silver (off), and `_btnScriviArea_Click` rebuilds the masks from these
    ''' colours.
    ''' </summary>
    Private Sub _btnSubXX_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnSub01.Click, _
                                                                                            _btnSub02.Click, _
                                                                                            _btnSub03.Click, _
                                                                                            _btnSub04.Click, _
                                                                                            _btnSub05.Click, _
                                                                                            _btnSub06.Click, _
                                                                                            _btnSub07.Click, _
                                                                                            _btnSub08.Click, _
                                                                                            _btnSub09.Click, _
                                                                                            _btnSub10.Click, _
                                                                                            _btnSub11.Click, _
                                                                                            _btnSub12.Click, _
                                                                                            _btnSub13.Click, _
                                                                                            _btnSub14.Click, _
                                                                                            _btnSub15.Click, _
                                                                                            _btnSub16.Click
        Dim bytButton As Button
        Try
            ' Edits are ignored until an area is selected, because there is no record to change
            ' before then.
            If Not (_rdbAREA_0.Checked Or _
                _rdbAREA_1.Checked Or _
                _rdbAREA_2.Checked Or _
                _rdbAREA_3.Checked Or _
                _rdbAREA_4.Checked Or _
                _rdbAREA_5.Checked) Then
                Exit Sub
            End If
            bytButton = DirectCast(sender, Button)
            If bytButton.BackColor = Color.Red Then
                bytButton.BackColor = Color.Silver
                bytButton.ForeColor = Color.Black
            Else
                bytButton.BackColor = Color.Red
                bytButton.ForeColor = Color.White
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    Private Sub _lblAccessi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblAccessi.Click
        Try
            If Not (_rdbAREA_0.Checked Or _
                _rdbAREA_1.Checked Or _
                _rdbAREA_2.Checked Or _
                _rdbAREA_3.Checked Or _
                _rdbAREA_4.Checked Or _
                _rdbAREA_5.Checked) Then
                Exit Sub
            End If

            _bufferTastierino = 0.0
            _bufferAnnulloTastierino = False
            ' The keypad opens on the current label value, so an empty label makes `CInt` throw
            ' and the error is reported before any dialog appears.
            _tastNum = New V006_CommonKeypad(Me.ParentForm, "Inserire il numero degli Accessi...", CInt(_lblAccessi.Text), False, False, False, 0, True)
            _tastNum.ShowDialog()
            _tastNum = Nothing

            If _bufferAnnulloTastierino = False Then
                With Me


                    If CInt(_bufferTastierino) < 0 Then
                        _bufferTastierino = 0
                    End If
                    ' The value is clamped to 0-65535 because it is written as four hex digits
                    ' (two bytes); entering 70000 stores 65535.
                    If CInt(_bufferTastierino) > 65535 Then
                        _bufferTastierino = 65535
                    End If

                    _lblAccessi.Text = CInt(_bufferTastierino)
                End With
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    Private Sub _lblAccessiGiornalieri_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblAccessiGiornalieri.Click
        Try
            If Not (_rdbAREA_0.Checked Or _
           _rdbAREA_1.Checked Or _
           _rdbAREA_2.Checked Or _
           _rdbAREA_3.Checked Or _
           _rdbAREA_4.Checked Or _
           _rdbAREA_5.Checked) Then
                Exit Sub
            End If

            _bufferTastierino = 0.0
            _bufferAnnulloTastierino = False
            _tastNum = New V006_CommonKeypad(Me.ParentForm, "Inserire il numero Massimo degli Accessi Giornalieri...", CInt(_lblAccessiGiornalieri.Text), False, False, False, 0, True)
            _tastNum.ShowDialog()
            _tastNum = Nothing

            If _bufferAnnulloTastierino = False Then
                With Me

                    If CInt(_bufferTastierino) < 0 Then
                        _bufferTastierino = 0
                    End If
                    ' The daily limit is written as one byte, so it is clamped to 0-255.
                    If CInt(_bufferTastierino) > 255 Then
                        _bufferTastierino = 255
                    End If

                    _lblAccessiGiornalieri.Text = CInt(_bufferTastierino)
                End With
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Picks the start date with V025_CommonDataSelector, which hands it back in _BufferData and
    ''' raises _BufferRicevuto. A start after the end moves the end to it, so DAL never follows AL.
    ''' </summary>
    Private Sub _lblValidaDal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblValidaDal.Click
        Try
            If Not (_rdbAREA_0.Checked Or _
                _rdbAREA_1.Checked Or _
                _rdbAREA_2.Checked Or _
                _rdbAREA_3.Checked Or _
                _rdbAREA_4.Checked Or _
                _rdbAREA_5.Checked) Then
                Exit Sub
            End If

            _BufferRicevuto = False
            ' The selector is disposed as soon as it closes; its choice arrives only through
            ' `_BufferRicevuto` and `_BufferData`.
            Using selettore As New V025_CommonDataSelector(Me, Nothing, 0, 0, DATA_DAL)
                selettore.ShowDialog(Me)
            End Using

            If _BufferRicevuto Then
                ' `.Date` drops any time of day so that the day count in the write handler is a
                ' whole number of days.
                DATA_DAL = _BufferData.Date
                If DATA_DAL > DATA_AL Then DATA_AL = DATA_DAL
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Picks the end date the same way. An end before the start pulls the start back to it.
    ''' </summary>
    Private Sub _lblFinoAl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblFinoAl.Click
        Try
            If Not (_rdbAREA_0.Checked Or _
                _rdbAREA_1.Checked Or _
                _rdbAREA_2.Checked Or _
                _rdbAREA_3.Checked Or _
                _rdbAREA_4.Checked Or _
                _rdbAREA_5.Checked) Then
                Exit Sub
            End If

            _BufferRicevuto = False
            Using selettore As New V025_CommonDataSelector(Me, Nothing, 0, 0, DATA_AL)
                selettore.ShowDialog(Me)
            End Using

            If _BufferRicevuto Then
                DATA_AL = _BufferData.Date
                If DATA_AL < DATA_DAL Then DATA_DAL = DATA_AL
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the area record from the on-screen state and writes it to the checked area. If no
    ''' area is checked it exits before anything is encoded.
    ''' </summary>
    Private Sub _btnScriviArea_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnScriviArea.Click
        Dim numArea As Byte
        Dim strAccessi, strAccessiGiornalieri As String

        Dim strValidaDal, strFinoAl, strChecksum As String
        Dim bytChecksum, bytSottoAree1, bytSottoAree2 As Byte
        Dim strArea As String
        Dim numValidaDal, numFinoAl As Double
        Dim longValidaDal, longValidaAl As Long

        Dim strAreaAGGIORNATA As String

        Try
            numArea = 0
            If _rdbAREA_0.Checked = True Then
                numArea = 0
            ElseIf _rdbAREA_1.Checked = True Then
                numArea = 1
            ElseIf _rdbAREA_2.Checked = True Then
                numArea = 2
            ElseIf _rdbAREA_3.Checked = True Then
                numArea = 3
            ElseIf _rdbAREA_4.Checked = True Then
                numArea = 4
            ElseIf _rdbAREA_5.Checked = True Then
                numArea = 5
            Else
                Exit Sub
            End If

            'SETTORI ABILITATI
            bytSottoAree1 = 0
            ' Each red button adds its bit weight; with buttons 1 and 3 red the mask is 1 + 4 = 5,
            ' written as "05". Buttons 1-8 form the first mask and buttons 9-16 the second.
            If _btnSub01.BackColor = Color.Red Then bytSottoAree1 = bytSottoAree1 + CByte(1)
            If _btnSub02.BackColor = Color.Red Then bytSottoAree1 = bytSottoAree1 + CByte(2)
            If _btnSub03.BackColor = Color.Red Then bytSottoAree1 = bytSottoAree1 + CByte(4)
            If _btnSub04.BackColor = Color.Red Then bytSottoAree1 = bytSottoAree1 + CByte(8)
            If _btnSub05.BackColor = Color.Red Then bytSottoAree1 = bytSottoAree1 + CByte(16)
            If _btnSub06.BackColor = Color.Red Then bytSottoAree1 = bytSottoAree1 + CByte(32)
            If _btnSub07.BackColor = Color.Red Then bytSottoAree1 = bytSottoAree1 + CByte(64)
            If _btnSub08.BackColor = Color.Red Then bytSottoAree1 = bytSottoAree1 + CByte(128)

            bytSottoAree2 = 0
            If _btnSub09.BackColor = Color.Red Then bytSottoAree2 = bytSottoAree2 + CByte(1)
            If _btnSub10.BackColor = Color.Red Then bytSottoAree2 = bytSottoAree2 + CByte(2)
            If _btnSub11.BackColor = Color.Red Then bytSottoAree2 = bytSottoAree2 + CByte(4)
            If _btnSub12.BackColor = Color.Red Then bytSottoAree2 = bytSottoAree2 + CByte(8)
            If _btnSub13.BackColor = Color.Red Then bytSottoAree2 = bytSottoAree2 + CByte(16)
            If _btnSub14.BackColor = Color.Red Then bytSottoAree2 = bytSottoAree2 + CByte(32)
            If _btnSub15.BackColor = Color.Red Then bytSottoAree2 = bytSottoAree2 + CByte(64)
            If _btnSub16.BackColor = Color.Red Then bytSottoAree2 = bytSottoAree2 + CByte(128)

            ' The second mask (buttons 9-16) is sent as the first hex field and the first mask as
            ' the second, matching the read handler, which takes 9-16 from characters 11-12 ahead
            ' of 1-8.
            strArea = ByteToHex(bytSottoAree2)
            strAreaAGGIORNATA = ByteToHex(bytSottoAree1)

            ' The checksum starts at 1 and XORs every data byte in turn: both masks, eight date
            ' bytes, two access bytes and the daily byte. With masks 5 and 0 the running value
            ' here is 1 XOR 0 XOR 5 = 4.
            bytChecksum = 1 Xor bytSottoAree2 Xor bytSottoAree1

            'VALIDA DAL
            numValidaDal = DateDiff(DateInterval.Day, #1/1/1990#, DATA_DAL)
            ' The date is stored as seconds for the day count plus one. For 1/3/1990: 2 days gives
            ' (2 + 1) * 86400 = 259200, which is hex "3F480", padded to "0003F480".
            longValidaDal = (numValidaDal + 1) * 86400
            strValidaDal = Hex(longValidaDal)
            strValidaDal = Mid("00000000", 1, 8 - Len(strValidaDal)) & strValidaDal

            'INVERTO BIT PER BIT "strValidaDal" PER ADATTARLO ALLA VISIONE DEL DISPOSITIVO...
            strValidaDal = Mid(strValidaDal, 7, 2) & Mid(strValidaDal, 5, 2) & Mid(strValidaDal, 3, 2) & Mid(strValidaDal, 1, 2)


            'FINO AL 
            numFinoAl = DateDiff(DateInterval.Day, #1/1/1990#, DATA_AL)
            ' Same encoding as the start date. After padding to eight digits the pairs are
            ' reversed into low-byte-first order, so "0003F480" becomes "80F40300", which the read
            ' handler turns back into 1/3/1990.
            longValidaAl = (numFinoAl + 1) * 86400
            strFinoAl = Hex(longValidaAl)
            strFinoAl = Mid("00000000", 1, 8 - Len(strFinoAl)) & strFinoAl

            'INVERTO BIT PER BIT "strFinoAl" PER ADATTARLO ALLA VISIONE DEL DISPOSITIVO...
            strFinoAl = Mid(strFinoAl, 7, 2) & Mid(strFinoAl, 5, 2) & Mid(strFinoAl, 3, 2) & Mid(strFinoAl, 1, 2)

            'NUM ACCESSI 
            strAccessi = Hex(CInt(_lblAccessi.Text))
            ' The access count is padded to four hex digits with the high byte first, matching the
            ' read: 500 gives "1F4" and then "01F4". The 65535 clamp on the label keeps it within
            ' four digits.
            strAccessi = Mid("0000", 1, 4 - Len(strAccessi)) & strAccessi

            'NUM ACCESSI GIORNALIERI 
            strAccessiGiornalieri = Hex(CInt(_lblAccessiGiornalieri.Text))
            ' The daily count is padded to two digits (10 gives "0A"); the 0-255 clamp keeps it
            ' within one byte.
            strAccessiGiornalieri = Mid("00", 1, 2 - Len(strAccessiGiornalieri)) & strAccessiGiornalieri

            ' The date bytes are XORed in the reversed order they are sent in. Because XOR ignores
            ' order, the result is the same as folding them in any sequence.
            bytChecksum = bytChecksum Xor HexToByte(Mid(strValidaDal, 1, 2)) Xor _
                                            HexToByte(Mid(strValidaDal, 3, 2)) Xor _
                                            HexToByte(Mid(strValidaDal, 5, 2)) Xor _
                                            HexToByte(Mid(strValidaDal, 7, 2))
            bytChecksum = bytChecksum Xor HexToByte(Mid(strFinoAl, 1, 2)) Xor _
                                            HexToByte(Mid(strFinoAl, 3, 2)) Xor _
                                            HexToByte(Mid(strFinoAl, 5, 2)) Xor _
                                            HexToByte(Mid(strFinoAl, 7, 2))
            bytChecksum = bytChecksum Xor HexToByte(Mid(strAccessi, 1, 2)) Xor HexToByte(Mid(strAccessi, 3, 2)) Xor HexToByte(strAccessiGiornalieri)
            strChecksum = ByteToHex(bytChecksum)

            'SCRIVO IL PACCHETTO
            Dim ris As String = DirectCast(_chiamante, A010_Principale)._AZZURRA_Device.SCRIVI_AREA(numArea, strArea, strAreaAGGIORNATA, strValidaDal, strFinoAl, strAccessi, strAccessiGiornalieri, strChecksum)


            ' Success is reported only when the reply has at least eight characters and characters
            ' 5-8 are "5500". Any other reply ends silently, with no message either way.
            If Len(ris) >= 8 AndAlso Mid(ris, 5, 4) = "5500" Then
                Msg.Info("Scrittura eseguita correttamente.", True)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the live access counters of the checked area after confirmation, and clears the
    ''' on-screen counters only when the device reports success.
    ''' </summary>
    Private Sub _btnAzzeraContatori_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnAzzeraContatori.Click
        Dim numArea As Byte

        Try
            If Msg.Question("Azzerare i contatori?", True) = False Then
                Exit Sub
            End If

            numArea = 0
            If _rdbAREA_0.Checked = True Then
                numArea = 0
            ElseIf _rdbAREA_1.Checked = True Then
                numArea = 1
            ElseIf _rdbAREA_2.Checked = True Then
                numArea = 2
            ElseIf _rdbAREA_3.Checked = True Then
                numArea = 3
            ElseIf _rdbAREA_4.Checked = True Then
                numArea = 4
            ElseIf _rdbAREA_5.Checked = True Then
                numArea = 5
            Else
                Exit Sub
            End If

            ' Counters live in area N + 20, the same record the area handler reads them from; area
            ' 2 becomes 22.
            numArea = CByte(numArea + 20)

            'SCRIVO IL PACCHETTO
            Dim ris As String = DirectCast(_chiamante, A010_Principale)._AZZURRA_Device.SCRIVI_AREA(numArea, "", "", "", "", "", "", "")

            ' The reply is checked the same way as in the write handler. The "0" labels are set
            ' only on success, so a failed reset leaves the previous counts on screen.
            If Len(ris) >= 8 AndAlso Mid(ris, 5, 4) = "5500" Then
                _lblAccessiATTUALI.Text = "0"
                _lblAccessiGiornalieriATTUALI.Text = "0"
                Msg.Info("Contatori azzerati correttamente.", True)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub


#End Region 'Metodi Modificabili

End Class
