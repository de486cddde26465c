' Drives the touch sales panel: a scroll control steps through numbered button groups, a dialog
' inserts or edits a button in the shown group, and a numeric keypad builds the sale quantity.
' Stored procedures read groups and buttons, set the default group, and insert, update or delete
' buttons identified by group and X/Y position. Each database wrapper opens its own connection
' from CNS(0), builds input parameters, runs one procedure, reports any exception through Msg.Err
' and closes the connection in Finally. State shared across handlers includes _gruppoVisualizzato,
' _matriceGruppi, _QTA, _FIRSTClick and MODALITAFUNZIONAMENTO.
#Region " Imports "

Imports System.Math
Imports System.Data.SqlClient

Imports Retail.CTRL_Rotella2
Imports Retail.CTRL_TastieraNUM

#End Region

Partial Public Class A019_TouchTabacchi
    Inherits System.Windows.Forms.UserControl

#Region " Members "

    Public Delegate Sub TOUCHTABACCHI_PULSANTE_CLICKEventHandler(ByVal NomePulsante As String)

    ''' <summary>
    ''' Signature of the event raised when the button dialog asks for a product record to be opened;
    ''' the forwarding handler always passes inModifica as False.
    ''' </summary>
    Public Delegate Sub richiestaAperturaRemotaAnagraficaProdottoEventHandler(ByVal codiceProdotto As String, ByVal inModifica As Boolean)

    'gestione separata delle nostre magiche rotelle
    Private Sub _CTRLTouch_MAGIC_SCROLL(ByVal direzione As Byte) Handles _CTRLTouch2.MAGIC_SCROLL

        ' Directions 0 and 2 step to the previous used group, 1 and 3 to the next one; any other
        ' value does nothing. Used slots are those of _matriceGruppi whose text is not empty,
        ' indexed 1 to 30.
        Try

            ' Group 0 means no group is shown, so there is no starting point to scroll from.
            If _gruppoVisualizzato = 0 Then Exit Sub

            Select Case direzione
                Case 0, 2 'pagina precedente
                    'devo ciclare
                    'ciclo da _gruppoVisualizzato-1, fino ad incontrare il primo libero
                    For i As Integer = _gruppoVisualizzato - 1 To 1 Step -1
                        ' The first non-empty slot below the current one wins, so empty slots
                        ' between groups are skipped.
                        If _matriceGruppi(i) <> "" Then
                            ' The current group is updated before the refresh, which takes no
                            ' argument, while CaricaPulsantiGruppo receives the index directly.
                            _gruppoVisualizzato = i

                            'refresh della visualizzazione
                            AggiornaVisualizzazioneGruppi()

                            'attivo il pannello
                            CaricaPulsantiGruppo(i)
                            Exit Sub
                        End If
                    Next

                    'se sono qui ho dovuto ciclare fin a qui!
                    For i As Integer = 30 To _gruppoVisualizzato + 1 Step -1
                        If _matriceGruppi(i) <> "" Then
                            _gruppoVisualizzato = i

                            'refresh della visualizzazione
                            AggiornaVisualizzazioneGruppi()

                            'attivo il pannello
                            CaricaPulsantiGruppo(i)
                            Exit Sub
                        End If
                    Next

                ' Mirror of the previous case, searching upwards and then wrapping to slot 1.
                ' Example: current 20 with slots 5 and 20 used: 21 to 30 are empty, so the second
                ' loop stops at 5. If the current group is the only used one, neither loop matches
                ' and the display stays unchanged.
                Case 1, 3 'pagina successiva
                    'devo ciclare
                    'ciclo da _gruppoVisualizzato+1, fino ad incontrare il primo libero
                    For i As Integer = _gruppoVisualizzato + 1 To 30
                        If _matriceGruppi(i) <> "" Then
                            _gruppoVisualizzato = i

                            'refresh della visualizzazione
                            AggiornaVisualizzazioneGruppi()

                            'attivo il pannello
                            CaricaPulsantiGruppo(i)
                            Exit Sub
                        End If
                    Next

                    'se sono qui ho dovuto ciclare fin a qui!
                    For i As Integer = 1 To _gruppoVisualizzato - 1
                        If _matriceGruppi(i) <> "" Then
                            _gruppoVisualizzato = i

                            'refresh della visualizzazione
                            AggiornaVisualizzazioneGruppi()

                            'attivo il pannello
                            CaricaPulsantiGruppo(i)
                            Exit Sub
                        End If
                    Next
            End Select

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

