' Hosts a touch keypad of product buttons arranged in up to 30 named groups. The groups are shown
' 15 at a time on group buttons, and a shift button switches between groups 1-15 and 16-30. Group
' names, colours, the default flag and settings are read from the database into parallel arrays
' indexed by group number. The buttons of the displayed group are read from the database again and
' pushed into the _CTRLTouch panel each time the group changes or the panel resizes. In
' programming mode, clicks open group and button dialogs and moved buttons are written back;
' otherwise a button tap is re-raised as TOUCH_PULSANTE_CLICK with its code.
Imports System.Data.SqlClient

Public Class A013_Touch

#Region "Dichiarazioni"
    Private Const NOMEFORM As String = "A013_Touch"

    'TEMA DELLE FINESTRE
    Dim colore_predefinito As System.Drawing.Color
    ''' <summary>
    ''' The four group-button colours keep their default empty Color unless CaricaImmagini finds the
    ''' application initialised and reads them from TESTI\COLOR.XML under _VG_imageRoot. The default
    ''' group's label uses colore_predefinito and other labels use colore_nonselezionato. The
    ''' displayed group's checked label uses colore_selezionato, and the shift button's checked
    ''' label uses colore_shift_attivo.
    ''' </summary>
    Dim colore_selezionato As System.Drawing.Color
    Dim colore_nonselezionato As System.Drawing.Color
    Dim colore_shift_attivo As System.Drawing.Color

    'PROPRIETA'
    Private _modalitaProgrammazione As Boolean = False
    ''' <summary>
    ''' _secondaSerie is True while the group buttons show groups 16 to 30, and it alone decides the
    ''' offset of 15 added in AggiornaVisualizzazioneGruppi and GRUPPO_CLICKPLUS;
    ''' _modalitaProgrammazione switches group clicks between the editing dialogs and plain
    ''' selection.
    ''' </summary>
    Private _secondaSerie As Boolean = False

    'DATATABLE
    Private _DT_GruppiTouch As DataTable = Nothing

    'COLLEZIONI
    Private _gruppoPredefinito As Byte = 0
    ''' <summary>
    ''' Group numbers run from 1 to 30 and 0 means no group: _gruppoVisualizzato stays 0 until a
    ''' group is opened, and the resize and scroll handlers do nothing while it is 0.
    ''' _gruppoPredefinito is 0 when no row carries the default flag.
    ''' </summary>
    Private _gruppoVisualizzato As Byte = 0
    ''' <summary>
    ''' The four arrays have 31 slots, 0 to 30, indexed directly by group number. A group counts as
    ''' defined only while its name in _matriceGruppi is not empty, and "--------" in the colour
    ''' array marks a group without a colour.
    ''' </summary>
    Private _matriceGruppi(30) As String
    Private _matriceGruppiColori(30) As String
    Private _matriceGruppiViewOnTablet(30) As Boolean
    Private _matriceGruppiImpostazioni(30) As Integer

    'PANNELLI
    Friend WithEvents frmImpostazioniPulsante As A015_Touch_GestionePulsante = Nothing


#End Region

#Region "GUI"

    ''' <summary>
    ''' Wires the designer picture boxes into the touch panel as its background and as its normal,
    ''' hover, click and disabled images. Only once _VG_inizializzazioneAvvenuta is set does it load
    ''' the groups and open the default group.
    ''' </summary>
    Private Sub A013_Touch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try


            'CARICO LE IMMAGINI ASSOCIATE AI CONTROLLI DI DESIGNER
            Me.CaricaImmagini()

            'INIZIALIZZO I PARAMETRI DEL PANNELLO TOUCH
            With Me._CTRLTouch
                ' The third background picture is the starting one; PICTURE_Click can swap it
                ' later.
                .SETBACKGROUND(Me._picSfondo3.BackgroundImage)
                .TOUCHNormalImage = Me._pcbBackground.BackgroundImage
                .TOUCHMouseHoverImage = Me._pcbMouseHover.BackgroundImage
                .TOUCHMouseClickImage = Me._pcbClickRed.BackgroundImage
                .TOUCHDisableImage = Me._pcbDisable.BackgroundImage
                .MODALITAFUNZIONAMENTO = Me._modalitaProgrammazione
            End With

            ' Before initialisation the panel gets its images and mode but no groups, so the group
            ' buttons stay unlabelled and no group is open.
            If _VG_inizializzazioneAvvenuta Then

                'CARICO LA MATRICE DEI GRUPPI CON I RISPETTIVI COLORI
                Me.CaricaMatriceGruppiTouch()

                'CARICO I PULSANTI DEL GRUPPO PREDEFINITO (SE ESISTE)
                If Me._gruppoPredefinito <> 0 Then
                    ' CaricaMatriceGruppiTouch has already redrawn the group buttons, but while
                    ' _gruppoVisualizzato was still 0, so the redraw is repeated here for the
                    ' default group's button to show as checked.
                    Me._gruppoVisualizzato = Me._gruppoPredefinito
                    Me.AggiornaVisualizzazioneGruppi()
                    Me.CaricaPulsantiGruppo(Me._gruppoPredefinito)
                End If

            End If

        Catch ex As Exception
            ' Like most methods in this form, errors are reported through Msg.Err with
            ' GestioneErrori.TraceErr and swallowed, so a failure stops the current step but
            ' leaves the form running.
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the theme colours and gives every group button and the shift button the same
    ''' eight-image set. The checked back image reuses the hover image, and each checked hover,
    ''' click and disabled image reuses its unchecked twin, so changing a look means editing every
    ''' button's block.
    ''' </summary>
    Private Sub CaricaImmagini()
        Try
            With Me

                ' Without initialisation the XML file is not read and the colours keep their empty
                ' default, while the images below are still loaded.
                If _VG_inizializzazioneAvvenuta Then
                    colore_predefinito = Drawing.ColorTranslator.FromHtml(GestioneXml.GetValoreXML(_VG_imageRoot & "TESTI\COLOR.XML", "//GruppiTouch_colore_predefinito/text()"))
                    colore_nonselezionato = Drawing.ColorTranslator.FromHtml(GestioneXml.GetValoreXML(_VG_imageRoot & "TESTI\COLOR.XML", "//GruppiTouch_colore_nonselezionato/text()"))
                    colore_selezionato = Drawing.ColorTranslator.FromHtml(GestioneXml.GetValoreXML(_VG_imageRoot & "TESTI\COLOR.XML", "//GruppiTouch_colore_selezionato/text()"))
                    colore_shift_attivo = Drawing.ColorTranslator.FromHtml(GestioneXml.GetValoreXML(_VG_imageRoot & "TESTI\COLOR.XML", "//GruppiTouch_colore_shift_attivo/text()"))

                End If

                '-----IMMAGINI FINO A 15 GRUPPI----IMMAGINI FINO A 15 GRUPPI----IMMAGINI FINO A 15 GRUPPI-----
                ._GRUPPO01.A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi.png")
                ._GRUPPO01.A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO01.A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO01.A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO01.A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                ._GRUPPO01.A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                ._GRUPPO01.A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                ._GRUPPO01.A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                ._GRUPPO02.A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi.png")
                ._GRUPPO02.A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO02.A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO02.A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO02.A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                ._GRUPPO02.A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                ._GRUPPO02.A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                ._GRUPPO02.A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                ._GRUPPO03.A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi.png")
                ._GRUPPO03.A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO03.A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO03.A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO03.A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                ._GRUPPO03.A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                ._GRUPPO03.A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                ._GRUPPO03.A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                ._GRUPPO04.A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi.png")
                ._GRUPPO04.A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO04.A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO04.A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO04.A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                ._GRUPPO04.A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                ._GRUPPO04.A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                ._GRUPPO04.A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                ._GRUPPO05.A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi.png")
                ._GRUPPO05.A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO05.A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO05.A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO05.A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                ._GRUPPO05.A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                ._GRUPPO05.A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                ._GRUPPO05.A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                ._GRUPPO06.A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi.png")
                ._GRUPPO06.A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO06.A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO06.A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO06.A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                ._GRUPPO06.A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                ._GRUPPO06.A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                ._GRUPPO06.A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                ._GRUPPO07.A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi.png")
                ._GRUPPO07.A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO07.A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO07.A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO07.A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                ._GRUPPO07.A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                ._GRUPPO07.A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                ._GRUPPO07.A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                ._GRUPPO08.A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi.png")
                ._GRUPPO08.A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO08.A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO08.A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO08.A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                ._GRUPPO08.A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                ._GRUPPO08.A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                ._GRUPPO08.A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                ._GRUPPO09.A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi.png")
                ._GRUPPO09.A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO09.A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO09.A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO09.A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                ._GRUPPO09.A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                ._GRUPPO09.A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                ._GRUPPO09.A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                ._GRUPPO10.A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi.png")
                ._GRUPPO10.A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO10.A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO10.A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO10.A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                ._GRUPPO10.A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                ._GRUPPO10.A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                ._GRUPPO10.A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                ._GRUPPO11.A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi.png")
                ._GRUPPO11.A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO11.A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO11.A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO11.A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                ._GRUPPO11.A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                ._GRUPPO11.A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                ._GRUPPO11.A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                ._GRUPPO12.A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi.png")
                ._GRUPPO12.A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO12.A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO12.A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO12.A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                ._GRUPPO12.A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                ._GRUPPO12.A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                ._GRUPPO12.A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                ._GRUPPO13.A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi.png")
                ._GRUPPO13.A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO13.A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO13.A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO13.A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                ._GRUPPO13.A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                ._GRUPPO13.A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                ._GRUPPO13.A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                ._GRUPPO14.A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi.png")
                ._GRUPPO14.A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO14.A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO14.A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO14.A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                ._GRUPPO14.A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                ._GRUPPO14.A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                ._GRUPPO14.A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                ._GRUPPO15.A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi.png")
                ._GRUPPO15.A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO15.A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO15.A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._GRUPPO15.A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                ._GRUPPO15.A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                ._GRUPPO15.A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                ._GRUPPO15.A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")

                '-----IMMAGINI NEXTPAGE----IMMAGINI NEXTPAGE----IMMAGINI NEXTPAGE-----
                ._SHIFT.A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi.png")
                ' The shift button takes the same images as the group buttons; only its texts and
                ' colours, set in AggiornaVisualizzazioneGruppi, tell it apart.
                ._SHIFT.A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._SHIFT.A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._SHIFT.A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ._SHIFT.A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                ._SHIFT.A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                ._SHIFT.A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                ._SHIFT.A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")

            End With
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Handles the panel's SizeChanged, not the form's, and reads the displayed group's buttons
    ''' from the database again so the panel receives them afresh after the size change. With no
    ''' group open there is nothing to rebuild.
    ''' </summary>
    Private Sub A013_Touch_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles _CTRLTouch.SizeChanged
        Try
            If Me._gruppoVisualizzato <> 0 Then
                Me.CaricaPulsantiGruppo(Me._gruppoVisualizzato)
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Picks the panel background from whichever of the four picture boxes was clicked, matching on
    ''' the control's Name, so a designer rename makes its case stop matching. The first picture box
    ''' clears the background, and no Try is present here.
    ''' </summary>
    Private Sub PICTURE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
              _picNoSfondo.Click, _
              _picSfondo1.Click, _
              _picSfondo2.Click, _
              _picSfondo3.Click
        With Me._CTRLTouch
            Select Case DirectCast(sender, Control).Name
                Case "_picNoSfondo" : .SETBACKGROUND(Nothing)
                Case "_picSfondo1" : .SETBACKGROUND(Me._picSfondo1.BackgroundImage)
                Case "_picSfondo2" : .SETBACKGROUND(Me._picSfondo2.BackgroundImage)
                Case "_picSfondo3" : .SETBACKGROUND(Me._picSfondo3.BackgroundImage)
            End Select
        End With
    End Sub


    ''' <summary>
    ''' Exposes programming mode and pushes every change straight to the panel, so the form and
    ''' _CTRLTouch agree on the mode; the Load handler copies it once more.
    ''' </summary>
    Public Property MODALITAFUNZIONAMENTO() As Boolean
        Get
            Return Me._modalitaProgrammazione
        End Get
        Set(ByVal value As Boolean)
            Me._modalitaProgrammazione = value
            Me._CTRLTouch.MODALITAFUNZIONAMENTO = Me._modalitaProgrammazione
        End Set
    End Property

    ''' <summary>
    ''' Public entry point that rebuilds the displayed group's buttons. Unlike the resize handler it
    ''' does not test for 0, so with no group open it asks the database for group 0.
    ''' </summary>
    Public Sub Aggiorna()
        Try
            Me.CaricaPulsantiGruppo(Me._gruppoVisualizzato)
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


