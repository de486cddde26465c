' Designer-generated part of the main Windows Forms window, made up only of field and constant
' declarations. It holds its embedded child controls and one field for each secondary form it can
' open, plus two user32 imports: one reads a key's current state and one returns the time of the
' last user input. Three groups of public fields hold a flag, a start time and a minute count, so
' that code elsewhere can share that state.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A010_Principale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container typed as the interface only; nothing among these declarations assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents, so methods of this class can attach to the button's events through
    ''' Handles clauses.
    ''' </summary>
    Private WithEvents _btnTEST As System.Windows.Forms.Button
    ''' <summary>
    ''' Public rather than Private, so code outside the form can reach this embedded control and the
    ''' ones declared after it.
    ''' </summary>
    Public WithEvents A012_Scontrino1 As A012_Scontrino
    Public WithEvents A013_Touch1 As Retail.A013_Touch
    Public WithEvents A016_EdicolaBoundleTouch1 As Retail.A016_EdicolaBoundleTouch
    Public WithEvents A017_VenditaLibera1 As Retail.A017_VenditaLibera
    Public WithEvents A180_MapTouch1 As Retail.A180_MapTouch
    Public WithEvents A018_SplitScontrino1 As Retail.A018_SplitScontrino
    Public WithEvents PCB_EGE As Retail.PictureBox_TortavioGraphicsEngine
    Public WithEvents A019_TouchTabacchi1 As Retail.A019_TouchTabacchi
    Public WithEvents A025_ContoSuddiviso1 As Retail.A025_ContoSuddiviso
    ''' <summary>
    ''' Also WithEvents, so the class can handle events raised by this rescaling object.
    ''' </summary>
    Private WithEvents _CLSrescaleForm As Retail.RidimensionamentoForm

    ''' <summary>
    ''' Holds the form's own class name as literal text; it must be edited by hand if the class is
    ''' renamed.
    ''' </summary>
    Private Const NOMEFORM As String = "A010_Principale"
    Private Const MSGPREFX As String = "0040"


#Region "variabili locali x localizzazione testi"
#End Region

#Region "costanti MDI produzione"
    ''' <summary>
    ''' Both coordinates are zero, which is the top-left corner of the containing client area.
    ''' </summary>
    Private Const MDILOCX As Integer = 0
    Private Const MDILOCY As Integer = 0
