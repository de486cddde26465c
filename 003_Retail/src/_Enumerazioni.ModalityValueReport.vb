' Groups enumerations used as mode selectors and type codes, nested inside _Enumerazioni so they
' are referenced as _Enumerazioni.Name. Only TOperaz sets its value explicitly. Every other enum
' numbers its members implicitly from 0 in declaration order, so each member's integer depends on
' its position. Several names appear in more than one enum with different values, so members from
' different enums cannot be swapped by integer.
Imports System

Partial Public NotInheritable Class _Enumerazioni
    ''' <summary>
    ''' Insert=0, Delete=1, Update=2, Query=3, Total=4.
    ''' </summary>
    Public Enum Modality
        Insert
        Delete
        Update
        Query
        Total
    End Enum

    Public Enum ModalityGiacenze
        General
        ArticoloForm
        ArticoloFormInsert
    End Enum

    ''' <summary>
    ''' The in-body comments do not affect numbering: General=0, StampeForm=12,
    ''' AnaArticoliEdicolaForm=13, ArticoliComposti=18.
    ''' </summary>
    Public Enum ModalityQuery
        General
        'Parte per la gestione giacenze
        ArticoloForm
        ConfezioneForm
        GiacenzeForm
        FornitoriForm
        ListiniForm
        StatisticheForm
        DocumentisticaForm
        FatturaDifferitaForm
        EmittentiBuoniPastoForm
        FatturazioneBuoniPastoForm
        CreazioneOrdiniInterniForm
        StampeForm
        'Parte per la gestione edicola
        AnaArticoliEdicolaForm
        ArticoliFornitori
        CopiaArticolo
        'parte per la gestione fidelity
        StampaFidelity
        VenditaLiberaReparti
        ArticoliComposti
    End Enum

    Public Enum ModalityIsPresent
        Barcode
        CodArtFornitore
    End Enum

    ''' <summary>
    ''' Insert is 0 here as in Modality, but Update is 1 here and 2 in Modality, so casting an
    ''' integer between the two enums changes the meaning.
    ''' </summary>
    Public Enum ModalityConfezioni
        Insert
        Update
    End Enum

    ''' <summary>
    ''' Values run from Settore=0 to Comune=26. Scontrino is 20 here but 7 in ValueDocumentType.
    ''' </summary>
    Public Enum ValueCallerToReturned
        Settore
        Categoria
        GruppoMerceologico
        Fornitore
        Marca
        Articolo
        ArticoloFornitore
        CodiceABarre
        Confezione
        Cliente
        Vettore
        Operatore
        Tipologiaoperatore
        Tipologiacliente
        Turno
        Postazione
        ClienteInScontrino
        TipologiePagamenti
        Valute
        AliquotaIva
        Scontrino
        EmittenteBuoniPasto
        Reparti
        ArticoloEdicola
        Prodotto
        ArticoloComposto
        Comune
    End Enum

    ''' <summary>
    ''' Values run from DDT=0 to FatturaAcconto=15. Inserting a member before the end shifts every
    ''' later value, which would change the meaning of any integer already stored or compared.
    ''' </summary>
    Public Enum ValueDocumentType
        DDT
        Fattura
        Ricevuta
        U88_PAT
        VenditaCarteValori
        ScontrinoParlante
        CorrispettivoNonRiscosso
        Scontrino
        FatturaImmediata
        AttestatoVendita
        DocumentoInterno
        AttestatoVenditaImmediato
        NotaDiCredito
        FatturaDoppia
        RicevutaDoppia
        FatturaAcconto
    End Enum

    ''' <summary>
    ''' The 45 members take the values 0 through 44 in declaration order.
    ''' </summary>
    Public Enum Report
        LISTAARTICOLICONFEZIONIINDATA
        LISTAARTICOLICONFEZIONIINDATAALLAZIENDE
        LISTAGIACENZEINDATA
        LISTAGIACENZEINDATAALLAZIENDE
        DOCUMENTOGENERICO
        DOCUMENTODITRASPORTO
        DOCUMENTODITRASPORTOEMESSO
        FATTURAEMESSA
        CARTAVALORIEMESSA
        U88PATENTINO
        RICEVUTEFISCALI
        U88DATAFAX
        STATISTICA_ORDINI_ESTERNI_IN_COMPILAZIONE
        STATISTICA_ORDINI_ESTERNI_IN_SPEDIZIONE
        STATISTICA_ORDINI_ESTERNI_IN_EVASIONE
        STATISTICA_ORDINI_ESTERNI_DA_SALDARE
        STATISTICA_ORDINI_INTERNI_IN_COMPILAZIONE
        STATISTICA_ORDINI_INTERNI_IN_SPEDIZIONE
        STATISTICA_ORDINI_INTERNI_IN_EVASIONE
        STATISTICA_ORDINI_INTERNI_DA_SALDARE
        STATISTICA_ORDINI_INTERNI_IN_RICEZIONE
        STATISTICA_LETTORE_IMPRONTE_BIOMETRICHE
        BUONIPASTO
        U88PATENTINOORDINIINTERNI
        STATISTICA_MOVIMENTI
        ANAGRAFICA_ARTICOLI
        ANAGRAFICA_CONFEZIONI
        ANAGRAFICA_MARCHE
        ANAGRAFICA_FORNITORI
        ANAGRAFICA_CATEGORIE
        ANAGRAFICA_GRUPPI
        ANAGRAFICA_SETTORI
        ANAGRAFICA_CLIENTI
        ANAGRAFICA_VETTORI
        ANAGRAFICA_EMITTENTIBP
        ANAGRAFICA_TURNI
        ANAGRAFICA_OPERATORI
        ANAGRAFICA_EDICOLA
        ORDINEXLSLOGISTA
        STAMPAFIDELITYCARDS
        STATISTICA_VENDITE_FIDELITY
        STATISTICA_MOVIMENTI_FIDELITY
        STATISTICA_VENDITE_SUDDIVISE_DINAMICAMENTE
        STAMPA_ATTESTATO_VENDITA_SEMPLIFICATO
        STAMPA_ATTESTATO_VENDITA_DETTAGLIATO
    End Enum

    ''' <summary>
    ''' Compilazione=0, Ricezione=1, Evasi=2, DaSaldare=3.
    ''' </summary>
    Public Enum TypeOrdine
        Compilazione
        Ricezione
        Evasi
        DaSaldare
    End Enum

    ''' <summary>
    ''' Tipo operazione sui movimenti di giacenza (@tipooperazione). GiacRetti: rettifica manuale
    ''' della giacenza (A038), lo stesso codice 20 che A037 usa per impostare la giacenza base.
    ''' </summary>
    Public Enum TOperaz
        ''' <summary>
        ''' An explicit value, unlike the other enums, so reordering or adding members cannot change
        ''' it.
        ''' </summary>
        GiacRetti = 20
    End Enum

End Class