#End Region

#Region "GRUPPI E PULSANTI TOUCH"

    ''' <summary>
    ''' Rebuilds the four group arrays from the SP_TOUCH_G_SELECT_GRUPPI rows for this client,
    ''' company and workstation, recomputes the default group and redraws the group buttons. It runs
    ''' again after each group dialog closes, so the arrays are reset to blank first and a group
    ''' removed in the dialog disappears here.
    ''' </summary>
    Private Sub CaricaMatriceGruppiTouch()
        Try


            'INCARICO LE PROCEDURE SUL DB DI CARICARE IL DATATABLE
            Me._DT_GruppiTouch = Get_DT_GruppiTouch(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione)
            ' Reset before the rows are read, so if no row carries the default flag, no default
            ' group remains.
            Me._gruppoPredefinito = 0

            'INIZIALIZZO LE LISTE
            For counter As Byte = 0 To 30
                Me._matriceGruppi(counter) = ""
                Me._matriceGruppiColori(counter) = "--------"
                Me._matriceGruppiViewOnTablet(counter) = False
                Me._matriceGruppiImpostazioni(counter) = 0
            Next

            ' Get_DT_GruppiTouch creates its table before its Try, so a failed query hands back an
            ' empty table rather than Nothing and the loop below runs zero times.
            If Not IsNothing(Me._DT_GruppiTouch) Then           'VERIFICO CHE IL DATATABLE CONTENGA DELLE RIGHE

                'SCORRO LE RIGHE DEL DATATABLE E POPOLO LE LISTE
                Dim numeroGruppo As Byte
                Dim nomeGruppo, coloreGruppo As String
                Dim impostazioni As Integer
                Dim viewOnTablet As Boolean
                ' Columns are read by position: 0 is the group number, 1 the name, 2 the default
                ' flag, 3 the colour text, 4 the tablet flag and 5 the settings. The stored
                ' procedure's column order has to match these indexes.
                For Each rigaDT As DataRow In Me._DT_GruppiTouch.Rows

                    ' When several rows carry the default flag, the last one read wins. A group
                    ' number above 30, or any value Byte.Parse or Boolean.Parse refuses, throws
                    ' into the Catch, so later rows are skipped and the closing redraw is not
                    ' reached.
                    If Boolean.Parse(rigaDT(2)) Then Me._gruppoPredefinito = Byte.Parse(rigaDT(0))     'GRUPPO MOSTRATO COME GRUPPO PREDEFINITO

                    numeroGruppo = Byte.Parse(rigaDT(0))
                    nomeGruppo = rigaDT(1).ToString
                    coloreGruppo = rigaDT(3).ToString
                    ' The tablet flag arrives as text and is turned into a Boolean by VB's
                    ' implicit conversion, so the column must hold text that converts, such as
                    ' True or False.
                    viewOnTablet = rigaDT(4).ToString
                    impostazioni = rigaDT(5)

                    Me._matriceGruppi(numeroGruppo) = nomeGruppo
                    Me._matriceGruppiColori(numeroGruppo) = coloreGruppo
                    Me._matriceGruppiViewOnTablet(numeroGruppo) = viewOnTablet
                    Me._matriceGruppiImpostazioni(numeroGruppo) = impostazioni

                Next

            End If

            'REFRESH DELLA VISUALIZZAZIONE DEI GRUPPI (NOMI E COLORI CONTORNI)
            Call Me.AggiornaVisualizzazioneGruppi()

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub AggiornaVisualizzazioneGruppi()
        Try
            ' With the second series active, each of the 15 buttons shows the group 15 higher; for
            ' example, _GRUPPO04 shows group 4 normally and group 19 after a shift.
            Dim offset As Byte = CType(IIf(Me._secondaSerie, 15, 0), Byte)

            Me.AggiornaVisualizzazioneGruppo(Me._GRUPPO01, 1 + offset)
            Me.AggiornaVisualizzazioneGruppo(Me._GRUPPO02, 2 + offset)
            Me.AggiornaVisualizzazioneGruppo(Me._GRUPPO03, 3 + offset)
            Me.AggiornaVisualizzazioneGruppo(Me._GRUPPO04, 4 + offset)
            Me.AggiornaVisualizzazioneGruppo(Me._GRUPPO05, 5 + offset)
            Me.AggiornaVisualizzazioneGruppo(Me._GRUPPO06, 6 + offset)
            Me.AggiornaVisualizzazioneGruppo(Me._GRUPPO07, 7 + offset)
            Me.AggiornaVisualizzazioneGruppo(Me._GRUPPO08, 8 + offset)
            Me.AggiornaVisualizzazioneGruppo(Me._GRUPPO09, 9 + offset)
            Me.AggiornaVisualizzazioneGruppo(Me._GRUPPO10, 10 + offset)
            Me.AggiornaVisualizzazioneGruppo(Me._GRUPPO11, 11 + offset)
            Me.AggiornaVisualizzazioneGruppo(Me._GRUPPO12, 12 + offset)
            Me.AggiornaVisualizzazioneGruppo(Me._GRUPPO13, 13 + offset)
            Me.AggiornaVisualizzazioneGruppo(Me._GRUPPO14, 14 + offset)
            Me.AggiornaVisualizzazioneGruppo(Me._GRUPPO15, 15 + offset)
            With Me._SHIFT
                ' The shift button labels the range on screen: unchecked it reads 1 - 15, checked
                ' it reads 16 - 30, and its checked state mirrors _secondaSerie.
                .A8_TESTO = "1 - 15"
                .A9_TESTOCHECKED = "16 - 30"
                .T3_FONTCOLOR = colore_nonselezionato
                .T4_FONTCOLORCHECKED = colore_shift_attivo
                .Checked = Me._secondaSerie
            End With


        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Paints one group button from the arrays for the group it stands for. The name goes into both
    ''' texts, and the label uses colore_predefinito if it is the default group. The button is
    ''' checked only when it is the displayed group, and it gets a mark in the group's colour. A
    ''' group without a name gets empty texts but is still drawn.
    ''' </summary>
    Private Sub AggiornaVisualizzazioneGruppo(ByVal btnGruppo As PictureBoxPlusCheckedTextTimer, ByVal gruppoAssociato As Byte)
        Try
            With btnGruppo
                .T3_FONTCOLOR = CType(IIf(Me._gruppoPredefinito = gruppoAssociato, colore_predefinito, colore_nonselezionato), System.Drawing.Color)
                .T4_FONTCOLORCHECKED = colore_selezionato
                .A8_TESTO = Me._matriceGruppi(gruppoAssociato)
                .A9_TESTOCHECKED = Me._matriceGruppi(gruppoAssociato)
                ' At most one visible button is checked, and none when the open group belongs to
                ' the series not on screen.
                .Checked = Me._gruppoVisualizzato = gruppoAssociato
                Dim htmlCol As String = Me._matriceGruppiColori(gruppoAssociato)
                ' A blank colour or the "--------" placeholder written by CaricaMatriceGruppiTouch
                ' means no mark. Any other text is read by HexToColor as AARRGGBB, where each pair
                ' it cannot parse becomes 0 rather than raising an error.
                If htmlCol.Trim = "" OrElse htmlCol = "--------" Then
                    .T8_MARK_COLOR = Nothing    'IMPOSTANDO A NOTHING IL colore mark viene disabilitata la funzionalità grafica
                Else
                    .T8_MARK_COLOR = HexToColor(htmlCol)
                End If
            End With
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Fetches one group's buttons through SP_TOUCH_P_SELECT_PULSANTI, empties the panel, runs
    ''' F_Application.Clean_GC and adds one panel button per row. Because the panel is cleared
    ''' before the rows are looked at, an empty or failed query leaves the panel blank.
    ''' </summary>
    Private Sub CaricaPulsantiGruppo(ByVal gruppo As Byte)
        Try

            Dim inizio As DateTime = Now


            'LETTURA DAL DB DEI PULSANTI DEL GRUPPO
            Dim DT_PulsantiTouch As DataTable = Get_DT_PulsantiTouch(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione, gruppo)

            ' Clearing first means that calling this method again for the same group rebuilds the
            ' buttons rather than duplicating them.
            Me._CTRLTouch.PULSANTI_CLEAR()

            'PULISCO MEMORIA, CHIAMO IL GARBAGE
            If Not F_Application.Clean_GC() Then Throw New Exception("Error on cleaning GC.")

            'TRASFORMO LE PROCEDURE DAL DB IN ARRAY DI COMANDI SEQUENZIALI PER IL PANNELLO TOUCH
            If Not IsNothing(DT_PulsantiTouch) Then           'VERIFICO CHE IL DATATABLE CONTENGA DELLE RIGHE

                'PRENDO I DATI DI INTERESSE DELLE RIGHE E LI PASSO AL PANNELLO TOUCH
                Dim pulsante As PanelTouch.PULSANTE
                ' Columns by position: 0 and 1 are the coordinates, 2 the shape, 3 the caption, 4
                ' the image path, 5 the code and 8 the two-character font and centring code;
                ' columns 6 and 7 are not read. Every field of the reused variable is assigned on
                ' each pass, so nothing carries over from the previous row.
                For Each rigaDT As DataRow In DT_PulsantiTouch.Rows
                    'ESTRAGGO LE INFORMAZIONI DEL PULSANTE
                    pulsante.posX = Int32.Parse(rigaDT(0))
                    pulsante.posY = Int32.Parse(rigaDT(1))
                    pulsante.forma = Byte.Parse(rigaDT(2))
                    pulsante.testo = rigaDT(3).ToString
                    pulsante.pathImmagine = rigaDT(4).ToString
                    ' The path is kept as text as well as loaded as an image, because moving a
                    ' button writes the path back to the database through
                    ' _CTRLTouch_PULSANTE_SPOSTATO.
                    pulsante.immagine = F_Media.GetImg(rigaDT(4).ToString)
                    pulsante.codice = rigaDT(5).ToString
                    pulsante.identita = Nothing

                    'NEL CAMPO FUTURE USE IL PRIMO CARATTERE INDICA IL FONT, IL SECONDO IL CENTRATO
                    Dim futureUse As String = rigaDT(8).ToString



                    ' Mid$ returns an empty string past the end, so a short or empty code falls
                    ' into Case Else. For example, "21" selects font 2 centred, "3" selects font 3
                    ' not centred, and "" selects font 1 not centred.
                    Select Case Mid$(futureUse, 1, 1)
                        Case "1" : pulsante.FONT_Name = _VG_TOUCH_FONT01_NAME : pulsante.FONT_Size = _VG_TOUCH_FONT01_SIZE
                        Case "2" : pulsante.FONT_Name = _VG_TOUCH_FONT02_NAME : pulsante.FONT_Size = _VG_TOUCH_FONT02_SIZE
                        Case "3" : pulsante.FONT_Name = _VG_TOUCH_FONT03_NAME : pulsante.FONT_Size = _VG_TOUCH_FONT03_SIZE
                        Case Else : pulsante.FONT_Name = _VG_TOUCH_FONT01_NAME : pulsante.FONT_Size = _VG_TOUCH_FONT01_SIZE
                    End Select

                    pulsante.FONT_Centrato = (Mid$(futureUse, 2, 1) = "1")


                    Me._CTRLTouch.PULSANTI_ADD(pulsante)
                Next

            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Shared handler for the 15 group buttons, where the third argument tells a long press from a
    ''' plain tap. In programming mode, a long press edits the group, and a plain tap opens it, or
    ''' offers to define it if it has no name. Outside programming mode only named groups react: a
    ''' long press makes the group the workstation's default and a plain tap opens it.
    ''' </summary>
    Private Sub GRUPPO_CLICKPLUS(ByVal sender As System.Object, ByVal e As System.EventArgs, ByVal longClick As Boolean) Handles _
               _GRUPPO01.ClickPlus, _GRUPPO02.ClickPlus, _GRUPPO03.ClickPlus, _GRUPPO04.ClickPlus, _GRUPPO05.ClickPlus, _GRUPPO06.ClickPlus, _
               _GRUPPO07.ClickPlus, _GRUPPO08.ClickPlus, _GRUPPO09.ClickPlus, _GRUPPO10.ClickPlus, _GRUPPO11.ClickPlus, _GRUPPO12.ClickPlus, _
               _GRUPPO13.ClickPlus, _GRUPPO14.ClickPlus, _GRUPPO15.ClickPlus

        Try

            'PRELEVO IL NUMERO DEL GRUPPO CORRISPONDENTE AL PULSANTE CLICCATO
            Dim gruppoNumber As Byte = CByte(Mid$(DirectCast(sender, Control).Name, 8, 2))
            gruppoNumber = CByte(gruppoNumber + IIf(Me._secondaSerie, 15, 0))

            If Me._modalitaProgrammazione Then

                If longClick Then   'CLICK LUNGO: PROPRIETA DEL GRUPPO

                    ' The dialog receives the group's current name, default flag, displayed group,
                    ' colour, tablet flag and settings from the arrays. ShowDialog blocks until it
                    ' closes, and whatever it saved comes back only through the reload that
                    ' follows, since the arrays are filled solely from the database.
                    Dim frmGestioneGruppo As New A014_Touch_GestioneGruppo(Me, Nothing, 0, 0, gruppoNumber, Me._matriceGruppi(gruppoNumber), (Me._gruppoPredefinito = gruppoNumber), _
                                                                          Me._gruppoVisualizzato, Me._matriceGruppiColori(gruppoNumber), Me._matriceGruppiViewOnTablet(gruppoNumber), _
                                                                          Me._matriceGruppiImpostazioni(gruppoNumber), 0)
                    frmGestioneGruppo.ShowDialog(Me)
                    Me.CaricaMatriceGruppiTouch()

                    'SE IL GRUPPO VISUALIZZATO NON HA PIU' UN NOME LO DESELEZIONO
                    If Me._matriceGruppi(Me._gruppoVisualizzato) = "" Then
                        Me._gruppoVisualizzato = 0
                        Me.AggiornaVisualizzazioneGruppi()
                        Me._CTRLTouch.PULSANTI_CLEAR()
                    End If

                Else                'CLICK SEMPLICE: APERTURA E PULIZIA DEI PULSANTI

                    ' A named group opens at once, repainting the buttons before its panel buttons
                    ' are loaded.
                    If Me._matriceGruppi(gruppoNumber) <> "" Then   'CLICCATO UN GRUPPO DEFINITO

                        Me._gruppoVisualizzato = gruppoNumber
                        Me.AggiornaVisualizzazioneGruppi()
                        Me.CaricaPulsantiGruppo(gruppoNumber)

                    Else                                              'CLICCATO UN GRUPPO NON ANCORA DEFINITO

                        ' The same dialog serves to create a group. After it closes the arrays are
                        ' reloaded, and the group is opened only if it now has a name, so
                        ' cancelling leaves the previous group on display.
                        Dim frmGestioneGruppo As New A014_Touch_GestioneGruppo(Me, Nothing, 0, 0, gruppoNumber, Me._matriceGruppi(gruppoNumber), (Me._gruppoPredefinito = gruppoNumber), _
                                                                               Me._gruppoVisualizzato, Me._matriceGruppiColori(gruppoNumber), Me._matriceGruppiViewOnTablet(gruppoNumber), _
                                                                               Me._matriceGruppiImpostazioni(gruppoNumber), 0)
                        frmGestioneGruppo.ShowDialog(Me)
                        Me.CaricaMatriceGruppiTouch()

                        'SE E' STATO DEFINITO IL NOME DEL GRUPPO CLICCATO VISUALIZZO I PULSANTI, ALTRIMENTI LASCIO VUOTA LA MATRICE
                        If Me._matriceGruppi(gruppoNumber) <> "" Then
                            Me._gruppoVisualizzato = gruppoNumber
                            Me.AggiornaVisualizzazioneGruppi()
                            Me.CaricaPulsantiGruppo(gruppoNumber)
                        End If

                    End If

                End If

            Else

                ' Outside programming mode, a tap or long press on a button whose group has no
                ' name does nothing.
                If Me._matriceGruppi(gruppoNumber) <> "" Then
                    If longClick Then   'CLICK LUNGO: IMPOSTAZIONE PREDEFINITA

                        ' Only a change is written, so a long press on the group already marked
                        ' default makes no database call.
                        If Me._gruppoPredefinito <> gruppoNumber Then

                            'SCRIVO SUL DB
                            Call Set_GruppoTouch_predefinito(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione, gruppoNumber)

                            'IMPOSTO IL GRUPPO PREDEFINITO E RICARICO I GRUPPI (TESTO PER INDICARE IL GRUPPO DEFAULT)
                            Me._gruppoPredefinito = gruppoNumber
                            ' Repainting is enough here: the default only changes label colours,
                            ' and the panel buttons on display stay as they were.
                            Me.AggiornaVisualizzazioneGruppi()

                        End If


                    Else                'CLICK SEMPLICE: APERTURA E PULIZIA DEI PULSANTI

                        Me._gruppoVisualizzato = gruppoNumber
                        Me.AggiornaVisualizzazioneGruppi()
                        Me.CaricaPulsantiGruppo(gruppoNumber)

                    End If
                End If

            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Flips between groups 1-15 and 16-30 and repaints the group buttons. It leaves
    ''' _gruppoVisualizzato alone, so the open group keeps its buttons on the panel even when its
    ''' own group button is off screen. MAGIC_SCROLL calls it directly with Nothing arguments, which
    ''' this body never reads.
    ''' </summary>
    Private Sub _SHIFT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _SHIFT.Click, _SHIFT.DoubleClick
        Try
            Me._secondaSerie = Not Me._secondaSerie
            Me.AggiornaVisualizzazioneGruppi()
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Raised by the panel after a button has been dragged to a new cell. The stored row is found
    ''' by the displayed group and the old coordinates, then rewritten with the new coordinates and
    ''' the button's shape, code, caption, image path and font code. Price and quantity go down as
    ''' 0, and the group is not reloaded afterwards.
    ''' </summary>
    Private Sub _CTRLTouch_PULSANTE_SPOSTATO(ByVal pulsanteNew As PanelTouch.PULSANTE, ByVal oldX As Byte, ByVal oldY As Byte) Handles _CTRLTouch.PULSANTE_SPOSTATO
        Try

            'CODIFICA DEI FONT E DEL CENTRATO
            Dim fontN As String = "1"
            ' Maps the font name back to the digit CaricaPulsantiGruppo reads: the font 2 and font
            ' 3 names give "2" and "3", and any other name, font 1 included, gives "1". The
            ' integers assigned to the String are converted by VB.
            If pulsanteNew.FONT_Name = _VG_TOUCH_FONT02_NAME Then fontN = 2 Else If pulsanteNew.FONT_Name = _VG_TOUCH_FONT03_NAME Then fontN = 3
            Dim centrato As String = "0" : If pulsanteNew.FONT_Centrato Then centrato = "1"
            ' For example, font 2 centred gives "21" plus the fixed 14-character tail, 16
            ' characters in all, which is the NChar(16) size of @FU. Only the first two characters
            ' are read back when loading.
            Dim futureUse As String = fontN & centrato & "10101010101010"


            'MOVIMENTO DI UN PULSANTE ESISTENTE IN UNA NUOVA POSIZIONE
            Call Update_PulsanteTouch(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione, _
                Me._gruppoVisualizzato, oldX, oldY, pulsanteNew.forma, pulsanteNew.codice, pulsanteNew.testo, pulsanteNew.pathImmagine, 0, 0, futureUse, pulsanteNew.posX, pulsanteNew.posY)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Steps to the previous (direction 0 or 2) or next (1 or 3) group that has a name, wrapping
    ''' round the range 1 to 30; other directions are ignored. If the target lies in the other
    ''' series, the shift is flipped through _SHIFT_Click, which also repaints; otherwise the
    ''' buttons are just repainted. Then the target's buttons are loaded.
    ''' </summary>
    Private Sub _CTRLTouch_MAGIC_SCROLL(ByVal direzione As Byte) Handles _CTRLTouch.MAGIC_SCROLL
        Try

            'SE NESSUN GRUPPO E' SELEZIONATO NON FACCIO NULLA
            If Me._gruppoVisualizzato = 0 Then Exit Sub

            Select Case direzione
                Case 0, 2       'SCROLL UNA PAGINA INDIETRO

                    'CICLO I GRUPPI PRECEDENTI FINO AD ARRIVARE AD UN GRUPPO VISIBILE E POI MI FERMO
                    For counter As Int32 = Me._gruppoVisualizzato - 1 To 1 Step -1
                        If Me._matriceGruppi(counter) <> "" Then            'A018_160313
                            Me._gruppoVisualizzato = counter                'A018_160313
                            ' The comparison is True exactly when the target and the series on
                            ' screen differ, for example counter 20 with _secondaSerie False, or
                            ' counter 7 with it True.
                            If ((counter > 15) <> Me._secondaSerie) Then
                                Me._SHIFT_Click(Nothing, Nothing)
                            Else
                                Me.AggiornaVisualizzazioneGruppi()          'A018_160313 NON POSSO SEMPRE RICHIAMARE _SHIFT_Click PERCHE SE LA SERIE RESTA LA STESSA SI VA IN LOOP
                            End If
                            Me.CaricaPulsantiGruppo(CType(counter, Byte))
                            Exit Sub
                        End If
                    Next
                    'SE PER TUTTI I GRUPPI PRECEDENTI NON ESISTE NULLA RIPARTO DAL PRIMO BUCO DI GRUPPI DISPONIBILI
                    For counter As Int32 = 30 To Me._gruppoVisualizzato + 1 Step -1
                        If Me._matriceGruppi(counter) <> "" Then            'A018_160313
                            Me._gruppoVisualizzato = counter                'A018_160313
                            If ((counter > 15) <> Me._secondaSerie) Then
                                Me._SHIFT_Click(Nothing, Nothing)
                            Else
                                Me.AggiornaVisualizzazioneGruppi()          'A018_160313 NON POSSO SEMPRE RICHIAMARE _SHIFT_Click PERCHE SE LA SERIE RESTA LA STESSA SI VA IN LOOP
                            End If
                            Me.CaricaPulsantiGruppo(CType(counter, Byte))
                            Exit Sub
                        End If
                    Next

                    Exit Sub

                Case 1, 3       'SCROLL UNA PAGINA AVANTI

                    'CICLO I GRUPPI SUCCESSIVI FINO AD ARRIVARE AD UN GRUPPO VISIBILE E POI MI FERMO
                    For counter As Int32 = Me._gruppoVisualizzato + 1 To 30
                        If Me._matriceGruppi(counter) <> "" Then
                            Me._gruppoVisualizzato = counter                'A018_160313
                            If ((counter > 15) <> Me._secondaSerie) Then
                                Me._SHIFT_Click(Nothing, Nothing)
                            Else
                                Me.AggiornaVisualizzazioneGruppi()          'A018_160313 NON POSSO SEMPRE RICHIAMARE _SHIFT_Click PERCHE SE LA SERIE RESTA LA STESSA SI VA IN LOOP
                            End If
                            Me.CaricaPulsantiGruppo(CType(counter, Byte))
                            Exit Sub
                        End If
                    Next
                    'SE PER TUTTI I GRUPPI SUCCESSIVI NON ESISTE NULLA RIPARTO DAL PRIMO BUCO DI GRUPPI DISPONIBILI
                    For counter As Int32 = 1 To Me._gruppoVisualizzato - 1
                        If Me._matriceGruppi(counter) <> "" Then
                            Me._gruppoVisualizzato = counter                'A018_160313
                            If ((counter > 15) <> Me._secondaSerie) Then
                                Me._SHIFT_Click(Nothing, Nothing)
                            Else
                                Me.AggiornaVisualizzazioneGruppi()          'A018_160313 NON POSSO SEMPRE RICHIAMARE _SHIFT_Click PERCHE SE LA SERIE RESTA LA STESSA SI VA IN LOOP
                            End If
                            Me.CaricaPulsantiGruppo(CType(counter, Byte))
                            Exit Sub
                        End If
                    Next

                    Exit Sub

                Case Else

                    Exit Sub

            End Select

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Raised by the panel when a button is to be added or edited. inAggiornamento and the received
    ''' button are passed through, together with the nine flags forma_00_OK to forma_08_OK as
    ''' received. Nothing happens while no group is open.
    ''' </summary>
    Private Sub _CTRLTouch_INSERISCI_MODIFICA_PULSANTE(ByVal inAggiornamento As Boolean, ByVal pulsante As PanelTouch.PULSANTE, ByVal forma_00_OK As Boolean, ByVal forma_01_OK As Boolean, _
                                                       ByVal forma_02_OK As Boolean, ByVal forma_03_OK As Boolean, ByVal forma_04_OK As Boolean, ByVal forma_05_OK As Boolean, _
                                                       ByVal forma_06_OK As Boolean, ByVal forma_07_OK As Boolean, ByVal forma_08_OK As Boolean) Handles _CTRLTouch.INSERISCI_MODIFICA_PULSANTE

        Try
            If Me._gruppoVisualizzato <> 0 Then

                Dim tmpPulsante As New PanelTouch2.PULSANTE
                ' The dialog is kept in the WithEvents field only while it is shown, so its
                ' request to open a product record reaches
                ' CONNrichiestaAperturaRemotaAnagraficaProdotto. Afterwards it is disposed and the
                ' field cleared, and the group is reloaded from the database to show whatever the
                ' dialog saved.
                Me.frmImpostazioniPulsante = New A015_Touch_GestionePulsante(Me, Nothing, 0, 0, Me._gruppoVisualizzato, inAggiornamento, pulsante, forma_00_OK, forma_01_OK, _
                                                                             forma_02_OK, forma_03_OK, forma_04_OK, forma_05_OK, forma_06_OK, forma_07_OK, forma_08_OK, tmpPulsante, 0)
                Me.frmImpostazioniPulsante.ShowDialog(Me)
                Me.frmImpostazioniPulsante.Dispose()
                Me.frmImpostazioniPulsante = Nothing

                'RICARICO LA VISTA DEI PULSANTI
                Me.CaricaPulsantiGruppo(Me._gruppoVisualizzato)

            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub

    ''' <summary>
    ''' Relays the button dialog's product request to this form's host, with the second argument set
    ''' to False.
    ''' </summary>
    Private Sub CONNrichiestaAperturaRemotaAnagraficaProdotto(ByVal codiceProdotto As String) Handles frmImpostazioniPulsante.richiestaAperturaRemotaAnagraficaProdotto
        Try

            RaiseEvent richiestaAperturaRemotaAnagraficaProdotto(codiceProdotto, False)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' A tap on a panel button is reported to the host by its code alone; none of the button's
    ''' other fields leave this form.
    ''' </summary>
    Private Sub _CTRLTouch_PULSANTE_CLICK(ByVal pulsante As PanelTouch.PULSANTE) Handles _CTRLTouch.PULSANTE_CLICK
        Try
            RaiseEvent TOUCH_PULSANTE_CLICK(pulsante.codice)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' TOUCH_PULSANTE_CLICK carries only the button code. richiestaAperturaRemotaAnagraficaProdotto
    ''' carries a product code and a flag that this form raises only as False.
    ''' </summary>
    Public Event TOUCH_PULSANTE_CLICK(ByVal codice As String)
    Public Event richiestaAperturaRemotaAnagraficaProdotto(ByVal codiceProdotto As String, ByVal disattivaPannello As Boolean)

