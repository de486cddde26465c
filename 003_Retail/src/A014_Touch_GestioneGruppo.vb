' Dialog for creating, editing, deleting or moving one touch-screen button group for the current
' client, company and workstation. The constructor stores the group's current values, and
' VisualizzaInformazioniPulsante copies them into the controls and picks the editing state: a
' non-empty description means the group exists (update or delete), an empty one means a free slot
' (insert, or move the displayed group into it). Each button handler gathers control values and
' calls one of four private routines; each routine opens its own SQL connection and runs a stored
' procedure from the G or G2 family, chosen by _MODE. Colours travel as eight-character AARRGGBB
' hex strings, and "--------" means no colour.
Imports System.Data.SqlClient

Public Class A014_Touch_GestioneGruppo

#Region "Dichiarazioni"
    ''' <summary>
    ''' Rescaler built in the constructor from a 1024x768 design size and the form's 497x240 size;
    ''' it is disposed in Me_FormClosed.
    ''' </summary>
    Dim _CLSrescaleForm As RidimensionamentoForm = Nothing

    Const NOMEFORM As String = "A014_Touch_GestioneGruppo"
    Const MSGPREFX As String = "XXXX"

    Dim _contenitoreMDI As Form = Nothing
    Dim _chiamante As Object = Nothing
    ''' <summary>
    ''' Offsets added to the rescaler's title height and border width; they are forced to zero when
    ''' the form has no MDI container.
    ''' </summary>
    Dim _offsetMDIX As Decimal = 0
    Dim _offsetMDIY As Decimal = 0
    Dim _numeroGruppo As Byte = 0
    Dim _descrizioneGruppo As String = ""
    Dim _isPredefinito As Boolean = False
    Dim _numeroGruppoVisualizzato As Byte = 0
    ''' <summary>
    ''' AARRGGBB hex colour; "--------" or a blank value means no colour and hides the swatch label.
    ''' </summary>
    Dim _colore As String = "--------"
    Dim _viewOnTablet As Boolean = False
    ''' <summary>
    ''' Bitmask of options: bit value 1 drives _chkViewOnShopRelax and bit value 2 drives
    ''' _chkSoloConCucinaAperta; other bits are carried through unchanged on save.
    ''' </summary>
    Dim _impostazioni As Integer = 0
    Dim _MODE As Byte = 0

#End Region

    ''' <summary>
    ''' The arguments are copied into fields only after sizing and text loading and before
    ''' VisualizzaInformazioniPulsante, which reads them; calling it earlier would display the field
    ''' defaults. Any failure is traced and shown here rather than propagating to the caller.
    ''' </summary>
    Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal numeroGruppo As Byte, ByVal descrizioneGruppo As String, ByVal isPredefinito As Boolean, ByVal numeroGruppoVisualizzato As Byte, ByVal colore As String, ByVal viewOnTablet As Boolean, ByVal impostazioni As Integer, ByVal MODE As Byte)

        Try
            ' La chiamata è richiesta da Progettazione Windows Form.
            Me.InitializeComponent()

            'impostazione di inizioProgramma
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            'dimensiono il form
            With Me
                .Width = 497
                .Height = 240
                .Font = New System.Drawing.Font(.Font.FontFamily, System.Convert.ToSingle(8.25D), .Font.Style)
                .Location() = New Point(264, 284)
                ' In this single-line If both offset resets belong to the Else branch, so without
                ' an MDI container the rescaler below receives no extra title or border offset.
                If Not IsNothing(._contenitoreMDI) Then .MdiParent() = ._contenitoreMDI Else ._offsetMDIX = 0 : ._offsetMDIY = 0
            End With

            'propietà x ridimensionare i controlli
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 497, 240)

            Call CaricaImmagini()
            Call CaricaTesti()

            If _VG_errMode = 144 Then
            End If

            With Me
                ._numeroGruppo = numeroGruppo
                ._descrizioneGruppo = descrizioneGruppo
                ._isPredefinito = isPredefinito
                ._numeroGruppoVisualizzato = numeroGruppoVisualizzato
                ._colore = colore
                ._viewOnTablet = viewOnTablet
                ._impostazioni = impostazioni
                ._MODE = MODE
            End With

            ' The two option checkboxes are made visible here only in mode 0, the only mode whose
            ' procedures receive the settings bitmask.
            If (_MODE = 0) Then
                Me._chkViewOnShopRelax.Visible = True
                Me._chkSoloConCucinaAperta.Visible = True
            End If

            VisualizzaInformazioniPulsante()

        Catch ex As Exception
            Dim m As String
            m = GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Msg.Err(m, True, 0)
        End Try

    End Sub

    'caricamento delle immagini
    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            Dim m As String
            m = GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Msg.Err(m, True, 0)
        End Try
    End Sub

    'caricamento dei testi
    Private Sub CaricaTesti()
        Try
            With Me
                .Text = "   Impostazioni Gruppo Touch"
            End With
        Catch ex As Exception
            Dim m As String
            m = GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Msg.Err(m, True, 0)
        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            Dim m As String
            m = GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Msg.Err(m, True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Releases the rescaler and asks F_Application.Clean_GC to clean up; a False result is turned
    ''' into an exception so it is reported through the usual error message.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            If Not F_Application.Clean_GC Then
                Throw New System.Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception
            Dim m As String
            m = GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Msg.Err(m, True, 0)
        End Try
    End Sub

    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            Close()

        Catch ex As Exception
            Dim m As String
            m = GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Msg.Err(m, True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the controls from the fields and chooses the editing state. Example: group 5 with
    ''' description "" and displayed group 2 shows "Inserisci", hides Elimina, shows Sposta and
    ''' prefills "GRUPPO 5".
    ''' </summary>
    Private Sub VisualizzaInformazioniPulsante()
        Try
            _lblGruppoNumero.Text = "GRUPPO " + _numeroGruppo.ToString
            _txtDescrizione.Text = _descrizioneGruppo
            _chkPredefinito.Checked = _isPredefinito
            ' A blank or sentinel colour hides the swatch, so HexToColor is only asked to parse a
            ' real colour string here.
            If _colore.Trim = "" OrElse _colore = "--------" Then
                With _lblBackColor
                    .Visible = False
                End With
            Else
                With _lblBackColor
                    .BackColor = HexToColor(_colore)
                    .Visible = True
                End With
            End If
            _chkViewOnTablet.Checked = _viewOnTablet

            ' Each bit is isolated with And and divided by its own value, giving 0 or 1. Example:
            ' _impostazioni = 3 checks both boxes; 2 checks only the kitchen box.
            _chkViewOnShopRelax.Checked = If((_impostazioni And 1I) / 1I = 0, False, True)
            _chkSoloConCucinaAperta.Checked = If((_impostazioni And 2I) / 2I = 0, False, True)

            ' The description received by the constructor, not the text box, decides whether the
            ' group already exists.
            If (_descrizioneGruppo <> "") Then
                _bnInserisce.Text = "Aggiorna"
                _bnElimina.Visible = True
                _bnSposta.Visible = False
            Else
                _bnInserisce.Text = "Inserisci"
                _bnElimina.Visible = False
                If (_numeroGruppoVisualizzato <> 0) Then
                    _bnSposta.Visible = True
                Else
                    _bnSposta.Visible = False
                End If
                ' New groups get a default description, so the blank check on save passes unless
                ' the user clears the text.
                _txtDescrizione.Text = "GRUPPO " + _numeroGruppo.ToString
            End If

        Catch ex As Exception
            Dim m As String
            m = GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Msg.Err(m, True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the form's values; the only validation rejects a blank description, and focus returns
    ''' to the text box so it can be filled.
    ''' </summary>
    Private Sub _bnInserisce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
        Try
            'controllo descrizione valorizzata
            If _txtDescrizione.Text.Trim = "" Then
                Msg.Info("La descrizione del gruppo deve essere valorizzata", True, 0)
                _txtDescrizione.Focus()
            Else
                'call insert/update
                'Setto impostazioni
                Dim impostazioni As Integer = _impostazioni
                ' Sets or clears only its own bit, so other bits of the original bitmask survive.
                ' Example: 6 with ShopRelax checked and kitchen unchecked gives 6 Or 1 = 7, then 7
                ' And Not 2 = 5.
                impostazioni = IIf(Me._chkViewOnShopRelax.Checked, impostazioni Or 1I, CInt(impostazioni And (Not 1I)))
                impostazioni = IIf(Me._chkSoloConCucinaAperta.Checked, impostazioni Or 2I, CInt(impostazioni And (Not 2I)))

                ' The called routine reports its own errors and does not rethrow, so Close runs
                ' after a failed save as well as after a successful one.
                If (_descrizioneGruppo <> "") Then
                    Update_GruppoTouch(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione, _numeroGruppo, _txtDescrizione.Text, _chkPredefinito.Checked, _colore, _chkViewOnTablet.Checked, impostazioni)
                    Close()
                Else
                    Insert_GruppoTouch(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione, _numeroGruppo, _txtDescrizione.Text, _chkPredefinito.Checked, _colore, _chkViewOnTablet.Checked, impostazioni)
                    Close()
                End If
            End If
        Catch ex As Exception
            Dim m As String
            m = GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Msg.Err(m, True, 0)
        End Try
    End Sub

    Private Sub _bnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        Try
            ' Nothing is sent unless the user confirms; the form closes only after a confirmed
            ' delete.
            If (Msg.Question("Eliminare il gruppo e tutti i pulsanti contenuti?", True, 0)) Then
                Delete_GruppoTouch(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione, _numeroGruppo)
                Close()
            End If

        Catch ex As Exception
            Dim m As String
            m = GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Msg.Err(m, True, 0)
        End Try
    End Sub

    Private Sub _bnSposta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnSposta.Click
        Try
            If (Msg.Question("Spostare il gruppo attualmente visualizzato in questa posizione?", True, 0)) Then
                ' Sends this form's slot as @NUMGRUPPO and the displayed group as
                ' @NUMGRUPPOTOMOVE, matching the prompt that moves the displayed group into this
                ' position.
                Move_GruppoTouch(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione, _numeroGruppo, _numeroGruppoVisualizzato)
                Close()
            End If

        Catch ex As Exception
            Dim m As String
            m = GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Msg.Err(m, True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the update procedure of the family chosen by _MODE for the group keyed by client,
    ''' company, workstation and group number; the caller passes the client and company codes
    ''' upper-cased.
    ''' </summary>
    Private Sub Update_GruppoTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String, ByVal numeroGruppo As Byte, ByVal descrizione As String, ByVal isPredefinito As Boolean, ByVal colore As String, ByVal viewOnTablet As Boolean, ByVal impostazioni As Integer)

        ' Each call opens its own connection. Finally releases it through GestioneDB.KillConn whether or
        ' not the procedure fails.
        Dim CNT As SqlConnection = New SqlConnection : Try
            Dim SQL_COLONNE As String = "" : Dim SQL_VALORI As String = "" : Dim SQL_UPDATE As String = ""
            Dim parametersSQL() As SqlParameter

            CNT.ConnectionString = GestioneDB.CNS(0)
            CNT.Open()


            'preparo parametri
            ReDim parametersSQL(7)
            ' Eight base parameters (indices 0 to 7) are shared by both modes; the size argument
            ' matches the NChar/NVarChar width and is 0 for fixed-size types.
            parametersSQL(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            parametersSQL(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            parametersSQL(2) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, 10)
            parametersSQL(3) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)
            parametersSQL(4) = GestioneDB.GetPar__IN("@DESCRIZIONE", descrizione, SqlDbType.NVarChar, 100)
            parametersSQL(5) = GestioneDB.GetPar__IN("@PREDEFINITO", isPredefinito, SqlDbType.TinyInt, 0)
            parametersSQL(6) = GestioneDB.GetPar__IN("@COLORE", colore, SqlDbType.NVarChar, 8)
            parametersSQL(7) = GestioneDB.GetPar__IN("@VIEWONTABLET", viewOnTablet, SqlDbType.Bit, 0)

            Select Case (_MODE)
                Case 0
                    ' ReDim Preserve grows the array to nine entries without losing the eight
                    ' already built, so the bitmask can be appended last.
                    ReDim Preserve parametersSQL(8)
                    parametersSQL(8) = GestioneDB.GetPar__IN("@IMPOSTAZIONI", impostazioni, SqlDbType.Int, 0)
                    GestioneDB.EseguiSPInTransazione(CNT, Nothing, "SP_TOUCH_G_UPDATE_GRUPPO", parametersSQL, 0)
                Case 1
                    GestioneDB.EseguiSPInTransazione(CNT, Nothing, "SP_TOUCH_G2_UPDATE_GRUPPO", parametersSQL, 0)
            End Select

        Catch ex As Exception
            Dim m As String
            m = GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Msg.Err(m, True, 0)
        Finally
            GestioneDB.KillConn(CNT)
        End Try

    End Sub

    ''' <summary>
    ''' Same connection and parameter pattern as Update_GruppoTouch, but runs the insert procedures
    ''' to create the group in the free slot.
    ''' </summary>
    Private Sub Insert_GruppoTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String, ByVal numeroGruppo As Byte, ByVal descrizione As String, ByVal isPredefinito As Boolean, ByVal colore As String, ByVal viewOnTablet As Boolean, ByVal impostazioni As Integer)

        Dim CNT As SqlConnection = New SqlConnection : Try
            Dim SQL_COLONNE As String = "" : Dim SQL_VALORI As String = "" : Dim SQL_UPDATE As String = ""
            Dim parametersSQL() As SqlParameter

            CNT.ConnectionString = GestioneDB.CNS(0)
            CNT.Open()


            'preparo parametri
            ReDim parametersSQL(7)
            parametersSQL(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            parametersSQL(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            parametersSQL(2) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, 10)
            parametersSQL(3) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)
            parametersSQL(4) = GestioneDB.GetPar__IN("@DESCRIZIONE", descrizione, SqlDbType.NVarChar, 100)
            parametersSQL(5) = GestioneDB.GetPar__IN("@PREDEFINITO", isPredefinito, SqlDbType.Bit, 0)
            parametersSQL(6) = GestioneDB.GetPar__IN("@COLORE", colore, SqlDbType.NVarChar, 8)
            parametersSQL(7) = GestioneDB.GetPar__IN("@VIEWONTABLET", viewOnTablet, SqlDbType.Bit, 0)

            Select Case (_MODE)
                Case 0
                    ' Only mode 0 appends @IMPOSTAZIONI as the ninth parameter before running the
                    ' insert.
                    ReDim Preserve parametersSQL(8)
                    parametersSQL(8) = GestioneDB.GetPar__IN("@IMPOSTAZIONI", impostazioni, SqlDbType.Int, 0)
                    GestioneDB.EseguiSPInTransazione(CNT, Nothing, "SP_TOUCH_G_INSERT_GRUPPO", parametersSQL, 0)
                Case 1
                    GestioneDB.EseguiSPInTransazione(CNT, Nothing, "SP_TOUCH_G2_INSERT_GRUPPO", parametersSQL, 0)
            End Select

        Catch ex As Exception
            Dim m As String
            m = GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Msg.Err(m, True, 0)
        Finally
            GestioneDB.KillConn(CNT)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the group through the delete procedure of the current mode, passing only the four
    ''' key parameters.
    ''' </summary>
    Private Sub Delete_GruppoTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String, ByVal numeroGruppo As Byte)
        Dim CNT As SqlConnection = New SqlConnection : Try
            Dim SQL_COLONNE As String = "" : Dim SQL_VALORI As String = "" : Dim SQL_UPDATE As String = ""
            Dim parametersSQL() As SqlParameter

            CNT.ConnectionString = GestioneDB.CNS(0)
            CNT.Open()


            'preparo parametri
            ReDim parametersSQL(3)
            parametersSQL(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            parametersSQL(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            parametersSQL(2) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, 10)
            parametersSQL(3) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)

            Select Case (_MODE)
                Case 0
                    GestioneDB.EseguiSPInTransazione(CNT, Nothing, "SP_TOUCH_G_DELETE_GRUPPO", parametersSQL, 0)
                Case 1
                    GestioneDB.EseguiSPInTransazione(CNT, Nothing, "SP_TOUCH_G2_DELETE_GRUPPO", parametersSQL, 0)
            End Select

        Catch ex As Exception
            Dim m As String
            m = GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Msg.Err(m, True, 0)
        Finally
            GestioneDB.KillConn(CNT)
        End Try
    End Sub

    ''' <summary>
    ''' Moves a group using the four key parameters plus the number of the group to move into this
    ''' slot.
    ''' </summary>
    Private Sub Move_GruppoTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String, ByVal numeroGruppo As Byte, ByVal numeroGruppoVisualizzato As Byte)

        Dim CNT As SqlConnection = New SqlConnection : Try
            Dim SQL_COLONNE As String = "" : Dim SQL_VALORI As String = "" : Dim SQL_UPDATE As String = ""
            Dim parametersSQL() As SqlParameter

            CNT.ConnectionString = GestioneDB.CNS(0)
            CNT.Open()


            'preparo parametri
            ReDim parametersSQL(4)
            parametersSQL(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            parametersSQL(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            parametersSQL(2) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, 10)
            parametersSQL(3) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)
            parametersSQL(4) = GestioneDB.GetPar__IN("@NUMGRUPPOTOMOVE", numeroGruppoVisualizzato, SqlDbType.TinyInt, 0)

            Select Case (_MODE)
                Case 0
                    GestioneDB.EseguiSPInTransazione(CNT, Nothing, "SP_TOUCH_G_MOVE_GRUPPO", parametersSQL, 0)
                Case 1
                    GestioneDB.EseguiSPInTransazione(CNT, Nothing, "SP_TOUCH_G2_MOVE_GRUPPO", parametersSQL, 0)
            End Select

        Catch ex As Exception
            Dim m As String
            m = GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Msg.Err(m, True, 0)
        Finally
            GestioneDB.KillConn(CNT)
        End Try
    End Sub

    ''' <summary>
    ''' Handles clicks on both the container label and the swatch. Cancelling the dialog leaves
    ''' _colore unchanged; a chosen colour only updates _colore and the swatch here and reaches the
    ''' database on the next Inserisci or Aggiorna.
    ''' </summary>
    Private Sub _lblBackColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblContenitore.Click, _lblBackColor.Click
        Try
            If _ColorDialogFont.ShowDialog() = Windows.Forms.DialogResult.OK Then
                _colore = ColorToHex(_ColorDialogFont.Color)
                If _colore.Trim = "" OrElse _colore = "--------" Then
                    With _lblBackColor
                        .Visible = False
                    End With
                Else
                    With _lblBackColor
                        .BackColor = HexToColor(_colore)
                        .Visible = True
                    End With
                End If
            End If

        Catch ex As Exception
            Dim m As String
            m = GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Msg.Err(m, True, 0)
        End Try
    End Sub

    Private Sub _btnCancColore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnCancColore.Click
        Try
            ' Resetting to the sentinel hides the swatch, and the sentinel itself is sent as
            ' @COLORE on the next save.
            _colore = "--------"
            If _colore.Trim = "" OrElse _colore = "--------" Then
                With _lblBackColor
                    .Visible = False
                End With
            Else
                With _lblBackColor
                    .BackColor = HexToColor(_colore)
                    .Visible = True
                End With
            End If
        Catch ex As Exception
            Dim m As String
            m = GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Msg.Err(m, True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Builds AARRGGBB from the four channels, each padded to two digits by ByteToHex. Example:
    ''' opaque red (A=255, R=255, G=0, B=0) gives "FFFF0000".
    ''' </summary>
    Private Function ColorToHex(ByVal colorValue As Color) As String
        ColorToHex = "00000000"
        Try
            ColorToHex = ByteToHex(colorValue.A) & ByteToHex(colorValue.R) & ByteToHex(colorValue.G) & ByteToHex(colorValue.B)
            If ColorToHex.Length = 1 Then ColorToHex = "0" & ColorToHex
        Catch ex As Exception
            ColorToHex = "00"
        End Try
    End Function

    ''' <summary>
    ''' Upper-case hex of one byte, left-padded to two characters: 10 gives "A" and then "0A"; 255
    ''' gives "FF".
    ''' </summary>
    Private Function ByteToHex(ByVal byteValue As Byte) As String
        ByteToHex = "00"
        Try
            ByteToHex = byteValue.ToString("X")
            If ByteToHex.Length = 1 Then ByteToHex = "0" & ByteToHex
        Catch ex As Exception
            ByteToHex = "00"
        End Try
    End Function

    ''' <summary>
    ''' Reads the string as four two-character pairs in alpha, red, green, blue order, the same
    ''' layout ColorToHex writes. Example: "FFFF0000" gives A=255, R=255, G=0, B=0. Pairs HexToByte
    ''' cannot parse become 0 rather than raising.
    ''' </summary>
    Private Function HexToColor(ByVal colorHexValue As String) As Color
        HexToColor = Nothing
        Try
            Return Color.FromArgb(HexToByte(Mid(colorHexValue, 1, 2)), HexToByte(Mid(colorHexValue, 3, 2)), HexToByte(Mid(colorHexValue, 5, 2)), HexToByte(Mid(colorHexValue, 7, 2)))
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Function HexToByte(ByVal hexValue As String) As Byte
        HexToByte = 0
        Try
            ' One- or two-character strings are parsed as base 16, a single digit first padded to
            ' two; empty or longer input skips the Select and returns the initial 0. A short
            ' source string makes Mid return fewer characters, so "FF0000" leaves the last pair
            ' empty and blue 0.
            Select Case hexValue.Length
                Case 1, 2
                    If hexValue.Length = 1 Then hexValue = "0" & hexValue
                    Return Convert.ToByte(hexValue, 16)
            End Select
        Catch ex As Exception
            Return 0
        End Try
    End Function

End Class