#End Region

#Region " Costructor & Destructor "

#Region "dichiarazione eventi"

    ''' <summary>
    ''' Opens the button settings dialog modally for the shown group, passing the update flag, the
    ''' nine shape flags and the button, then reloads the group so any saved change appears on the
    ''' panel.
    ''' </summary>
    Private Sub _CTRLTouch_INSERISCI_MODIFICA_PULSANTE(ByVal inAggiornamento As Boolean, ByVal pulsante As PanelTouch2.PULSANTE, ByVal forma_00_OK As Boolean, ByVal forma_01_OK As Boolean, ByVal forma_02_OK As Boolean, ByVal forma_03_OK As Boolean, ByVal forma_04_OK As Boolean, ByVal forma_05_OK As Boolean, ByVal forma_06_OK As Boolean, ByVal forma_07_OK As Boolean, ByVal forma_08_OK As Boolean) Handles _CTRLTouch2.INSERISCI_MODIFICA_PULSANTE

        Dim pulsaNew As PanelTouch.PULSANTE

        Try

            ' Without a shown group there is no group number to give the dialog.
            If _gruppoVisualizzato = 0 Then Exit Sub

            frmImpostazioniPulsante = New A015_Touch_GestionePulsante(Me, Nothing, 0, 0, _gruppoVisualizzato, inAggiornamento, pulsaNew, forma_00_OK, forma_01_OK, forma_02_OK, forma_03_OK, forma_04_OK, forma_05_OK, forma_06_OK, forma_07_OK, forma_08_OK, pulsante, A015_Touch_GestionePulsante.TIPO_FINESTRA.TASTO)
            frmImpostazioniPulsante.ShowDialog(Me)
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
            ' explicitly.
            frmImpostazioniPulsante.Dispose()
            ' Clearing the field also detaches the WithEvents handler bound to the dialog's
            ' product request event.
            frmImpostazioniPulsante = Nothing

            ' Reload from the database after the dialog closes, whether or not anything was saved.
            CaricaPulsantiGruppo(_gruppoVisualizzato)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Forwards the dialog's request for a product record as this control's own event, always as a
    ''' view rather than an edit.
    ''' </summary>
    Private Sub CONNrichiestaAperturaRemotaAnagraficaProdotto(ByVal codiceProdotto As String) Handles frmImpostazioniPulsante.richiestaAperturaRemotaAnagraficaProdotto

        Try

            RaiseEvent richiestaAperturaRemotaAnagraficaProdotto(codiceProdotto, False)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

#End Region

#End Region

#Region " Private Methods "

#Region " Get "

    ''' <summary>
    ''' Returns the table GRUPPI_TOUCH filled by SP_TOUCH_G2_SELECT_GRUPPI for the client, company
    ''' and workstation. On failure the error is shown and whatever the table holds, possibly
    ''' nothing, is still returned.
    ''' </summary>
    Private Function Get_DT_GruppiTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String) As DataTable

        Dim dt As New DataTable("GRUPPI_TOUCH")
        Dim cn As New SqlClient.SqlConnection

        Try
            ' Every wrapper here uses the first entry of CNS as its connection string.
            cn.ConnectionString = CNS(0)
            cn.Open()
            Dim cmd(2) As SqlParameter

            ' Client and company codes are sent as NChar(3) and the workstation code as NChar(10),
            ' the same in every wrapper of this class.
            cmd(0) = GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            cmd(1) = GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            cmd(2) = GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, 10)

            FillDataTableBySPInTransazione(cn, Nothing, "SP_TOUCH_G2_SELECT_GRUPPI", cmd, dt)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' In Finally, so the connection is closed both after success and after a reported
            ' failure.
            KillConn(cn)
        End Try

        Return dt

    End Function

    ''' <summary>
    ''' Marks one group number as the default for the client, company and workstation through
    ''' SP_TOUCH_G2_SET_PREDEFINITO; errors are only shown.
    ''' </summary>
    Private Sub Set_GruppoTouch_predefinito(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String, ByVal numeroGruppo As Byte)

        Dim cn As New SqlClient.SqlConnection

        Try
            cn.ConnectionString = CNS(0)
            cn.Open()
            Dim cmd(3) As SqlParameter

            cmd(0) = GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            cmd(1) = GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            cmd(2) = GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, 10)
            ' TinyInt parameters are given size 0, and the group number travels as a Byte, 0 to
            ' 255.
            cmd(3) = GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)

            EseguiSPInTransazione(cn, Nothing, "SP_TOUCH_G2_SET_PREDEFINITO", cmd, 0)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(cn)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the table PULSANTI_TOUCH holding the buttons of one group for the workstation; on
    ''' failure it is returned after the error message, as filled so far.
    ''' </summary>
    Private Function Get_DT_PulsantiTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String, ByVal numeroGruppo As Byte) As DataTable

        Dim dt As New DataTable("PULSANTI_TOUCH")
        Dim cn As New SqlClient.SqlConnection

        Try
            cn.ConnectionString = CNS(0)
            cn.Open()
            Dim cmd(3) As SqlParameter

            cmd(0) = GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            cmd(1) = GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            cmd(2) = GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, 10)
            cmd(3) = GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)

            FillDataTableBySPInTransazione(cn, Nothing, "SP_TOUCH_P2_SELECT_PULSANTI", cmd, dt)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(cn)
        End Try

        Return dt

    End Function