#End Region

#Region "GESTIONE DB"
    ''' <summary>
    ''' Each data method here opens its own connection from GestioneDB.CNS(0), builds the input
    ''' parameters, calls one stored procedure and closes the connection in Finally through
    ''' GestioneDB.KillConn. Errors are shown through Msg.Err and not rethrown, so callers carry on
    ''' as if the call had worked.
    ''' </summary>
    Private Function Get_DT_GruppiTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String) As DataTable
        ' Created before the Try, so when opening or filling fails the caller gets an empty table,
        ' never Nothing.
        Dim dt As DataTable = New DataTable("GRUPPI_TOUCH")
        Dim Conn As New SqlConnection
        Try
            Conn.ConnectionString = GestioneDB.CNS(0)
            Conn.Open()

            ' objPar(2) declares three elements in VB, so adding a parameter means raising this
            ' upper bound too.
            Dim objPar(2) As SqlParameter

            ' Client and company codes are upper-cased by the callers and sent as NChar(3); the
            ' workstation code is sent as NChar(10).
            objPar(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            objPar(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            objPar(2) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, 10)

            ' The rows of SP_TOUCH_G_SELECT_GRUPPI land in dt, and CaricaMatriceGruppiTouch reads
            ' their columns by position.
            GestioneDB.FillDataTableBySPInTransazione(Conn, Nothing, "SP_TOUCH_G_SELECT_GRUPPI", objPar, dt)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        Finally
            GestioneDB.KillConn(Conn)

        End Try

        Return dt

    End Function

    ''' <summary>
    ''' Writes this workstation's default group through SP_TOUCH_G_SET_PREDEFINITO. The in-memory
    ''' _gruppoPredefinito is set by the caller, not here, and the caller changes it even if this
    ''' call reports an error.
    ''' </summary>
    Private Sub Set_GruppoTouch_predefinito(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String, ByVal numeroGruppo As Byte)
        Dim Conn As New SqlConnection
        Try
            Conn.ConnectionString = GestioneDB.CNS(0)
            Conn.Open()

            Dim objPar(3) As SqlParameter

            objPar(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            objPar(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            objPar(2) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, 10)
            objPar(3) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)

            GestioneDB.EseguiSPInTransazione(Conn, Nothing, "SP_TOUCH_G_SET_PREDEFINITO", objPar, 0)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(Conn)

        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as Get_DT_GruppiTouch, with the group number added as TinyInt. The column order
    ''' of the returned table is what CaricaPulsantiGruppo reads by index.
    ''' </summary>
    Private Function Get_DT_PulsantiTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String, ByVal numeroGruppo As Byte) As DataTable
        Dim dt As DataTable = New DataTable("PULSANTI_TOUCH")
        Dim Conn As New SqlConnection
        Try
            Conn.ConnectionString = GestioneDB.CNS(0)
            Conn.Open()

            Dim objPar(3) As SqlParameter

            objPar(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            objPar(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            objPar(2) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, 10)
            objPar(3) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)

            GestioneDB.FillDataTableBySPInTransazione(Conn, Nothing, "SP_TOUCH_P_SELECT_PULSANTI", objPar, dt)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        Finally
            GestioneDB.KillConn(Conn)

        End Try

        Return dt

    End Function

    ''' <summary>
    ''' Finds the row by group plus old X and Y and passes the new X and Y as the last two
    ''' parameters. objPar(14) gives the 15 slots filled below, and all coordinates travel as
    ''' TinyInt, matching the Byte arguments.
    ''' </summary>
    Private Sub Update_PulsanteTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String, ByVal numeroGruppo As Byte, ByVal oldX As Byte, _
                                     ByVal oldY As Byte, ByVal forma As Byte, ByVal codice As String, ByVal testo As String, ByVal immagine As String, ByVal prezzo As Decimal, _
                                     ByVal quantita As Decimal, ByVal futureUse As String, ByVal newX As Byte, ByVal newY As Byte)

        Dim Conn As New SqlConnection
        Try
            Conn.ConnectionString = GestioneDB.CNS(0)
            Conn.Open()

            Dim objPar(14) As SqlParameter

            objPar(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            objPar(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            objPar(2) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, 10)
            objPar(3) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)
            objPar(4) = GestioneDB.GetPar__IN("@OLDX", oldX, SqlDbType.TinyInt, 0)
            objPar(5) = GestioneDB.GetPar__IN("@OLDY", oldY, SqlDbType.TinyInt, 0)
            objPar(6) = GestioneDB.GetPar__IN("@FORMA", forma, SqlDbType.TinyInt, 0)
            objPar(7) = GestioneDB.GetPar__IN("@CODICE", codice, SqlDbType.NVarChar, 100)
            objPar(8) = GestioneDB.GetPar__IN("@TESTO", testo, SqlDbType.NVarChar, 100)
            objPar(9) = GestioneDB.GetPar__IN("@IMMAGINE", immagine, SqlDbType.NVarChar, 255)
            objPar(10) = GestioneDB.GetPar__IN("@PREZZO", prezzo, SqlDbType.Float, 0)
            objPar(11) = GestioneDB.GetPar__IN("@QUANTITA", quantita, SqlDbType.Float, 0)
            objPar(12) = GestioneDB.GetPar__IN("@FU", futureUse, SqlDbType.NChar, 16)
            objPar(13) = GestioneDB.GetPar__IN("@NEWX", newX, SqlDbType.TinyInt, 0)
            objPar(14) = GestioneDB.GetPar__IN("@NEWY", newY, SqlDbType.TinyInt, 0)

            GestioneDB.EseguiSPInTransazione(Conn, Nothing, "SP_TOUCH_P_UPDATE_PULSANTE", objPar, 0)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(Conn)

        End Try

    End Sub

    ''' <summary>
    ''' Builds the 13 parameters of SP_TOUCH_P_INSERT_PULSANTE: the same fields as the update, with
    ''' one X and Y pair in place of the old and new coordinate pairs.
    ''' </summary>
    Private Sub Insert_PulsanteTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String, ByVal numeroGruppo As Byte, ByVal X As Byte, _
                                     ByVal Y As Byte, ByVal forma As Byte, ByVal codice As String, ByVal testo As String, ByVal immagine As String, ByVal prezzo As Decimal, _
                                     ByVal quantita As Decimal, ByVal futureUse As String)
        Dim Conn As New SqlConnection
        Try
            Conn.ConnectionString = GestioneDB.CNS(0)
            Conn.Open()

            Dim objPar(12) As SqlParameter

            objPar(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            objPar(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            objPar(2) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, 10)
            objPar(3) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)
            objPar(4) = GestioneDB.GetPar__IN("@X", X, SqlDbType.TinyInt, 0)
            objPar(5) = GestioneDB.GetPar__IN("@Y", Y, SqlDbType.TinyInt, 0)
            objPar(6) = GestioneDB.GetPar__IN("@FORMA", forma, SqlDbType.TinyInt, 0)
            objPar(7) = GestioneDB.GetPar__IN("@CODICE", codice, SqlDbType.NVarChar, 100)
            objPar(8) = GestioneDB.GetPar__IN("@TESTO", testo, SqlDbType.NVarChar, 100)
            objPar(9) = GestioneDB.GetPar__IN("@IMMAGINE", immagine, SqlDbType.NVarChar, 255)
            objPar(10) = GestioneDB.GetPar__IN("@PREZZO", prezzo, SqlDbType.Float, 0)
            objPar(11) = GestioneDB.GetPar__IN("@QUANTITA", quantita, SqlDbType.Float, 0)
            objPar(12) = GestioneDB.GetPar__IN("@FU", futureUse, SqlDbType.NChar, 16)

            GestioneDB.EseguiSPInTransazione(Conn, Nothing, "SP_TOUCH_P_INSERT_PULSANTE", objPar, 0)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(Conn)

        End Try

    End Sub

    ''' <summary>
    ''' Removes the button stored at one cell of one group, identified only by client, company,
    ''' workstation, group and coordinates.
    ''' </summary>
    Private Sub Delete_PulsanteTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String, ByVal numeroGruppo As Byte, ByVal X As Byte, ByVal Y As Byte)
        Dim Conn As New SqlConnection
        Try
            Conn.ConnectionString = GestioneDB.CNS(0)
            Conn.Open()

            Dim objPar(5) As SqlParameter

            objPar(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            objPar(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            objPar(2) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, 10)
            objPar(3) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)
            objPar(4) = GestioneDB.GetPar__IN("@X", X, SqlDbType.TinyInt, 0)
            objPar(5) = GestioneDB.GetPar__IN("@Y", Y, SqlDbType.TinyInt, 0)

            GestioneDB.EseguiSPInTransazione(Conn, Nothing, "SP_TOUCH_P_DELETE_PULSANTE", objPar, 0)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        Finally
            GestioneDB.KillConn(Conn)

        End Try

    End Sub


