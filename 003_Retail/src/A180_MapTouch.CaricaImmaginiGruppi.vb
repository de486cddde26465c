' Loads the skin images for the group buttons and table-action buttons, builds an in-memory array
' of group names from a data table, and pushes those names, font colours and checked state onto
' eight group buttons. CaricaMatriceGruppiTouch fills _matriceGruppi and _gruppoPredefinito and
' then calls AggiornaVisualizzazioneGruppi, which hands each of the eight buttons to
' AggiornaVisualizzazioneGruppo together with its fixed group ID. _gruppoVisualizzato is shared by
' the whole class part: it decides which button is checked, which group the resize handler
' reloads, and which group DatiPulsantiGruppoCambiati queries. Every method except the property
' catches its own exceptions and reports them through Msg.Err and GestioneErrori.TraceErr instead
' of rethrowing.
Option Explicit On
Imports System.Xml.Serialization
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Public Class A180_MapTouch
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Assigns the state images for every button. Each path is _VG_imageRoot joined directly to a
    ''' relative path with no separator added, so _VG_imageRoot has to end with a separator to reach
    ''' the A180_MapTouch folder. One Try wraps every assignment, so if a single call throws, none
    ''' of the buttons after that point get their images.
    ''' </summary>
    Private Sub CaricaImmagini()
        Try
            With Me
                'GRUPPI
                ._GRUPPO01.A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi.png")
                ' On a group button, the checked, hover and checked-hover states all use
                ' gruppi_MHR.png, so a checked group looks the same as a hovered one. Only the
                ' unchecked idle state uses the plain gruppi.png.
                ._GRUPPO01.A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO01.A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO01.A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO01.A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_CLK.png")
                ._GRUPPO01.A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_CLK.png")
                ._GRUPPO01.A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_DIS.png")
                ._GRUPPO01.A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_DIS.png")

                ' Groups 2 to 8 repeat the same eight-image set as group 1. To restyle one group,
                ' only its own block changes; to restyle all of them, all eight blocks must be
                ' edited.
                ._GRUPPO02.A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi.png")
                ._GRUPPO02.A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO02.A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO02.A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO02.A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_CLK.png")
                ._GRUPPO02.A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_CLK.png")
                ._GRUPPO02.A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_DIS.png")
                ._GRUPPO02.A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_DIS.png")

                ._GRUPPO03.A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi.png")
                ._GRUPPO03.A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO03.A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO03.A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO03.A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_CLK.png")
                ._GRUPPO03.A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_CLK.png")
                ._GRUPPO03.A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_DIS.png")
                ._GRUPPO03.A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_DIS.png")

                ._GRUPPO04.A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi.png")
                ._GRUPPO04.A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO04.A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO04.A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO04.A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_CLK.png")
                ._GRUPPO04.A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_CLK.png")
                ._GRUPPO04.A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_DIS.png")
                ._GRUPPO04.A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_DIS.png")

                ._GRUPPO05.A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi.png")
                ._GRUPPO05.A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO05.A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO05.A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO05.A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_CLK.png")
                ._GRUPPO05.A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_CLK.png")
                ._GRUPPO05.A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_DIS.png")
                ._GRUPPO05.A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_DIS.png")

                ._GRUPPO06.A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi.png")
                ._GRUPPO06.A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO06.A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO06.A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO06.A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_CLK.png")
                ._GRUPPO06.A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_CLK.png")
                ._GRUPPO06.A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_DIS.png")
                ._GRUPPO06.A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_DIS.png")

                ._GRUPPO07.A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi.png")
                ._GRUPPO07.A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO07.A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO07.A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO07.A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_CLK.png")
                ._GRUPPO07.A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_CLK.png")
                ._GRUPPO07.A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_DIS.png")
                ._GRUPPO07.A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_DIS.png")

                ._GRUPPO08.A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi.png")
                ._GRUPPO08.A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO08.A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO08.A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO08.A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_CLK.png")
                ._GRUPPO08.A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_CLK.png")
                ._GRUPPO08.A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_DIS.png")
                ._GRUPPO08.A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\gruppi_DIS.png")

                'PULSANTI PER AZIONI SUI TAVOLI
                ._pbp_T01.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\A14_Chiudi.png")
                ' The action buttons are set through BackgroundImage, DisableImage,
                ' MouseHoverImage and MouseClickImage, with no checked variants, unlike the A0–A7
                ' set used on the group buttons.
                ._pbp_T01.DisableImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\A14_Chiudi_DIS.png")
                ._pbp_T01.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\A14_Chiudi_MHR.png")
                ._pbp_T01.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\A14_Chiudi_CLK.png")
                '-------------------------------------------------------------------------------------------------------
                ._pbp_T02.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\contotavolo_normal.png")
                ._pbp_T02.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\contotavolo_click.png")
                ._pbp_T02.DisableImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\contotavolo_disabled.png")
                ' For T02 through T10, the hover image is the same file as the normal image, so
                ' hovering shows no change. Only _pbp_T01 and _pbp_S06 have a separate _MHR hover
                ' file.
                ._pbp_T02.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\contotavolo_normal.png")

                '-------------------------------------------------------------------------------------------------------
                ._pbp_T03.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\prenotatavolo_normal.png")
                ._pbp_T03.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\prenotatavolo_click.png")
                ._pbp_T03.DisableImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\prenotatavolo_disabled.png")
                ._pbp_T03.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\prenotatavolo_normal.png")
                '-------------------------------------------------------------------------------------------------------
                ._pbp_T04.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\stampa_preconto_normal.png")
                ._pbp_T04.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\stampa_preconto_click.png")
                ._pbp_T04.DisableImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\stampa_preconto_disabled.png")
                ._pbp_T04.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\stampa_preconto_normal.png")
                '-------------------------------------------------------------------------------------------------------
                ._pbp_T05.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\totaletavolo_normal.png")
                ._pbp_T05.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\totaletavolo_click.png")
                ._pbp_T05.DisableImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\totaletavolo_disabled.png")
                ._pbp_T05.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\totaletavolo_normal.png")
                '-------------------------------------------------------------------------------------------------------
                ._pbp_T06.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\unisci_tavoli_normal.png")
                ._pbp_T06.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\unisci_tavoli_click.png")
                ._pbp_T06.DisableImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\unisci_tavoli_disabled.png")
                ._pbp_T06.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\unisci_tavoli_normal.png")
                '-------------------------------------------------------------------------------------------------------
                ._pbp_T07.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\liberatavolo_normal.png")
                ._pbp_T07.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\liberatavolo_click.png")
                ._pbp_T07.DisableImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\liberatavolo_disabled.png")
                ._pbp_T07.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\liberatavolo_normal.png")

                '-------------------------------------------------------------------------------------------------------
                ._pbp_T07_Check.A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\sbloccamappa_normal.png")
                ._pbp_T07_Check.A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\bloccamappa_normal.png")
                ._pbp_T07_Check.A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\sbloccamappa_normal.png")
                ._pbp_T07_Check.A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\bloccamappa_normal.png")

                ._pbp_T07_Check.A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\sbloccamappa_click.png")
                ._pbp_T07_Check.A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\bloccamappa_click.png")
                ._pbp_T07_Check.A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\sbloccamappa_disabled.png")
                ._pbp_T07_Check.A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\bloccamappa_disabled.png")

                '-------------------------------------------------------------------------------------------------------
                ._pbp_T08.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\precedente_normal.png")
                ._pbp_T08.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\precedente_click.png")
                ._pbp_T08.DisableImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\precedente_disabled.png")
                ._pbp_T08.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\precedente_normal.png")
                '-------------------------------------------------------------------------------------------------------
                ._pbp_T09.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\successivo_normal.png")
                ._pbp_T09.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\successivo_click.png")
                ._pbp_T09.DisableImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\successivo_disabled.png")
                ._pbp_T09.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\successivo_normal.png")
                '-------------------------------------------------------------------------------------------------------
                ._pbp_T10.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\storico_normal.png")
                ._pbp_T10.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\storico_click.png")
                ._pbp_T10.DisableImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\storico_disabled.png")
                ._pbp_T10.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\storico_normal.png")


                '*****************************************
                ' PULSANTI NON PIU USATI 
                '-------------------------------------------------------------------------------------------------------

                ._pbp_S01.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\occupa_tavolo_normal.png")
                ._pbp_S01.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\occupa_tavolo_click.png")
                ._pbp_S01.DisableImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\occupa_tavolo_disabled.png")
                ._pbp_S01.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\occupa_tavolo_normal.png")
                '-------------------------------------------------------------------------------------------------------
                ._pbp_S02.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\aumenta_coperti_normal.png")
                ._pbp_S02.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\aumenta_coperti_click.png")
                ._pbp_S02.DisableImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\aumenta_coperti_disabled.png")
                ._pbp_S02.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\aumenta_coperti_normal.png")
                '-------------------------------------------------------------------------------------------------------
                ._pbp_S03.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\diminuisci_coperti_normal.png")
                ._pbp_S03.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\diminuisci_coperti_click.png")
                ._pbp_S03.DisableImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\diminuisci_coperti_disabled.png")
                ._pbp_S03.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\diminuisci_coperti_normal.png")
                '-------------------------------------------------------------------------------------------------------
                ._pbp_S04.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\senza_prenotazione_normal.png")
                ._pbp_S04.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\senza_prenotazione_click.png")
                ._pbp_S04.DisableImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\senza_prenotazione_disabled.png")
                ._pbp_S04.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\senza_prenotazione_normal.png")
                '-------------------------------------------------------------------------------------------------------
                ._pbp_S05.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\sposta_tavolo_normal.png")
                ._pbp_S05.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\sposta_tavolo_click.png")
                ._pbp_S05.DisableImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\sposta_tavolo_disabled.png")
                ._pbp_S05.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\sposta_tavolo_normal.png")
                '-------------------------------------------------------------------------------------------------------

                ._pbp_S06.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\Login.png")
                ' _pbp_S06 follows the same _CLK/_DIS/_MHR file suffixes as _pbp_T01, not the
                ' _click/_disabled/_normal suffixes of the other action buttons.
                ._pbp_S06.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\Login_CLK.png")
                ._pbp_S06.DisableImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\Login_DIS.png")
                ._pbp_S06.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A180_MapTouch\Login_MHR.png")

            End With
        Catch ex As Exception
            ' TraceErr builds the report from the exception and the _VG_errRoot and _VG_errMode
            ' settings, and Msg.Err shows it. Execution then leaves the method normally, so the
            ' caller never sees the exception.
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


    ''' <summary>
    ''' Despite its name, this runs on the SizeChanged event of the child _CTRLTouch, not on this
    ''' UserControl's own Resize.
    ''' </summary>
    Private Sub A180_MapTouch_Resize(sender As Object, e As EventArgs) Handles _CTRLTouch.SizeChanged
        'RIPOSIZIONA GRUPPO
        Try
            ' A value of 0 means no group is shown, so there is nothing to reload. Otherwise
            ' CaricaPulsantiGruppo is called again for the same group so its buttons are rebuilt
            ' for the new size.
            If _gruppoVisualizzato <> 0 Then
                Call CaricaPulsantiGruppo(_gruppoVisualizzato)
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


    ''' <summary>
    ''' Keeps _modalitaProgrammazione and _CTRLTouch.MODALITAFUNZIONAMENTO in step. Assigning the
    ''' field directly would leave the child control in its old mode, because only this setter
    ''' copies the value down. The getter reads the field, not the child.
    ''' </summary>
    Private Property MODALITAFUNZIONAMENTO As Boolean
        Get
            Return _modalitaProgrammazione
        End Get
        Set(value As Boolean)
            _modalitaProgrammazione = value
            _CTRLTouch.MODALITAFUNZIONAMENTO = _modalitaProgrammazione
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds the group-name array from the groups table and then refreshes the eight buttons.
    ''' Call it again after groups are added, renamed or deleted so the buttons follow.
    ''' </summary>
    Private Sub CaricaMatriceGruppiTouch()
        Try

            '**********
            ' Gli ID sono nella tabella T_Multi_Gruppi 
            '   ID   Gruppo
            '   1   Aperitivi
            '   2   Desserts
            '   3   Primi piatti
            '   4   Piatti veloci
            '   5   Contorni
            '   6   Integratori
            '   0 è tenuto libero sarà il gruppo di default, l'ultimo creato (i gruppi possono essere cancellati)
            '**********

            Dim Riga As System.Data.DataRow
            Dim Descrizione As String
            Dim IDGRUPPO As Byte

            ' The query key uses Radice and Azienda upper-cased, while Postazione is passed as is.
            _DT_GruppiTouch = Get_DT_GruppiTouch(AppParameters.Radice.ToUpper(), AppParameters.Azienda.ToUpper, AppParameters.Postazione)
            ' Resetting to 0 means that, if no row is flagged as default, no button from 1 to 8
            ' matches and none gets the default colour.
            _gruppoPredefinito = 0

            ' Every slot from 0 to 30 is blanked first, so a group deleted since the last load
            ' loses its name instead of keeping a stale one. _matriceGruppi must therefore have an
            ' upper bound of at least 30.
            For c As Byte = 0 To 30
                _matriceGruppi(c) = ""
            Next c

            ' If the table is Nothing, the array stays blank and the default stays 0. The buttons
            ' are still refreshed, and they end up showing empty text.
            If Not IsNothing(_DT_GruppiTouch) Then
                For Each Riga In _DT_GruppiTouch.Rows
                    ' Column 2 is read as the default flag. If several rows are flagged, the last
                    ' one read wins, because each match overwrites _gruppoPredefinito.
                    If Boolean.Parse(Riga(2)) Then
                        _gruppoPredefinito = Byte.Parse(Riga(0))
                    End If

                    ' Column 0 must parse as a Byte and be within the array bounds. An ID such as
                    ' 40 throws at the next line, which jumps to the Catch with the array only
                    ' partly filled and skips the button refresh at the end. A duplicate ID simply
                    ' overwrites the earlier description.
                    IDGRUPPO = Byte.Parse(Riga(0))
                    Descrizione = Riga(1).ToString
                    _matriceGruppi(IDGRUPPO) = Descrizione
                Next Riga
            End If


            ' This refresh is inside the Try, so it runs only if every row loaded without error.
            Call AggiornaVisualizzazioneGruppi()

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub


    'Visualizzazione gruppi tavoli *****************************************************************

    '**********
    ' Gli ID sono nella tabella T_Multi_Gruppi 
    '   ID   Gruppo
    '   1   Aperitivi
    '   2   Desserts
    '   3   Primi piatti
    '   4   Piatti veloci
    '   5   Contorni
    '   6   Integratori
    '   0   è tenuto libero sarà il gruppo di default, l'ultimo creato (i gruppi possono essere cancellati)
    '
    '   E-PRISM per ora supporta 8 gruppi
    '**********

    Private Sub AggiornaVisualizzazioneGruppi()
        ' Only IDs 1 to 8 are tied to buttons. Names stored at index 0 or at 9 to 30 are kept in
        ' the array but never shown. Each call below has its own Try, so a failure on one button
        ' does not stop the rest from updating.
        Try
            AggiornaVisualizzazioneGruppo(_GRUPPO01, 1)
            AggiornaVisualizzazioneGruppo(_GRUPPO02, 2)
            AggiornaVisualizzazioneGruppo(_GRUPPO03, 3)
            AggiornaVisualizzazioneGruppo(_GRUPPO04, 4)
            AggiornaVisualizzazioneGruppo(_GRUPPO05, 5)
            AggiornaVisualizzazioneGruppo(_GRUPPO06, 6)
            AggiornaVisualizzazioneGruppo(_GRUPPO07, 7)
            AggiornaVisualizzazioneGruppo(_GRUPPO08, 8)


        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Applies one group's state to one button, with gruppoAssociato as the index into
    ''' _matriceGruppi.
    ''' </summary>
    Private Sub AggiornaVisualizzazioneGruppo(btnGruppo As PictureBoxPlusCheckedTextTimer, gruppoAssociato As Byte)
        Try


            With btnGruppo
                ' The unchecked font colour marks the default group. IIf evaluates both colours
                ' before choosing. For example, with _gruppoPredefinito = 3, button 3 gets
                ' colore_predefinito and the other seven get colore_nonselezionato.
                .T3_FONTCOLOR = IIf(_gruppoPredefinito = gruppoAssociato, colore_predefinito, colore_nonselezionato)
                ' The checked font colour is the same on every button, so the default-group
                ' marking shows only in the unchecked colour.
                .T4_FONTCOLORCHECKED = colore_selezionato



                ' The same text is used in both checked and unchecked states. A group ID with no
                ' row in the table shows an empty string, because the array was blanked before
                ' loading.
                .A8_TESTO = _matriceGruppi(gruppoAssociato)
                .A9_TESTOCHECKED = _matriceGruppi(gruppoAssociato)
                ' With _gruppoVisualizzato = 5, only button 5 ends up checked and the others are
                ' cleared. With 0, no button is checked.
                .Checked = (_gruppoVisualizzato = gruppoAssociato)

            End With

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub


    ''' <summary>
    ''' Reports whether the stored button table for the shown group differs from a fresh query.
    ''' Every call runs that query again, and _buffer_DT_PulsantiTouch is not refreshed here.
    ''' </summary>
    Private Function DatiPulsantiGruppoCambiati() As Boolean
        ' False is set before the Try, so an exception during the query or the comparison also
        ' returns False, which reads as "no change".
        DatiPulsantiGruppoCambiati = False
        Try
            ' The fresh table is fetched with the same key as the groups table, plus
            ' _gruppoVisualizzato. True is returned only when GestioneDB.dataTablesAreEqual
            ' reports that the buffered and fresh tables differ.
            If Not GestioneDB.dataTablesAreEqual(_buffer_DT_PulsantiTouch, Get_DT_PulsantiTouch(AppParameters.Radice.ToUpper(), AppParameters.Azienda.ToUpper(), AppParameters.Postazione, _gruppoVisualizzato)) Then
                DatiPulsantiGruppoCambiati = True
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Function


End Class
