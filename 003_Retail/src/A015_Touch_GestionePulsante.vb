' Dialog that edits one touch-panel button and saves, inserts or deletes it through stored
' procedures. The button is either a PanelTouch.PULSANTE (mode 0) or a PanelTouch2.PULSANTE that
' can have motors linked to its product code (mode 1). The constructor copies the caller's button
' and its allowed shapes into fields. VisualizzaInformazioniPulsante then paints every control
' from that button, and each editing handler writes one property back and calls the same refresh.
' A product search box and grid fill code, text and image together, while in mode 1 motors read
' from the configured devices are picked in a generic search form and linked to the product code.
Imports System.Data.SqlClient
Imports System.IO

Public Class A015_Touch_GestionePulsante
    'gestione nuovi ridimensionamenti

    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    Private Const NOMEFORM As String = "A015_Touch_GestionePulsante"
    Private Const MSGPREFX As String = "XXXX"

    ''' <summary>
    ''' MDI parent to attach to; when Nothing the form is shown on its own and both MDI offsets are
    ''' forced to zero.
    ''' </summary>
    Private _contenitoreMDI As Form = Nothing
    ''' <summary>
    ''' Kept as given by the caller; nothing in this form reads it back.
    ''' </summary>
    Private _chiamante As Object = Nothing

    ''' <summary>
    ''' Added to the title-height and border-width figures handed to the rescaler, so they must be
    ''' final before RidimensionamentoForm is created.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing

    Private _numeroGruppo As Byte = 1
    ''' <summary>
    ''' True when an existing button is edited: the main button shows "Aggiorna", delete is offered
    ''' and saving runs the UPDATE procedure instead of INSERT.
    ''' </summary>
    Private _inAggiornamento As Boolean = False

    ''' <summary>
    ''' Working copy of the mode 0 button; every edit is written here first, and its posX/posY
    ''' identify the record on save and delete.
    ''' </summary>
    Private _pulsante As PanelTouch.PULSANTE
    ''' <summary>
    ''' Shape flags for shapes 00 to 08, one per checkbox _ckbF00.._ckbF08; each only controls
    ''' whether that shape is offered, not which one is selected.
    ''' </summary>
    Private _forma_00_OK As Boolean = False
    Private _forma_01_OK As Boolean = False
    Private _forma_02_OK As Boolean = False
    Private _forma_03_OK As Boolean = False
    Private _forma_04_OK As Boolean = False
    Private _forma_05_OK As Boolean = False
    Private _forma_06_OK As Boolean = False
    Private _forma_07_OK As Boolean = False
    Private _forma_08_OK As Boolean = False

    ''' <summary>
    ''' Working copy of the mode 1 button, used in place of _pulsante whenever _MODE is 1.
    ''' </summary>
    Private _pulsante2 As PanelTouch2.PULSANTE
    ''' <summary>
    ''' Compared as the literals 0 and 1 throughout; any other value makes every Select Case skip,
    ''' so nothing is shown, saved or deleted.
    ''' </summary>
    Private _MODE As Byte = 0

    ''' <summary>
    ''' Values of MODE: TASTO is the key of the tobacco panel (A019, PanelTouch2 and its motors);
    ''' 0, the default, is the button of the touch panel (A013).
    ''' </summary>
    Public Enum TIPO_FINESTRA As Byte
        TASTO = 1
    End Enum
    ' inserimento nuovo prodotto da anagrafica
    Private frmInsertProdottoanagrafica As A196_New_Ordini_Insert_Anagrafica_Prodotto = Nothing
    ''' <summary>
    ''' Reset to zero on each PopolaLista call.
    ''' </summary>
    Private _RICERCA_numeroRisultati As Long = 0

    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal numeroGruppo As Byte, ByVal inAggiornamento As Boolean, ByVal pulsante As PanelTouch.PULSANTE, ByVal forma_00_OK As Boolean, ByVal forma_01_OK As Boolean, ByVal forma_02_OK As Boolean, ByVal forma_03_OK As Boolean, ByVal forma_04_OK As Boolean, ByVal forma_05_OK As Boolean, ByVal forma_06_OK As Boolean, ByVal forma_07_OK As Boolean, ByVal forma_08_OK As Boolean, ByVal pulsante2 As PanelTouch2.PULSANTE, Optional ByVal MODE As Byte = 0)
        Try
            ' chiamata del metodo originale
            InitializeComponent()

            ' reimposta locazione
            Me._chiamante = chiamante
            Me._contenitoreMDI = contenitoreMDI

            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY

            With Me
                ' Fixed design size and position; the same 782x349 is handed to
                ' RidimensionamentoForm as the reference size, so both must change together.
                .Width = 782
                .Height = 349
                .Font = New System.Drawing.Font(.Font.FontFamily, 8.25D, .Font.Style)
                .Location = New System.Drawing.Point(110, 223)
                ' Without an MDI container the offsets are zeroed here, before they are added into
                ' the rescaler arguments below.
                If Not IsNothing(._contenitoreMDI) Then .MdiParent = ._contenitoreMDI Else Me._offsetMDIX = 0 : Me._offsetMDIY = 0
            End With

            'INIZIALIZZA IL RIDIMENSIONAMENTO FORM
            Me._CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + Me._offsetMDIY, _VG_SCALING_bordoWidthFTW + Me._offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 782, 349)

            'CARICAMENTO IMMAGINI A RUNTIME
            Me.CaricaImmagini()

            ' CARICAMENTO TESTI IN VARIE LINGUE
            Me.CaricaTesti()

            If ((_VG_errMode = 144)) Then
            End If


            With Me
                ' Each radio button is labelled and drawn in one of the three configured touch
                ' fonts at 14 pt, so the user sees a sample of each choice.
                ._rdbFont1.Text = _VG_TOUCH_FONT01_NAME
                ._rdbFont1.Font = New System.Drawing.Font(_VG_TOUCH_FONT01_NAME, 14, FontStyle.Regular)
                ._rdbFont2.Text = _VG_TOUCH_FONT02_NAME
                ._rdbFont2.Font = New System.Drawing.Font(_VG_TOUCH_FONT02_NAME, 14, FontStyle.Regular)
                ._rdbFont3.Text = _VG_TOUCH_FONT03_NAME
                ._rdbFont3.Font = New System.Drawing.Font(_VG_TOUCH_FONT03_NAME, 14, FontStyle.Regular)
            End With


            With Me
                ' All button data is stored before the mode switch and the first refresh, because
                ' VisualizzaInformazioniPulsante reads only these fields.
                ._numeroGruppo = numeroGruppo
                ._inAggiornamento = inAggiornamento

                ._pulsante = pulsante
                ._forma_00_OK = forma_00_OK
                ._forma_01_OK = forma_01_OK
                ._forma_02_OK = forma_02_OK
                ._forma_03_OK = forma_03_OK
                ._forma_04_OK = forma_04_OK
                ._forma_05_OK = forma_05_OK
                ._forma_06_OK = forma_06_OK
                ._forma_07_OK = forma_07_OK
                ._forma_08_OK = forma_08_OK

                ._pulsante2 = pulsante2
                ._MODE = MODE

            End With

            ' Motor controls are shown only for mode 1; with any other mode they keep their
            ' designer visibility.
            Select Case _MODE
                Case 0
                    _lblDESCMotoriAssociati.Visible = False
                    _lblMotoriAssociati.Visible = False
                    _btnCancMotori.Visible = False
                Case 1
                    _lblDESCMotoriAssociati.Visible = True
                    _lblMotoriAssociati.Visible = True
                    _btnCancMotori.Visible = True
            End Select

            ' visualizzazione delle informazioni sul pulsante selezionato
            VisualizzaInformazioniPulsante()

            ' Editing an existing button starts in the text box, while a new one starts in the
            ' product search box, whose focus also makes the result grid visible.
            If (_inAggiornamento) Then
                Me.ActiveControl = _txtTesto
            Else
                Me.ActiveControl = _txtRicerca
            End If

            ' popolazione lista prodotti
            PopolaLista("")

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try


    End Sub

    Private Sub CaricaTesti()
        Try
            With Me
                .Text = "   Impostazioni Pulsante Touch"
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Frees the rescaler when the form closes; Clean_GC returning False is turned into an
            ' exception so it reaches the usual error message.
            _CLSrescaleForm.Dispose() : _CLSrescaleForm = Nothing

            If (Not F_Application.Clean_GC()) Then Throw New Exception("Error on cleaning GC.")

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#Region " PULSANTI"

    ''' <summary>
    ''' Central refresh that copies the working button into every control. It is called after each
    ''' change, so it must stay free of side effects on the button. Setting _txtTesto and
    ''' _txtCodiceAssociato here writes back the value those boxes already hold when the call comes
    ''' from their own TextChanged handlers.
    ''' </summary>
    Private Sub VisualizzaInformazioniPulsante()
        Try
            Dim formaPulsante As Byte = 0
            Select Case _MODE
                Case 0
                    _txtTesto.Text = _pulsante.testo
                    _txtCodiceAssociato.Text = _pulsante.codice
                    ' The label shows the path only when one is set; the picture box is loaded
                    ' from the same path either way.
                    If (_pulsante.pathImmagine <> "") Then
                        _lblImagePath.Text = "Percorso Immagine  " & _pulsante.pathImmagine
                    Else
                        _lblImagePath.Text = ""
                    End If
                    _picImmagine.BackgroundImage = F_Media.GetImg(_pulsante.pathImmagine)

                    formaPulsante = _pulsante.forma

                    Dim nomeFont As String = _pulsante.FONT_Name
                    ' Matches the stored font name against the three configured names; any other
                    ' name, including an empty one, falls back to font 1.
                    Select Case (nomeFont)
                        Case _VG_TOUCH_FONT01_NAME : _rdbFont1.Checked = True
                        Case _VG_TOUCH_FONT02_NAME : _rdbFont2.Checked = True
                        Case _VG_TOUCH_FONT03_NAME : _rdbFont3.Checked = True
                        Case Else : _rdbFont1.Checked = True
                    End Select

                    _chkCentrato.Checked = _pulsante.FONT_Centrato
                Case 1
                    _txtTesto.Text = _pulsante2.testo
                    _txtCodiceAssociato.Text = _pulsante2.codice
                    ' Mode 1 only: the motor label is re-read from the database whenever the code
                    ' box is not blank, so each refresh in this mode runs that query.
                    If (_txtCodiceAssociato.Text.Trim <> "") Then
                        _lblMotoriAssociati.Text = GetStringaMotoriAssociati(_txtCodiceAssociato.Text.Trim)
                    Else
                        _lblMotoriAssociati.Text = ""
                    End If

                    If (_pulsante2.pathImmagine <> "") Then
                        _lblImagePath.Text = "Percorso Immagine  " & _pulsante2.pathImmagine
                    Else
                        _lblImagePath.Text = ""
                    End If
                    _picImmagine.BackgroundImage = F_Media.GetImg(_pulsante2.pathImmagine)

                    formaPulsante = _pulsante2.forma

                    Dim nomeFont As String = _pulsante2.FONT_Name
                    Select Case (nomeFont)
                        Case _VG_TOUCH_FONT01_NAME : _rdbFont1.Checked = True
                        Case _VG_TOUCH_FONT02_NAME : _rdbFont2.Checked = True
                        Case _VG_TOUCH_FONT03_NAME : _rdbFont3.Checked = True
                        Case Else : _rdbFont1.Checked = True
                    End Select

                    _chkCentrato.Checked = _pulsante2.FONT_Centrato

            End Select


            ' Caption and delete visibility follow the insert/update choice made by the caller;
            ' delete needs an existing record at the button's coordinates.
            If (Me._inAggiornamento) Then
                _bnInserisce.Text = "Aggiorna"
                _bnElimina.Visible = True
            Else
                _bnInserisce.Text = "Inserisci"
                _bnElimina.Visible = False
            End If

            ' Only shapes the caller allowed are visible; a hidden shape can still be the stored
            ' one and is still marked checked below.
            _ckbF00.Visible = _forma_00_OK
            _ckbF01.Visible = _forma_01_OK
            _ckbF02.Visible = _forma_02_OK
            _ckbF03.Visible = _forma_03_OK
            _ckbF04.Visible = _forma_04_OK
            _ckbF05.Visible = _forma_05_OK
            _ckbF06.Visible = _forma_06_OK
            _ckbF07.Visible = _forma_07_OK
            _ckbF08.Visible = _forma_08_OK

            ' Every shape first gets its _picD image and is unchecked, then only the current shape
            ' gets its _picE image and the check, so the nine checkboxes behave like one radio
            ' group.
            _ckbF00.BackgroundImage = _picD00.BackgroundImage
            _ckbF01.BackgroundImage = _picD01.BackgroundImage
            _ckbF02.BackgroundImage = _picD02.BackgroundImage
            _ckbF03.BackgroundImage = _picD03.BackgroundImage
            _ckbF04.BackgroundImage = _picD04.BackgroundImage
            _ckbF05.BackgroundImage = _picD05.BackgroundImage
            _ckbF06.BackgroundImage = _picD06.BackgroundImage
            _ckbF07.BackgroundImage = _picD07.BackgroundImage
            _ckbF08.BackgroundImage = _picD08.BackgroundImage

            _ckbF00.Checked = False
            _ckbF01.Checked = False
            _ckbF02.Checked = False
            _ckbF03.Checked = False
            _ckbF04.Checked = False
            _ckbF05.Checked = False
            _ckbF06.Checked = False
            _ckbF07.Checked = False
            _ckbF08.Checked = False

            ' A shape value above 8 matches no case and leaves all nine shapes unchecked.
            Select Case formaPulsante
                Case 0 : _ckbF00.Checked = True : _ckbF00.BackgroundImage = _picE00.BackgroundImage
                Case 1 : _ckbF01.Checked = True : _ckbF01.BackgroundImage = _picE01.BackgroundImage
                Case 2 : _ckbF02.Checked = True : _ckbF02.BackgroundImage = _picE02.BackgroundImage
                Case 3 : _ckbF03.Checked = True : _ckbF03.BackgroundImage = _picE03.BackgroundImage
                Case 4 : _ckbF04.Checked = True : _ckbF04.BackgroundImage = _picE04.BackgroundImage
                Case 5 : _ckbF05.Checked = True : _ckbF05.BackgroundImage = _picE05.BackgroundImage
                Case 6 : _ckbF06.Checked = True : _ckbF06.BackgroundImage = _picE06.BackgroundImage
                Case 7 : _ckbF07.Checked = True : _ckbF07.BackgroundImage = _picE07.BackgroundImage
                Case 8 : _ckbF08.Checked = True : _ckbF08.BackgroundImage = _picE08.BackgroundImage
            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub FormaChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ckbF06.Click, _ckbF05.Click, _ckbF04.Click, _ckbF08.Click, _ckbF07.Click, _ckbF02.Click, _ckbF01.Click, _ckbF03.Click, _ckbF00.Click
        Try
            Select Case _MODE
                Case 0
                    ' Shape number comes from the control name: for "_ckbF03", Mid(name, 6, 2)
                    ' takes characters 6 and 7, "03", which converts to Byte 3. Renaming the
                    ' checkboxes breaks this.
                    _pulsante.forma = CType(Mid(CType(sender, Control).Name, 6, 2), Byte)
                    VisualizzaInformazioniPulsante()
                Case 1
                    _pulsante2.forma = CType(Mid(CType(sender, Control).Name, 6, 2), Byte)
                    VisualizzaInformazioniPulsante()
            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub TestoChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtTesto.TextChanged
        Try
            Select Case _MODE
                Case 0
                    ' The typed text goes into the working button before the refresh repaints
                    ' every control from it.
                    _pulsante.testo = _txtTesto.Text
                    VisualizzaInformazioniPulsante()
                Case 1
                    _pulsante2.testo = _txtTesto.Text
                    VisualizzaInformazioniPulsante()
            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CodiceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtCodiceAssociato.TextChanged
        Try
            Select Case _MODE
                Case 0
                    ' In mode 1 the refresh that follows also reloads the linked motor label for
                    ' the new code.
                    _pulsante.codice = _txtCodiceAssociato.Text
                    VisualizzaInformazioniPulsante()
                Case 1
                    _pulsante2.codice = _txtCodiceAssociato.Text
                    VisualizzaInformazioniPulsante()
            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _picImmagine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _picImmagine.Click
        Try
            ' The open-file dialog can change the process working directory, so it is saved first
            ' and restored after the dialog whatever the result.
            With _OFD
                ' salvataggio directory corrente
                Dim CurrentDir As String = Directory.GetCurrentDirectory

                ' impostazione filtro
                .Filter = "File JPEG (*.jpg)|*.jpg|File ICO (*.ico)|*.ico|File PNG (*.png)|*.png|File bitmap (.bmp)|*.bmp"

                ' cartella base in setup
                Dim directoryBase As String = Directory.GetParent(_VG_mainRoot).Parent.FullName & "\ArticoliTouch"
                ' Starts two levels above _VG_mainRoot: for a root of C:\A\B\C, GetParent gives
                ' C:\A\B and .Parent gives C:\A, so the dialog opens at C:\A\ArticoliTouch.
                .InitialDirectory = directoryBase

                ' selezione file singolo
                .Multiselect = False

                ' intestazione
                .Title = "Selezionare il file immagine..."

                ' visualizza dialog
                If (.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then

                    ' Only an OK result replaces the image path; a cancelled dialog leaves the
                    ' button untouched.
                    Select Case _MODE
                        Case 0
                            ' imposta immagine
                            _pulsante.pathImmagine = .FileName

                            ' visualizza informazioni pulsante
                            VisualizzaInformazioniPulsante()

                        Case 1
                            ' imposta immagine
                            _pulsante2.pathImmagine = .FileName

                            ' visualizza informazioni pulsante
                            VisualizzaInformazioniPulsante()
                    End Select

                End If

                ' ripristino directory corrente
                Directory.SetCurrentDirectory(CurrentDir)

            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnCancImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnCancImage.Click
        Try
            Select Case _MODE
                Case 0
                    ' Clearing the path empties the path label on refresh and asks F_Media.GetImg
                    ' for an empty path.
                    _pulsante.pathImmagine = ""
                    VisualizzaInformazioniPulsante()
                Case 1
                    _pulsante2.pathImmagine = ""
                    VisualizzaInformazioniPulsante()
            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


    Private Sub _bnInserisce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
        Try
            ' Font choice is stored as one digit "1", "2" or "3"; assigning the integers 2 or 3
            ' converts them to text. It is read from the radio buttons at save time, not from the
            ' button's FONT_Name.
            Dim Font As String = "1"
            If (_rdbFont2.Checked) Then
                Font = 2
            ElseIf (_rdbFont3.Checked) Then
                Font = 3
            End If

            Dim Centrato As String = "0"
            If (_chkCentrato.Checked) Then
                Centrato = "1"
            End If

            ' Builds the 16-character @FU value: font digit, centred digit, then a fixed
            ' 14-character tail. For font 3 centred: "3" & "1" & "10101010101010" =
            ' "3110101010101010", matching the NChar(16) parameter.
            Dim FutureUse_P As String = Font & Centrato & "10101010101010"

            Select Case _MODE
                Case 0
                    If (_inAggiornamento) Then
                        ' Old and new coordinates are both the button's own posX/posY, so an
                        ' update rewrites content in place and never moves the button; price and
                        ' quantity are sent as 0.
                        Update_PulsanteTouch(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione, _numeroGruppo, _pulsante.posX, _pulsante.posY, _pulsante.forma, _pulsante.codice, _pulsante.testo, _pulsante.pathImmagine, 0, 0, FutureUse_P, _pulsante.posX, _pulsante.posY)
                        ' Close runs only after the call returns; a thrown error skips it and is
                        ' shown by the Catch below, leaving the form open.
                        Me.Close()
                    Else
                        Insert_PulsanteTouch(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione, _numeroGruppo, _pulsante.posX, _pulsante.posY, _pulsante.forma, _pulsante.codice, _pulsante.testo, _pulsante.pathImmagine, 0, 0, FutureUse_P)
                        Me.Close()
                    End If

                Case 1
                    If (_inAggiornamento) Then
                        Update_PulsanteTouch(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione, _numeroGruppo, _pulsante2.posX, _pulsante2.posY, _pulsante2.forma, _pulsante2.codice, _pulsante2.testo, _pulsante2.pathImmagine, 0, 0, FutureUse_P, _pulsante2.posX, _pulsante2.posY)
                        Me.Close()
                    Else
                        Insert_PulsanteTouch(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione, _numeroGruppo, _pulsante2.posX, _pulsante2.posY, _pulsante2.forma, _pulsante2.codice, _pulsante2.testo, _pulsante2.pathImmagine, 0, 0, FutureUse_P)
                        Me.Close()
                    End If
            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _bnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        Try
            ' Nothing is deleted unless the user confirms; the record is identified by group and
            ' the button's X/Y coordinates.
            If (Msg.Question("Eliminare il pulsante?", True, 0)) Then
                Select Case _MODE
                    Case 0
                        Delete_PulsanteTouch(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione, _numeroGruppo, _pulsante.posX, _pulsante.posY)
                        Me.Close()
                    Case 1
                        Delete_PulsanteTouch(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione, _numeroGruppo, _pulsante2.posX, _pulsante2.posY)
                        Me.Close()
                End Select
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Update_PulsanteTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String, ByVal numeroGruppo As Byte, ByVal oldX As Byte, ByVal oldY As Byte, ByVal forma As Byte, ByVal codice As String, ByVal testo As String, ByVal immagine As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal futureUse As String, ByVal newX As Byte, ByVal newY As Byte)
        Dim CONN As New SqlClient.SqlConnection

        Try
            CONN.ConnectionString = GestioneDB.CNS(0)
            CONN.Open()
            Dim PARS(14) As SqlClient.SqlParameter
            PARS(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            PARS(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            PARS(2) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, 10)
            PARS(3) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)
            PARS(4) = GestioneDB.GetPar__IN("@OLDX", oldX, SqlDbType.TinyInt, 0)
            PARS(5) = GestioneDB.GetPar__IN("@OLDY", oldY, SqlDbType.TinyInt, 0)
            PARS(6) = GestioneDB.GetPar__IN("@FORMA", forma, SqlDbType.TinyInt, 0)
            PARS(7) = GestioneDB.GetPar__IN("@CODICE", codice, SqlDbType.NVarChar, 100)
            PARS(8) = GestioneDB.GetPar__IN("@TESTO", testo, SqlDbType.NVarChar, 100)
            PARS(9) = GestioneDB.GetPar__IN("@IMMAGINE", immagine, SqlDbType.NVarChar, 255)
            PARS(10) = GestioneDB.GetPar__IN("@PREZZO", prezzo, SqlDbType.Float, 0)
            PARS(11) = GestioneDB.GetPar__IN("@QUANTITA", quantita, SqlDbType.Float, 0)
            PARS(12) = GestioneDB.GetPar__IN("@FU", futureUse, SqlDbType.NChar, 16)
            PARS(13) = GestioneDB.GetPar__IN("@NEWX", newX, SqlDbType.TinyInt, 0)
            PARS(14) = GestioneDB.GetPar__IN("@NEWY", newY, SqlDbType.TinyInt, 0)

            ' The same parameter set goes to the P procedure for mode 0 and the P2 procedure for
            ' mode 1; any other mode opens the connection and runs nothing.
            Select Case _MODE
                Case 0
                    GestioneDB.EseguiSPInTransazione(CONN, Nothing, "SP_TOUCH_P_UPDATE_PULSANTE", PARS)

                Case 1
                    GestioneDB.EseguiSPInTransazione(CONN, Nothing, "SP_TOUCH_P2_UPDATE_PULSANTE", PARS)

            End Select

        Catch ex As Exception
            ' Errors are passed on to the caller, which shows them and keeps the form open after a
            ' failed save.
            Throw
        Finally
            ' The connection is released here on success and on failure alike.
            GestioneDB.KillConn(CONN)

        End Try
    End Sub

    Private Sub Insert_PulsanteTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String, ByVal numeroGruppo As Byte, ByVal X As Byte, ByVal Y As Byte, ByVal forma As Byte, ByVal codice As String, ByVal testo As String, ByVal immagine As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal futureUse As String)
        Dim CONN As New SqlClient.SqlConnection

        Try
            CONN.ConnectionString = GestioneDB.CNS(0)
            CONN.Open()
            Dim PARS(12) As SqlClient.SqlParameter
            PARS(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            PARS(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            PARS(2) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, 10)
            PARS(3) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)
            PARS(4) = GestioneDB.GetPar__IN("@X", X, SqlDbType.TinyInt, 0)
            PARS(5) = GestioneDB.GetPar__IN("@Y", Y, SqlDbType.TinyInt, 0)
            PARS(6) = GestioneDB.GetPar__IN("@FORMA", forma, SqlDbType.TinyInt, 0)
            PARS(7) = GestioneDB.GetPar__IN("@CODICE", codice, SqlDbType.NVarChar, 100)
            PARS(8) = GestioneDB.GetPar__IN("@TESTO", testo, SqlDbType.NVarChar, 100)
            PARS(9) = GestioneDB.GetPar__IN("@IMMAGINE", immagine, SqlDbType.NVarChar, 255)
            PARS(10) = GestioneDB.GetPar__IN("@PREZZO", prezzo, SqlDbType.Float, 0)
            PARS(11) = GestioneDB.GetPar__IN("@QUANTITA", quantita, SqlDbType.Float, 0)
            PARS(12) = GestioneDB.GetPar__IN("@FU", futureUse, SqlDbType.NChar, 16)

            Select Case _MODE
                Case 0
                    GestioneDB.EseguiSPInTransazione(CONN, Nothing, "SP_TOUCH_P_INSERT_PULSANTE", PARS)

                Case 1
                    GestioneDB.EseguiSPInTransazione(CONN, Nothing, "SP_TOUCH_P2_INSERT_PULSANTE", PARS)

            End Select

        Catch ex As Exception
            ' Rethrown so _bnInserisce_Click shows the error and does not close the form.
            Throw
        Finally
            GestioneDB.KillConn(CONN)

        End Try
    End Sub

    ''' <summary>
    ''' Six parameters: the owner keys, group and X/Y are enough to identify the button row to
    ''' delete.
    ''' </summary>
    Private Sub Delete_PulsanteTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String, ByVal numeroGruppo As Byte, ByVal X As Byte, ByVal Y As Byte)
        Dim CONN As New SqlClient.SqlConnection

        Try
            CONN.ConnectionString = GestioneDB.CNS(0)
            CONN.Open()
            Dim PARS(5) As SqlClient.SqlParameter
            PARS(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            PARS(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            PARS(2) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, 10)
            PARS(3) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)
            PARS(4) = GestioneDB.GetPar__IN("@X", X, SqlDbType.TinyInt, 0)
            PARS(5) = GestioneDB.GetPar__IN("@Y", Y, SqlDbType.TinyInt, 0)

            Select Case _MODE
                Case 0
                    GestioneDB.EseguiSPInTransazione(CONN, Nothing, "SP_TOUCH_P_DELETE_PULSANTE", PARS)

                Case 1
                    GestioneDB.EseguiSPInTransazione(CONN, Nothing, "SP_TOUCH_P2_DELETE_PULSANTE", PARS)

            End Select

        Catch ex As Exception
            ' Rethrown so _bnElimina_Click shows the error and skips Close.
            Throw
        Finally
            GestioneDB.KillConn(CONN)

        End Try

    End Sub

    ' GESTIONE MOTORI SU PULSANTE

    Private Function GetStringaMotoriAssociati(ByVal codarticolo As String) As String
        ' Joins the IDMOTOR values of all linked rows with single spaces: rows 12 and 1005 give
        ' "12 1005". No rows, or an empty table after a failed query, give "".
        Dim stringa As String = ""
        Dim DT As DataTable = DB_GET_MOTORS_BY_CODARTICOLO(codarticolo)
        If (Not IsNothing(DT)) Then
            Dim rows As DataRow() = DT.Select()
            If (rows.Length > 0) Then
                Dim row As DataRow = Nothing
                For Each row In rows
                    stringa += row.Item("IDMOTOR").ToString() + " "
                Next
                stringa = stringa.TrimEnd()
            End If
        End If
        Return stringa
    End Function

    ' RESTITUISCE I MOTORI ASSOCIATI AL CODICE ARTICOLO
    Private Function DB_GET_MOTORS_BY_CODARTICOLO(ByVal codArticolo As String) As System.Data.DataTable
        Dim CONN As New SqlClient.SqlConnection
        ' Created before the Try, so the function returns an empty table rather than Nothing when
        ' the query fails; the error is shown here, not passed on.
        Dim DT As New DataTable("RESULTS")

        Try
            CONN.ConnectionString = GestioneDB.CNS(0)
            CONN.Open()
            Dim PARS(0) As SqlClient.SqlParameter

            ' The product code is sent as NVarChar(16), while the button code field above allows
            ' 100 characters.
            PARS(0) = GestioneDB.GetPar__IN("@codArticolo", codArticolo, SqlDbType.NVarChar, 16)


            GestioneDB.FillDataTableBySPInTransazione(CONN, Nothing, "SP_GMVENDING_ARTICOLI_GET_MOTORS", PARS, DT)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            GestioneDB.KillConn(CONN)

        End Try

        Return DT
    End Function

    ' INSERT
    Private Sub DB_INSERT_MOTOR(ByVal codArticolo As String, ByVal IDMotor As Integer)
        ' Links one motor ID to the product code; errors are shown here and not rethrown, so
        ' callers continue and refresh the label anyway.
        Dim CONN As New SqlClient.SqlConnection

        Try
            CONN.ConnectionString = GestioneDB.CNS(0)
            CONN.Open()
            Dim PARS(1) As SqlClient.SqlParameter

            PARS(0) = GestioneDB.GetPar__IN("@codArticolo", codArticolo, SqlDbType.NVarChar, 16)
            PARS(1) = GestioneDB.GetPar__IN("@IDMotor", IDMotor, SqlDbType.Int, 0)


            GestioneDB.EseguiSPInTransazione(CONN, Nothing, "SP_GMVENDING_ARTICOLI_INSERT_MOTORS", PARS)


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            GestioneDB.KillConn(CONN)

        End Try
    End Sub

    ' DELETE
    Private Sub DB_DELETE_MOTORS_LINKED(ByVal codArticolo As String)
        ' Removes every motor linked to the product code in one procedure call.
        Dim CONN As New SqlClient.SqlConnection

        Try
            CONN.ConnectionString = GestioneDB.CNS(0)
            CONN.Open()
            Dim PARS(0) As SqlClient.SqlParameter

            PARS(0) = GestioneDB.GetPar__IN("@codArticolo", codArticolo, SqlDbType.NVarChar, 16)


            GestioneDB.EseguiSPInTransazione(CONN, Nothing, "SP_GMVENDING_ARTICOLI_DELETE_MOTORS_ARTICOLO", PARS)


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            GestioneDB.KillConn(CONN)

        End Try
    End Sub

    ' VERIFICA SE IL MOTORE E' GIA' ASSOCIATO AD UN ALTRO ARTICOLO
    Private Function DB_CHECK_LINK_MOTOR(ByVal idMotor As Integer) As Boolean
        ' Returns True when the procedure returns at least one row for the motor. If the query
        ' fails the message is shown and the empty table gives False, so the caller inserts
        ' without asking.
        Dim CONN As New SqlClient.SqlConnection
        Dim esito As Boolean = False
        Dim DT As New DataTable("RESULTS")

        Try
            CONN.ConnectionString = GestioneDB.CNS(0)
            CONN.Open()
            Dim PARS(0) As SqlClient.SqlParameter

            PARS(0) = GestioneDB.GetPar__IN("@idMotor", idMotor, SqlDbType.Int, 0)

            GestioneDB.FillDataTableBySPInTransazione(CONN, Nothing, "SP_GMVENDING_ARTICOLI_GET_ARTICOLI", PARS, DT)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            GestioneDB.KillConn(CONN)

        End Try

        If (Not IsNothing(DT)) Then
            If (DT.Rows.Count > 0) Then esito = True
        End If

        Return esito
    End Function

