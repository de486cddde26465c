' Declares the code lists that an invoice model uses when XmlSerializer writes or reads XML under
' the v1.2 schema namespace. Each enum carries that namespace in its XmlType attribute.
' XmlSerializer writes and reads each member by its own name, or by its XmlEnum text where one is
' given, so renaming a member changes the XML it produces and accepts. Description attributes hold
' Italian labels that can be read by reflection, for example to fill pick lists; serialization
' ignores them. Several lists end with a prompt member (XX, X, XXXX) whose label asks for a
' selection. Because that member comes last, it is never the default: an unset field holds the
' first member, whose value is 0.
Namespace AdE

    ''' <summary>
    ''' IncludeInSchema False keeps this enum out of any schema exported from these types. Members
    ''' with XmlEnum texts of the form prefix:name are the shape XmlSerializer expects for choice
    ''' identifiers, which name the element a choice property holds.
    ''' </summary>
    <Serializable(), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2", IncludeInSchema:=False),
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")>
    Public Enum ItemsChoiceType1

        ''' <summary>
        ''' The text after the colon must match the element name exactly, so it cannot change
        ''' without changing the XML; the member name itself can be renamed without affecting
        ''' serialization.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute(":Cognome")>
        Cognome

        <System.Xml.Serialization.XmlEnumAttribute(":Denominazione")>
        Denominazione

        <System.Xml.Serialization.XmlEnumAttribute(":Nome")>
        Nome
    End Enum

    ''' <summary>
    ''' Same three members in the same order as ItemsChoiceType1, so the numeric values agree
    ''' (Cognome 0, Denominazione 1, Nome 2). A CType between the two keeps the meaning, even though
    ''' they are distinct types and do not convert implicitly.
    ''' </summary>
    <Serializable(), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2", IncludeInSchema:=False),
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")>
    Public Enum ItemsChoiceType

        <System.Xml.Serialization.XmlEnumAttribute(":Cognome")>
        Cognome

        <System.Xml.Serialization.XmlEnumAttribute(":Denominazione")>
        Denominazione

        <System.Xml.Serialization.XmlEnumAttribute(":Nome")>
        Nome
    End Enum

    ''' <summary>
    ''' With no Description or XmlEnum attributes, the XML text is exactly the member name. TC01 has
    ''' numeric value 0 and each following code is one higher, so TC22 is 21.
    ''' </summary>
    <Serializable(), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2"),
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")>
    Public Enum TipoCassaType

        TC01

        TC02

        TC03

        TC04

        TC05

        TC06

        TC07

        TC08

        TC09

        TC10

        TC11

        TC12

        TC13

        TC14

        TC15

        TC16

        TC17

        TC18

        TC19

        TC20

        TC21

        TC22
    End Enum

    ''' <summary>
    ''' Only two codes are possible; an unset field of this type holds RT01, because enum fields
    ''' default to 0.
    ''' </summary>
    <Serializable(), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2"),
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")>
    Public Enum TipoRitenutaType

        RT01

        RT02
    End Enum

    ''' <summary>
    ''' Single-member list, so SI is the only value a field of this type can hold and is also its
    ''' default. The brackets only escape the identifier in VB and do not appear in the XML.
    ''' </summary>
    <Serializable(), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2"),
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")>
    Public Enum Art73Type

        [SI]
    End Enum

    ''' <summary>
    ''' Same single SI value as Art73Type; a distinct type, so the two are not assignable to each
    ''' other without a cast.
    ''' </summary>
    <Serializable(), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2"),
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")>
    Public Enum RitenutaType

        [SI]
    End Enum

    ''' <summary>
    ''' Again SI as the only member and the default.
    ''' </summary>
    <Serializable(), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2"),
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")>
    Public Enum BolloVirtualeType

        [SI]
    End Enum

    ''' <summary>
    ''' Codes jump from TD06 to TD20, so the numeric values do not follow the digits: TD06 is 5 and
    ''' TD20 is 6. Any code that stores the integer instead of the name depends on this member order
    ''' staying as it is.
    ''' </summary>
    <Serializable(), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2"),
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")>
    Public Enum TipoDocumentoType

        <System.ComponentModel.Description("Fattura")>
        TD01

        <System.ComponentModel.Description("Acconto / anticipo su fattura")>
        TD02

        <System.ComponentModel.Description("Acconto / anticipo su parcella")>
        TD03

        <System.ComponentModel.Description("Nota di credito")>
        TD04

        <System.ComponentModel.Description("Nota di debito")>
        TD05

        <System.ComponentModel.Description("Parcella")>
        TD06

        <System.ComponentModel.Description("Autofattura")>
        TD20
    End Enum

    ''' <summary>
    ''' Two-letter codes with Italian labels; SC, at value 0, is what a new field holds.
    ''' </summary>
    <Serializable(), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2"),
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")>
    Public Enum TipoCessionePrestazioneType

        <System.ComponentModel.Description("Sconto")>
        SC

        <System.ComponentModel.Description("Premio")>
        PR

        <System.ComponentModel.Description("Abbuono")>
        AB

        <System.ComponentModel.Description("Spesa accessoria")>
        AC
    End Enum

    ''' <summary>
    ''' N1 to N7 have numeric values 0 to 6 with no gaps.
    ''' </summary>
    <Serializable(), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2"),
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")>
    Public Enum NaturaType

        <System.ComponentModel.Description("Escluse ex. art. 15")>
        N1

        <System.ComponentModel.Description("Non soggette")>
        N2

        <System.ComponentModel.Description("Non Imponibili")>
        N3

        <System.ComponentModel.Description("Esenti")>
        N4

        <System.ComponentModel.Description("Regime del margine")>
        N5

        <System.ComponentModel.Description("Inversione contabile (reverse charge)")>
        N6

        ''' <summary>
        ''' The label is built from four string literals joined with &amp;; this is a constant
        ''' expression, which is what lets it appear inside an attribute argument.
        ''' </summary>
        <System.ComponentModel.Description("IVA assolta in altro stato UE" &
    "(vendite a distanza ex art. 40 c. 3 e 4 e art. 41 c. 1 lett. b, DL 331/93;prestazione" &
    " di servizi di telecomunicazioni, tele-radiodiffusione ed elettronici ex art. 7-sexies" &
    " lett. f, g, art. 74-sexies DPR 633/72)")>
        N7
    End Enum

    ''' <summary>
    ''' XX is last, so a new field of this type starts as CC, not at the prompt member. Code that
    ''' wants the prompt shown must assign XX explicitly.
    ''' </summary>
    <Serializable(), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2"),
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")>
    Public Enum SoggettoEmittenteType

        <System.ComponentModel.Description("Cessionario / Committente")>
        CC

        <System.ComponentModel.Description("Terzo")>
        TZ

        <System.ComponentModel.Description("Selezionare il Soggetto Emittente dalla lista....")>
        XX
    End Enum

    ''' <summary>
    ''' Two formats, FPA12 (0) and FPR12 (1); FPA12 is the default.
    ''' </summary>
    <Serializable, System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2"), System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")>
    Public Enum FormatoTrasmissioneType

        <System.ComponentModel.Description("Fattura verso PA")>
        FPA12

        <System.ComponentModel.Description("Fattura verso privati")>
        FPR12
    End Enum

    ''' <summary>
    ''' SC (0) and MG (1); SC is the default. There are no labels, so the XML text is the bare name.
    ''' </summary>
    <Serializable(), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2"),
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")>
    Public Enum TipoScontoMaggiorazioneType

        [SC]

        [MG]
    End Enum

    <Serializable(), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2"),
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")>
    Public Enum EsigibilitaIVAType

        <System.ComponentModel.Description("esigibilità differita")>
        D

        <System.ComponentModel.Description("esigibilità immediata")>
        I

        <System.ComponentModel.Description("scissione dei pagamenti")>
        S

        <System.ComponentModel.Description("Selezionare la tipologia di Esigibilità IVA...")>
        X
    End Enum

    ''' <summary>
    ''' SU is the default (0); XX, the prompt, is 2.
    ''' </summary>
    <Serializable(), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2"),
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")>
    Public Enum SocioUnicoType

        <System.ComponentModel.Description("socio unico")>
        SU

        <System.ComponentModel.Description("più soci")>
        SM

        <System.ComponentModel.Description("Selezionare la tipologia di Socio dalla lista....")>
        XX
    End Enum

    ''' <summary>
    ''' LS is the default (0); XX, the prompt, is 2.
    ''' </summary>
    <Serializable(), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2"),
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")>
    Public Enum StatoLiquidazioneType

        <System.ComponentModel.Description("in liquidazione")>
        LS

        <System.ComponentModel.Description("non in liquidazione")>
        LN

        <System.ComponentModel.Description("Selezionare lo stato di Liquidazione dalla lista....")>
        XX
    End Enum

    ''' <summary>
    ''' TP01 is 0 and the default, TP03 is 2.
    ''' </summary>
    <Serializable(), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2"),
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")>
    Public Enum CondizioniPagamentoType

        <System.ComponentModel.Description("pagamento a rate")>
        TP01

        <System.ComponentModel.Description("pagamento completo")>
        TP02

        <System.ComponentModel.Description("anticipo")>
        TP03
    End Enum

    ''' <summary>
    ''' MP01 to MP22 run without gaps, so the numeric value is the code number minus one; for
    ''' example MP05 (bonifico) is 4 and MP22 is 21.
    ''' </summary>
    <Serializable(), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2"),
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")>
    Public Enum ModalitaPagamentoType

        <System.ComponentModel.Description("contanti")>
        MP01

        <System.ComponentModel.Description("assegno")>
        MP02

        <System.ComponentModel.Description("assegno circolare")>
        MP03

        <System.ComponentModel.Description("contanti presso Tesoreria")>
        MP04

        <System.ComponentModel.Description("bonifico")>
        MP05

        <System.ComponentModel.Description("vaglia cambiario")>
        MP06

        <System.ComponentModel.Description("bollettino bancario")>
        MP07

        <System.ComponentModel.Description("carta di pagamento")>
        MP08

        <System.ComponentModel.Description("RID")>
        MP09

        <System.ComponentModel.Description("RID utenze")>
        MP10

        <System.ComponentModel.Description("RID veloce")>
        MP11

        <System.ComponentModel.Description("RIBA")>
        MP12

        <System.ComponentModel.Description("MAV")>
        MP13

        <System.ComponentModel.Description("quietanza erario")>
        MP14

        <System.ComponentModel.Description("giroconto su conti di contabilità speciale")>
        MP15

        <System.ComponentModel.Description("domiciliazione bancaria")>
        MP16

        <System.ComponentModel.Description("domiciliazione postale")>
        MP17

        <System.ComponentModel.Description("bollettino di c/c postale")>
        MP18

        <System.ComponentModel.Description("SEPA Direct Debit")>
        MP19

        <System.ComponentModel.Description("SEPA Direct Debit CORE")>
        MP20

        <System.ComponentModel.Description("SEPA Direct Debit B2B")>
        MP21

        <System.ComponentModel.Description("Trattenuta su somme già riscosse")>
        MP22
    End Enum

    ''' <summary>
    ''' The single letters skip F, J and K, and four two-character codes follow Z, so positions
    ''' drift from alphabet order. G is 5, Z is 22, L1 is 23 and V1 is 26, giving 27 members.
    ''' </summary>
    <Serializable(), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2"),
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")>
    Public Enum CausalePagamentoType

        A

        B

        C

        D

        E

        G

        H

        I

        L

        M

        N

        O

        P

        Q

        R

        S

        T

        U

        V

        W

        X

        Y

        Z

        ''' <summary>
        ''' L1 sits after Z rather than beside L, so ordering by numeric value keeps all
        ''' two-character codes at the end.
        ''' </summary>
        L1

        M1

        O1

        V1
    End Enum


    ''' <summary>
    ''' RF03 is absent, so from RF04 on the numeric value is the code number minus two: RF04 is 2
    ''' and RF19 is 17. XXXX, the prompt, is 18, and the default is RF01.
    ''' </summary>
    <Serializable(), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2"),
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")>
    Public Enum RegimeFiscaleType

        <System.ComponentModel.Description("Ordinario")>
        RF01

        <System.ComponentModel.Description("Contribuenti minimi (art.1, c.96-117, L. 244/07)")>
        RF02

        <System.ComponentModel.Description("Agricoltura e attività connesse e pesca (artt.34 e 34-bis, DPR 633/72)")>
        RF04

        <System.ComponentModel.Description("Vendita sali e tabacchi (art.74, c.1, DPR. 633/72)")>
        RF05

        <System.ComponentModel.Description("Commercio fiammiferi (art.74, c.1, DPR  633/72)")>
        RF06

        <System.ComponentModel.Description("Editoria (art.74, c.1, DPR  633/72)")>
        RF07

        <System.ComponentModel.Description("Gestione servizi telefonia pubblica (art.74, c.1, DPR 633/72)")>
        RF08

        <System.ComponentModel.Description("Rivendita documenti di trasporto pubblico e di sosta (art.74, c.1, DPR " &
    " 633/72)")>
        RF09

        <System.ComponentModel.Description("Intrattenimenti, giochi e altre attività di cui alla tariffa allegata al" &
    " DPR 640/72 (art.74, c.6, DPR 633/72)")>
        RF10

        <System.ComponentModel.Description("Agenzie viaggi e turismo (art.74-ter, DPR 633/72)")>
        RF11

        <System.ComponentModel.Description("Agriturismo (art.5, c.2, L. 413/91)")>
        RF12

        <System.ComponentModel.Description("Vendite a domicilio (art.25-bis, c.6, DPR  600/73)")>
        RF13

        ''' <summary>
        ''' The apostrophes in this label are typographic rather than ASCII, so any text match
        ''' against the label needs the exact characters.
        ''' </summary>
        <System.ComponentModel.Description("Rivendita beni usati, oggetti d’arte, d’antiquariato o da collezione (art" &
    ".36, DL 41/95)")>
        RF14

        <System.ComponentModel.Description("Agenzie di vendite all’asta di oggetti d’arte, antiquariato o da collezio" &
    "ne (art.40-bis, DL 41/95)")>
        RF15

        <System.ComponentModel.Description("IVA per cassa P.A. (art.6, c.5, DPR 633/72)")>
        RF16

        <System.ComponentModel.Description("IVA per cassa (art. 32-bis, DL 83/2012)")>
        RF17

        <System.ComponentModel.Description("Altro")>
        RF18

        <System.ComponentModel.Description("Regime forfettario (art.1, c.54-89, L. 190/2014)")>
        RF19

        ''' <summary>
        ''' The prompt member here has four X characters, unlike the two-letter prompts in the other
        ''' lists.
        ''' </summary>
        <System.ComponentModel.Description("....Selezionare il Regime Fiscale dalla lista....")>
        XXXX
    End Enum

End Namespace
