' Switches the main form between its working states by toggling which panels and user controls are
' visible and, for the nine menu sections, by loading the fourteen left-menu slots _pbp_S01 to
' _pbp_S14. A call first hides the sale controls unless the target is VENDITA, and the table map
' unless it is RISTORANTE. It then runs the case for the requested state, records that state and
' refreshes the slot buttons through StatoPulsantiPannelloDinamico. The slot controls and
' _statoPannelloDinamico persist between calls, so each call starts from whatever the previous one
' left on screen.
Imports System.Environment
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Security.Cryptography
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.Common

Partial Public Class A010_Principale
    Inherits System.Windows.Forms.Form


#Region " Codice gestione menu"

   
    ''' <summary>
    ''' Shows the controls for one main-window state. For menu sections it also rebuilds the
    ''' fourteen-slot left menu.
    ''' </summary>
    Public Sub ImpostaPannelloDinamico(ByVal stato As StatiPanDin)

        ' One Try wraps every step, so an exception from any control method or from the settings
        ' read stops the switch at that point, and controls already hidden or shown before it keep
        ' their new visibility.
        Try
            'nasconde tutti i pand dinamici all'inizion
            If stato <> StatiPanDin.VENDITA Then
                ' Skipping this block for VENDITA means a VENDITA call made while already in
                ' VENDITA leaves each of these controls as it was, for example
                ' A018_SplitScontrino1 still showing if other code had made it visible.
                _panComandiVendita.Visible = False
                A012_Scontrino1.Visible = False
                A013_Touch1.Visible = False
                A017_VenditaLibera1.Visible = False
                A016_EdicolaBoundleTouch1.Visible = False
                A018_SplitScontrino1.Visible = False
                A025_ContoSuddiviso1.Visible = False
                A019_TouchTabacchi1.Visible = False
            End If
            ' The table map is visible only in RISTORANTE. Every other state hides it.
            If stato <> StatiPanDin.RISTORANTE Then
                A180_MapTouch1.Visible = False
            End If
            ' Every menu section assigns all fourteen slots, each with either SET___PBP or
            ' RESET_PBP, so no button from the previously shown section is left behind. A new
            ' section must do the same.
            Select Case stato

                Case StatiPanDin.VENDITA
                    ' VENDITA, DISATTIVO and RISTORANTE hide the left panel and leave the fourteen
                    ' slot buttons untouched, with their last images and codes.
                    _panSinistro.Visible = False
                    ' Of the seven controls hidden at the top, A012_Scontrino1 and A013_Touch1 are
                    ' shown unconditionally and A017_VenditaLibera1 only on a flag, while A016,
                    ' A018, A025 and A019 are never made visible by this method, so after a switch
                    ' from another state they stay hidden until other code shows them.
                    _panComandiVendita.Visible = True
                    A012_Scontrino1.Visible = True
                    ' AGGIORNA runs on every entry into VENDITA, not only the first time the
                    ' control is shown.
                    A012_Scontrino1.AGGIORNA()
                    A013_Touch1.Visible = True
                    ' A fresh settings object is created on each entry and handed to
                    ' GET_ImpostazioniPostazione, and only its VENDITALIBERAREPARTI_BLOCCATA flag
                    ' is read afterwards.
                    Dim impOpePost As New Operatore._impostazioniOperatorePostazione
                    ' This read comes after A012_Scontrino1 and A013_Touch1 are visible and
                    ' AGGIORNA has run, so if it throws those controls stay visible while the
                    ' stored state keeps its old value.
                    Operatore.GET_ImpostazioniPostazione(impOpePost)
                    ' Station settings are read again on every switch into VENDITA, so a change to
                    ' them applies the next time this state is entered.
                    If impOpePost.VENDITALIBERAREPARTI_BLOCCATA Then
                        ' When the flag is False this control is not touched: coming from another
                        ' state it is already hidden by the top block, but on a repeated VENDITA
                        ' call it keeps whatever visibility it had.
                        A017_VenditaLibera1.Visible = True
                        ' BringToFront keeps this control above the controls made visible earlier
                        ' in this case.
                        A017_VenditaLibera1.BringToFront()
                    End If

                ' DISATTIVO only hides the left panel, and because it is neither VENDITA nor
                ' RISTORANTE the top blocks have already hidden the sale panel, its seven controls
                ' and the map, so every control this method manages ends up hidden.
                Case StatiPanDin.DISATTIVO
                    _panSinistro.Visible = False

                ' Each menu section sets _panSinistro visible itself, because the top blocks never
                ' touch it. ANAGRAFICHE fills slots 1 to 11 and 14 and resets 12 and 13.
                Case StatiPanDin.ANAGRAFICHE
                    _panSinistro.Visible = True
                    SET___PBP(_pbp_S01, "A01", "A01_Situazione_Articoli.png", "A01_Situazione_Articoli_MHR.png", "A01_Situazione_Articoli_CLK.png", "A01_Situazione_Articoli_DIS.png", True)
                    SET___PBP(_pbp_S02, "A02", "A02_Articoli.png", "A02_Articoli_MHR.png", "A02_Articoli_CLK.png", "A02_Articoli_DIS.png", True)
                    SET___PBP(_pbp_S03, "A03", "A03_Persone.png", "A03_Persone_MHR.png", "A03_Persone_CLK.png", "A03_Persone_DIS.png", True)
                    SET___PBP(_pbp_S04, "A04", "A04_SetGruCat.png", "A04_SetGruCat_MHR.png", "A04_SetGruCat_CLK.png", "A04_SetGruCat_DIS.png", True)
                    SET___PBP(_pbp_S05, "A05", "A05_Listini.png", "A05_Listini_MHR.png", "A05_Listini_CLK.png", "A05_Listini_DIS.png", True)
                    SET___PBP(_pbp_S06, "A06", "A06_Operatori.png", "A06_Operatori_MHR.png", "A06_Operatori_CLK.png", "A06_Operatori_DIS.png", True)
                    SET___PBP(_pbp_S07, "A07", "A07_Edicola.png", "A07_Edicola_MHR.png", "A07_Edicola_CLK.png", "A07_Edicola_DIS.png", True)
                    SET___PBP(_pbp_S08, "A08", "A08_Tipologie_Operatori.png", "A08_Tipologie_Operatori_MHR.png", "A08_Tipologie_Operatori_CLK.png", "A08_Tipologie_Operatori_DIS.png", True)
                    ' A slot may reuse another screen's image set, as here with A045, while its
                    ' code still follows this section's letter.
                    SET___PBP(_pbp_S09, "A09", "A045_ana_varianti.png", "A045_ana_varianti_MHR.png", "A045_ana_varianti_CLK.png", "A045_ana_varianti_DIS.png", True)
                    SET___PBP(_pbp_S10, "A10", "A10_Anagrafiche_Sec.png", "A10_Anagrafiche_Sec_MHR.png", "A10_Anagrafiche_Sec_CLK.png", "A10_Anagrafiche_Sec_DIS.png", True)
                    SET___PBP(_pbp_S11, "A11", "A11_Promozioni.png", "A11_Promozioni_MHR.png", "A11_Promozioni_CLK.png", "A11_Promozioni_DIS.png", True)

                    ' RESET_PBP receives only the slot and its code, no image names, yet the code
                    ' still follows the section pattern.
                    RESET_PBP(_pbp_S12, "A12")
                    RESET_PBP(_pbp_S13, "A13")
                    ' Slot 14 carries the same A14_Chiudi images in every section. Only its code
                    ' changes with the section letter.
                    SET___PBP(_pbp_S14, "A14", "A14_Chiudi.png", "A14_Chiudi_MHR.png", "A14_Chiudi_CLK.png", "A14_Chiudi_DIS.png", True)

                ' ARTICOLI fills slots 1 to 5 and 14 and resets the eight slots from 6 to 13, so a
                ' switch here from ANAGRAFICHE passes slots 6 to 11, which that section had
                ' filled, to RESET_PBP.
                Case StatiPanDin.ARTICOLI
                    _panSinistro.Visible = True
                    SET___PBP(_pbp_S01, "B01", "B01_AnagraficaArt.png", "B01_AnagraficaArt_MHR.png", "B01_AnagraficaArt_CLK.png", "B01_AnagraficaArt_DIS.png", True)
                    SET___PBP(_pbp_S02, "B02", "B02_Multifornitori.png", "B02_Multifornitori_MHR.png", "B02_Multifornitori_CLK.png", "B02_Multifornitori_DIS.png", True)
                    SET___PBP(_pbp_S03, "B03", "B03_Articoli_Composti.png", "B03_Articoli_Composti_MHR.png", "B03_Articoli_Composti_CLK.png", "B03_Articoli_Composti_DIS.png", True)
                    SET___PBP(_pbp_S04, "B04", "B04_Gestione_Barcodes.png", "B04_Gestione_Barcodes_MHR.png", "B04_Gestione_Barcodes_CLK.png", "B04_Gestione_Barcodes_DIS.png", True)
                    SET___PBP(_pbp_S05, "B05", "B05_Marche.png", "B05_Marche_MHR.png", "B05_Marche_CLK.png", "B05_Marche_DIS.png", True)
                    RESET_PBP(_pbp_S06, "B06")
                    RESET_PBP(_pbp_S07, "B07")
                    RESET_PBP(_pbp_S08, "B08")
                    RESET_PBP(_pbp_S09, "B09")
                    RESET_PBP(_pbp_S10, "B10")
                    RESET_PBP(_pbp_S11, "B11")
                    RESET_PBP(_pbp_S12, "B12")
                    RESET_PBP(_pbp_S13, "B13")
                    SET___PBP(_pbp_S14, "B14", "A14_Chiudi.png", "A14_Chiudi_MHR.png", "A14_Chiudi_CLK.png", "A14_Chiudi_DIS.png", True)

                ' PERSONE has the same layout as ARTICOLI: five entries, eight reset slots and the
                ' closing slot 14.
                Case StatiPanDin.PERSONE
                    _panSinistro.Visible = True
                    SET___PBP(_pbp_S01, "C01", "C01_Fornitori.png", "C01_Fornitori_MHR.png", "C01_Fornitori_CLK.png", "C01_Fornitori_DIS.png", True)
                    SET___PBP(_pbp_S02, "C02", "C02_Clienti.png", "C02_Clienti_MHR.png", "C02_Clienti_CLK.png", "C02_Clienti_DIS.png", True)
                    SET___PBP(_pbp_S03, "C03", "C03_Tipologie_Clienti.png", "C03_Tipologie_Clienti_MHR.png", "C03_Tipologie_Clienti_CLK.png", "C03_Tipologie_Clienti_DIS.png", True)
                    SET___PBP(_pbp_S04, "C04", "C04_Vettori.png", "C04_Vettori_MHR.png", "C04_Vettori_CLK.png", "C04_Vettori_DIS.png", True)
                    SET___PBP(_pbp_S05, "C05", "C05_EmittentiBP.png", "C05_EmittentiBP_MHR.png", "C05_EmittentiBP_CLK.png", "C05_EmittentiBP_DIS.png", True)
                    RESET_PBP(_pbp_S06, "C06 ")
                    RESET_PBP(_pbp_S07, "C07")
                    RESET_PBP(_pbp_S08, "C08")
                    RESET_PBP(_pbp_S09, "C09")
                    RESET_PBP(_pbp_S10, "C10")
                    RESET_PBP(_pbp_S11, "C11")
                    RESET_PBP(_pbp_S12, "C12")
                    RESET_PBP(_pbp_S13, "C13")
                    SET___PBP(_pbp_S14, "C14", "A14_Chiudi.png", "A14_Chiudi_MHR.png", "A14_Chiudi_CLK.png", "A14_Chiudi_DIS.png", True)

                ' ANAGRAFICHESECONDARIE fills slots 1 to 7 and 14 and resets the six slots from 8
                ' to 13.
                Case StatiPanDin.ANAGRAFICHESECONDARIE
                    _panSinistro.Visible = True
                    SET___PBP(_pbp_S01, "D01", "D01_Banche.png", "D01_Banche_MHR.png", "D01_Banche_CLK.png", "D01_Banche_DIS.png", True)
                    SET___PBP(_pbp_S02, "D02", "D02_TipologiePag.png", "D02_TipologiePag_MHR.png", "D02_TipologiePag_CLK.png", "D02_TipologiePag_DIS.png", True)
                    SET___PBP(_pbp_S03, "D03", "D03_Valute.png", "D03_Valute_MHR.png", "D03_Valute_CLK.png", "D03_Valute_DIS.png", True)
                    SET___PBP(_pbp_S04, "D04", "D04_Turni.png", "D04_Turni_MHR.png", "D04_Turni_CLK.png", "D04_Turni_DIS.png", True)
                    SET___PBP(_pbp_S05, "D05", "D05_Comuni.png", "D05_Comuni_MHR.png", "D05_Comuni_CLK.png", "D05_Comuni_DIS.png", True)
                    SET___PBP(_pbp_S06, "D06", "D06_Causali.png", "D06_Causali_MHR.png", "D06_Causali_CLK.png", "D06_Causali_DIS.png", True)
                    SET___PBP(_pbp_S07, "D07", "D07_AnaVending.png", "D07_AnaVending_MHR.png", "D07_AnaVending_CLK.png", "D07_AnaVending_DIS.png", True)
                    RESET_PBP(_pbp_S08, "D08")
                    RESET_PBP(_pbp_S09, "D09")
                    RESET_PBP(_pbp_S10, "D10")
                    RESET_PBP(_pbp_S11, "D11")
                    RESET_PBP(_pbp_S12, "D12")
                    RESET_PBP(_pbp_S13, "D13")
                    SET___PBP(_pbp_S14, "D14", "A14_Chiudi.png", "A14_Chiudi_MHR.png", "A14_Chiudi_CLK.png", "A14_Chiudi_DIS.png", True)

                ' EDICOLA fills slots 1 to 6 and 14 and resets 7 to 13, seven slots each way.
                Case StatiPanDin.EDICOLA
                    _panSinistro.Visible = True
                    SET___PBP(_pbp_S01, "E01", "E01_Anagrafica.png", "E01_Anagrafica_MHR.png", "E01_Anagrafica_CLK.png", "E01_Anagrafica_DIS.png", True)
                    SET___PBP(_pbp_S02, "E02", "E02_Bundle.png", "E02_Bundle_MHR.png", "E02_Bundle_CLK.png", "E02_Bundle_DIS.png", True)
                    SET___PBP(_pbp_S03, "E03", "E03_Distribuzione.png", "E03_Distribuzione_MHR.png", "E03_Distribuzione_CLK.png", "E03_Distribuzione_DIS.png", True)
                    SET___PBP(_pbp_S04, "E04", "E04_Lista_Ralretor.png", "E04_Lista_Ralretor_MHR.png", "E04_Lista_Ralretor_CLK.png", "E04_Lista_Ralretor_DIS.png", True)
                    SET___PBP(_pbp_S05, "E05", "E05_RipristinoDL.png", "E05_RipristinoDL_MHR.png", "E05_RipristinoDL_CLK.png", "E05_RipristinoDL_DIS.png", True)
                    SET___PBP(_pbp_S06, "E06", "E06_SmartEDI.png", "E06_SmartEDI_MHR.png", "E06_SmartEDI_CLK.png", "E06_SmartEDI_DIS.png", True)
                    RESET_PBP(_pbp_S07, "E07")
                    RESET_PBP(_pbp_S08, "E08")
                    RESET_PBP(_pbp_S09, "E09")
                    RESET_PBP(_pbp_S10, "E10")
                    RESET_PBP(_pbp_S11, "E11")
                    RESET_PBP(_pbp_S12, "E12")
                    RESET_PBP(_pbp_S13, "E13")
                    SET___PBP(_pbp_S14, "E14", "A14_Chiudi.png", "A14_Chiudi_MHR.png", "A14_Chiudi_CLK.png", "A14_Chiudi_DIS.png", True)

                ' MAPPE is a menu section with its own left menu, not the map view: the top block
                ' has already hidden A180_MapTouch1 here. Two entries plus slot 14 are set, and
                ' the eleven slots from 3 to 13 are reset.
                Case StatiPanDin.MAPPE
                    _panSinistro.Visible = True
                    SET___PBP(_pbp_S01, "F01", "F01_Ristorante.png", "F01_Ristorante_MHR.png", "F01_Ristorante_CLK.png", "F01_Ristorante_DIS.png", True)
                    SET___PBP(_pbp_S02, "F02", "F02_Spiaggia.png", "F02_Spiaggia_MHR.png", "F02_Spiaggia_CLK.png", "F02_Spiaggia_DIS.png", True)
                    RESET_PBP(_pbp_S03, "F03")
                    RESET_PBP(_pbp_S04, "F04")
                    RESET_PBP(_pbp_S05, "F05")
                    RESET_PBP(_pbp_S06, "F06")
                    RESET_PBP(_pbp_S07, "F07")
                    RESET_PBP(_pbp_S08, "F08")
                    RESET_PBP(_pbp_S09, "F09")
                    RESET_PBP(_pbp_S10, "F10")
                    RESET_PBP(_pbp_S11, "F11")
                    RESET_PBP(_pbp_S12, "F12")
                    RESET_PBP(_pbp_S13, "F13")
                    SET___PBP(_pbp_S14, "F14", "A14_Chiudi.png", "A14_Chiudi_MHR.png", "A14_Chiudi_CLK.png", "A14_Chiudi_DIS.png", True)

                ' SETTAGGI fills slots 1 to 8 and 14. Slots 7 and 8 take the image sets named
                ' A140_impostazioni_globali and Dati_Intestatario, while their codes stay G07 and
                ' G08.
                Case StatiPanDin.SETTAGGI
                    _panSinistro.Visible = True
                    SET___PBP(_pbp_S01, "G01", "G01_Dispositivi_Stampa.png", "G01_Dispositivi_Stampa_MHR.png", "G01_Dispositivi_Stampa_CLK.png", "G01_Dispositivi_Stampa_DIS.png", True)
                    SET___PBP(_pbp_S02, "G02", "G02_LabelSystem.png", "G02_LabelSystem_MHR.png", "G02_LabelSystem_CLK.png", "G02_LabelSystem_DIS.png", True)
                    SET___PBP(_pbp_S03, "G03", "G03_Duplica_Touch.png", "G03_Duplica_Touch_MHR.png", "G03_Duplica_Touch_CLK.png", "G03_Duplica_Touch_DIS.png", True)
                    SET___PBP(_pbp_S04, "G04", "G04_Lettore_Impronte.png", "G04_Lettore_Impronte_MHR.png", "G04_Lettore_Impronte_CLK.png", "G04_Lettore_Impronte_DIS.png", True)
                    SET___PBP(_pbp_S05, "G05", "G05_Cards.png", "G05_Cards_MHR.png", "G05_Cards_CLK.png", "G05_Cards_DIS.png", True)
                    SET___PBP(_pbp_S06, "G06", "G06_AggTabacchi.png", "G06_AggTabacchi_MHR.png", "G06_AggTabacchi_CLK.png", "G06_AggTabacchi_DIS.png", True)
                    SET___PBP(_pbp_S07, "G07", "A140_impostazioni_globali.png", "A140_impostazioni_globali_MHR.png", "A140_impostazioni_globali_CLK.png", "A140_impostazioni_globali_DIS.png", True)
                    SET___PBP(_pbp_S08, "G08", "Dati_Intestatario.png", "Dati_Intestatario_MHR.png", "Dati_Intestatario_CLK.png", "Dati_Intestatario_DIS.png", True)
                    RESET_PBP(_pbp_S09, "G09")
                    RESET_PBP(_pbp_S10, "G10")
                    RESET_PBP(_pbp_S11, "G11")
                    RESET_PBP(_pbp_S12, "G12")
                    RESET_PBP(_pbp_S13, "G13")
                    SET___PBP(_pbp_S14, "G14", "A14_Chiudi.png", "A14_Chiudi_MHR.png", "A14_Chiudi_CLK.png", "A14_Chiudi_DIS.png", True)

                ' DOCUMENTI, like ANAGRAFICHE, fills slots 1 to 11 plus 14 and resets only 12 and
                ' 13.
                Case StatiPanDin.DOCUMENTI
                    _panSinistro.Visible = True
                    SET___PBP(_pbp_S01, "H01", "H01_Documenti_Fiscali.png", "H01_Documenti_Fiscali_MHR.png", "H01_Documenti_Fiscali_CLK.png", "H01_Documenti_Fiscali_DIS.png", True)
                    SET___PBP(_pbp_S02, "H02", "H02_Ordini.png", "H02_Ordini_MHR.png", "H02_Ordini_CLK.png", "H02_Ordini_DIS.png", True)
                    SET___PBP(_pbp_S03, "H03", "H03_Fatture_Fine_Mese.png", "H03_Fatture_Fine_Mese_MHR.png", "H03_Fatture_Fine_Mese_CLK.png", "H03_Fatture_Fine_Mese_DIS.png", True)
                    SET___PBP(_pbp_S04, "H04", "H04_Ordini_Interni.png", "H04_Ordini_Interni_MHR.png", "H04_Ordini_Interni_CLK.png", "H04_Ordini_Interni_DIS.png", True)
                    SET___PBP(_pbp_S05, "H05", "H05_FatturazioneBP.png", "H05_FatturazioneBP_MHR.png", "H05_FatturazioneBP_CLK.png", "H05_FatturazioneBP_DIS.png", True)
                    SET___PBP(_pbp_S06, "H06", "H06_Reso_Fornitore.png", "H06_Reso_Fornitore_MHR.png", "H06_Reso_Fornitore_CLK.png", "H06_Reso_Fornitore_DIS.png", True)
                    SET___PBP(_pbp_S07, "H07", "H07_posticipati.png", "H07_posticipati_MHR.png", "H07_posticipati_CLK.png", "H07_posticipati_DIS.png", True)
                    SET___PBP(_pbp_S08, "H08", "H08_OrdiniFast.png", "H08_OrdiniFast_MHR.png", "H08_OrdiniFast_CLK.png", "H08_OrdiniFast_DIS.png", True)
                    SET___PBP(_pbp_S09, "H09", "H09_resi_Interni.png", "H09_resi_Interni_MHR.png", "H09_resi_Interni_CLK.png", "H09_resi_Interni_DIS.png", True)
                    SET___PBP(_pbp_S10, "H10", "H10_Edoc.png", "H10_Edoc_MHR.png", "H10_Edoc_CLK.png", "H10_Edoc_DIS.png", True)
                    SET___PBP(_pbp_S11, "H11", "H11_ECorr.png", "H11_ECorr_MHR.png", "H11_ECorr_CLK.png", "H11_ECorr_DIS.png", True)
                    RESET_PBP(_pbp_S12, "H12")
                    RESET_PBP(_pbp_S13, "H13")
                    SET___PBP(_pbp_S14, "H14", "A14_Chiudi.png", "A14_Chiudi_MHR.png", "A14_Chiudi_CLK.png", "A14_Chiudi_DIS.png", True)

                ' STAMPE is the only menu section whose layout depends on a setting: four or five
                ' slots are filled depending on _VG_REPORT_MULTIAZ_LIGHT, and nine or ten are
                ' reset.
                Case StatiPanDin.STAMPE
                    _panSinistro.Visible = True
                    SET___PBP(_pbp_S01, "I01", "I01_Anagrafiche.png", "I01_Anagrafiche_MHR.png", "I01_Anagrafiche_CLK.png", "I01_Anagrafiche_DIS.png", True)
                    ' Slots 1 and 2 are set before the setting is read. If
                    ' _VG_REPORT_MULTIAZ_LIGHT is Nothing, the ToUpper call throws and the Catch
                    ' runs, leaving those two slots with the STAMPE entries while slots 3 to 14
                    ' keep what the previous section gave them.
                    SET___PBP(_pbp_S02, "I02", "I02_Statistiche.png", "I02_Statistiche_MHR.png", "I02_Statistiche_CLK.png", "I02_Statistiche_DIS.png", True)
                    ' Upper-casing first lets a stored "si" enable the I03 button as well as "SI".
                    ' Any other value empties that slot.
                    If _VG_REPORT_MULTIAZ_LIGHT.ToUpper = "SI" Then
                        ' For example a stored "Si" becomes "SI", so slot 3 gets code I03 with the
                        ' I03_Statistiche images.
                        SET___PBP(_pbp_S03, "I03", "I03_Statistiche.png", "I03_Statistiche_MHR.png", "I03_Statistiche_CLK.png", "I03_Statistiche_DIS.png", True)
                    Else
                        ' A stored "NO", or any other value that does not upper-case to "SI",
                        ' lands here.
                        RESET_PBP(_pbp_S03, "I03")
                    End If
                    ' Slot 4 is set whichever branch ran above, so when slot 3 is reset the STAMPE
                    ' menu has an empty slot between filled ones.
                    SET___PBP(_pbp_S04, "I04", "I04_GraficiVending.png", "I04_GraficiVending_MHR.png", "I04_GraficiVending_CLK.png", "I04_GraficiVending_DIS.png", True)
                    RESET_PBP(_pbp_S05, "I05")
                    RESET_PBP(_pbp_S06, "I06")
                    RESET_PBP(_pbp_S07, "I07")
                    RESET_PBP(_pbp_S08, "I08")
                    RESET_PBP(_pbp_S09, "I09")
                    RESET_PBP(_pbp_S10, "I10")
                    RESET_PBP(_pbp_S11, "I11")
                    RESET_PBP(_pbp_S12, "I12")
                    RESET_PBP(_pbp_S13, "I13")
                    SET___PBP(_pbp_S14, "I14", "A14_Chiudi.png", "A14_Chiudi_MHR.png", "A14_Chiudi_CLK.png", "A14_Chiudi_DIS.png", True)

                Case StatiPanDin.RISTORANTE
                    _panSinistro.Visible = False
                    ' After this line the map is the only managed control that is visible, because
                    ' the top block has already hidden the sale panel and its controls. A later
                    ' switch to any other state hides the map again.
                    A180_MapTouch1.Visible = True

                ' An unlisted state changes nothing beyond the hiding at the top, but it is still
                ' stored below as the current state.
                Case Else

            End Select
            ' The state is stored only after the panels are set. If any step above throws, the
            ' Catch skips this line and _statoPannelloDinamico keeps the previous state.
            _statoPannelloDinamico = stato
            ' Called after the new state is already stored in _statoPannelloDinamico.
            StatoPulsantiPannelloDinamico(False)
        Catch ex As Exception
            ' Errors are shown to the user and not rethrown, so a caller never sees an exception
            ' and cannot tell a partial switch from a completed one.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub
#End Region

End Class
