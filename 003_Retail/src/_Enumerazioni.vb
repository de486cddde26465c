' Groups the program's enumerations as types nested in one class that cannot be inherited, so
' other code names them as _Enumerazioni.Name. Because the class is Partial, other source files
' can add members to the same class. Most of these enums number their members implicitly from zero
' in the order they are declared, so a member's position is its integer value. Inserting or
' reordering members therefore renumbers every member that follows.
Partial Public NotInheritable Class _Enumerazioni
    Public Enum TypeStatistica
        Incassi
        Vendite
        Carico
    End Enum

    Public Enum StatisticaRaggruppamento
        ''' <summary>
        ''' Ora is set to 0 and the other members count up from it: Giorno is 1, Settimana 2, Mese
        ''' 3, Trimestre 4, Semestre 5 and Altro 6.
        ''' </summary>
        Ora = 0
        Giorno
        Settimana
        Mese
        Trimestre
        Semestre
        Altro
    End Enum

    Public Enum TypeImplementation
        ''' <summary>
        ''' Every member here has an explicit value, so reordering these lines would not change any
        ''' number. A new member needs its own value so that it does not repeat one of 0 to 6.
        ''' </summary>
        SmallBussiness = 0
        Sole = 1
        MiniMarket = 2
        Wholesale = 3
        CommerciogasLibera = 4
        CommerciogasTessera = 5
        Consortium = 6
    End Enum

    Public Enum CausaleDDTCliente
        Vendita
        ScaricoSvolgimentoPrestazione
        ScaricoOmaggio
        ScaricoCampionatura
        ScaricoAltro
    End Enum

    Public Enum CausaleDDTFornitore
        Acquisto
        CaricoSvolgimentoPrestazione
        CaricoOmaggio
        CaricoCampionatura
        CaricoRestituzione
        CaricoAltro
    End Enum

    ''' <summary>
    ''' This enum sits next to CausaleDDTCliente and does not replace it. Both number their members
    ''' from 0, so an integer such as 1 means ScaricoSvolgimentoPrestazione in one list and
    ''' VenditaConTrasferimento in the other.
    ''' </summary>
    Public Enum CausaleDDTCliente2017
        VenditaAbituale
        VenditaConTrasferimento
        VenditaTrasformazione
        VenditaServizio
        ScaricoUso
        ScaricoReso
        ScaricoOmaggio
        ScaricoCampionatura
        ScaricoFintaVendita
    End Enum

    Public Enum CausaleDDTFornitore2017
        AcquistoAbituale
        AcquistoConTrasferimento
        AcquistoTrasformato
        AcquistoServizio
        CaricoUso
        CaricoReso
        CaricoOmaggio
        CaricoCampionatura
        CaricoFintaVendita
    End Enum

    Public Enum Entita
        Articoli
        Clienti
        Incassi
        Sconti
        zeta
        Altro
    End Enum

    Public Enum TypeRegistratore
        None
        ''' <summary>
        ''' A leading underscore is legal in an identifier when letters follow it, so code refers to
        ''' this member as TypeRegistratore._YSERIES.
        ''' </summary>
        _YSERIES
        OPOS
        REMOTE
        MULTIDRIVER
    End Enum

    Public Enum TypeSconti
        Nulla
        Valore
        Percentuale
    End Enum

    Public Enum TypeSogliaBonus
        Nessuna
        Valore
        Euro
        Punti
    End Enum

    Public Enum TypeRepartoSconto
        ''' <summary>
        ''' Default is a reserved word in Visual Basic, so the member is escaped with brackets here;
        ''' code uses it as TypeRepartoSconto.Default or TypeRepartoSconto.[Default].
        ''' </summary>
        [Default] = 0
        EsclusioneProdottoInPromo
        OnlyProdottoInPromo
    End Enum

    Public Enum TypeAgio
        Niente
        Acquisto
        Vendita
    End Enum

    Public Enum TypeGPSU
        Nessuna
        Giacenza
        Prezzo
        ''' <summary>
        ''' Identifiers can contain accented letters, so this member must be written exactly as
        ''' SERV_Unità, à included.
        ''' </summary>
        SERV_Unità
    End Enum

    Public Enum TypePrezzoVendita
        Scorporato
        IvaInclusa
    End Enum

    Public Enum TypeConsumoCliente
        Nessuno
        Sconto
        Maggiorazione
    End Enum

    Public Enum TypeConsumoAzienda
        Nessuno
        Sconto
        Maggiorazione
    End Enum

    Public Enum TypeCambioU88
        Messe
        Carico
        Reso
    End Enum

    Public Enum TypeSottoscortaU88
        No
        MinusGiacenzaIniziale
        MinusPeriodo
    End Enum

    Public Enum TypeDCFascia
        Min
        Max
    End Enum

    Public Enum TypePatentinoStampa
        No
        ParteSpalla
        ParteCentrale
        ParteSpallaECentrale
        Intero
        IntP_IntC
        IntS_IntC
        UNOPERPAGINA
        UNOPERPAGINAConRiepilogo
        DGRICEVUTA
        DG
    End Enum

    Public Enum TypeListino
        Prezzo
        Listini
        NO
    End Enum

    ''' <summary>
    ''' Vuoto comes first and so has the value 0, which is also what a field of this type holds
    ''' before anything is assigned to it.
    ''' </summary>
    Public Enum TypeAggregato
        Vuoto
        VendutoRegistrato
        VendutoNonRegistrato
        VendutoRegistratoEvas
        VendutoNonRegistratoEvas
    End Enum

    ''' <summary>
    ''' Card types of _tipologiaFidelity that the receipt treats apart (values of TipoFidelity).
    ''' </summary>
    Public Enum FidelityType
        ''' <summary>
        ''' Each value is copied from a TipoFidelity member instead of being numbered implicitly, so
        ''' an integer converted from a TipoFidelity value matches one of these members directly,
        ''' whatever order the lines are in.
        ''' </summary>
        Carta_Sconti_30 = TipoFidelity.CostoVinto
        Carta_Punti_30 = TipoFidelity.CostoFisso
        Carta_Punti_Oro = TipoFidelity.CostoCalmierato
    End Enum

    Public Enum TypeVendita
        Tutti
        Registrato
        NonRegistrato
    End Enum


    Public Enum TypeGestioneAziende
        ClienteEFornitore
        PrestazioniTerziAvvocatiStudiLegaliEProfessionisti
    End Enum

End Class
