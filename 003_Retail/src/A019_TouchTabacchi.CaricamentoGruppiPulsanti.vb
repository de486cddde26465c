' Runs a touch sales panel that has eight group buttons along the side and a PanelTouch2 grid
' (_CTRLTouch2) showing the product buttons of one group. On load it styles the controls and reads
' the group table into three parallel arrays indexed by group number (name, mark colour, tablet
' flag). It then picks the default group and fills the grid from that group's button table.
' Group-button clicks change which group is shown, change the default group or open the group
' editor, depending on MODALITAFUNZIONAMENTO. Group number 0 stands for "no group", because a Byte
' compared with Nothing is compared with 0.
Partial Public Class A019_TouchTabacchi
    Inherits System.Windows.Forms.UserControl

#Region "Dichiarazioni"

#End Region

#Region "Main"

    ''' <summary>
    ''' Order matters: images and colours are loaded first, so the group buttons already have their
    ''' fonts before AggiornaVisualizzazioneGruppi applies them. Data is loaded only after the
    ''' global initialization flag is set; otherwise the control shows styled but empty buttons.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            CaricaImmagini()

            'Impostazione controlli 
            With _CTRLTouch2
                ' The inner panel takes its default background from the third sample picture box
                ' and its button state images from hidden picture boxes. It also gets the current
                ' edit mode, because the property setter may have run before load.
                .SETBACKGROUND(_picSfondo3.BackgroundImage)
                .TOUCHNormalImage = _pcbBackground.BackgroundImage
                .TOUCHMouseHoverImage = _pcbMouseHover.BackgroundImage
                .TOUCHMouseClickImage = _pcbClickRed.BackgroundImage
                .TOUCHDisableImage = _pcbDisable.BackgroundImage
                .MODALITAFUNZIONAMENTO = _modalitaProgrammazione
            End With

            If _VG_inizializzazioneAvvenuta Then

                'Caricamento matrice gruppi touch 
                Call CaricaMatriceGruppiTouch()

                'Caricamento pulsanti gruppo visualizzato 
                If _gruppoPredefinito <> Nothing Then
                    _gruppoVisualizzato = _gruppoPredefinito
                    Call AggiornaVisualizzazioneGruppi()
                    Call CaricaPulsantiGruppo(_gruppoPredefinito)
                End If

                ' RESET_QTA is an event-style handler, called here with a null sender and null
                ' event args.
                Call RESET_QTA(Nothing, Nothing)

            End If

        Catch ex As Exception
            ' Every handler in this class reports exceptions through Msg.Err with a trace, and
            ' does not rethrow, so a failure leaves the control in whatever partial state it had
            ' reached.
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Text colours are read from COLOR.XML only when initialization has happened; otherwise the
    ''' colour fields keep their previous values. The eight group buttons always get the same image
    ''' set.
    ''' </summary>
    Private Sub CaricaImmagini()
        Try
            With Me

                If _VG_inizializzazioneAvvenuta Then
                    'Impostazione colori
                    colore_predefinito = System.Drawing.ColorTranslator.FromHtml(GestioneXml.GetValoreXML(_VG_imageRoot & "TESTI\COLOR.XML", "//GruppiTouch_colore_predefinito/text()"))
                    colore_nonselezionato = System.Drawing.ColorTranslator.FromHtml(GestioneXml.GetValoreXML(_VG_imageRoot & "TESTI\COLOR.XML", "//GruppiTouch_colore_nonselezionato/text()"))
                    colore_selezionato = System.Drawing.ColorTranslator.FromHtml(GestioneXml.GetValoreXML(_VG_imageRoot & "TESTI\COLOR.XML", "//GruppiTouch_colore_selezionato/text()"))
                    colore_shift_attivo = System.Drawing.ColorTranslator.FromHtml(GestioneXml.GetValoreXML(_VG_imageRoot & "TESTI\COLOR.XML", "//GruppiTouch_colore_shift_attivo/text()"))
                End If

                'Impostazione immagini 
                With ._GRUPPO01
                    ' The checked back image and both hover images share the MHR file, both click
                    ' images share CLK, and both disabled images share DIS. A checked button
                    ' therefore looks like a hovered one.
                    .A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi.png")
                    .A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_MHR.png")
                    .A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_MHR.png")
                    .A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_MHR.png")
                    .A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_CLK.png")
                    .A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_CLK.png")
                    .A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_DIS.png")
                    .A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_DIS.png")
                End With
                With ._GRUPPO02
                    .A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi.png")
                    .A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_MHR.png")
                    .A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_MHR.png")
                    .A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_MHR.png")
                    .A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_CLK.png")
                    .A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_CLK.png")
                    .A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_DIS.png")
                    .A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_DIS.png")
                End With
                With ._GRUPPO03
                    .A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi.png")
                    .A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_MHR.png")
                    .A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_MHR.png")
                    .A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_MHR.png")
                    .A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_CLK.png")
                    .A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_CLK.png")
                    .A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_DIS.png")
                    .A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_DIS.png")
                End With
                With ._GRUPPO04
                    .A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi.png")
                    .A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_MHR.png")
                    .A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_MHR.png")
                    .A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_MHR.png")
                    .A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_CLK.png")
                    .A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_CLK.png")
                    .A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_DIS.png")
                    .A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_DIS.png")
                End With
                With ._GRUPPO05
                    .A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi.png")
                    .A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_MHR.png")
                    .A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_MHR.png")
                    .A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_MHR.png")
                    .A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_CLK.png")
                    .A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_CLK.png")
                    .A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_DIS.png")
                    .A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_DIS.png")
                End With
                With ._GRUPPO06
                    .A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi.png")
                    .A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_MHR.png")
                    .A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_MHR.png")
                    .A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_MHR.png")
                    .A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_CLK.png")
                    .A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_CLK.png")
                    .A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_DIS.png")
                    .A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_DIS.png")
                End With
                With ._GRUPPO07
                    .A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi.png")
                    .A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_MHR.png")
                    .A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_MHR.png")
                    .A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_MHR.png")
                    .A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_CLK.png")
                    .A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_CLK.png")
                    .A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_DIS.png")
                    .A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_DIS.png")
                End With
                With ._GRUPPO08
                    .A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi.png")
                    .A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_MHR.png")
                    .A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_MHR.png")
                    .A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_MHR.png")
                    .A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_CLK.png")
                    .A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_CLK.png")
                    .A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_DIS.png")
                    .A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A019_TouchTabacchi\gruppi_DIS.png")
                End With

            End With

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' On every resize of the grid, the buttons of the shown group are fetched again and rebuilt,
    ''' so each resize causes one more Get_DT_PulsantiTouch call.
    ''' </summary>
    Private Sub _CTRLTouch2_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _CTRLTouch2.SizeChanged
        Try
            If _VG_inizializzazioneAvvenuta And _gruppoVisualizzato <> Nothing Then CaricaPulsantiGruppo(_gruppoVisualizzato)
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Picks the grid background by the name of the clicked sample picture box. A renamed picture
    ''' box matches no Case and the click does nothing. The no-background box clears the image.
    ''' </summary>
    Private Sub PICTURE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _picSfondo3.Click, _picSfondo2.Click, _picSfondo1.Click, _picNoSfondo.Click, _picSfondo4.Click, _picSfondo5.Click, _picSfondo6.Click
        With _CTRLTouch2
            Select Case DirectCast(sender, Control).Name
                Case "_picNoSfondo"
                    .SETBACKGROUND(Nothing)
                Case "_picSfondo1"
                    .SETBACKGROUND(_picSfondo1.BackgroundImage)
                Case "_picSfondo2"
                    .SETBACKGROUND(_picSfondo2.BackgroundImage)
                Case "_picSfondo3"
                    .SETBACKGROUND(_picSfondo3.BackgroundImage)
                Case "_picSfondo4"
                    .SETBACKGROUND(_picSfondo4.BackgroundImage)
                Case "_picSfondo5"
                    .SETBACKGROUND(_picSfondo5.BackgroundImage)
                Case "_picSfondo6"
                    .SETBACKGROUND(_picSfondo6.BackgroundImage)
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Setting the mode also sets it on the inner grid and shows the edit-mode label only while
    ''' programming is on.
    ''' </summary>
    Public Property MODALITAFUNZIONAMENTO() As Boolean
        Get
            Return _modalitaProgrammazione
        End Get
        Set(ByVal value As Boolean)
            _modalitaProgrammazione = value
            _CTRLTouch2.MODALITAFUNZIONAMENTO = _modalitaProgrammazione
            _lblEditMode.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' Reloads the buttons of the shown group from the data source. With no group shown, it loads
    ''' group 0's buttons.
    ''' </summary>
    Public Sub Aggiorna()
        Try
            Call CaricaPulsantiGruppo(_gruppoVisualizzato)
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region "Gestione gruppi"

    ''' <summary>
    ''' Rebuilds the group arrays from the data source. Slots 0 to 30 are first reset to an empty
    ''' name, the "--------" no-colour marker and not-on-tablet. Then every row overwrites its own
    ''' slot.
    ''' </summary>
    Private Sub CaricaMatriceGruppiTouch()
        Try
            'Carico la matrice dei gruppi touch 

            'Carico i nomi associati ai numeri dei gruppi touch 
            Dim nomeGruppoTouch As String
            Dim gruppoTouch As Byte

            'Carico i colori associati ai numeri dei gruppi touch 
            Dim colorGruppoTouch As String

            'Carico lo stato visibile in tablet dei gruppi touch 
            Dim viewGruppoTouch As Boolean
            ' Expected columns: 0 group number, 1 name, 2 default flag, 3 colour, 4 tablet flag. A
            ' group number outside the array, or a value that won't parse, ends up in the Catch
            ' with the arrays only partly filled.
            _DT_GruppiTouch = Get_DT_GruppiTouch(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione)
            ' The default is cleared before the rows are read, so it stays 0 unless a row flags
            ' itself. If several rows are flagged, the last one read wins.
            _gruppoPredefinito = Nothing

            For i As Byte = 0 To 30
                _matriceGruppi(i) = ""
                _matriceGruppiColori(i) = "--------"
                _matriceGruppiViewOnTablet(i) = False
            Next i


            ' With no table, the arrays stay blank, and the refresh below still runs, so every
            ' group button loses its text.
            If Not IsNothing(_DT_GruppiTouch) Then

                'Prelievo le descrizio dei gruppi touch 
                For Each riga As DataRow In _DT_GruppiTouch.Rows
                    'Stabilisco se è il gruppo predefinito 
                    If Boolean.Parse(riga.Item(2)) Then _gruppoPredefinito = Byte.Parse(riga.Item(0))

                    gruppoTouch = (Byte.Parse(riga.Item(0)))
                    nomeGruppoTouch = riga.Item(1).ToString
                    colorGruppoTouch = riga.Item(3).ToString
                    ' The string in column 4 is converted to Boolean implicitly, so text such as
                    ' "True" or "False" is expected there.
                    viewGruppoTouch = riga.Item(4).ToString

                    _matriceGruppi(gruppoTouch) = nomeGruppoTouch
                    _matriceGruppiColori(gruppoTouch) = colorGruppoTouch
                    _matriceGruppiViewOnTablet(gruppoTouch) = viewGruppoTouch
                Next
            End If

            'Aggiorno la visualizzazione dei gruppi 
            Call AggiornaVisualizzazioneGruppi()

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub AggiornaVisualizzazioneGruppi()
        Try
            ' The offset is zero, so the buttons show groups 1 to 8. Slots above 8 are filled by
            ' the loader but not shown by any button.
            Dim indice As Byte = 0 * 10
            Call AggiornaVisualizzazioneGruppo(_GRUPPO01, 1 + indice)
            Call AggiornaVisualizzazioneGruppo(_GRUPPO02, 2 + indice)
            Call AggiornaVisualizzazioneGruppo(_GRUPPO03, 3 + indice)
            Call AggiornaVisualizzazioneGruppo(_GRUPPO04, 4 + indice)
            Call AggiornaVisualizzazioneGruppo(_GRUPPO05, 5 + indice)
            Call AggiornaVisualizzazioneGruppo(_GRUPPO06, 6 + indice)
            Call AggiornaVisualizzazioneGruppo(_GRUPPO07, 7 + indice)
            Call AggiornaVisualizzazioneGruppo(_GRUPPO08, 8 + indice)
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Applies one slot of the arrays to one button. For example, with default group 3 and shown
    ''' group 5, button 3 gets the default font colour, button 5 is Checked and every other button
    ''' gets the unselected colour.
    ''' </summary>
    Private Sub AggiornaVisualizzazioneGruppo(ByVal btnGruppo As PictureBoxPlusCheckedTextTimer, ByVal gruppoAssociato As Byte)
        Try
            With btnGruppo
                ' IIf evaluates both colours and returns Object, which is converted back to a
                ' Color for the property.
                .T3_FONTCOLOR = IIf(_gruppoPredefinito = gruppoAssociato, colore_predefinito, colore_nonselezionato)
                .T4_FONTCOLORCHECKED = colore_selezionato
                .A8_TESTO = _matriceGruppi(gruppoAssociato)
                .A9_TESTOCHECKED = _matriceGruppi(gruppoAssociato)
                .Checked = (_gruppoVisualizzato = gruppoAssociato)
                Dim coloreGruppo As String = _matriceGruppiColori(gruppoAssociato)
                ' A blank colour or the reset marker "--------" means the group has no colour, and
                ' the mark is cleared instead of being passed to HexToColor.
                If coloreGruppo.Trim = "" OrElse coloreGruppo = "--------" Then
                    .T8_MARK_COLOR = Nothing
                Else
                    .T8_MARK_COLOR = HexToColor(_matriceGruppiColori(gruppoAssociato))
                End If
            End With

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region "Gestione pulsanti"

    ''' <summary>
    ''' Replaces the whole grid with the buttons stored for the given group. The grid is emptied
    ''' before any row is read, so a failure part-way leaves only the buttons added so far.
    ''' </summary>
    Private Sub CaricaPulsantiGruppo(ByVal gruppo As Byte)
        Dim DT_PulsantiTouch As DataTable

        Try
            'Prelevo l'elenco dei pulsanti associati al gruppo touch corrente 
            DT_PulsantiTouch = Get_DT_PulsantiTouch(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione, gruppo)
            _CTRLTouch2.PULSANTI_CLEAR()
            ' If the cleanup after clearing reports failure, the exception skips loading and the
            ' grid stays empty.
            If Not F_Application.Clean_GC() Then Throw New Exception("Error on cleaning GC.")

            ' Expected columns: 0 X, 1 Y, 2 shape, 3 text, 4 image path, 5 code. The path is kept
            ' next to the loaded image, so a later move can save it back unchanged.
            If Not IsNothing(DT_PulsantiTouch) Then
                Dim pulsante As PanelTouch2.PULSANTE
                ' One variable is reused for every row: every field is set again before each
                ' PULSANTI_ADD call.
                For Each riga As DataRow In DT_PulsantiTouch.Rows

                    pulsante.posX = Integer.Parse(riga.Item(0))
                    pulsante.posY = Integer.Parse(riga.Item(1))
                    pulsante.forma = Byte.Parse(riga.Item(2))
                    pulsante.testo = riga.Item(3).ToString
                    pulsante.pathImmagine = riga.Item(4).ToString
                    pulsante.immagine = F_Media.GetImg(riga.Item(4).ToString)
                    pulsante.codice = riga.Item(5).ToString
                    ' The identity is left unset when the button is added to the grid.
                    pulsante.identita = Nothing

                    _CTRLTouch2.PULSANTI_ADD(pulsante)
                Next
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The group number comes from characters 8 and 9 of the sender's name: "_GRUPPO01" gives "01",
    ''' which is 1. Any handled control must keep that naming pattern. In programming mode, a long
    ''' click opens the group editor, and a short click shows a named group or opens the editor to
    ''' create an empty one. Otherwise, a long click makes a named group the default and a short
    ''' click shows it. Clicks on unnamed groups are ignored outside programming mode.
    ''' </summary>
    Private Sub GRUPPO_CLICKPLUS(ByVal sender As Object, ByVal e As System.EventArgs, ByVal longClick As Boolean) Handles _GRUPPO01.ClickPlus, _GRUPPO02.ClickPlus, _GRUPPO04.ClickPlus, _GRUPPO03.ClickPlus, _GRUPPO08.ClickPlus, _GRUPPO07.ClickPlus, _GRUPPO06.ClickPlus, _GRUPPO05.ClickPlus
        Try
            Dim gruppo As Byte = CByte(Mid(DirectCast(sender, Control).Name, 8, 2))
            If Me._modalitaProgrammazione Then
                If longClick Then
                    'Gestione gruppo 
                    Dim form As New A014_Touch_GestioneGruppo(Me, Nothing, Nothing, Nothing, gruppo, _matriceGruppi(gruppo), (_gruppoPredefinito = gruppo), _gruppoVisualizzato, _matriceGruppiColori(gruppo), _matriceGruppiViewOnTablet(gruppo), Nothing, 1)
                    ' The editor is modal, so the arrays are reloaded only after it closes. The
                    ' reload picks up a rename, a colour change, a default change or a deletion.
                    form.ShowDialog(Me)

                    'Se è stato rimosso ricarico la visualizzazione 
                    Call CaricaMatriceGruppiTouch()
                    ' A shown group whose name is now empty was deleted in the editor. The
                    ' selection is reset to 0 and the grid is reloaded for group 0.
                    If _matriceGruppi(_gruppoVisualizzato) = "" Then
                        _gruppoVisualizzato = Nothing
                        Call AggiornaVisualizzazioneGruppi()
                        Call CaricaPulsantiGruppo(_gruppoVisualizzato)
                    End If
                Else
                    If _matriceGruppi(gruppo) <> "" Then
                        _gruppoVisualizzato = gruppo
                        Call AggiornaVisualizzazioneGruppi()
                        Call CaricaPulsantiGruppo(gruppo)
                    Else
                        'Creazione di un nuovo gruppo 
                        Dim form As New A014_Touch_GestioneGruppo(Me, Nothing, Nothing, Nothing, gruppo, _matriceGruppi(gruppo), (_gruppoPredefinito = gruppo), _gruppoVisualizzato, _matriceGruppiColori(gruppo), _matriceGruppiViewOnTablet(gruppo), Nothing, 1)
                        ' The new group is shown only if, after the reload, its slot has a name,
                        ' that is, if the editor actually saved it.
                        form.ShowDialog(Me)
                        CaricaMatriceGruppiTouch()
                        If _matriceGruppi(gruppo) <> "" Then
                            _gruppoVisualizzato = gruppo
                            Call AggiornaVisualizzazioneGruppi()
                            Call CaricaPulsantiGruppo(gruppo)
                        End If
                    End If
                End If
            Else
                If _matriceGruppi(gruppo) <> "" Then
                    'Gestione visualizzazione predefinita 
                    'Se click lungo sul gruppo lo seleziono come predefinito
                    'Se click normale lo visualizzo a schermo 

                    If longClick Then
                        ' A long click on the group that is already the default does nothing.
                        ' Otherwise the default is saved to the data source before the local field
                        ' and button fonts are updated.
                        If _gruppoPredefinito <> gruppo Then
                            Set_GruppoTouch_predefinito(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione, gruppo)
                            _gruppoPredefinito = gruppo
                            Call AggiornaVisualizzazioneGruppi()
                        End If
                    Else
                        _gruppoVisualizzato = gruppo
                        Call AggiornaVisualizzazioneGruppi()
                        Call CaricaPulsantiGruppo(gruppo)
                    End If
                End If
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _SHIFT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Saves a dragged button of the shown group. The old coordinates identify the stored record,
    ''' and the moved button's shape, code, text, image path and new coordinates are written to it.
    ''' The two Nothing arguments and the fixed string are passed the same on every move.
    ''' </summary>
    Private Sub _CTRLTouch_PULSANTE_SPOSTATO(ByVal pulsanteNew As PanelTouch2.PULSANTE, ByVal oldX As Byte, ByVal oldY As Byte) Handles _CTRLTouch2.PULSANTE_SPOSTATO
        Try
            Update_PulsanteTouch(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione, _gruppoVisualizzato, oldX, oldY, pulsanteNew.forma, pulsanteNew.codice, pulsanteNew.testo, pulsanteNew.pathImmagine, Nothing, Nothing, "1010101010101010", pulsanteNew.posX, pulsanteNew.posY)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

End Class