#End Region

#Region " Set "

    ''' <summary>
    ''' Rewrites one button, located by group and its old X/Y, passing shape, code, text, image,
    ''' price, quantity and the extra field, with the new X/Y sent as separate parameters.
    ''' </summary>
    Private Sub Update_PulsanteTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String _
                                     , ByVal numeroGruppo As Byte, ByVal oldX As Byte, ByVal oldY As Byte, ByVal forma As Byte, ByVal codice As String _
                                     , ByVal testo As String, ByVal immagine As String, ByVal prezzo As Decimal, ByVal quantita As Decimal _
                                     , ByVal futureUse As String, ByVal newX As Byte, ByVal newY As Byte)

        Dim cn As New SqlClient.SqlConnection

        Try
            cn.ConnectionString = CNS(0)
            cn.Open()
            Dim cmd(14) As SqlParameter

            cmd(0) = GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            cmd(1) = GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            cmd(2) = GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, 10)
            cmd(3) = GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)
            cmd(4) = GetPar__IN("@OLDX", oldX, SqlDbType.TinyInt, 0)
            cmd(5) = GetPar__IN("@OLDY", oldY, SqlDbType.TinyInt, 0)
            cmd(6) = GetPar__IN("@FORMA", forma, SqlDbType.TinyInt, 0)
            cmd(7) = GetPar__IN("@CODICE", codice, SqlDbType.NVarChar, 100)
            cmd(8) = GetPar__IN("@TESTO", testo, SqlDbType.NVarChar, 100)
            cmd(9) = GetPar__IN("@IMMAGINE", immagine, SqlDbType.NVarChar, 255)
            ' Price and quantity are Decimal in code but sent as SQL Float.
            cmd(10) = GetPar__IN("@PREZZO", prezzo, SqlDbType.Float, 0)
            cmd(11) = GetPar__IN("@QUANTITA", quantita, SqlDbType.Float, 0)
            ' The extra field is sent as NChar(16).
            cmd(12) = GetPar__IN("@FU", futureUse, SqlDbType.NChar, 16)
            cmd(13) = GetPar__IN("@NEWX", newX, SqlDbType.TinyInt, 0)
            cmd(14) = GetPar__IN("@NEWY", newY, SqlDbType.TinyInt, 0)

            EseguiSPInTransazione(cn, Nothing, "SP_TOUCH_P2_UPDATE_PULSANTE", cmd, 0)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(cn)
        End Try

    End Sub

    ''' <summary>
    ''' Adds a button at the given X/Y of a group with the same content fields as the update, but
    ''' without a second coordinate pair.
    ''' </summary>
    Private Sub Insert_PulsanteTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String _
                                     , ByVal numeroGruppo As Byte, ByVal X As Byte, ByVal Y As Byte, ByVal forma As Byte, ByVal codice As String _
                                     , ByVal testo As String, ByVal immagine As String, ByVal prezzo As Decimal, ByVal quantita As Decimal _
                                     , ByVal futureUse As String)

        Dim cn As New SqlClient.SqlConnection

        Try
            cn.ConnectionString = CNS(0)
            cn.Open()
            Dim cmd(12) As SqlParameter

            cmd(0) = GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            cmd(1) = GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            cmd(2) = GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, 10)
            cmd(3) = GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)
            cmd(4) = GetPar__IN("@X", X, SqlDbType.TinyInt, 0)
            cmd(5) = GetPar__IN("@Y", Y, SqlDbType.TinyInt, 0)
            cmd(6) = GetPar__IN("@FORMA", forma, SqlDbType.TinyInt, 0)
            cmd(7) = GetPar__IN("@CODICE", codice, SqlDbType.NVarChar, 100)
            cmd(8) = GetPar__IN("@TESTO", testo, SqlDbType.NVarChar, 100)
            cmd(9) = GetPar__IN("@IMMAGINE", immagine, SqlDbType.NVarChar, 255)
            cmd(10) = GetPar__IN("@PREZZO", prezzo, SqlDbType.Float, 0)
            cmd(11) = GetPar__IN("@QUANTITA", quantita, SqlDbType.Float, 0)
            cmd(12) = GetPar__IN("@FU", futureUse, SqlDbType.NChar, 16)

            EseguiSPInTransazione(cn, Nothing, "SP_TOUCH_P2_INSERT_PULSANTE", cmd, 0)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(cn)
        End Try

    End Sub

    ''' <summary>
    ''' Removes the button found at the given X/Y of a group; only the key fields are sent.
    ''' </summary>
    Private Sub Delete_PulsanteTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String, ByVal numeroGruppo As Byte, ByVal X As Byte, ByVal Y As Byte)

        Dim cn As New SqlClient.SqlConnection

        Try
            cn.ConnectionString = CNS(0)
            cn.Open()
            Dim cmd(5) As SqlParameter

            cmd(0) = GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            cmd(1) = GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            cmd(2) = GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, 10)
            cmd(3) = GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)
            cmd(4) = GetPar__IN("@X", X, SqlDbType.TinyInt, 0)
            cmd(5) = GetPar__IN("@Y", Y, SqlDbType.TinyInt, 0)

            EseguiSPInTransazione(cn, Nothing, "SP_TOUCH_P2_DELETE_PULSANTE", cmd, 0)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(cn)
        End Try

    End Sub

#End Region

#Region " Generic "

    ''' <summary>
    ''' Reads the supplier article code for a product through an output parameter of
    ''' SP_GET_CODE_ARTICOLOFORNITORE. Returns an empty string when the call fails.
    ''' </summary>
    Private Function Get_CodiceFornitore(ByVal codiceProdotto As String) As String

        Dim codiceFornitore As String = ""
        Dim cn As New SqlConnection

        Try
            cn.ConnectionString = CNS(0)
            cn.Open()
            Dim cmd(1) As SqlParameter

            cmd(0) = GetPar__IN("@codarticolo", codiceProdotto, SqlDbType.NChar, 16)
            cmd(1) = GetPar_OUT("@codartfor", codiceFornitore, SqlDbType.NChar, 16)

            EseguiSPInTransazione(cn, Nothing, "SP_GET_CODE_ARTICOLOFORNITORE", cmd, 0)

            ' The output value is read only after the procedure ran; if it comes back as DBNull,
            ' CStr throws, the error is shown and the empty initial value is returned.
            codiceFornitore = CStr(cmd(1).Value)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(cn)
        End Try

        Return codiceFornitore

    End Function

#End Region

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Builds an eight-character AARRGGBB string from a color, two uppercase hex digits per
    ''' channel. Example: alpha 255, red 0, green 128, blue 255 gives FF0080FF.
    ''' </summary>
    Private Function ColorToHex(ByVal colorValue As Color) As String

        Dim ColorHexValue As String = "00000000"

        Try
            ColorHexValue = ByteToHex(colorValue.A) & ByteToHex(colorValue.R) & ByteToHex(colorValue.G) & ByteToHex(colorValue.B)
            If ColorHexValue.Length = 1 Then
                ColorHexValue = "0" & ColorHexValue
            End If

        Catch ex As Exception
            ' On an exception the result is only two characters, not eight.
            ColorHexValue = "00"
        End Try

        Return ColorHexValue

    End Function

    ''' <summary>
    ''' Format X gives uppercase hex without padding, so values below 16 get a leading zero: 10
    ''' gives A, then 0A.
    ''' </summary>
    Private Function ByteToHex(ByVal byteValue As Byte) As String

        Dim byteHexValue As String = "00"

        Try
            byteHexValue = byteValue.ToString("X")
            If byteHexValue.Length = 1 Then
                byteHexValue = "0" & byteHexValue
            End If

        Catch ex As Exception
            byteHexValue = "00"
        End Try

        Return byteHexValue

    End Function

    ''' <summary>
    ''' Reverses ColorToHex by reading four two-character pairs with the 1-based Mid, in the order
    ''' alpha, red, green, blue. Example: FF0080FF gives alpha 255, red 0, green 128, blue 255.
    ''' </summary>
    Private Function HexToColor(ByVal colorHexValue As String) As Color

        Dim colorValue As New Color

        Try

            ' A short input makes Mid return short or empty pairs, which HexToByte turns into 0,
            ' so missing channels become 0 instead of failing.
            colorValue = Color.FromArgb(HexToByte(Mid(colorHexValue, 1, 2)), HexToByte(Mid(colorHexValue, 3, 2)), HexToByte(Mid(colorHexValue, 5, 2)), HexToByte(Mid(colorHexValue, 7, 2)))

        Catch ex As Exception
            ' On failure the result is the empty default Color.
            colorValue = New Color

        End Try

        Return colorValue

    End Function

    ''' <summary>
    ''' Only one- or two-character strings are converted; any other length gives 0, and invalid hex
    ''' digits throw inside Convert.ToByte and are turned into 0 as well. Example: F becomes 0F,
    ''' which is 15.
    ''' </summary>
    Private Function HexToByte(ByVal hexValue As String) As Byte

        Dim ret As Byte = 0

        Try
            Select Case hexValue.Length

                Case 1, 2
                    If hexValue.Length = 1 Then
                        hexValue = "0" & hexValue
                    End If

                    ret = Convert.ToByte(hexValue, 16)

            End Select

        Catch ex As Exception
            ret = 0
        End Try

        Return ret

    End Function