#End Region


    ''' <summary>
    ''' Each of these fields is typed as a distinct form class. Because they are WithEvents,
    ''' assigning a new instance moves any Handles bindings to that instance, and assigning Nothing
    ''' detaches them.
    ''' </summary>
    Private WithEvents _formSituazioneArticoli As A020_SituazioneArticoli
    Private WithEvents _formSettoriGruppiCategorie As A021_SettoriGruppiCategorie
    Private WithEvents _formListini As A022_Listini
    Private WithEvents _formOperatori As A023_Operatori
    Private WithEvents _formTipologieOperatori As A024_TipologieOperatori
    Private WithEvents _formFornitori As A040_Fornitori
    Private WithEvents _formClienti As A041_Clienti
    Private WithEvents _formTipologieClienti As A042_TipologieClienti
    Private WithEvents _formEmittentiBuoniPasto As A043_EmittentiBuoniPasto
    Private WithEvents _formVettori As A044_Vettori
    Private WithEvents _formAnagraficaEdicola As A050_AnagraficaEdicola
    Private WithEvents _formEdicolaBundle As A051_EdicolaBundle
    Private WithEvents _formEdicolaDistribuzione As A052_EdicolaDistribuzione
    Private WithEvents _formEdicolaImportazioneRalretor As A053_EdicolaImportazioniRalretor
    Private WithEvents _formEdicolaSmartEdi As A058_EdicolaSmartEDI
    Private WithEvents _formBanche As A060_Banche
    Private WithEvents _formPagamenti As A061_Pagamenti
    Private WithEvents _formValute As A062_Valute
    Private WithEvents _formTurni As A063_Turni
    Private WithEvents _formComuni As A064_Comuni
    Private WithEvents _formAnaCausali As A211_AnaCausali
    Private WithEvents _formCassettiOpBackOffice As A212_CassettiOperatoriBackOffice
    Private WithEvents _formStampeAnagrafiche As A090_StampeAnagrafiche
    Private WithEvents _formStampeStatistiche As A091_StampeStatistiche
    Private WithEvents _formStampeStatistiche2 As A092_StampeStatistiche
    Private WithEvents _formDispositiviStampa As A080_DispositiviStampa
    Private WithEvents _formImpostazioniTouch As A082_ImpostazioniTouch
    Private WithEvents _formImpronteBiometriche As A083_ImpronteBiometriche
    Private WithEvents _formStampaCards As A084_StampaCards
    Private WithEvents _formAggiornamentoTabacchi As A086_GestioneRemotaProdotti
    Private WithEvents _formArticoliAnagrafica As A030_ArticoliAnagrafica
    Private WithEvents _formMultifornitori As A031_Multifornitori
    Private WithEvents _formArticoliComposti As A032_ArticoliComposti
    Private WithEvents _formGestioneBarcodes As A202_New_Gestione_Barcodes
    Private WithEvents _formMarche As A034_Marche
    Private WithEvents _formDocumentistica As A135_Documentistica
    Private WithEvents _formFatturaDifferita As A131_FatturazioneDifferita
    Private WithEvents _formFatturazioneBuoniPasto As A132_FatturazioneBuoniPasto
    Private WithEvents _formImpostazioni As A140_Impostazioni
    Private WithEvents _formAnagraficaVarianti As A045_AnagraficheVarianti
    Private WithEvents _formOrdiniFast As A185_OrdiniFast
    Private WithEvents _formMultiazOrdiniRicevuti As A187_MultiAzOrdiniRicevuti
    Private WithEvents _formNewOrdini As A190_New_Ordini
    Private WithEvents _formEsercente As A213_Esercente
    Private WithEvents _formLabelSystem As A300_LabelSystem
    Private WithEvents _formPromozioni As A048_Promozioni
    Private WithEvents _formresoFornitore As A207_ResoFornitore
    Private WithEvents _formMultiazNotaDiCredito As A187_MultiAz_NoteCredito
    Private WithEvents _formAnaVendingMachines As C001_VendingMachine_Anagrafica
    Private WithEvents _formGiacenzeVendingMachines As C002_VendingMachine_Graphs
    Private WithEvents _formAdEPannello As A214_AdE_Pannello
    Private WithEvents _formAdECorrispettivi As A214_AdE_Corrispettivi
    Private WithEvents _formDispositivoSafePay As B041_DispositivoSafePay
    Private WithEvents _formDispositivoSafePayChange As B042_DispositivoSafePayChange
    ''' <summary>
    ''' The only entry in this block without WithEvents, so Handles clauses cannot bind to its
    ''' events.
    ''' </summary>
    Private _fingerGest As DISPOSITIVO_NEUROTEC
    Private WithEvents _formDispositivoAzzurra As B040_DispositivoAzzurra


#Region "ricerche"

    ''' <summary>
    ''' ExactSpelling makes the loader look for the entry point under exactly this name, with no A
    ''' or W suffix. SetLastError lets Marshal.GetLastWin32Error read the failure code after a call.
    ''' The returned Short has its most significant bit set while the key is down.
    ''' </summary>
    <Runtime.InteropServices.DllImport("user32.dll", ExactSpelling:=True, CharSet:=Runtime.InteropServices.CharSet.Ansi, _
    SetLastError:=True)> _
    Private Shared Function GetAsyncKeyState(ByVal keyCode As Integer) As Short
    End Function

    'inattività

    Declare Function GetLastInputInfo Lib "user32.dll" _
                                            (ByRef plii As A010_Principale.LASTINPUTINFO) As Boolean



    ''' <summary>
    ''' Declared WithEvents, so replacing the search form instance moves any Handles bindings to the
    ''' new object.
    ''' </summary>
    Private WithEvents _frmRicerca As X010_RicercaGeneralizzata

#End Region


#Region "Aggiornamento autoamtico"

    ''' <summary>
    ''' Every timer group is one on/off flag, one start DateTime and one Integer count of minutes.
    ''' The fields are Public and unsynchronised, so any code holding the form can change them at
    ''' any time.
    ''' </summary>
    Public _WEBUPDATE_Timer1On As Boolean
    Public _WEBUPDATE_Timer1Start As DateTime
    Public _WEBUPDATE_Timer1TickMin As Integer

    ''' <summary>
    ''' Second group, with the same shape as the first and fully independent of it.
    ''' </summary>
    Public _WEBUPDATE_Timer2On As Boolean
    Public _WEBUPDATE_Timer2Start As DateTime
    Public _WEBUPDATE_Timer2TickMin As Integer

    ''' <summary>
    ''' Third group, declared the same way; none of the three groups shares a field with another.
    ''' </summary>
    Public _WEBUPDATE_Timer3On As Boolean
    Public _WEBUPDATE_Timer3Start As DateTime
    Public _WEBUPDATE_Timer3TickMin As Integer

#Region "variabili usate solo se linguaA9000"

#End Region

#End Region


End Class
