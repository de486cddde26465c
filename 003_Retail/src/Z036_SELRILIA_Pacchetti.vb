''' <summary>
''' Edits one row of Z1_SELRILIA_PACCHETTI held in _JOLLY. Counts, prices, period type and duration
''' go into _JOLLY as soon as they change. Name and notes are copied in only when saving.
''' </summary>
Public Class Z036_SELRILIA_Pacchetti

    Private Const NOMEFORM As String = "Z036_SELRILIA_Pacchetti"
    Private Const MSGPREFX As String = "????"


#Region " Dichiarazioni generiche "
    ''' <summary>
    ''' Created in the constructor once the form has its size, and disposed and cleared in
    ''' Me_FormClosed; it receives the window's pixel size together with the 1024x768 reference area
    ''' so that it can scale the form's controls.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
#End Region

#Region " Dichiarazioni custom per la form "

    ' ********************************************************************************
    '   ParentForm
    '   Variabili che il contenitore MDI deve passare
    ' ********************************************************************************
    Private _contenitoreMDI As Form = Nothing
    ''' <summary>
    ''' Stored by the constructor but not read anywhere else in this class; it holds whatever object
    ''' opened the form.
    ''' </summary>
    Private _chiamante As Object = Nothing

    ''' <summary>
    ''' A Decimal set to Nothing holds 0. The constructor overwrites both offsets and forces them
    ''' back to 0 when there is no MDI container, so they only feed the title and border values
    ''' passed to RidimensionamentoForm.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing
    ' ********************************************************************************

    Private Const _tableName As String = "Z1_SELRILIA_PACCHETTI"
    ''' <summary>
    ''' Built with a blank ID, so the form opens on a new record. AGGIORNA_DATI fills in the
    ''' defaults and the buttons switch to insert mode. Each save, delete, cancel or search result
    ''' replaces this instance instead of reusing it.
    ''' </summary>
    Private _JOLLY As Queen = New Queen(_tableName, "")

#End Region

#Region " Dichiarazioni riservate ad aggionra_dati "

    ''' <summary>
    ''' Incremented on entry to AGGIORNA_DATI and decremented in its Finally block, so it stays
    ''' balanced even when an exception is caught there. Nothing else in this class reads it.
    ''' </summary>
    Private AGGIORNA_DATI_Calls As Integer = 0

#End Region

#Region " Form Initialize "

    ''' <summary>
    ''' The order inside the Try matters. InitializeComponent must create the controls before the
    ''' window is sized, before the scaler wraps it and before AGGIORNA_DATI writes into the labels.
    ''' Any exception at any step is only reported, so the form can still appear partly set up.
    ''' </summary>
    Sub New(ByVal chiamante As Object, _
            ByVal contenitoreMDI As Form, _
            ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        MyBase.New()

        Try

            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            ' Gestione parentform
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' *********************************************************
            ' Dimensionamento finestra e controlli
            ' *********************************************************
            Const PX_Width As Integer = 840
            ' The two values below centre the window on a 1024x768 area: (1024 - 840) / 2 = 92 for
            ' the left edge and (768 - 556) / 2 = 106 for the top edge. CInt turns the exact
            ' doubles into 92 and 106.
            Const PX_Height As Integer = 556

            ' Ridimensiono la form in base al width leggermente inferiore alla visibilità (1024)
            Dim PX_Left As Integer = CInt((1024 - PX_Width) / 2)
            ' Ridimensiono la form in base al height leggermente inferiore alla visibilità (768)
            Dim PX_Top As Integer = CInt((768 - PX_Height) / 2)

            With Me
                ' Dimensiono la form
                .Width = PX_Width
                .Height = PX_Height

                ' Set dei font standard
                ' default : 8,25, style:=tahoma,Regular,GraphicsUnit.Point
                Dim fs As Decimal = 8.25D
                ' The font is rebuilt from its current family and style with only the size forced
                ' to 8.25 points, so the scaler starts from a known base size.
                .Font = New Font(.Font.FontFamily, CSng(fs), .Font.Style)

                ' Locazione della form va gestita in maniera dinamica
                If Not IsNothing(_contenitoreMDI) Then
                    ' An MDI child is placed at the container's origin. A standalone window uses
                    ' the centred position computed above.
                    .Location = New Point(0, 0)
                Else
                    .Location = New Point(PX_Left, PX_Top)
                End If

                ' ********************************************************************************
                '   ParentForm : se è figlia allora punta a parentform
                ' ********************************************************************************
                If Not IsNothing(._contenitoreMDI) Then
                    ' Setting MdiParent turns the window into a child of the container. Without
                    ' one, the offsets are zeroed so that only the global title and border sizes
                    ' reach the scaler.
                    .MdiParent = ._contenitoreMDI
                Else
                    'serve per il resize della form a seconda della parentform
                    ' N.B. la form resta small se non dichiaro cosi
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If

            End With

            ' ********************************************************************************
            '   Dimensionamento maschera e controlli
            ' ********************************************************************************
            _CLSrescaleForm = New RidimensionamentoForm(Me, _
                                                        1024, 768, _
                                                        _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _
                                                        _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, _
                                                        PX_Width, PX_Height)
            ' ********************************************************************************
            ' Carica icone e immagini sui controlli 
            ' ********************************************************************************
            CaricaImmagini()
            ' Both loaders are empty With blocks at present, so these calls have no effect on the
            ' controls.
            CaricaTesti()

            If _VG_errMode = enErrorMode.eM_Debug Then
            End If

            ' ********************************************************************************
            '   Carica il singolo record
            ' ********************************************************************************
            AGGIORNA_DATI()
            ' The keystroke is sent after the focus call so that the caret ends up after any
            ' existing text in the name box.
            _txtDenominazione.Focus()
            SendKeys.Send("{END}")

        Catch ex As Exception
            ' Every handler in this class catches its own exceptions and routes them through
            ' TraceErr to Msg.Err. Failures are therefore reported to the user and never propagate
            ' to the caller.
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub CaricaImmagini()
        Try
            ' ********************************************************************************
            ' Inserisce le immagini
            ' ********************************************************************************
            With Me
            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub CaricaTesti()
        Try
            ' ********************************************************************************
            ' Inserisce i testi
            ' ********************************************************************************
            With Me
            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region " Form Handlers "

    Private Sub _btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnChiudi.Click
        Try
            ' Closing raises the FormClosed handler below, which releases the scaler and asks for
            ' a memory cleanup.
            Me.Close()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Try

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try

            ' ********************************************************************************
            ' Forzatura Dispose dell'oggetto Resize
            ' ********************************************************************************
            _CLSrescaleForm.Dispose()
            ' The field is cleared after Dispose so the released scaler can no longer be used from
            ' this form.
            _CLSrescaleForm = Nothing

            ' ********************************************************************************
            ' Effettua richiesta per liberare memoria
            ' ********************************************************************************
            If Not F_Application.Clean_GC() Then Throw New Exception("Error on cleaning GC.")

        Catch ex As Exception
            ' Besides real exceptions, this also reports the case where F_Application.Clean_GC
            ' returns False, because that case is turned into a thrown exception just above.
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

#End Region

#Region " Form CORE : soluzioni frequenti "

    ''' <summary>
    ''' Pushes the current _JOLLY record into every control and sets the insert/update mode. It is
    ''' called after construction, save, delete, cancel and search, always right after _JOLLY has
    ''' been replaced. A blank ID first gets default values written into _JOLLY itself, not only
    ''' into the labels, so a later save stores those defaults.
    ''' </summary>
    Private Sub AGGIORNA_DATI()
        ' The increment sits before the Try so that the Finally decrement always matches it, even
        ' if the body fails.
        AGGIORNA_DATI_Calls += 1
        Try

            With Me

                ' ********************************************************************************
                '   Estrae il record da JOLLY
                ' ********************************************************************************
                If ._JOLLY.ID.Trim = "" Then

                    ' A new package starts with all seven item counts at 0. These are the counts
                    ' that the picture boxes and the keypad labels change later.
                    ._JOLLY.Item("N_OMB") = 0
                    ._JOLLY.Item("N_TEN") = 0
                    ._JOLLY.Item("N_CAB") = 0
                    ._JOLLY.Item("N_PAR") = 0
                    ._JOLLY.Item("N_GAM1") = 0
                    ._JOLLY.Item("N_GAM2") = 0
                    ._JOLLY.Item("N_GAM3") = 0

                    ' The default prices rise by one per season band, from 8 for the lowest band
                    ' to 12 for the highest. Each value is shown through stdFRM as a Decimal.
                    ._JOLLY.Item("PRZ_BASSA") = 8
                    ._JOLLY.Item("PRZ_MEDIOBASSA") = 9
                    ._JOLLY.Item("PRZ_MEDIA") = 10
                    ._JOLLY.Item("PRZ_MEDIOALTA") = 11
                    ._JOLLY.Item("PRZ_ALTA") = 12

                    ' GSM 0 matches TipologiaPeriodo.Giorni, so a new package defaults to 15 days.
                    ' That default passes the VALORE > 0 check in CONTROLLO_DATI.
                    ._JOLLY.Item("GSM") = 0
                    ._JOLLY.Item("VALORE") = 15

                End If

                ' ********************************************************************************
                '   Page data : Informazioni
                ' ********************************************************************************
                ._lblID.Text = ._JOLLY.ID
                ' DENOMINAZIONE and NOTE get no defaults here, so for a new record the text boxes
                ' show whatever CStr makes of the values _JOLLY already holds.
                ._txtDenominazione.Text = CStr(._JOLLY.Item("DENOMINAZIONE"))
                ._txtNote.Text = CStr(._JOLLY.Item("NOTE"))

                ' Counts are shown as whole numbers through CInt. A stored fractional value would
                ' appear rounded, for example 2.5 as 2 and 3.5 as 4 under banker's rounding.
                ._lblOmbrellone.Text = CStr(CInt(._JOLLY.Item("N_OMB")))
                ._lblTenda.Text = CStr(CInt(._JOLLY.Item("N_TEN")))
                ._lblCabina.Text = CStr(CInt(._JOLLY.Item("N_CAB")))
                ._lblParcheggio.Text = CStr(CInt(._JOLLY.Item("N_PAR")))
                ._lblSdraio.Text = CStr(CInt(._JOLLY.Item("N_GAM1")))
                ._lblSedia.Text = CStr(CInt(._JOLLY.Item("N_GAM2")))
                ._lblPoltrona.Text = CStr(CInt(._JOLLY.Item("N_GAM3")))

                ' GSM is converted to the period enum so the matching period button is
                ' highlighted. A value outside 0 to 2 leaves all three buttons grey.
                .EvidenziaTipoPeriodo(CType(CInt(._JOLLY.Item("GSM")), TipologiaPeriodo))
                ' The duration is shown as an integer in the unit chosen by GSM. The label text
                ' never names the unit; only the button colour does.
                ._lblValore.Text = CStr(CInt(._JOLLY.Item("VALORE")))

                ' Prices go through stdFRM as Decimals, unlike the counts, so they keep whatever
                ' formatting that helper applies.
                ._lblBassa.Text = stdFRM(CType(._JOLLY.Item("PRZ_BASSA"), Decimal))
                ._lblMedioBassa.Text = stdFRM(CType(._JOLLY.Item("PRZ_MEDIOBASSA"), Decimal))
                ._lblMedia.Text = stdFRM(CType(._JOLLY.Item("PRZ_MEDIA"), Decimal))
                ._lblMedioAlta.Text = stdFRM(CType(._JOLLY.Item("PRZ_MEDIOALTA"), Decimal))
                ._lblAlta.Text = stdFRM(CType(._JOLLY.Item("PRZ_ALTA"), Decimal))

                ' ********************************************************************************
                '   Switch modalita di bottoni
                ' ********************************************************************************
                If ._JOLLY.ID.Trim = "" Then
                    ' With a blank ID the main button inserts and deleting is hidden, because
                    ' there is no stored row to remove. A loaded record shows AGGIORNA and enables
                    ' Elimina.
                    ._btnInserisciAggiorna.Text = "INSERISCI"
                    ._btnElimina.Visible = False
                Else
                    ._btnInserisciAggiorna.Text = "AGGIORNA"
                    ._btnElimina.Visible = True
                End If

            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' The decrement runs on every exit path, including after a caught exception.
            AGGIORNA_DATI_Calls -= 1
        End Try
    End Sub

    ''' <summary>
    ''' Copies only the two free-text boxes into _JOLLY. Every other field is written into _JOLLY by
    ''' its own handler when it changes, so this call must run before any database commit or the
    ''' typed name and notes are lost.
    ''' </summary>
    Private Sub INNESTO_DATI()
        Try

            ' ********************************************************************************
            '   Page data : Testi
            ' ********************************************************************************
            With Me

                ' The name is stored exactly as typed, including surrounding spaces. Only the
                ' validation step trims it.
                ._JOLLY.Item("DENOMINAZIONE") = ._txtDenominazione.Text
                ._JOLLY.Item("NOTE") = ._txtNote.Text

            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Starts at True and returns False at the first failed rule, after telling the user which rule
    ''' failed. The name is read from the text box, while the duration is read from _JOLLY, where
    ''' the keypad has already stored it.
    ''' </summary>
    Private Function CONTROLLO_DATI() As Boolean
        CONTROLLO_DATI = True
        Try
            With Me
                ' A name made only of spaces trims to blank and is rejected, and focus is moved
                ' back to the box so the user can fix it.
                If ._txtDenominazione.Text.Trim = "" Then
                    Msg.Info("Inserire una DENOMINAZIONE valida.", True, 0)
                    ._txtDenominazione.Focus()
                    Return False
                End If

                ' Any duration of 0 or less is refused, negatives included, even though the
                ' message mentions only 0. A value of 0 can come from the keypad, since it writes
                ' whatever value it received.
                If CType(Me._JOLLY.Item("VALORE"), Decimal) <= 0 Then
                    Msg.Info("La DURATA non può essere 0.", True, 0)
                    Return False
                End If

            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Function

    Private Sub _btnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnInserisciAggiorna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnInserisciAggiorna.Click

        ' The sequence is copy the text into _JOLLY, validate, insert or update depending on
        ' whether the ID is blank, then start over with a fresh record. A failed validation stops
        ' before the commit, but the typed text has already been copied into _JOLLY.
        Try

            ' ********************************************************************************
            '   Innesta i dati dai controlli in JOLLY
            ' ********************************************************************************
            INNESTO_DATI()

            ' ********************************************************************************
            '   Controllo dei dati
            ' ********************************************************************************
            If Not CONTROLLO_DATI() Then Exit Sub

            ' ********************************************************************************
            '   Commit dei dati
            ' ********************************************************************************
            If Me._JOLLY.ID.Trim = "" Then
                ' A blank ID means the row has never been stored, so it is inserted. A record
                ' loaded through the search has an ID and is updated instead.
                Me._JOLLY.Insert_DB(Nothing, Nothing)
            Else
                Me._JOLLY.Update_DB(Nothing, Nothing)
            End If

            ' ********************************************************************************
            '   Si riparte a zero
            ' ********************************************************************************
            Me._JOLLY = Nothing
            ' After a successful commit the form does not keep the saved row. It switches to a new
            ' blank record with defaults, ready for the next package.
            Me._JOLLY = New Queen(_tableName, "")

            ' Refreshing the controls and sending {END} to the name box mirrors the constructor's
            ' final steps, so each reset leaves the form in the same state as a fresh opening.
            AGGIORNA_DATI()
            _txtDenominazione.Focus()
            SendKeys.Send("{END}")

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Reached only for a loaded record, because AGGIORNA_DATI hides this button when the ID is
    ''' blank. After confirmation the row is deleted through _JOLLY and the form resets to a new
    ''' blank package.
    ''' </summary>
    Private Sub _btnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnElimina.Click

        Try

            ' ********************************************************************************
            '   Controllo dei dati
            ' ********************************************************************************
            If Not Msg.Question("Eliminare il pacchetto?", True, 0) Then Exit Sub

            ' ********************************************************************************
            '   Commit dei dati
            ' ********************************************************************************
            Me._JOLLY.Delete_DB(Nothing, Nothing)

            ' ********************************************************************************
            '   Si riparte a zero
            ' ********************************************************************************
            Me._JOLLY = Nothing
            ' Replacing _JOLLY after the delete drops the removed record. AGGIORNA_DATI then
            ' restores defaults and insert mode.
            Me._JOLLY = New Queen(_tableName, "")

            AGGIORNA_DATI()
            _txtDenominazione.Focus()
            SendKeys.Send("{END}")

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Discards every unsaved change, including count, price, period and duration edits already
    ''' written into _JOLLY. Nothing is sent to the database, so a loaded record stays as last
    ''' saved.
    ''' </summary>
    Private Sub _btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAnnulla.Click

        Try

            ' ********************************************************************************
            '   Conferma annullamento
            ' ********************************************************************************
            If Not Msg.Question("Cancellare tutti i dati?", True, 0) Then Exit Sub

            ' ********************************************************************************
            '   Si riparte a zero
            ' ********************************************************************************
            Me._JOLLY = Nothing
            ' A new blank-ID instance brings back the defaults from AGGIORNA_DATI instead of the
            ' values of any record that was loaded.
            Me._JOLLY = New Queen(_tableName, "")

            AGGIORNA_DATI()
            _txtDenominazione.Focus()
            SendKeys.Send("{END}")

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region " Form CORE : altre soluzioni frequenti "

    ''' <summary>
    ''' The integer values are what is stored in the GSM column. AGGIORNA_DATI casts the stored
    ''' number back to this enum, and _lblValore_Click compares GSM against these values to choose
    ''' its prompt.
    ''' </summary>
    Private Enum TipologiaPeriodo As Integer
        Giorni = 0
        Settimane = 1
        Mesi = 2
    End Enum

    ''' <summary>
    ''' Each period button writes its enum value into GSM at once and repaints the three buttons.
    ''' VALORE is left unchanged, so switching from days to weeks turns 15 days into 15 weeks.
    ''' </summary>
    Private Sub _btnGiorni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnGiorni.Click
        Try
            Me._JOLLY.Item("GSM") = CInt(TipologiaPeriodo.Giorni)
            Me.EvidenziaTipoPeriodo(TipologiaPeriodo.Giorni)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnSettimane_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnSettimane.Click
        Try
            Me._JOLLY.Item("GSM") = CInt(TipologiaPeriodo.Settimane)
            Me.EvidenziaTipoPeriodo(TipologiaPeriodo.Settimane)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnMesi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnMesi.Click
        Try
            Me._JOLLY.Item("GSM") = CInt(TipologiaPeriodo.Mesi)
            Me.EvidenziaTipoPeriodo(TipologiaPeriodo.Mesi)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


    ''' <summary>
    ''' Paints all three period buttons grey and then the selected one blue, so exactly one is blue
    ''' for values 0 to 2. Unlike the other methods, it rethrows its exceptions, so they reach the
    ''' calling handler and are reported there.
    ''' </summary>
    Private Sub EvidenziaTipoPeriodo(ByVal tipoPeriodo As TipologiaPeriodo)
        Try
            With Me
                ._btnGiorni.BackColor = Color.DarkGray
                ._btnSettimane.BackColor = Color.DarkGray
                ._btnMesi.BackColor = Color.DarkGray

                Select Case tipoPeriodo
                    Case TipologiaPeriodo.Giorni
                        ._btnGiorni.BackColor = Color.Blue

                    Case TipologiaPeriodo.Settimane
                        ._btnSettimane.BackColor = Color.Blue

                    Case TipologiaPeriodo.Mesi
                        ._btnMesi.BackColor = Color.Blue

                End Select

            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' A single handler serves the Click and DoubleClick events of fourteen picture boxes. It tells
    ''' them apart by control Name, so renaming a picture box in the designer silently disconnects
    ''' it from its case. A double click raises Click as well as DoubleClick, so it changes the
    ''' count by two.
    ''' </summary>
    Private Sub _pcbCONTENUTO_Click_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles _pcbOmbrellone.DoubleClick, _pcbTenda.DoubleClick, _pcbCabina.DoubleClick, _pcbParcheggio.DoubleClick _
    , _pcbSdraio.DoubleClick, _pcbSedia.DoubleClick, _pcbPoltrona.DoubleClick _
    , _pcbOmbrellone.Click, _pcbTenda.Click, _pcbCabina.Click, _pcbParcheggio.Click _
    , _pcbSdraio.Click, _pcbSedia.Click, _pcbPoltrona.Click _
    , _pcbOmbrelloneMeno.DoubleClick, _pcbTendaMeno.DoubleClick, _pcbCabinaMeno.DoubleClick, _pcbParcheggioMeno.DoubleClick _
    , _pcbSdraioMeno.DoubleClick, _pcbSediaMeno.DoubleClick, _pcbPoltronaMeno.DoubleClick _
    , _pcbOmbrelloneMeno.Click, _pcbTendaMeno.Click, _pcbCabinaMeno.Click, _pcbParcheggioMeno.Click _
    , _pcbSdraioMeno.Click, _pcbSediaMeno.Click, _pcbPoltronaMeno.Click

        Try
            With Me
                ' The plain names add one. The names ending in Meno subtract one, but only while
                ' the count is above 0, so these buttons can never make a count negative.
                Select Case CType(sender, Control).Name
                    Case "_pcbOmbrellone"
                        ' The increment works on the value held by _JOLLY and then rereads it for
                        ' the label, so the label always shows what will be saved.
                        ._JOLLY.Item("N_OMB") += 1
                        ._lblOmbrellone.Text = CStr(CInt(._JOLLY.Item("N_OMB")))

                    Case "_pcbTenda"
                        ._JOLLY.Item("N_TEN") += 1
                        ._lblTenda.Text = CStr(CInt(._JOLLY.Item("N_TEN")))

                    Case "_pcbCabina"
                        ._JOLLY.Item("N_CAB") += 1
                        ._lblCabina.Text = CStr(CInt(._JOLLY.Item("N_CAB")))

                    Case "_pcbParcheggio"
                        ._JOLLY.Item("N_PAR") += 1
                        ._lblParcheggio.Text = CStr(CInt(._JOLLY.Item("N_PAR")))

                    Case "_pcbSdraio"
                        ._JOLLY.Item("N_GAM1") += 1
                        ._lblSdraio.Text = CStr(CInt(._JOLLY.Item("N_GAM1")))

                    Case "_pcbSedia"
                        ._JOLLY.Item("N_GAM2") += 1
                        ._lblSedia.Text = CStr(CInt(._JOLLY.Item("N_GAM2")))

                    Case "_pcbPoltrona"
                        ._JOLLY.Item("N_GAM3") += 1
                        ._lblPoltrona.Text = CStr(CInt(._JOLLY.Item("N_GAM3")))

                    Case "_pcbOmbrelloneMeno"
                        ' The count is compared before subtracting: at 0 the click does nothing
                        ' and the label is not touched.
                        If ._JOLLY.Item("N_OMB") > 0 Then
                            ._JOLLY.Item("N_OMB") -= 1
                            ._lblOmbrellone.Text = CStr(CInt(._JOLLY.Item("N_OMB")))
                        End If

                    Case "_pcbTendaMeno"
                        If ._JOLLY.Item("N_TEN") > 0 Then
                            ._JOLLY.Item("N_TEN") -= 1
                            ._lblTenda.Text = CStr(CInt(._JOLLY.Item("N_TEN")))
                        End If

                    Case "_pcbCabinaMeno"
                        If ._JOLLY.Item("N_CAB") > 0 Then
                            ._JOLLY.Item("N_CAB") -= 1
                            ._lblCabina.Text = CStr(CInt(._JOLLY.Item("N_CAB")))
                        End If

                    Case "_pcbParcheggioMeno"
                        If ._JOLLY.Item("N_PAR") > 0 Then
                            ._JOLLY.Item("N_PAR") -= 1
                            ._lblParcheggio.Text = CStr(CInt(._JOLLY.Item("N_PAR")))
                        End If

                    Case "_pcbSdraioMeno"
                        If ._JOLLY.Item("N_GAM1") > 0 Then
                            ._JOLLY.Item("N_GAM1") -= 1
                            ._lblSdraio.Text = CStr(CInt(._JOLLY.Item("N_GAM1")))
                        End If

                    Case "_pcbSediaMeno"
                        If ._JOLLY.Item("N_GAM2") > 0 Then
                            ._JOLLY.Item("N_GAM2") -= 1
                            ._lblSedia.Text = CStr(CInt(._JOLLY.Item("N_GAM2")))
                        End If

                    Case "_pcbPoltronaMeno"
                        If ._JOLLY.Item("N_GAM3") > 0 Then
                            ._JOLLY.Item("N_GAM3") -= 1
                            ._lblPoltrona.Text = CStr(CInt(._JOLLY.Item("N_GAM3")))
                        End If

                End Select
            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ' ********************************************************************************
    ' In questa sezione ci sono tutti gli oggetti di input da tastiera della form
    ' ********************************************************************************
    Private _bufferTastierino As Decimal
    ''' <summary>
    ''' Together these two fields carry a keypad result back to the label handlers.
    ''' RicezioneDaTastierino stores the confirmed value, and ImmissioneAnnullataDaTastierino sets
    ''' the flag on cancel. Each label handler clears both before opening the keypad, and only one
    ''' keypad can be open at a time because it is shown modally.
    ''' </summary>
    Private _bufferAnnulloTastierino As Boolean

    ''' <summary>
    ''' Each count and price label follows the same pattern: reset the buffers, open a modal keypad
    ''' seeded with the current value, then write back the confirmed value unless the user
    ''' cancelled. If the keypad closes without raising either event, the buffer is still 0 and that
    ''' 0 is stored.
    ''' </summary>
    Private Sub _lblOmbrellone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblOmbrellone.Click
        Try
            ' Nothing assigned to a Decimal gives 0, so a stale value from an earlier keypad
            ' cannot leak into this one.
            Me._bufferTastierino = Nothing
            Me._bufferAnnulloTastierino = False

            ' The keypad starts from the current count as an integer. Assigning it to the
            ' WithEvents field connects the handlers in the last region for as long as this
            ' instance stays assigned.
            Me._tastNum = New V006_CommonKeypad(Me.ParentForm, _
                                                "Inserire il numero degli Ombrelloni...", _
                                                CInt(Me._JOLLY.Item("N_OMB")), _
                                                False, False, False, 0, True)
            ' ShowDialog blocks until the keypad closes. The valoreConfermato or annullamento
            ' event fires during that time and fills the buffers read below.
            Me._tastNum.ShowDialog()
            ' Clearing the WithEvents field disconnects this keypad's events, so a later keypad
            ' instance starts with fresh handlers.
            Me._tastNum = Nothing

            ' Because the flag was reset to False before the keypad opened, only a cancel raised
            ' by this keypad can skip the write-back.
            If Not Me._bufferAnnulloTastierino Then
                With Me
                    ' CInt rounds a fractional keypad value with banker's rounding: 4.5 becomes 4
                    ' and 5.5 becomes 6.
                    ._JOLLY.Item("N_OMB") = CInt(._bufferTastierino)
                    ._lblOmbrellone.Text = CStr(CInt(._JOLLY.Item("N_OMB")))
                End With
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _lblTenda_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblTenda.Click
        Try
            Me._bufferTastierino = Nothing
            Me._bufferAnnulloTastierino = False

            Me._tastNum = New V006_CommonKeypad(Me.ParentForm, _
                                                "Inserire il numero delle Tende...", _
                                                CInt(Me._JOLLY.Item("N_TEN")), _
                                                False, False, False, 0, True)
            Me._tastNum.ShowDialog()
            Me._tastNum = Nothing

            If Not Me._bufferAnnulloTastierino Then
                With Me
                    ._JOLLY.Item("N_TEN") = CInt(._bufferTastierino)
                    ._lblTenda.Text = CStr(CInt(._JOLLY.Item("N_TEN")))
                End With
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _lblCabina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblCabina.Click
        Try
            Me._bufferTastierino = Nothing
            Me._bufferAnnulloTastierino = False

            Me._tastNum = New V006_CommonKeypad(Me.ParentForm, _
                                                "Inserire il numero delle Cabine...", _
                                                CInt(Me._JOLLY.Item("N_CAB")), _
                                                False, False, False, 0, True)
            Me._tastNum.ShowDialog()
            Me._tastNum = Nothing

            If Not Me._bufferAnnulloTastierino Then
                With Me
                    ._JOLLY.Item("N_CAB") = CInt(._bufferTastierino)
                    ._lblCabina.Text = CStr(CInt(._JOLLY.Item("N_CAB")))
                End With
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _lblParcheggio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblParcheggio.Click
        Try
            Me._bufferTastierino = Nothing
            Me._bufferAnnulloTastierino = False

            Me._tastNum = New V006_CommonKeypad(Me.ParentForm, _
                                                "Inserire il numero dei Parcheggi...", _
                                                CInt(Me._JOLLY.Item("N_PAR")), _
                                                False, False, False, 0, True)
            Me._tastNum.ShowDialog()
            Me._tastNum = Nothing

            If Not Me._bufferAnnulloTastierino Then
                With Me
                    ._JOLLY.Item("N_PAR") = CInt(._bufferTastierino)
                    ._lblParcheggio.Text = CStr(CInt(._JOLLY.Item("N_PAR")))
                End With
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _lblSdraio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblSdraio.Click
        Try
            Me._bufferTastierino = Nothing
            Me._bufferAnnulloTastierino = False

            Me._tastNum = New V006_CommonKeypad(Me.ParentForm, _
                                                "Inserire il numero delle Sdraio...", _
                                                CInt(Me._JOLLY.Item("N_GAM1")), _
                                                False, False, False, 0, True)
            Me._tastNum.ShowDialog()
            Me._tastNum = Nothing

            If Not Me._bufferAnnulloTastierino Then
                With Me
                    ._JOLLY.Item("N_GAM1") = CInt(._bufferTastierino)
                    ._lblSdraio.Text = CStr(CInt(._JOLLY.Item("N_GAM1")))
                End With
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _lblSedia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblSedia.Click
        Try
            Me._bufferTastierino = Nothing
            Me._bufferAnnulloTastierino = False

            Me._tastNum = New V006_CommonKeypad(Me.ParentForm, _
                                                "Inserire il numero delle Sedie...", _
                                                CInt(Me._JOLLY.Item("N_GAM2")), _
                                                False, False, False, 0, True)
            Me._tastNum.ShowDialog()
            Me._tastNum = Nothing

            If Not Me._bufferAnnulloTastierino Then
                With Me
                    ._JOLLY.Item("N_GAM2") = CInt(._bufferTastierino)
                    ._lblSedia.Text = CStr(CInt(._JOLLY.Item("N_GAM2")))
                End With
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _lblPoltrona_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblPoltrona.Click
        Try
            Me._bufferTastierino = Nothing
            Me._bufferAnnulloTastierino = False

            Me._tastNum = New V006_CommonKeypad(Me.ParentForm, _
                                                "Inserire il numero dei Lettini...", _
                                                CInt(Me._JOLLY.Item("N_GAM3")), _
                                                False, False, False, 0, True)
            Me._tastNum.ShowDialog()
            Me._tastNum = Nothing

            If Not Me._bufferAnnulloTastierino Then
                With Me
                    ._JOLLY.Item("N_GAM3") = CInt(._bufferTastierino)
                    ._lblPoltrona.Text = CStr(CInt(._JOLLY.Item("N_GAM3")))
                End With
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The five price labels share the count pattern but keep the keypad value as a Decimal instead
    ''' of rounding it to an integer.
    ''' </summary>
    Private Sub _lblAlta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblAlta.Click
        Try
            Me._bufferTastierino = Nothing
            Me._bufferAnnulloTastierino = False

            ' Compared with the count keypads, the only arguments that change are the second flag,
            ' which is True, and the number 2 in place of 0. The starting value is passed as a
            ' Decimal.
            Me._tastNum = New V006_CommonKeypad(Me.ParentForm, _
                                                "Inserire il prezzo...", _
                                                CType(Me._JOLLY.Item("PRZ_ALTA"), Decimal), _
                                                False, True, False, 2, True)
            Me._tastNum.ShowDialog()
            Me._tastNum = Nothing

            If Not Me._bufferAnnulloTastierino Then
                With Me
                    ' The buffer is stored unchanged, so a value such as 12.50 stays at full
                    ' precision in _JOLLY. Only the label goes through stdFRM.
                    ._JOLLY.Item("PRZ_ALTA") = ._bufferTastierino
                    ._lblAlta.Text = stdFRM(CType(._JOLLY.Item("PRZ_ALTA"), Decimal))
                End With
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _lblMedioAlta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblMedioAlta.Click
        Try
            Me._bufferTastierino = Nothing
            Me._bufferAnnulloTastierino = False

            Me._tastNum = New V006_CommonKeypad(Me.ParentForm, _
                                                "Inserire il prezzo...", _
                                                CType(Me._JOLLY.Item("PRZ_MEDIOALTA"), Decimal), _
                                                False, True, False, 2, True)
            Me._tastNum.ShowDialog()
            Me._tastNum = Nothing

            If Not Me._bufferAnnulloTastierino Then
                With Me
                    ._JOLLY.Item("PRZ_MEDIOALTA") = ._bufferTastierino
                    ._lblMedioAlta.Text = stdFRM(CType(._JOLLY.Item("PRZ_MEDIOALTA"), Decimal))
                End With
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _lblMedia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblMedia.Click
        Try
            Me._bufferTastierino = Nothing
            Me._bufferAnnulloTastierino = False

            Me._tastNum = New V006_CommonKeypad(Me.ParentForm, _
                                                "Inserire il prezzo...", _
                                                CType(Me._JOLLY.Item("PRZ_MEDIA"), Decimal), _
                                                False, True, False, 2, True)
            Me._tastNum.ShowDialog()
            Me._tastNum = Nothing

            If Not Me._bufferAnnulloTastierino Then
                With Me
                    ._JOLLY.Item("PRZ_MEDIA") = ._bufferTastierino
                    ._lblMedia.Text = stdFRM(CType(._JOLLY.Item("PRZ_MEDIA"), Decimal))
                End With
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _lblMedioBassa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblMedioBassa.Click
        Try
            Me._bufferTastierino = Nothing
            Me._bufferAnnulloTastierino = False

            Me._tastNum = New V006_CommonKeypad(Me.ParentForm, _
                                                "Inserire il prezzo...", _
                                                CType(Me._JOLLY.Item("PRZ_MEDIOBASSA"), Decimal), _
                                                False, True, False, 2, True)
            Me._tastNum.ShowDialog()
            Me._tastNum = Nothing

            If Not Me._bufferAnnulloTastierino Then
                With Me
                    ._JOLLY.Item("PRZ_MEDIOBASSA") = ._bufferTastierino
                    ._lblMedioBassa.Text = stdFRM(CType(._JOLLY.Item("PRZ_MEDIOBASSA"), Decimal))
                End With
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _lblBassa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblBassa.Click
        Try
            Me._bufferTastierino = Nothing
            Me._bufferAnnulloTastierino = False

            Me._tastNum = New V006_CommonKeypad(Me.ParentForm, _
                                                "Inserire il prezzo...", _
                                                CType(Me._JOLLY.Item("PRZ_BASSA"), Decimal), _
                                                False, True, False, 2, True)
            Me._tastNum.ShowDialog()
            Me._tastNum = Nothing

            If Not Me._bufferAnnulloTastierino Then
                With Me
                    ._JOLLY.Item("PRZ_BASSA") = ._bufferTastierino
                    ._lblBassa.Text = stdFRM(CType(._JOLLY.Item("PRZ_BASSA"), Decimal))
                End With
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


    ''' <summary>
    ''' Edits the package duration with a prompt that names the current unit. The value is stored as
    ''' an integer in VALORE, which CONTROLLO_DATI later requires to be above 0.
    ''' </summary>
    Private Sub _lblValore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblValore.Click
        Try
            ' ********************************************************************************
            '   inizializza il buffer per il tastierino
            ' ********************************************************************************
            Me._bufferTastierino = Nothing
            Me._bufferAnnulloTastierino = False
            Dim messaggio As String = ""
            ' GSM is compared against the enum values. A stored value outside 0 to 2 matches no
            ' case, so the keypad opens with an empty prompt.
            Select Case Me._JOLLY.Item("GSM")
                Case TipologiaPeriodo.Giorni
                    messaggio = "Inserire il numero dei giorni..."
                Case TipologiaPeriodo.Settimane
                    messaggio = "Inserire il numero delle settimane..."
                Case TipologiaPeriodo.Mesi
                    messaggio = "Inserire il numero dei mesi..."
            End Select

            ' The keypad is seeded with the current duration as an integer and uses the same
            ' integer arguments as the count keypads.
            Me._tastNum = New V006_CommonKeypad(Me.ParentForm, _
                                                messaggio, _
                                                CInt(Me._JOLLY.Item("VALORE")), _
                                                False, False, False, 0, True)
            Me._tastNum.ShowDialog()
            Me._tastNum = Nothing

            If Not Me._bufferAnnulloTastierino Then
                With Me
                    ' As with the counts, a fractional keypad value is rounded by CInt before it
                    ' is stored as the duration.
                    ._JOLLY.Item("VALORE") = CInt(._bufferTastierino)
                    ._lblValore.Text = CStr(CInt(._JOLLY.Item("VALORE")))
                End With
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the generalized search only when no search form is already assigned. Since it is shown
    ''' modally with this form as owner, a second one cannot be started while it is open.
    ''' </summary>
    Private Sub _btnRicerca_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnRicerca.Click
        Try

            ' ********************************************************************************
            ' Parte la ricerca
            ' ********************************************************************************
            If IsNothing(_frmRicerca) Then
                ' The mode is recorded before the search opens because
                ' _frmRicerca_valoreConfermato uses it to decide how to treat the chosen row. The
                ' same 5020 is passed to the search constructor below.
                _ricercaMODE = 5020
                _frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, 0, 0, _
                                                            5020, 1, Nothing, Nothing, False, False)
                ' The modal call blocks until the search closes, and the confirmed-row event is
                ' raised while it is still open.
                _frmRicerca.ShowDialog(Me)
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Holds the code of the last search started from this form. The result handler reacts only to
    ''' the 5020 case.
    ''' </summary>
    Private _ricercaMODE As Integer = 0
    ''' <summary>
    ''' Declared WithEvents so the close and confirm handlers below stay attached for as long as
    ''' this field holds the search form.
    ''' </summary>
    Friend WithEvents _frmRicerca As X010_RicercaGeneralizzata

    ''' <summary>
    ''' Disposing and clearing the field on close lets the next Ricerca click pass the IsNothing
    ''' check and open a new search.
    ''' </summary>
    Private Sub _frmRicerca_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles _frmRicerca.FormClosed
        Try
            _frmRicerca.Dispose()
            _frmRicerca = Nothing
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' For mode 5020 the chosen row's ID replaces the record being edited, and the controls are
    ''' refreshed from it. Any unsaved edits to the previous record are discarded without asking.
    ''' </summary>
    Private Sub _frmRicerca_valoreConfermato(ByVal valore As System.Data.DataRow) Handles _frmRicerca.valoreConfermato
        Dim appoggioID As String
        Try
            ' ********************************************************************************
            ' Gestisco sulla base della modalità a cui sono arrivato
            ' ********************************************************************************
            Select Case _ricercaMODE

                Case 5020

                    _JOLLY = Nothing
                    ' A DBNull ID is turned into a blank string. In that case the new record
                    ' behaves as an unsaved one, with defaults and insert mode.
                    appoggioID = CType(IIf(IsDBNull(valore.Item("ID")), "", valore.Item("ID")), String)
                    ' A Queen is built with the chosen ID. AGGIORNA_DATI then reads that
                    ' instance's fields and switches to update mode when the ID is not blank.
                    _JOLLY = New Queen(_tableName, appoggioID)
                    AGGIORNA_DATI()

            End Select

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region " Oggetto Tastierino codifica prodotti "

    ''' <summary>
    ''' Each label handler assigns a new keypad here just before showing it and clears this field
    ''' afterwards. The three handlers below receive its events only while it is assigned.
    ''' </summary>
    Friend WithEvents _tastNum As V006_CommonKeypad
    ''' <summary>
    ''' Fired when the user confirms on the keypad. Only the value is kept, because the percentage
    ''' and single-item arguments have no use on this form.
    ''' </summary>
    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) _
    Handles _tastNum.valoreConfermato
        Try

            ' The confirmed value waits in the buffer until ShowDialog returns in the label
            ' handler that opened the keypad.
            Me._bufferTastierino = valore

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) _
    Handles _tastNum.valoreCambiato
        ' ********************************************************************************
        ' Il valore è stato cambiato
        ' ********************************************************************************
        Try

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Fired when the keypad input is cancelled. The flag tells the waiting label handler to leave
    ''' _JOLLY and its label as they were.
    ''' </summary>
    Private Sub ImmissioneAnnullataDaTastierino() _
    Handles _tastNum.annullamento
        Try

            Me._bufferAnnulloTastierino = True

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

End Class