#End Region

#Region " IMMAGINI"
    ''' <summary>
    ''' Clicking the form background or one of these labels while the search box or grid has focus
    ''' moves focus to the text box. SendKeys "{END}" puts the caret after the existing text. Losing
    ''' focus then hides the grid and clears the search text through VisualizzaNascondiListaRicerca.
    ''' </summary>
    Private Sub FOCUS_SU_TESTO(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Click, _lblImmagine.Click, _lblRicerca.Click, _lblImagePath.Click, _lblForma.Click
        Try

            If (_txtRicerca.Focused) Then
                _txtTesto.Focus()
                SendKeys.Send("{END}")
                Return
            End If
            If (_dgvRicerca.Focused) Then
                _txtTesto.Focus()
                SendKeys.Send("{END}")
                Return
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _txtRicerca_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtRicerca.KeyPress
        Try
            ' Enter picks a product only when the filter leaves exactly one row; with zero or
            ' several rows nothing happens.
            If e.KeyChar = ChrW(Keys.Enter) Then
                If _dgvRicerca.Rows.Count = 1 Then
                    Select Case _MODE
                        Case 0
                            ' The image path is set before the text and code boxes change, because
                            ' their TextChanged handlers run the refresh that displays the new
                            ' image. In mode 0 the code is read from column 0, the text from
                            ' column 1 and the image from column 2.
                            _pulsante.pathImmagine = _dgvRicerca.Rows(0).Cells(2).Value
                            _txtTesto.Text = _dgvRicerca.Rows(0).Cells(1).Value
                            _txtCodiceAssociato.Text = _dgvRicerca.Rows(0).Cells(0).Value
                            _bnInserisce.Focus()
                        Case 1
                            _pulsante2.pathImmagine = _dgvRicerca.Rows(0).Cells(2).Value
                            ' In mode 1 the text comes from column 3 and the image from column 2;
                            ' the code stays in column 0.
                            _txtTesto.Text = _dgvRicerca.Rows(0).Cells(3).Value
                            _txtCodiceAssociato.Text = _dgvRicerca.Rows(0).Cells(0).Value

                            ' The motor label is set directly from the new code, as in
                            ' _dgvRicerca_Click.
                            If (_txtCodiceAssociato.Text.Trim <> "") Then
                                _lblMotoriAssociati.Text = GetStringaMotoriAssociati(_txtCodiceAssociato.Text.Trim)
                            Else
                                _lblMotoriAssociati.Text = ""
                            End If


                            _bnInserisce.Focus()
                    End Select


                End If
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region " LISTA RICERCA PRODOTTI"

    ''' <summary>
    ''' Bound to both gain and loss of focus on the search box and grid, so the grid stays visible
    ''' while either one holds focus. Leaving both hides it and clears the search text, which runs
    ''' _txtRicerca_TextChanged again with an empty filter.
    ''' </summary>
    Private Sub VisualizzaNascondiListaRicerca(ByVal sender As Object, ByVal e As System.EventArgs) Handles _dgvRicerca.LostFocus, _txtRicerca.LostFocus, _dgvRicerca.GotFocus, _txtRicerca.GotFocus
        Try
            If (_txtRicerca.Focused) Then
                _dgvRicerca.Visible = True

            ElseIf (_dgvRicerca.Focused) Then
                _dgvRicerca.Visible = True

            Else
                _dgvRicerca.Visible = False
                _txtRicerca.Text = ""
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _txtRicerca_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtRicerca.TextChanged
        Static prevFilter As String = ""
        Try

            ' Each change of the search text reruns the product query with the whole text as
            ' filter.
            PopolaLista(_txtRicerca.Text)

            ' Only when the setting reads "SI" (any case) does an empty result offer to create the
            ' product. This also fires when the box is cleared on losing focus and the unfiltered
            ' list is empty.
            If _VG_TOUCH_CREA_ANA_PRODOTTI.ToUpper = "SI" Then
                If _dgvRicerca.RowCount = 0 Then
                    If Msg.Question("Prodotto Non Presente in Anagrafica, Inserirlo ora?", True, 0) Then creaNuovoProdottoAnagrafica()
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub creaNuovoProdottoAnagrafica()
        Try
            ' The trimmed search text is handed to the new-product form as its starting value; the
            ' other arguments are fixed.
            frmInsertProdottoanagrafica = New A196_New_Ordini_Insert_Anagrafica_Prodotto(Me, Nothing, 0, 0, String.Empty, String.Empty, String.Empty, Trim(_txtRicerca.Text), 4, String.Empty, 0, 0, False)

            frmInsertProdottoanagrafica.ShowDialog(Me)

            ' Unless the product form reports a cancel, the list is reloaded filtered by the new
            ' product's description so it shows in the grid. PopolaLista does not write to the
            ' search box.
            If (Not frmInsertProdottoanagrafica._bnAnnulla) Then
                PopolaLista(frmInsertProdottoanagrafica._descrizione)
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' The product form is disposed and the field cleared on every path, so each call
            ' builds a fresh one.
            If (Not IsNothing(frmInsertProdottoanagrafica)) Then frmInsertProdottoanagrafica.Dispose() : frmInsertProdottoanagrafica = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Fills the grid from SP_TOUCH_P_SELECT_PRODOTTI for this client, company and station,
    ''' filtered by the given text. Both modes use this one procedure, and its column order is what
    ''' the click and Enter handlers index into.
    ''' </summary>
    Private Sub PopolaLista(ByVal filtro As String)
        Dim CONN As New SqlClient.SqlConnection
        Dim dt As New DataTable("RESULT")

        _RICERCA_numeroRisultati = 0

        Try
            CONN.ConnectionString = GestioneDB.CNS(0)
            CONN.Open()
            Dim PARS(3) As SqlClient.SqlParameter
            PARS(0) = GestioneDB.GetPar__IN("@KCLI", AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
            PARS(1) = GestioneDB.GetPar__IN("@KAZI", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            PARS(2) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", AppParameters.Postazione, SqlDbType.NChar, 10)
            PARS(3) = GestioneDB.GetPar__IN("@FILTRO", filtro, SqlDbType.NVarChar, 250)

            GestioneDB.FillDataTableBySPInTransazione(CONN, Nothing, "SP_TOUCH_P_SELECT_PRODOTTI", PARS, dt)

            ' lista prodotti
            _dgvRicerca.DataSource = dt
            ' The table is disposed right after being bound as the grid's DataSource.
            dt.Dispose()


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            GestioneDB.KillConn(CONN)
        End Try
    End Sub

    Private Sub _dgvRicerca_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _dgvRicerca.Click
        Try
            ' Acts only when a row is selected; the binding and sort handlers clear the selection,
            ' so a click must first select a row.
            If (_dgvRicerca.SelectedRows.Count() > 0) Then
                Select Case _MODE
                    Case 0
                        ' In mode 0 a click reads the image from column 3 and the text from column
                        ' 2, while the Enter handler reads columns 2 and 1; the code comes from
                        ' column 0 in both.
                        _pulsante.pathImmagine = _dgvRicerca.CurrentRow.Cells(3).Value
                        _txtTesto.Text = _dgvRicerca.CurrentRow.Cells(2).Value
                        _txtCodiceAssociato.Text = _dgvRicerca.CurrentRow.Cells(0).Value
                    Case 1
                        _pulsante2.pathImmagine = _dgvRicerca.CurrentRow.Cells(2).Value
                        _txtTesto.Text = _dgvRicerca.CurrentRow.Cells(3).Value
                        _txtCodiceAssociato.Text = _dgvRicerca.CurrentRow.Cells(0).Value

                        If (_txtCodiceAssociato.Text.Trim <> "") Then
                            _lblMotoriAssociati.Text = GetStringaMotoriAssociati(_txtCodiceAssociato.Text.Trim)
                        Else
                            _lblMotoriAssociati.Text = ""
                        End If

                End Select

                ' Selection is cleared after the product is taken, so the next click must select a
                ' row again; focus moves to the save button.
                _dgvRicerca.ClearSelection()
                _bnInserisce.Focus()
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _dgvRicerca_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles _dgvRicerca.DataBindingComplete
        Try
            ' After each rebind no row is preselected, so _dgvRicerca_Click only reacts to a row
            ' the user actually selects.
            _dgvRicerca.ClearSelection()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _dgvRicerca_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles _dgvRicerca.Sorted
        Try
            ' Sorting reselects a row in the grid, so the selection is cleared again here.
            _dgvRicerca.ClearSelection()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region " ALTRO..."
    Private Sub _btnAnagrafica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAnagrafica.Click
        Try
            ' Sends the trimmed code to whoever handles the event and closes this form; a blank
            ' code does nothing.
            If (_txtCodiceAssociato.Text.Trim <> "") Then

                RaiseEvent richiestaAperturaRemotaAnagraficaProdotto(_txtCodiceAssociato.Text.Trim)
                Me.Close()
            End If


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Raised with the trimmed product code when the user asks to open the product master record;
    ''' this form closes right after raising it.
    ''' </summary>
    Public Event richiestaAperturaRemotaAnagraficaProdotto(ByVal codiceProdotto As String)

#Region " MOTORI ASSOCIATI"

    ''' <summary>
    ''' Motor list offered in the search form; built on the first click and reused for the rest of
    ''' this form's life, so device changes after that are not seen.
    ''' </summary>
    Private DT_Motori As DataTable = Nothing

    Friend WithEvents _frmRicerca As X010_RicercaGeneralizzata
    ''' <summary>
    ''' Set to 9000 before the search form opens; valoreConfermato handles a picked value only under
    ''' that value.
    ''' </summary>
    Private _ricercaMODE As Integer = 0
    ''' <summary>
    ''' Motors can be linked only once a product code is set. The list is built once, then a search
    ''' form in mode 9000 shows it modally. If a search form is still referenced, it is closed
    ''' instead of a second one being opened.
    ''' </summary>
    Private Sub _lblMotoriAssociati_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblMotoriAssociati.Click

        Try
            If (_txtCodiceAssociato.Text.Trim <> "") Then

                If (IsNothing(_frmRicerca)) Then

                    If (IsNothing(Me.DT_Motori)) Then
                        Me.DT_Motori = New DataTable("MOTORI")
                        With Me.DT_Motori.Columns
                            .Add("NUMERO", System.Type.GetType("System.String"))
                        End With


                        Dim motorsVector As List(Of Integer) = Nothing
                        ' PRELIEVO MOTORI TRAMITE LIBRERIA (Se intestazione è GMV_Lib_byTortavio allora prelevo)
                        Try
                            ' Each device is queried in its own Try, so an unreachable device only
                            ' shows an info message and the others still add their motors.
                            If (_VG_GMVENDING_DEVICE_IP.Trim <> "") Then ' se il device 1 è configurato
                                motorsVector = GMV_Lib_byTortavio.GET_MOTORS(_VG_GMVENDING_DEVICE_IP, False, 0)
                            End If
                        Catch ex As Exception
                            Msg.Info("GMV_1 " + ex.Message, True, 0)
                        End Try

                        Try
                            If (_VG_GMVENDING_DEVICE_IP_2.Trim <> "") Then ' se il device 2 è configurato
                                If (Not IsNothing(motorsVector)) Then
                                    ' Device bases are 0, 1000, 2000 and 3000 for the four vending
                                    ' devices, and 4000 for IXVEREN. These are the same bases used by
                                    ' the fixed ranges below.
                                    motorsVector.AddRange(GMV_Lib_byTortavio.GET_MOTORS(_VG_GMVENDING_DEVICE_IP_2, False, 1000))
                                Else
                                    motorsVector = GMV_Lib_byTortavio.GET_MOTORS(_VG_GMVENDING_DEVICE_IP_2, False, 1000)
                                End If
                            End If
                        Catch ex As Exception
                            Msg.Info("GMV_2 " + ex.Message, True, 0)
                        End Try

                        Try
                            If (_VG_GMVENDING_DEVICE_IP_3.Trim <> "") Then ' se il device 3 è configurato
                                If (Not IsNothing(motorsVector)) Then
                                    motorsVector.AddRange(GMV_Lib_byTortavio.GET_MOTORS(_VG_GMVENDING_DEVICE_IP_3, False, 2000))
                                Else
                                    motorsVector = GMV_Lib_byTortavio.GET_MOTORS(_VG_GMVENDING_DEVICE_IP_3, False, 2000)
                                End If
                            End If
                        Catch ex As Exception
                            Msg.Info("GMV_3 " + ex.Message, True, 0)
                        End Try

                        Try
                            If (_VG_GMVENDING_DEVICE_IP_4.Trim <> "") Then ' se il device 4 è configurato
                                If (Not IsNothing(motorsVector)) Then
                                    motorsVector.AddRange(GMV_Lib_byTortavio.GET_MOTORS(_VG_GMVENDING_DEVICE_IP_4, False, 3000))
                                Else
                                    motorsVector = GMV_Lib_byTortavio.GET_MOTORS(_VG_GMVENDING_DEVICE_IP_4, False, 3000)
                                End If
                            End If
                        Catch ex As Exception
                            Msg.Info("GMV_4 " + ex.Message, True, 0)
                        End Try

                        Try
                            If (_VG_IXVEREN_DEVICE_IP.Trim <> "") Then ' se il device IXVEREN è configurato
                                If (Not IsNothing(motorsVector)) Then
                                    motorsVector.AddRange(IXVEREN_Lib_byTortavio.GET_MOTORS(_VG_IXVEREN_DEVICE_IP, False, 4000))
                                Else
                                    motorsVector = IXVEREN_Lib_byTortavio.GET_MOTORS(_VG_IXVEREN_DEVICE_IP, False, 4000)
                                End If
                            End If
                        Catch ex As Exception
                            Msg.Info("IXVEREN1 " + ex.Message, True, 0)
                        End Try


                        ' Motors returned by the devices are stored as four-digit text: 5 becomes
                        ' "0005" and 1005 stays "1005".
                        If (Not IsNothing(motorsVector)) Then

                            For Each val As Integer In motorsVector

                                Me.DT_Motori.Rows.Add(Format(val, "0000"))

                            Next val
                        Else

                            ' Fixed ranges are used only when no device returned a list; if one
                            ' device answered and another failed, the failed one gets no range.
                            Dim offset As Integer = 0

                            If (_VG_GMVENDING_DEVICE_IP.Trim <> "") Then
                                ' Device 1 gets motors 1 to 168 under base 0; each later device
                                ' repeats 1 to 168 above its own base.
                                For IDmotor As Integer = 1 + offset To 168 + offset

                                    ' POPOLA LISTA MOTORI 1-168
                                    Me.DT_Motori.Rows.Add(Format(IDmotor, "0000"))
                                Next IDmotor
                            End If

                            offset = 1000
                            If (_VG_GMVENDING_DEVICE_IP_2.Trim <> "") Then
                                For IDmotor As Integer = 1 + offset To 168 + offset

                                    ' POPOLA LISTA MOTORI 1001-1168
                                    Me.DT_Motori.Rows.Add(Format(IDmotor, "0000"))
                                Next IDmotor
                            End If


                            offset = 2000
                            If (_VG_GMVENDING_DEVICE_IP_3.Trim <> "") Then
                                For IDmotor As Integer = 1 + offset To 168 + offset

                                    ' POPOLA LISTA MOTORI 2001-2168
                                    Me.DT_Motori.Rows.Add(Format(IDmotor, "0000"))
                                Next IDmotor
                            End If

                            offset = 3000
                            If (_VG_GMVENDING_DEVICE_IP_4.Trim <> "") Then
                                For IDmotor As Integer = 1 + offset To 168 + offset
                                    Me.DT_Motori.Rows.Add(Format(IDmotor, "0000"))
                                Next IDmotor
                            End If

                            offset = 4000
                            If (_VG_IXVEREN_DEVICE_IP.Trim <> "") Then
                                ' 50 + 66 = 116 motors, so IXVEREN gets IDs 4001-4116.
                                For IDmotor As Integer = 1 + offset To 50 + 66 + offset
                                    Me.DT_Motori.Rows.Add(Format(IDmotor, "0000"))
                                Next IDmotor
                            End If

                        End If

                    End If

                    ' The search form is created with the same 9000 code, and the filled DT_Motori
                    ' table is handed to it as its data.
                    _ricercaMODE = 9000
                    _frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, 0, 0, 9000, 1, Nothing, DT_Motori, True, True)
                    _frmRicerca.ShowDialog(Me)
                Else
                    _frmRicerca.Close()
                End If

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub _frmRicerca_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles _frmRicerca.FormClosed

        Try
            ' Disposing and clearing the field lets the next click on the motor label open a fresh
            ' search form.
            _frmRicerca.Dispose() : _frmRicerca = Nothing

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _frmRicerca_valoreConfermato(ByVal valore As System.Data.DataRow) Handles _frmRicerca.valoreConfermato

        Try
            Select Case _ricercaMODE
                Case 9000
                    ' valore(0) is the picked NUMERO text such as "0005", converted to an Integer
                    ' motor ID (5) for the check and the insert.
                    If (valore(0) <> "") Then
                        With Me
                            ' A motor already linked to some product asks for confirmation; either
                            ' way the label is reloaded after an insert.
                            If (DB_CHECK_LINK_MOTOR(valore(0))) Then
                                If (Msg.Question("Il motore risulta già associato ad un'altro articolo, procedere comunque?", True, 0)) Then
                                    .DB_INSERT_MOTOR(._txtCodiceAssociato.Text.Trim, valore(0))
                                    ._lblMotoriAssociati.Text = .GetStringaMotoriAssociati(._txtCodiceAssociato.Text.Trim)
                                End If
                            Else
                                .DB_INSERT_MOTOR(._txtCodiceAssociato.Text.Trim, valore(0))
                                ._lblMotoriAssociati.Text = .GetStringaMotoriAssociati(._txtCodiceAssociato.Text.Trim)
                            End If

                        End With
                    End If

            End Select


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Friend WithEvents _tastNum As V006_CommonKeypad
    Private _bufferTastierino As Decimal
    Private _bufferInPercentuale As Boolean
    Private _bufferAnnulloTastierino As Boolean
    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        Try
            ' Stores the confirmed keypad value and percent flag; nothing else in this form reads
            ' them.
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

    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            ' Records that keypad entry was cancelled; the flag is never reset here.
            _bufferAnnulloTastierino = True

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnCancMotori_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnCancMotori.Click

        Try
            If (_txtCodiceAssociato.Text.Trim <> "") Then
                ' After confirmation every motor linked to the code is removed, and the label is
                ' reloaded, normally to "".
                If (Msg.Question("Rimuovere tutti i motori associati all'articolo?", True, 0)) Then
                    DB_DELETE_MOTORS_LINKED(_txtCodiceAssociato.Text.Trim)
                    _lblMotoriAssociati.Text = GetStringaMotoriAssociati(_txtCodiceAssociato.Text.Trim)
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region


End Class