#End Region

#Region "CONVERSIONI COLORI"

    ''' <summary>
    ''' Formats a Color as eight hex digits in A, R, G, B order, each byte padded by ByteToHex. For
    ''' example, Color.FromArgb(255, 0, 128, 0) gives "FF008000", the layout HexToColor reads back.
    ''' </summary>
    Private Function ColorToHex(ByVal colorValue As Color) As String
        Dim risultato As String = "00000000"
        Try
            risultato = Me.ByteToHex(colorValue.A) & Me.ByteToHex(colorValue.R) & Me.ByteToHex(colorValue.G) & Me.ByteToHex(colorValue.B)
            If risultato.Length = 1 Then risultato = "0" & risultato
        Catch ex As Exception
            risultato = "00"
        End Try
        Return risultato
    End Function

    ''' <summary>
    ''' Gives upper-case hex for one byte, padded to two digits: 10 gives "A" and then "0A", and 200
    ''' gives "C8".
    ''' </summary>
    Private Function ByteToHex(ByVal byteValue As Byte) As String
        Dim risultato As String = "00"
        Try
            risultato = byteValue.ToString("X")
            If risultato.Length = 1 Then risultato = "0" & risultato
        Catch ex As Exception
            risultato = "00"
        End Try
        Return risultato
    End Function

    ''' <summary>
    ''' Splits an AARRGGBB string into four two-character pairs with Mid$ and builds the Color from
    ''' them; for example, "FF008000" gives alpha 255, red 0, green 128 and blue 0. Pairs missing
    ''' from a short string come back empty and become 0 in HexToByte, so "FF00" gives opaque black.
    ''' </summary>
    Private Function HexToColor(ByVal colorHexValue As String) As Color
        Dim risultato As Color = Nothing
        Try
            risultato = Color.FromArgb(Me.HexToByte(Mid$(colorHexValue, 1, 2)), Me.HexToByte(Mid$(colorHexValue, 3, 2)), Me.HexToByte(Mid$(colorHexValue, 5, 2)), Me.HexToByte(Mid$(colorHexValue, 7, 2)))

        Catch ex As Exception
            risultato = Nothing

        End Try


        Return risultato

    End Function

    ''' <summary>
    ''' Accepts one or two hex digits, padding a single one: "F" becomes "0F" and then 15. Any other
    ''' length, empty included, and any text Convert.ToByte rejects give 0.
    ''' </summary>
    Private Function HexToByte(ByVal hexValue As String) As Byte
        Dim risultato As Byte = 0
        Try
            Select Case hexValue.Length
                Case 1, 2
                    If hexValue.Length = 1 Then hexValue = "0" & hexValue
                    risultato = Convert.ToByte(hexValue, 16)

            End Select

        Catch ex As Exception
            risultato = 0

        End Try
        Return risultato
    End Function

#End Region

    ''' <summary>
    ''' Builds the designer controls, then for the double-height layout turns the 15 group buttons
    ''' into seven tall ones. The odd buttons 1 to 13 grow to 75 by 70, the even buttons and
    ''' _GRUPPO15 are hidden, and the shift button takes the same size at a fixed place.
    ''' </summary>
    Public Sub New()

        ' La chiamata è richiesta dalla finestra di progettazione.
        InitializeComponent()

        'MODIFICO ORA LE DIMENSIONI SE IL TOUCH è SU DOPPIA ALTEZZA
        If _VG_SCONTRINO_TOUCHdoppiaAltezza Then
            ' Hidden buttons keep their group numbers, so in this layout groups on even buttons
            ' and on button 15 cannot be tapped. MAGIC_SCROLL still reaches them, since it walks
            ' the arrays rather than the buttons.
            Dim touchRowY As Integer = 70

            '1
            Me._GRUPPO01.Size = New System.Drawing.Size(75, touchRowY)
            Me._GRUPPO02.Visible = False
            '2
            Me._GRUPPO03.Size = New System.Drawing.Size(75, touchRowY)
            Me._GRUPPO04.Visible = False
            '3
            Me._GRUPPO05.Size = New System.Drawing.Size(75, touchRowY)
            Me._GRUPPO06.Visible = False
            '4
            Me._GRUPPO07.Size = New System.Drawing.Size(75, touchRowY)
            Me._GRUPPO08.Visible = False
            '5
            Me._GRUPPO09.Size = New System.Drawing.Size(75, touchRowY)
            Me._GRUPPO10.Visible = False
            '6
            Me._GRUPPO11.Size = New System.Drawing.Size(75, touchRowY)
            Me._GRUPPO12.Visible = False
            '7
            Me._GRUPPO13.Size = New System.Drawing.Size(75, touchRowY)
            Me._GRUPPO14.Visible = False
            '8
            Me._GRUPPO15.Visible = False

            Me._SHIFT.Size = New System.Drawing.Size(75, touchRowY)
            Me._SHIFT.Location = New System.Drawing.Point(1, 506)

        End If

    End Sub

End Class