#End Region

    ''' <summary>
    ''' A short click toggles MODALITAFUNZIONAMENTO when the VENDITA_BLOCCATOUCH permission is set
    ''' and otherwise forces it to False. A long click is for debugging only: it refreshes the motor
    ''' list and writes the ready motor numbers as one line into the debug list.
    ''' </summary>
    Private Sub _btnPULS_AUX_ClickPlus(ByVal sender As Object, ByVal e As System.EventArgs, ByVal longClick As Boolean) Handles _btnPULS_AUX.ClickPlus

        Try

            If longClick = False Then
                If _permessi.VENDITA_BLOCCATOUCH = True Then

                    MODALITAFUNZIONAMENTO = Not MODALITAFUNZIONAMENTO

                Else

                    MODALITAFUNZIONAMENTO = False

                End If

            Else 'longClick

                ' Long clicks do nothing unless the vending device debug flag is on.
                If _VG_GMVENDING_DEVICE_EnableDebug = False Then Exit Sub

                REFRESH_AVAILABLE_MOTORS(SOLO_NON_VUOTI, True, True, True, True, True, False)

                'qui ho elenco letto! mostro elenco
                Dim strElenco As String = ""
                If Not IsNothing(READYMotors) Then
                    For Each i As Integer In READYMotors
                        strElenco &= i.ToString & " "
                    Next
                End If
                ' The line is added even when no motor is ready, in which case it is empty.
                _lsbDEBUG.Items.Add(strElenco)
                Me.Refresh()

            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Leaves the touch panel: operating mode off, quantity back to 1, panel hidden, focus handed
    ''' back to the main form.
    ''' </summary>
    Private Sub _ppb_TornaInVendita_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ppb_TornaInVendita.Click

        Try

            MODALITAFUNZIONAMENTO = False
            RESET_QTA(Nothing, Nothing)

            Me.Visible = False

            ' The parent is cast to A010_Principale; if it is another type the cast throws and the
            ' error is shown through the Catch.
            CType(Me.Parent, Retail.A010_Principale).RESTITUISCI_FOCUS()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' The total box never keeps focus; as soon as it receives it, focus is sent back to the main
    ''' form.
    ''' </summary>
    Private Sub _txtTotale_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtTotale.GotFocus

        Try

            CType(Me.Parent, Retail.A010_Principale).RESTITUISCI_FOCUS()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Click and DoubleClick of all ten digit buttons land here, and each event adds one digit.
    ''' </summary>
    Private Sub _btnPULS_N_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnPULS_0.DoubleClick _
        , _btnPULS_5.DoubleClick _
        , _btnPULS_9.DoubleClick, _btnPULS_4.DoubleClick, _btnPULS_8.DoubleClick, _btnPULS_3.DoubleClick _
        , _btnPULS_7.DoubleClick, _btnPULS_2.DoubleClick, _btnPULS_6.DoubleClick, _btnPULS_1.DoubleClick _
        , _btnPULS_0.Click _
        , _btnPULS_5.Click _
        , _btnPULS_9.Click, _btnPULS_4.Click, _btnPULS_8.Click, _btnPULS_3.Click _
        , _btnPULS_7.Click, _btnPULS_2.Click, _btnPULS_6.Click, _btnPULS_1.Click

        Try

            ' The digit is character 10 of the control name, right after the nine characters of
            ' _btnPULS_, so _btnPULS_7 gives 7.
            Dim NumPremuto As String = Mid(CType(CType(sender, System.Windows.Forms.Control), System.Windows.Forms.Control).Name, 10, 1)

            ' The first press after a reset replaces the default 1; later presses append while the
            ' quantity has 1 to 3 characters, so at most 4 digits. Example: 2, 5, 0, 3 gives 2503,
            ' and a fifth press resets to 1.
            If _FIRSTClick = False Then

                Select Case Len(_QTA)

                    Case 1, 2, 3

                        _QTA = _QTA & NumPremuto

                    Case Else

                        RESET_QTA(Nothing, Nothing)
                        ' Exit skips the refresh below, which RESET_QTA has already done.
                        Exit Sub

                End Select

            Else

                _QTA = NumPremuto
                _FIRSTClick = False

            End If

            ' A lone 0 becomes 10, which can only happen on the first press after a reset;
            ' following digits are then appended to 10.
            If _QTA = "0" Then _QTA = "10"

            REFRESH_QTA()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Sets the quantity back to 1 and arms the next digit press to replace it; also called
    ''' directly with Nothing arguments when returning to sales.
    ''' </summary>
    Private Sub RESET_QTA(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnPULS_C.Click

        Try

            _QTA = "1"
            _FIRSTClick = True
            REFRESH_QTA()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub REFRESH_QTA()

        Try

            ' Shows the quantity prefixed by x, for example x 25.
            _lblQTA.Text = "x " & _QTA.ToString

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

End Class
