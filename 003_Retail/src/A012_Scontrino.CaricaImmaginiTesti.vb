' Loads the skin images for the receipt control's selectors, buttons and numeric keypad, and
' refreshes what the control shows from global settings, the operator, the station and the current
' account. CaricaImmagini builds each image path by joining _VG_imageRoot, the A012_Scontrino
' folder and a file name, then hands the path to F_Media.GetImg. AGGIORNA runs only after
' _VG_inizializzazioneAvvenuta is set. It refreshes labels and indicators, reloads the account
' selected by _idCA through FillConto, then subtracts that account's voucher total from TOTCONTO.
' AggiornaContoCorrenteDaRemoto performs only the FillConto step. Each method catches its own
' exceptions and reports them through Msg.Err and GestioneErrori.TraceErr instead of passing them
' to the caller.
Imports DBG_COMMON.F_dbg
Imports System.Data.SqlClient
Imports DBG_COMMON
Imports DBG_COMMON.INFOSEC_MOD.INFOSEC

Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Assigns images to the skinned controls. Two-state controls (the price list selectors, the
    ''' account selectors and the document checkbox) take eight images: normal, hover, click and
    ''' disabled, each in an unchecked and a checked form. Plain buttons take four: background,
    ''' click, disabled and hover. Most file names are a base name plus suffixes: _SEL for checked,
    ''' _MHR for hover, _CLK for click and _DIS for disabled.
    ''' </summary>
    Private Sub CaricaImmagini()
        Try

            ' All assignments share one Try block. If any GetImg call throws, the assignments
            ' after it are skipped, so controls later in the list keep the images they already
            ' had.
            With Me
                ' Price list selectors one to five use the base names L1 to L5. For example, the
                ' checked click image of selector 3 is read from _VG_imageRoot &
                ' "A012_Scontrino\L3_SEL_CLK.png".
                ._rdbListino01.A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L1.png")
                ._rdbListino01.A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L1_SEL_MHR.png")
                ._rdbListino01.A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L1_MHR.png")
                ._rdbListino01.A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L1_SEL_MHR.png")
                ._rdbListino01.A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L1_CLK.png")
                ._rdbListino01.A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L1_SEL_CLK.png")
                ._rdbListino01.A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L1_DIS.png")
                ._rdbListino01.A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L1_SEL_DIS.png")

                ' Same eight-property block as selector 1, with base name L2; the following blocks
                ' use L3, L4 and L5.
                ._rdbListino02.A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L2.png")
                ._rdbListino02.A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L2_SEL_MHR.png")
                ._rdbListino02.A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L2_MHR.png")
                ._rdbListino02.A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L2_SEL_MHR.png")
                ._rdbListino02.A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L2_CLK.png")
                ._rdbListino02.A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L2_SEL_CLK.png")
                ._rdbListino02.A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L2_DIS.png")
                ._rdbListino02.A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L2_SEL_DIS.png")

                ._rdbListino03.A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L3.png")
                ._rdbListino03.A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L3_SEL_MHR.png")
                ._rdbListino03.A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L3_MHR.png")
                ._rdbListino03.A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L3_SEL_MHR.png")
                ._rdbListino03.A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L3_CLK.png")
                ._rdbListino03.A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L3_SEL_CLK.png")
                ._rdbListino03.A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L3_DIS.png")
                ._rdbListino03.A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L3_SEL_DIS.png")

                ._rdbListino04.A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L4.png")
                ._rdbListino04.A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L4_SEL_MHR.png")
                ._rdbListino04.A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L4_MHR.png")
                ._rdbListino04.A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L4_SEL_MHR.png")
                ._rdbListino04.A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L4_CLK.png")
                ._rdbListino04.A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L4_SEL_CLK.png")
                ._rdbListino04.A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L4_DIS.png")
                ._rdbListino04.A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L4_SEL_DIS.png")

                ._rdbListino05.A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L5.png")
                ._rdbListino05.A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L5_SEL_MHR.png")
                ._rdbListino05.A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L5_MHR.png")
                ._rdbListino05.A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L5_SEL_MHR.png")
                ._rdbListino05.A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L5_CLK.png")
                ._rdbListino05.A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L5_SEL_CLK.png")
                ._rdbListino05.A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L5_DIS.png")
                ._rdbListino05.A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\L5_SEL_DIS.png")

                ' The account selectors use the same eight-image scheme with base names Conto01,
                ' Conto02 and ContoXX.
                ._rdbConto01.A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\Conto01.png")
                ._rdbConto01.A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\Conto01_SEL_MHR.png")
                ._rdbConto01.A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\Conto01_MHR.png")
                ._rdbConto01.A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\Conto01_SEL_MHR.png")
                ._rdbConto01.A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\Conto01_CLK.png")
                ._rdbConto01.A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\Conto01_SEL_CLK.png")
                ._rdbConto01.A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\Conto01_DIS.png")
                ._rdbConto01.A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\Conto01_SEL_DIS.png")

                ._rdbConto02.A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\Conto02.png")
                ._rdbConto02.A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\Conto02_SEL_MHR.png")
                ._rdbConto02.A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\Conto02_MHR.png")
                ._rdbConto02.A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\Conto02_SEL_MHR.png")
                ._rdbConto02.A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\Conto02_CLK.png")
                ._rdbConto02.A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\Conto02_SEL_CLK.png")
                ._rdbConto02.A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\Conto02_DIS.png")
                ._rdbConto02.A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\Conto02_SEL_DIS.png")

                ' ContoXX follows the same property order as Conto01 and Conto02.
                ._rdbContoXX.A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\ContoXX.png")
                ._rdbContoXX.A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\ContoXX_SEL_MHR.png")
                ._rdbContoXX.A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\ContoXX_MHR.png")
                ._rdbContoXX.A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\ContoXX_SEL_MHR.png")
                ._rdbContoXX.A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\ContoXX_CLK.png")
                ._rdbContoXX.A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\ContoXX_SEL_CLK.png")
                ._rdbContoXX.A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\ContoXX_DIS.png")
                ._rdbContoXX.A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\ContoXX_SEL_DIS.png")

                ' From here the buttons expose four image properties (BackgroundImage,
                ' MouseClickImage, DisableImage, MouseHoverImage) rather than the A0 to A7 set
                ' used by the selectors, so they have no checked variants.
                ._btnStampaComande_Timer.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\Comande.png")
                ._btnStampaComande_Timer.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\Comande_CLK.png")
                ._btnStampaComande_Timer.DisableImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\Comande_DIS.png")
                ._btnStampaComande_Timer.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\Comande_MHR.png")

                ' The surcharge button takes its images from the VariazionePos files and the
                ' discount button below takes them from the VariazioneNeg files.
                ._btnMaggiorazione.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\VariazionePos.png")
                ._btnMaggiorazione.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\VariazionePos_CLK.png")
                ._btnMaggiorazione.DisableImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\VariazionePos_DIS.png")
                ._btnMaggiorazione.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\VariazionePos_MHR.png")

                ._btnSconto.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\VariazioneNeg.png")
                ._btnSconto.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\VariazioneNeg_CLK.png")
                ._btnSconto.DisableImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\VariazioneNeg_DIS.png")
                ._btnSconto.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\VariazioneNeg_MHR.png")

                ' The document checkbox takes its unchecked images from the Documentono files and
                ' its checked images from the Documentosi files, instead of using the _SEL suffix.
                ._chkEmettiDocumento.A0_BackImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\Documentono.png")
                ._chkEmettiDocumento.A1_BackImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\Documentosi_MHR.png")
                ._chkEmettiDocumento.A2_MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\Documentono_MHR.png")
                ._chkEmettiDocumento.A3_MouseHoverImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\Documentosi_MHR.png")
                ._chkEmettiDocumento.A4_MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\Documentono_CLK.png")
                ._chkEmettiDocumento.A5_MouseClickImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\Documentosi_CLK.png")
                ._chkEmettiDocumento.A6_DisableImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\Documentono_DIS.png")
                ._chkEmettiDocumento.A7_DisableImageCHECKED = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\Documentosi_DIS.png")

                ._btnChiudiConto.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\ChiudiConto.png")
                ._btnChiudiConto.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\ChiudiConto_CLK.png")
                ._btnChiudiConto.DisableImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\ChiudiConto_DIS.png")
                ._btnChiudiConto.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\ChiudiConto_MHR.png")

                ' The meal voucher button uses the TAST_BP base name, in the same file family as
                ' the keypad keys below.
                ._btnPULS_BuoniPasto.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_BP.png")
                ._btnPULS_BuoniPasto.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_BP_CLK.png")
                ._btnPULS_BuoniPasto.DisableImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_BP_DIS.png")
                ._btnPULS_BuoniPasto.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_BP_MHR.png")

                ._btnPULS_FN01.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\Tastiera.png")
                ._btnPULS_FN01.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\Tastiera_CLK.png")
                ._btnPULS_FN01.DisableImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\Tastiera_DIS.png")
                ._btnPULS_FN01.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\Tastiera_MHR.png")

                ' This button is the one file set in the method that uses word suffixes (_normal,
                ' _click, _disabled, _hover) rather than the short _CLK, _DIS and _MHR codes.
                ._btnPULS_FN02.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\varianti_normal.png")
                ._btnPULS_FN02.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\varianti_click.png")
                ._btnPULS_FN02.DisableImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\varianti_disabled.png")
                ._btnPULS_FN02.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\varianti_hover.png")

                ' The numeric keypad buttons for digits one to nine and zero use the base names
                ' TAST_1 to TAST_9 and TAST_0, each with the four button images.
                ._btnPULS_1.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_1.png")
                ._btnPULS_1.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_1_CLK.png")
                ._btnPULS_1.DisableImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_1_DIS.png")
                ._btnPULS_1.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_1_MHR.png")

                ._btnPULS_2.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_2.png")
                ._btnPULS_2.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_2_CLK.png")
                ._btnPULS_2.DisableImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_2_DIS.png")
                ._btnPULS_2.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_2_MHR.png")

                ._btnPULS_3.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_3.png")
                ._btnPULS_3.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_3_CLK.png")
                ._btnPULS_3.DisableImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_3_DIS.png")
                ._btnPULS_3.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_3_MHR.png")

                ._btnPULS_4.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_4.png")
                ._btnPULS_4.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_4_CLK.png")
                ._btnPULS_4.DisableImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_4_DIS.png")
                ._btnPULS_4.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_4_MHR.png")

                ._btnPULS_5.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_5.png")
                ._btnPULS_5.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_5_CLK.png")
                ._btnPULS_5.DisableImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_5_DIS.png")
                ._btnPULS_5.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_5_MHR.png")

                ._btnPULS_6.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_6.png")
                ._btnPULS_6.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_6_CLK.png")
                ._btnPULS_6.DisableImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_6_DIS.png")
                ._btnPULS_6.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_6_MHR.png")

                ._btnPULS_7.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_7.png")
                ._btnPULS_7.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_7_CLK.png")
                ._btnPULS_7.DisableImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_7_DIS.png")
                ._btnPULS_7.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_7_MHR.png")

                ._btnPULS_8.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_8.png")
                ._btnPULS_8.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_8_CLK.png")
                ._btnPULS_8.DisableImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_8_DIS.png")
                ._btnPULS_8.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_8_MHR.png")

                ._btnPULS_9.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_9.png")
                ._btnPULS_9.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_9_CLK.png")
                ._btnPULS_9.DisableImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_9_DIS.png")
                ._btnPULS_9.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_9_MHR.png")

                ._btnPULS_0.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_0.png")
                ._btnPULS_0.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_0_CLK.png")
                ._btnPULS_0.DisableImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_0_DIS.png")
                ._btnPULS_0.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_0_MHR.png")

                ' The clear, comma and OK keys use the TAST_DEL, TAST_VIR and TAST_OK base names
                ' rather than their control names.
                ._btnPULS_C.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_DEL.png")
                ._btnPULS_C.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_DEL_CLK.png")
                ._btnPULS_C.DisableImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_DEL_DIS.png")
                ._btnPULS_C.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_DEL_MHR.png")

                ._btnPULS_Virgola.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_VIR.png")
                ._btnPULS_Virgola.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_VIR_CLK.png")
                ._btnPULS_Virgola.DisableImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_VIR_DIS.png")
                ._btnPULS_Virgola.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_VIR_MHR.png")

                ._btnPULS_OK.BackgroundImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_OK.png")
                ._btnPULS_OK.MouseClickImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_OK_CLK.png")
                ._btnPULS_OK.DisableImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_OK_DIS.png")
                ._btnPULS_OK.MouseHoverImage = F_Media.GetImg(_VG_imageRoot & "A012_Scontrino\TAST_OK_MHR.png")
            End With
        Catch ex As Exception
            ' Reports the exception through GestioneErrori.TraceErr with _VG_errRoot and
            ' _VG_errMode. Every handler in this file uses the same empty strings and the same
            ' True, 0 arguments, so errors from any of these methods are handled the same way.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Has the same Try and With shape as CaricaImmagini, but its With block assigns nothing, so a
    ''' call has no visible effect.
    ''' </summary>
    Private Sub CaricaTesti()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub
    ''' <summary>
    ''' Refreshes the whole panel for the current account and operator. The order matters for the
    ''' totals: FillConto reloads the account first, and only then is the voucher total read, stored
    ''' and subtracted. FirstRowSelected and REFOCUS therefore act on the reloaded rows.
    ''' </summary>
    Public Sub AGGIORNA()
        ' Until initialisation has been flagged, the call returns silently. This keeps the refresh
        ' away from globals such as Operatore, Imp and _matriceConti before they have been
        ' prepared.
        If Not _VG_inizializzazioneAvvenuta Then Exit Sub
        Try
            ' The next-exit caption and all four exit labels follow one global flag, so the five
            ' labels are always shown or hidden together.
            _lblProssimaUscita.Visible = _VG_RISTO_VisualizzaPannelloProssimaUscita
            _lblUscita1.Visible = _VG_RISTO_VisualizzaPannelloProssimaUscita
            _lblUscita2.Visible = _VG_RISTO_VisualizzaPannelloProssimaUscita
            _lblUscita3.Visible = _VG_RISTO_VisualizzaPannelloProssimaUscita
            _lblUscita4.Visible = _VG_RISTO_VisualizzaPannelloProssimaUscita

            ' Shows the description of the account selected by _idCA; both flags passed to
            ' REG_getDescrizioneConto are False.
            _txtConto.Text = REG_getDescrizioneConto(_idCA, False, False)
            ' Shows the name of the current operator from Operatore._nome.
            _txtCodOperatore.Text = Operatore._nome

            ' Loads the station settings for the current operator into Imp.
            Operatore.GET_ImpostazioniPostazione(Imp)
            ' AGGIORNO INFOSEC 
            Dim ret As Boolean = DBG_COMMON.INFOSEC_GetAttachState(AppParameters.Postazione)
            ' The two pictures get opposite visibility, so exactly one is shown: _picCliente_ON
            ' when the state is True and _picCliente_OFF when it is False.
            _picCliente_OFF.Visible = Not ret
            _picCliente_ON.Visible = ret

            ' Reloads the current account's rows, with False as the second argument.
            FillConto(_idCA, False)
            ' Stores the account's voucher total in its _matriceConti entry, indexed by _idCA, so
            ' the value read from GetBuoniConto stays available beside the account's other data.
            _matriceConti(_idCA).totaleBuoni = GetBuoniConto(_idCA)
            ' Nets the vouchers out of the total. For example, if TOTCONTO is 30 when this line
            ' runs and the stored voucher total is 8, TOTCONTO becomes 22.
            TOTCONTO -= _matriceConti(_idCA).totaleBuoni
            ' Selects the first row of the freshly filled account before focus is restored.
            FirstRowSelected()
            ' REFOCUS is called directly rather than from an event, with Nothing for both
            ' arguments.
            REFOCUS(Nothing, Nothing)

        Catch ex As Exception
            ' Any failure in the refresh is reported and the refresh stops at the failing step.
            ' Steps already done, such as the label visibility or the account text, stay applied.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads only the current account's rows through FillConto. Unlike AGGIORNA, it does not
    ''' check _VG_inizializzazioneAvvenuta, does not refresh the labels or indicators, and does not
    ''' subtract vouchers from TOTCONTO.
    ''' </summary>
    Public Sub AggiornaContoCorrenteDaRemoto()
        Try
            ' Uses the same _idCA and False arguments as the FillConto call in AGGIORNA, so both
            ' paths reload the same account in the same way.
            FillConto(_idCA, False)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


End Class
