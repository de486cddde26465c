' Sets up the graphics of the main form's touch buttons and handles its minimize and close
' buttons. CaricaImmagini gives each _pbp_ control one image per visual state (normal, click,
' disabled, hover) from the A010_Principale image folder. Configuration flags and the _Mod_
' activity-mode fields decide which image set a shared button shows, or whether it is blanked and
' disabled. Those flags must hold their final values before CaricaImmagini runs, because it reads
' them once and sets the images at that moment. Every method here reports exceptions the same way:
' TraceErr formats the exception using _VG_errRoot and _VG_errMode, and Msg.Err shows the result.
Imports System.Data.OleDb
Imports System.Web.Script.Serialization
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports EldeRa
Imports Newtonsoft.Json
Imports System.Security.Cryptography

Partial Public Class A010_Principale
    Inherits System.Windows.Forms.Form

#Region "Caricamento Immagini"

    ''' <summary>
    ''' Each path is built by plain string concatenation: _VG_imageRoot followed by
    ''' "A010_Principale\" and the file name. The root therefore has to end with a path separator.
    ''' For example, a root of "img\" gives "img\A010_Principale\PSU_Mappe.png", but a root of "img"
    ''' would give "imgA010_Principale\PSU_Mappe.png". Most image sets share the base name of the
    ''' normal image and add the suffixes _CLK, _DIS and _MHR for click, disabled and hover.
    ''' </summary>
    Private Sub CaricaImmagini()
        ' One Try block covers every assignment. If any load throws, the buttons assigned before
        ' it keep their new images. The buttons after it are not touched in this call.
        Try

            ' Unconditional buttons always get the same four images, whatever the configuration.
            ' Only the order of the property assignments changes from button to button, and that
            ' order has no effect on the result.
            _pbp_T01.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_Mappe.png")
            _pbp_T01.DisableImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_Mappe_DIS.png")
            _pbp_T01.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_Mappe_MHR.png")
            _pbp_T01.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_Mappe_CLK.png")

            _pbp_T02.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_TipiPagamento.png")
            _pbp_T02.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_TipiPagamento_CLK.png")
            _pbp_T02.DisableImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_TipiPagamento_DIS.png")
            _pbp_T02.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_TipiPagamento_MHR.png")

            _pbp_T03_Timer.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_Reso.png")
            _pbp_T03_Timer.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_Reso_CLK.png")
            _pbp_T03_Timer.DisableImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_Reso_DIS.png")
            _pbp_T03_Timer.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_Reso_MHR.png")

            _pbp_T04.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_VenditaLibera.png")
            _pbp_T04.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_VenditaLibera_CLK.png")
            _pbp_T04.DisableImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_VenditaLibera_DIS.png")
            _pbp_T04.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_VenditaLibera_MHR.png")

            ' _pbp_T05 is one physical button with two possible roles. When
            ' _VG_TASTO_OMAGGIO_State is False it shows the grouped-sale set, otherwise it shows
            ' the gift set. Changing the flag later only changes the look if this method is called
            ' again.
            If _VG_TASTO_OMAGGIO_State = False Then

                _pbp_T05.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_VenditaRaggruppata.png")
                _pbp_T05.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_VenditaRaggruppata_CLK.png")
                _pbp_T05.DisableImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_VenditaRaggruppata_DIS.png")
                _pbp_T05.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_VenditaRaggruppata_MHR.png")
            Else
                _pbp_T05.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_Omaggio.png")
                _pbp_T05.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_Omaggio_CLK.png")
                _pbp_T05.DisableImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_Omaggio_DIS.png")
                _pbp_T05.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_Omaggio_MHR.png")

            End If

            '********************************
            'Tasto duplicascontrino riconfigurato
            '********************************
            If _VG_TASTO_DUPLICASCONTRINO_State = 0 Then
                ' The duplicate-receipt flag is compared with 0 as a number, not tested as a
                ' Boolean. A value of 0 picks the DuplicazioneScontrino set. Any other value, such
                ' as 1 or 2, picks the E05_RipristinoDL set.
                _pbp_T06.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_DuplicazioneScontrino.png")
                _pbp_T06.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_DuplicazioneScontrino_CLK.png")
                _pbp_T06.DisableImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_DuplicazioneScontrino_DIS.png")
                _pbp_T06.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_DuplicazioneScontrino_MHR.png")
            Else
                _pbp_T06.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\E05_RipristinoDL.png")
                _pbp_T06.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\E05_RipristinoDL_CLK.png")
                _pbp_T06.DisableImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\E05_RipristinoDL_DIS.png")
                _pbp_T06.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\E05_RipristinoDL_MHR.png")
            End If

            '********************************
            'Tasto Sblocca Tastiera checkbox
            '********************************
            _pbp_T07_Check.A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_SbloccaTouch.png")
            _pbp_T07_Check.A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_BloccaTouch.png")
            _pbp_T07_Check.A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_SbloccaTouch_MHR.png")
            _pbp_T07_Check.A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_BloccaTouch_MHR.png")
            _pbp_T07_Check.A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_SbloccaTouch_CLK.png")
            _pbp_T07_Check.A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_BloccaTouch_CLK.png")
            _pbp_T07_Check.A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_SbloccaTouch_DIS.png")
            _pbp_T07_Check.A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_BloccaTouch_DIS.png")

            _pbp_T08_Timer.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_Clienti.png")
            _pbp_T08_Timer.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_Clienti_CLK.png")
            _pbp_T08_Timer.DisableImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_Clienti_DIS.png")
            _pbp_T08_Timer.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_Clienti_MHR.png")

            ' When _VG_TOUCHTABACCHI_Attivo is on, _pbp_T09 shows the Dispenser images in place of
            ' the sale-by-value images.
            If Not _VG_TOUCHTABACCHI_Attivo Then
                _pbp_T09.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_VenditaValore.png")

                _pbp_T09.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_VenditaValore_CLK.png")
                _pbp_T09.DisableImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_VenditaValore_DIS.png")
                _pbp_T09.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_VenditaValore_MHR.png")
            Else
                _pbp_T09.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\Dispenser.png")
                _pbp_T09.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\Dispenser_CLK.png")
                _pbp_T09.DisableImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\Dispenser_DIS.png")
                _pbp_T09.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\Dispenser_MHR.png")
            End If
            ' These file names contain an accented character, so the files on disk must use
            ' exactly the same spelling.
            _pbp_T10.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_AumentaQuantità.png")
            _pbp_T10.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_AumentaQuantità_CLK.png")
            _pbp_T10.DisableImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_AumentaQuantità_DIS.png")
            _pbp_T10.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_AumentaQuantità_MHR.png")

            _pbp_T11_Timer.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_CancellaRiga.png")
            _pbp_T11_Timer.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_CancellaRiga_CLK.png")
            _pbp_T11_Timer.DisableImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_CancellaRiga_DIS.png")
            _pbp_T11_Timer.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_CancellaRiga_MHR.png")

            _pbp_T12.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_ScontinoParlante.png")
            _pbp_T12.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_ScontinoParlante_CLK.png")
            _pbp_T12.DisableImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_ScontinoParlante_DIS.png")
            _pbp_T12.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_ScontinoParlante_MHR.png")

            _pbp_T13.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_ResTo.png")
            _pbp_T13.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_ResTo_CLK.png")
            _pbp_T13.DisableImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_ResTo_DIS.png")
            _pbp_T13.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_ResTo_MHR.png")

            _pbp_T14.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_RegistratoriCassa.png")
            _pbp_T14.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_RegistratoriCassa_CLK.png")
            _pbp_T14.DisableImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_RegistratoriCassa_DIS.png")
            _pbp_T14.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\PSU_RegistratoriCassa_MHR.png")

            ' This set uses lowercase _normal, _click, _disabled and _hover suffixes in place of
            ' the _CLK/_DIS/_MHR style. A renamed file must follow whichever style its button
            ' already uses.
            _pbp_X01.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\aprivendita_normal.png")
            _pbp_X01.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\aprivendita_click.png")
            _pbp_X01.DisableImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\aprivendita_disabled.png")
            _pbp_X01.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\aprivendita_hover.png")

            ' _VG_SCONTRINO_RESTTICKET_Attiva decides between the RestTicket images and the
            ' beach-map images for _pbp_X02.
            If _VG_SCONTRINO_RESTTICKET_Attiva Then
                _pbp_X02.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\RestTicket.png")
                _pbp_X02.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\RestTicket_CLK.png")
                _pbp_X02.DisableImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\RestTicket_DIS.png")
                _pbp_X02.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\RestTicket_MHR.png")
            Else
                _pbp_X02.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\mappa_spiaggia_normal.png")
                _pbp_X02.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\mappa_spiaggia_click.png")
                _pbp_X02.DisableImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\mappa_spiaggia_disabled.png")
                _pbp_X02.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\mappa_spiaggia_hover.png")
            End If

            _pbp_X03.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\Settaggi.png")
            _pbp_X03.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\Settaggi_CLK.png")
            _pbp_X03.DisableImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\Settaggi_DIS.png")
            _pbp_X03.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\Settaggi_MHR.png")

            _pbp_X04.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\Documenti.png")
            _pbp_X04.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\Documenti_CLK.png")
            _pbp_X04.DisableImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\Documenti_DIS.png")
            _pbp_X04.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\Documenti_MHR.png")

            _pbp_X05.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\Stampe.png")
            _pbp_X05.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\Stampe_CLK.png")
            _pbp_X05.DisableImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\Stampe_DIS.png")
            _pbp_X05.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\Stampe_MHR.png")

            _pbp_LOGIN.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\Login.png")
            _pbp_LOGIN.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\Login_CLK.png")
            _pbp_LOGIN.DisableImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\Login_DIS.png")
            _pbp_LOGIN.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\Login_MHR.png")

            ' The split-bill button needs bar or restaurant mode, and beauty mode must be off. Or
            ' and And are not short-circuit here, so every flag is evaluated. For example,
            ' _Mod_BAR True with _Mod_BEAUTY True gives True And False, which is False, so the
            ' button is blanked.
            If (_Mod_BAR Or _Mod_RISTORANTE) And Not _Mod_BEAUTY Then
                _pbp_X07_Timer.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\conti_separati_normal.png")
                _pbp_X07_Timer.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\conti_separati_click.png")
                _pbp_X07_Timer.DisableImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\conti_separati_disabled.png")
                _pbp_X07_Timer.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\conti_separati_hover.png")
            Else
                ' The images are set to Nothing in addition to disabling the button, so it shows
                ' no picture at all. This method only ever sets Enabled to False. Re-enabling the
                ' control, if it is needed, has to happen somewhere else.
                _pbp_X07_Timer.BackgroundImage = Nothing
                _pbp_X07_Timer.MouseClickImage = Nothing
                _pbp_X07_Timer.DisableImage = Nothing
                _pbp_X07_Timer.MouseHoverImage = Nothing
                _pbp_X07_Timer.Enabled = False
            End If

            ' Takeaway appears only in restaurant mode without beauty mode. Bar mode alone blanks
            ' and disables it.
            If _Mod_RISTORANTE And Not _Mod_BEAUTY Then
                _pbp_X08.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\Asporto.png")
                _pbp_X08.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\Asporto_CLK.png")
                _pbp_X08.DisableImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\Asporto_DIS.png")
                _pbp_X08.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\Asporto_MHR.png")

            Else
                _pbp_X08.BackgroundImage = Nothing
                _pbp_X08.MouseClickImage = Nothing
                _pbp_X08.DisableImage = Nothing
                _pbp_X08.MouseHoverImage = Nothing
                _pbp_X08.Enabled = False
            End If

            ' The same restaurant-and-not-beauty test is evaluated again for the menu button. It
            ' gives the same result as the test for _pbp_X08 in the same call.
            If _Mod_RISTORANTE And Not _Mod_BEAUTY Then
                _pbp_X09.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\Menu.png")
                _pbp_X09.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\Menu_CLK.png")
                _pbp_X09.DisableImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\Menu_DIS.png")
                _pbp_X09.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\Menu_MHR.png")
            Else
                _pbp_X09.BackgroundImage = Nothing
                _pbp_X09.MouseClickImage = Nothing
                _pbp_X09.DisableImage = Nothing
                _pbp_X09.MouseHoverImage = Nothing
                _pbp_X09.Enabled = False
            End If

            ' _VG_LYBRO_Attiva takes priority over every activity mode. When it is off, bar or
            ' restaurant mode alone selects the order-inhibit images, and _Mod_BEAUTY is not
            ' checked. For example, with Lybro off, BAR True and BEAUTY True, this button gets
            ' InibisciComanda while _pbp_X07_Timer is blanked.
            If _VG_LYBRO_Attiva Then
                _pbp_X10.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\Lybro.png")
                _pbp_X10.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\Lybro_CLK.png")
                _pbp_X10.DisableImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\Lybro_DIS.png")
                _pbp_X10.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\Lybro_MHR.png")
            Else

                If _Mod_BAR Or _Mod_RISTORANTE Then
                    _pbp_X10.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\InibisciComanda.png")
                    _pbp_X10.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\InibisciComanda_CLK.png")
                    _pbp_X10.DisableImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\InibisciComanda_DIS.png")
                    _pbp_X10.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\InibisciComanda_MHR.png")
                Else
                    _pbp_X10.BackgroundImage = Nothing
                    _pbp_X10.MouseClickImage = Nothing
                    _pbp_X10.DisableImage = Nothing
                    _pbp_X10.MouseHoverImage = Nothing
                    _pbp_X10.Enabled = False
                End If

            End If

            ' The fixed-menu button follows the same restaurant-and-not-beauty rule as the
            ' takeaway and menu buttons.
            If _Mod_RISTORANTE And Not _Mod_BEAUTY Then
                _pbp_X11.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\MenuFIX.png")
                _pbp_X11.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\MenuFIX_CLK.png")
                _pbp_X11.DisableImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\MenuFIX_DIS.png")
                _pbp_X11.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\MenuFIX_MHR.png")
            Else
                _pbp_X11.BackgroundImage = Nothing
                _pbp_X11.MouseClickImage = Nothing
                _pbp_X11.DisableImage = Nothing
                _pbp_X11.MouseHoverImage = Nothing
                _pbp_X11.Enabled = False
            End If

            ' _pbp_X12 has no condition and is always loaded. It is the last assignment, so it is
            ' also the one most often skipped when an earlier load throws.
            _pbp_X12.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\SafePay.png")
            _pbp_X12.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\SafePay_CLK.png")
            _pbp_X12.DisableImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\SafePay_DIS.png")
            _pbp_X12.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A010_Principale\SafePay_MHR.png")

        Catch ex As Exception
            ' A failed load is reported once here, and the method then returns normally. Buttons
            ' that were never assigned keep whatever images they had before.
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

#End Region

#Region "Tasti Funzione di Base"

    ''' <summary>
    ''' Minimizing only changes the WindowState. The form stays open and keeps its state.
    ''' </summary>
    Public Sub _pbp_MinimizeForm_Click(sender As Object, e As EventArgs) Handles _pbp_MinimizeForm.Click

        Try
            Me.WindowState = FormWindowState.Minimized
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Close runs the form's closing events synchronously, so an exception thrown from those
    ''' handlers surfaces inside this Try and is reported through Msg.Err.
    ''' </summary>
    Private Sub _pbp_CloseForm_Click(sender As Object, e As EventArgs) Handles _pbp_CloseForm.Click

        Try
            Me.Close()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

End Class
