' Classes that XmlSerializer maps to and from XML elements in the schema namespace named on each
' XmlTypeAttribute. They cover attachments, payment data, vehicle data, line items with their
' codes, discounts and extra data, and summary rows. DatiBeniServiziType holds lists of
' DettaglioLineeType and DatiRiepilogoType. Each DettaglioLineeType holds lists of
' CodiceArticoloType, ScontoMaggiorazioneType and AltriDatiGestionaliType, and DatiPagamentoType
' holds a list of DettaglioPagamentoType. Every property only gets or sets a private field, with
' no checks or derived values, so whatever a caller assigns is written unchanged. Optional members
' are paired with a Boolean ...Specified flag that the serializer reads before writing the member
' and sets to True after reading it.
Imports System.Xml.Serialization
Namespace AdE

#Region "Schema Agenzia delle Entrate"

''' <summary>
''' Holds one attachment: four text descriptors and the raw bytes. Every child element uses Form
''' Unqualified, so it is written and expected without a namespace, while the type itself belongs to
''' the schema namespace. Changing Form on a single member would move that element into the
''' namespace, and documents that carry it unqualified would then no longer fill it on read.
''' Serializable only affects field-based runtime serialization; XmlSerializer works from the public
''' properties and their attributes. DebuggerStepThrough makes the debugger step over these
''' accessors, so breakpoints belong in the calling code.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")>  _
Public Class AllegatiType
    
    ''' <summary>
    ''' A Nothing value leaves the element out entirely, while an empty string writes an empty
    ''' element; the same holds for every String property in these classes.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property NomeAttachment() As String
        Get
            Return Me.nomeAttachmentField
        End Get
        Set
            Me.nomeAttachmentField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property AlgoritmoCompressione() As String
        Get
            Return Me.algoritmoCompressioneField
        End Get
        Set
            Me.algoritmoCompressioneField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property FormatoAttachment() As String
        Get
            Return Me.formatoAttachmentField
        End Get
        Set
            Me.formatoAttachmentField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property DescrizioneAttachment() As String
        Get
            Return Me.descrizioneAttachmentField
        End Get
        Set
            Me.descrizioneAttachmentField = value
        End Set
    End Property
    
    ''' <summary>
    ''' DataType base64Binary sends the array as base64 text, with every three bytes becoming four
    ''' characters, so a 3,000-byte attachment takes 4,000 characters in the XML. Reading decodes
    ''' the text back into bytes. Nothing here compresses or decompresses, so AlgoritmoCompressione
    ''' only records a value alongside the bytes.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="base64Binary")>  _
    Public Property Attachment() As Byte()
        Get
            Return Me.attachmentField
        End Get
        Set
            Me.attachmentField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The setters store references as given, so Attachment keeps the caller's own array, and later
    ''' changes to that array show up in the next serialization.
    ''' </summary>
    Private nomeAttachmentField As String
    
    Private algoritmoCompressioneField As String
    
    Private formatoAttachmentField As String
    
    Private descrizioneAttachmentField As String
    
    Private attachmentField As Byte()
    
End Class

''' <summary>
''' Groups payment terms: a single CondizioniPagamento member and any number of DettaglioPagamento
''' entries. CondizioniPagamento has no Specified companion, so whether it is written depends only
''' on its own value.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")>  _
Public Class DatiPagamentoType
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property CondizioniPagamento() As CondizioniPagamentoType
        Get
            Return Me.condizioniPagamentoField
        End Get
        Set
            Me.condizioniPagamentoField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The element name on the attribute makes each list item a sibling DettaglioPagamento element
    ''' with no wrapping element around them. A Nothing or empty list writes none. On read, items
    ''' come back in document order and are added to the list.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("DettaglioPagamento", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property DettaglioPagamento() As System.Collections.Generic.List(Of DettaglioPagamentoType)
        Get
            Return Me.dettaglioPagamentoField
        End Get
        Set
            Me.dettaglioPagamentoField = value
        End Set
    End Property
    
    Private condizioniPagamentoField As CondizioniPagamentoType
    
    Private dettaglioPagamentoField As System.Collections.Generic.List(Of DettaglioPagamentoType)
    
End Class

''' <summary>
''' One payment entry. Its Date and Decimal members, and two of its String members, are each gated
''' by a Specified flag. All other String members are written whenever they are not Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")>  _
Public Class DettaglioPagamentoType
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property Beneficiario() As String
        Get
            Return Me.beneficiarioField
        End Get
        Set
            Me.beneficiarioField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property ModalitaPagamento() As ModalitaPagamentoType
        Get
            Return Me.modalitaPagamentoField
        End Get
        Set
            Me.modalitaPagamentoField = value
        End Set
    End Property
    
    ''' <summary>
    ''' DataType date writes only the yyyy-MM-dd part, so any time of day is dropped on output and
    ''' reading yields midnight. The element appears only while
    ''' DataRiferimentoTerminiPagamentoSpecified is True.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="date")>  _
    Public Property DataRiferimentoTerminiPagamento() As Date
        Get
            Return Me.dataRiferimentoTerminiPagamentoField
        End Get
        Set
            Me.dataRiferimentoTerminiPagamentoField = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlIgnore keeps this flag out of the XML. The serializer checks it before writing the date
    ''' above and sets it to True after reading that element, so a False flag means the date is
    ''' absent even when a value was assigned.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property DataRiferimentoTerminiPagamentoSpecified() As Boolean
        Get
            Return Me.dataRiferimentoTerminiPagamentoFieldSpecified
        End Get
        Set
            Me.dataRiferimentoTerminiPagamentoFieldSpecified = value
        End Set
    End Property
    
    ''' <summary>
    ''' The day count is held as text, so it is written exactly as assigned and nothing here checks
    ''' that it is numeric.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property GiorniTerminiPagamento() As String
        Get
            Return Me.giorniTerminiPagamentoField
        End Get
        Set
            Me.giorniTerminiPagamentoField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Unlike the Date members, this date is plain text whose format is up to the caller. It is
    ''' still gated by DataScadenzaPagamentoSpecified, so assigning the text alone does not put it
    ''' in the output.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property DataScadenzaPagamento() As String
        Get
            Return Me.dataScadenzaPagamentoField
        End Get
        Set
            Me.dataScadenzaPagamentoField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The flag must be set to True alongside DataScadenzaPagamento; after a read it tells whether
    ''' the element was present.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property DataScadenzaPagamentoSpecified() As Boolean
        Get
            Return Me.dataScadenzaPagamentoFieldSpecified
        End Get
        Set
            Me.dataScadenzaPagamentoFieldSpecified = value
        End Set
    End Property
    
    ''' <summary>
    ''' The amount is text and is written verbatim, so the caller supplies the separator and digits.
    ''' A culture-formatted value such as 12,50 would go out with the comma, exactly as given.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property ImportoPagamento() As String
        Get
            Return Me.importoPagamentoField
        End Get
        Set
            Me.importoPagamentoField = value
        End Set
    End Property
    
    ''' <summary>
    ''' CodUfficioPostale and the Quietanzante members that follow are independent optional strings;
    ''' none of them requires or excludes another here.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property CodUfficioPostale() As String
        Get
            Return Me.codUfficioPostaleField
        End Get
        Set
            Me.codUfficioPostaleField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property CognomeQuietanzante() As String
        Get
            Return Me.cognomeQuietanzanteField
        End Get
        Set
            Me.cognomeQuietanzanteField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property NomeQuietanzante() As String
        Get
            Return Me.nomeQuietanzanteField
        End Get
        Set
            Me.nomeQuietanzanteField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property CFQuietanzante() As String
        Get
            Return Me.cFQuietanzanteField
        End Get
        Set
            Me.cFQuietanzanteField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property TitoloQuietanzante() As String
        Get
            Return Me.titoloQuietanzanteField
        End Get
        Set
            Me.titoloQuietanzanteField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property IstitutoFinanziario() As String
        Get
            Return Me.istitutoFinanziarioField
        End Get
        Set
            Me.istitutoFinanziarioField = value
        End Set
    End Property
    
    ''' <summary>
    ''' IBAN, ABI, CAB and BIC carry no DataType, so they map to plain string text and are written
    ''' exactly as assigned, spaces and letter case included.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property IBAN() As String
        Get
            Return Me.iBANField
        End Get
        Set
            Me.iBANField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property ABI() As String
        Get
            Return Me.aBIField
        End Get
        Set
            Me.aBIField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property CAB() As String
        Get
            Return Me.cABField
        End Get
        Set
            Me.cABField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property BIC() As String
        Get
            Return Me.bICField
        End Get
        Set
            Me.bICField = value
        End Set
    End Property
    
    ''' <summary>
    ''' As a Decimal this is formatted with the invariant culture, so 2.5D is written as 2.5
    ''' whatever the thread culture, and a scale of two, as in 2.50D, keeps its trailing zero. It is
    ''' written only while ScontoPagamentoAnticipatoSpecified is True; with the flag False, even the
    ''' default 0 is left out.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property ScontoPagamentoAnticipato() As Decimal
        Get
            Return Me.scontoPagamentoAnticipatoField
        End Get
        Set
            Me.scontoPagamentoAnticipatoField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Set this to True together with the discount; it is independent of
    ''' DataLimitePagamentoAnticipatoSpecified, so either element can appear without the other.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ScontoPagamentoAnticipatoSpecified() As Boolean
        Get
            Return Me.scontoPagamentoAnticipatoFieldSpecified
        End Get
        Set
            Me.scontoPagamentoAnticipatoFieldSpecified = value
        End Set
    End Property
    
    ''' <summary>
    ''' This follows the same date-only format and Specified gating as
    ''' DataRiferimentoTerminiPagamento.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="date")>  _
    Public Property DataLimitePagamentoAnticipato() As Date
        Get
            Return Me.dataLimitePagamentoAnticipatoField
        End Get
        Set
            Me.dataLimitePagamentoAnticipatoField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property DataLimitePagamentoAnticipatoSpecified() As Boolean
        Get
            Return Me.dataLimitePagamentoAnticipatoFieldSpecified
        End Get
        Set
            Me.dataLimitePagamentoAnticipatoFieldSpecified = value
        End Set
    End Property
    
    ''' <summary>
    ''' This follows the same invariant Decimal formatting and Specified gating as
    ''' ScontoPagamentoAnticipato, through its own flag.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property PenalitaPagamentiRitardati() As Decimal
        Get
            Return Me.penalitaPagamentiRitardatiField
        End Get
        Set
            Me.penalitaPagamentiRitardatiField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property PenalitaPagamentiRitardatiSpecified() As Boolean
        Get
            Return Me.penalitaPagamentiRitardatiFieldSpecified
        End Get
        Set
            Me.penalitaPagamentiRitardatiFieldSpecified = value
        End Set
    End Property
    
    ''' <summary>
    ''' Date only, gated by DataDecorrenzaPenaleSpecified, and unrelated to whether
    ''' PenalitaPagamentiRitardati is written.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="date")>  _
    Public Property DataDecorrenzaPenale() As Date
        Get
            Return Me.dataDecorrenzaPenaleField
        End Get
        Set
            Me.dataDecorrenzaPenaleField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property DataDecorrenzaPenaleSpecified() As Boolean
        Get
            Return Me.dataDecorrenzaPenaleFieldSpecified
        End Get
        Set
            Me.dataDecorrenzaPenaleFieldSpecified = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property CodicePagamento() As String
        Get
            Return Me.codicePagamentoField
        End Get
        Set
            Me.codicePagamentoField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Every ...FieldSpecified field starts False, and the value fields start at Date.MinValue or
    ''' 0. A new instance therefore writes none of the gated members until the matching flag is set.
    ''' </summary>
    Private beneficiarioField As String
    
    Private modalitaPagamentoField As ModalitaPagamentoType
    
    Private dataRiferimentoTerminiPagamentoField As Date
    
    Private dataRiferimentoTerminiPagamentoFieldSpecified As Boolean
    
    Private giorniTerminiPagamentoField As String
    
    Private dataScadenzaPagamentoField As String
    
    Private dataScadenzaPagamentoFieldSpecified As Boolean
    
    Private importoPagamentoField As String
    
    Private codUfficioPostaleField As String
    
    Private cognomeQuietanzanteField As String
    
    Private nomeQuietanzanteField As String
    
    Private cFQuietanzanteField As String
    
    Private titoloQuietanzanteField As String
    
    Private istitutoFinanziarioField As String
    
    Private iBANField As String
    
    Private aBIField As String
    
    Private cABField As String
    
    Private bICField As String
    
    Private scontoPagamentoAnticipatoField As Decimal
    
    Private scontoPagamentoAnticipatoFieldSpecified As Boolean
    
    Private dataLimitePagamentoAnticipatoField As Date
    
    Private dataLimitePagamentoAnticipatoFieldSpecified As Boolean
    
    Private penalitaPagamentiRitardatiField As Decimal
    
    Private penalitaPagamentiRitardatiFieldSpecified As Boolean
    
    Private dataDecorrenzaPenaleField As Date
    
    Private dataDecorrenzaPenaleFieldSpecified As Boolean
    
    Private codicePagamentoField As String
    
End Class

''' <summary>
''' Holds a date and a distance-style text value. Data has no Specified companion and Date is a
''' value type, so it is always written. An instance whose Data was never set writes 0001-01-01, the
''' default Date.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")>  _
Public Class DatiVeicoliType
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="date")>  _
    Public Property Data() As Date
        Get
            Return Me.dataField
        End Get
        Set
            Me.dataField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The value is held as text, so any number format the caller uses passes through unchanged.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property TotalePercorso() As String
        Get
            Return Me.totalePercorsoField
        End Get
        Set
            Me.totalePercorsoField = value
        End Set
    End Property
    
    Private dataField As Date
    
    Private totalePercorsoField As String
    
End Class

''' <summary>
''' One summary row. AliquotaIVA, ImponibileImporto, Imposta and RiferimentoNormativo are written
''' whenever they are not Nothing, while Natura, SpeseAccessorie, Arrotondamento and EsigibilitaIVA
''' each need their Specified flag set to True.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")>  _
Public Class DatiRiepilogoType
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property AliquotaIVA() As String
        Get
            Return Me.aliquotaIVAField
        End Get
        Set
            Me.aliquotaIVAField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Written only while NaturaSpecified is True. DettaglioLineeType has its own Natura and
    ''' NaturaSpecified, and nothing keeps the two in step.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Natura() As NaturaType
        Get
            Return Me.naturaField
        End Get
        Set
            Me.naturaField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property NaturaSpecified() As Boolean
        Get
            Return Me.naturaFieldSpecified
        End Get
        Set
            Me.naturaFieldSpecified = value
        End Set
    End Property
    
    ''' <summary>
    ''' Invariant Decimal formatting, as with the payment amounts, and gated by
    ''' SpeseAccessorieSpecified.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property SpeseAccessorie() As Decimal
        Get
            Return Me.speseAccessorieField
        End Get
        Set
            Me.speseAccessorieField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property SpeseAccessorieSpecified() As Boolean
        Get
            Return Me.speseAccessorieFieldSpecified
        End Get
        Set
            Me.speseAccessorieFieldSpecified = value
        End Set
    End Property
    
    ''' <summary>
    ''' Although this is a String, it is gated by ArrotondamentoSpecified, so both the text and the
    ''' flag must be set for the element to appear.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Arrotondamento() As String
        Get
            Return Me.arrotondamentoField
        End Get
        Set
            Me.arrotondamentoField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ArrotondamentoSpecified() As Boolean
        Get
            Return Me.arrotondamentoFieldSpecified
        End Get
        Set
            Me.arrotondamentoFieldSpecified = value
        End Set
    End Property
    
    ''' <summary>
    ''' ImponibileImporto and Imposta are independent strings. Nothing in this class derives Imposta
    ''' from ImponibileImporto and AliquotaIVA, so each is written exactly as assigned.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property ImponibileImporto() As String
        Get
            Return Me.imponibileImportoField
        End Get
        Set
            Me.imponibileImportoField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Imposta() As String
        Get
            Return Me.impostaField
        End Get
        Set
            Me.impostaField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Gated by EsigibilitaIVASpecified; after a read, the flag tells whether the document carried
    ''' the element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property EsigibilitaIVA() As EsigibilitaIVAType
        Get
            Return Me.esigibilitaIVAField
        End Get
        Set
            Me.esigibilitaIVAField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property EsigibilitaIVASpecified() As Boolean
        Get
            Return Me.esigibilitaIVAFieldSpecified
        End Get
        Set
            Me.esigibilitaIVAFieldSpecified = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property RiferimentoNormativo() As String
        Get
            Return Me.riferimentoNormativoField
        End Get
        Set
            Me.riferimentoNormativoField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The Specified fields start False, so a fresh summary row writes only its non-Nothing
    ''' strings.
    ''' </summary>
    Private aliquotaIVAField As String
    
    Private naturaField As NaturaType
    
    Private naturaFieldSpecified As Boolean
    
    Private speseAccessorieField As Decimal
    
    Private speseAccessorieFieldSpecified As Boolean
    
    Private arrotondamentoField As String
    
    Private arrotondamentoFieldSpecified As Boolean
    
    Private imponibileImportoField As String
    
    Private impostaField As String
    
    Private esigibilitaIVAField As EsigibilitaIVAType
    
    Private esigibilitaIVAFieldSpecified As Boolean
    
    Private riferimentoNormativoField As String
    
End Class

''' <summary>
''' Holds one block of additional data. TipoDato and RiferimentoTesto are written whenever they are
''' not Nothing. RiferimentoNumero and RiferimentoData are Strings but are written only while their
''' Specified flags are True.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")>  _
Public Class AltriDatiGestionaliType
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property TipoDato() As String
        Get
            Return Me.tipoDatoField
        End Get
        Set
            Me.tipoDatoField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property RiferimentoTesto() As String
        Get
            Return Me.riferimentoTestoField
        End Get
        Set
            Me.riferimentoTestoField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The number is held as text, so the serializer neither parses nor reformats it.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property RiferimentoNumero() As String
        Get
            Return Me.riferimentoNumeroField
        End Get
        Set
            Me.riferimentoNumeroField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property RiferimentoNumeroSpecified() As Boolean
        Get
            Return Me.riferimentoNumeroFieldSpecified
        End Get
        Set
            Me.riferimentoNumeroFieldSpecified = value
        End Set
    End Property
    
    ''' <summary>
    ''' The date is held as text, so its format rests entirely with the caller, and it is gated by
    ''' RiferimentoDataSpecified.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property RiferimentoData() As String
        Get
            Return Me.riferimentoDataField
        End Get
        Set
            Me.riferimentoDataField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property RiferimentoDataSpecified() As Boolean
        Get
            Return Me.riferimentoDataFieldSpecified
        End Get
        Set
            Me.riferimentoDataFieldSpecified = value
        End Set
    End Property
    
    ''' <summary>
    ''' Both flag fields start False, so assigning either reference value alone has no effect on the
    ''' output.
    ''' </summary>
    Private tipoDatoField As String
    
    Private riferimentoTestoField As String
    
    Private riferimentoNumeroField As String
    
    Private riferimentoNumeroFieldSpecified As Boolean
    
    Private riferimentoDataField As String
    
    Private riferimentoDataFieldSpecified As Boolean
    
End Class

''' <summary>
''' A pair of type text and value text, written as two sibling elements whenever each is not
''' Nothing. A DettaglioLineeType can carry any number of these pairs.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")>  _
Public Class CodiceArticoloType
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property CodiceTipo() As String
        Get
            Return Me.codiceTipoField
        End Get
        Set
            Me.codiceTipoField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property CodiceValore() As String
        Get
            Return Me.codiceValoreField
        End Get
        Set
            Me.codiceValoreField = value
        End Set
    End Property
    
    Private codiceTipoField As String
    
    Private codiceValoreField As String
    
End Class

''' <summary>
''' One line item. Its scalar members follow the same Nothing and Specified rules as the other
''' classes, and its three lists each turn into repeated sibling elements. Nothing here assigns,
''' renumbers or compares line numbers, so duplicates or zeros pass through unchanged.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")>  _
Public Class DettaglioLineeType
    
    ''' <summary>
    ''' DataType int with no Specified flag, so this is always written, as 0 if never set.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="int")>  _
    Public Property NumeroLinea() As Integer
        Get
            Return Me.numeroLineaField
        End Get
        Set
            Me.numeroLineaField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Written only while TipoCessionePrestazioneSpecified is True; with the flag False, the line
    ''' carries no such element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property TipoCessionePrestazione() As TipoCessionePrestazioneType
        Get
            Return Me.tipoCessionePrestazioneField
        End Get
        Set
            Me.tipoCessionePrestazioneField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TipoCessionePrestazioneSpecified() As Boolean
        Get
            Return Me.tipoCessionePrestazioneFieldSpecified
        End Get
        Set
            Me.tipoCessionePrestazioneFieldSpecified = value
        End Set
    End Property
    
    ''' <summary>
    ''' Each item becomes a CodiceArticolo element in list order; a Nothing or empty list writes
    ''' none.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CodiceArticolo", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property CodiceArticolo() As System.Collections.Generic.List(Of CodiceArticoloType)
        Get
            Return Me.codiceArticoloField
        End Get
        Set
            Me.codiceArticoloField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property Descrizione() As String
        Get
            Return Me.descrizioneField
        End Get
        Set
            Me.descrizioneField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Quantity is text gated by QuantitaSpecified, so text assigned without the flag is not
    ''' written. Nothing checks it against PrezzoUnitario or PrezzoTotale.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Quantita() As String
        Get
            Return Me.quantitaField
        End Get
        Set
            Me.quantitaField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property QuantitaSpecified() As Boolean
        Get
            Return Me.quantitaFieldSpecified
        End Get
        Set
            Me.quantitaFieldSpecified = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property UnitaMisura() As String
        Get
            Return Me.unitaMisuraField
        End Get
        Set
            Me.unitaMisuraField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Start and end dates have separate flags and are written date-only. Nothing checks that the
    ''' end comes after the start or that both are present together.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="date")>  _
    Public Property DataInizioPeriodo() As Date
        Get
            Return Me.dataInizioPeriodoField
        End Get
        Set
            Me.dataInizioPeriodoField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property DataInizioPeriodoSpecified() As Boolean
        Get
            Return Me.dataInizioPeriodoFieldSpecified
        End Get
        Set
            Me.dataInizioPeriodoFieldSpecified = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="date")>  _
    Public Property DataFinePeriodo() As Date
        Get
            Return Me.dataFinePeriodoField
        End Get
        Set
            Me.dataFinePeriodoField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property DataFinePeriodoSpecified() As Boolean
        Get
            Return Me.dataFinePeriodoFieldSpecified
        End Get
        Set
            Me.dataFinePeriodoFieldSpecified = value
        End Set
    End Property
    
    ''' <summary>
    ''' PrezzoUnitario and PrezzoTotale are independent strings. Nothing recomputes the total from
    ''' the quantity, unit price and discounts, so changing one leaves the others as they were.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property PrezzoUnitario() As String
        Get
            Return Me.prezzoUnitarioField
        End Get
        Set
            Me.prezzoUnitarioField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Entries are written in list order as repeated ScontoMaggiorazione elements and come back in
    ''' document order when read, so list order is their order in the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ScontoMaggiorazione", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property ScontoMaggiorazione() As System.Collections.Generic.List(Of ScontoMaggiorazioneType)
        Get
            Return Me.scontoMaggiorazioneField
        End Get
        Set
            Me.scontoMaggiorazioneField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property PrezzoTotale() As String
        Get
            Return Me.prezzoTotaleField
        End Get
        Set
            Me.prezzoTotaleField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property AliquotaIVA() As String
        Get
            Return Me.aliquotaIVAField
        End Get
        Set
            Me.aliquotaIVAField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Written only while RitenutaSpecified is True.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Ritenuta() As RitenutaType
        Get
            Return Me.ritenutaField
        End Get
        Set
            Me.ritenutaField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property RitenutaSpecified() As Boolean
        Get
            Return Me.ritenutaFieldSpecified
        End Get
        Set
            Me.ritenutaFieldSpecified = value
        End Set
    End Property
    
    ''' <summary>
    ''' Line-level Natura is gated by its own flag and is independent of any summary row's Natura.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Natura() As NaturaType
        Get
            Return Me.naturaField
        End Get
        Set
            Me.naturaField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property NaturaSpecified() As Boolean
        Get
            Return Me.naturaFieldSpecified
        End Get
        Set
            Me.naturaFieldSpecified = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property RiferimentoAmministrazione() As String
        Get
            Return Me.riferimentoAmministrazioneField
        End Get
        Set
            Me.riferimentoAmministrazioneField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Each item becomes an AltriDatiGestionali element after the other members of the line, in
    ''' list order.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AltriDatiGestionali", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property AltriDatiGestionali() As System.Collections.Generic.List(Of AltriDatiGestionaliType)
        Get
            Return Me.altriDatiGestionaliField
        End Get
        Set
            Me.altriDatiGestionaliField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The list fields start as Nothing, so each list must be created before items can be added to
    ''' it.
    ''' </summary>
    Private numeroLineaField As Integer
    
    Private tipoCessionePrestazioneField As TipoCessionePrestazioneType
    
    Private tipoCessionePrestazioneFieldSpecified As Boolean
    
    Private codiceArticoloField As System.Collections.Generic.List(Of CodiceArticoloType)
    
    Private descrizioneField As String
    
    Private quantitaField As String
    
    Private quantitaFieldSpecified As Boolean
    
    Private unitaMisuraField As String
    
    Private dataInizioPeriodoField As Date
    
    Private dataInizioPeriodoFieldSpecified As Boolean
    
    Private dataFinePeriodoField As Date
    
    Private dataFinePeriodoFieldSpecified As Boolean
    
    Private prezzoUnitarioField As String
    
    Private scontoMaggiorazioneField As System.Collections.Generic.List(Of ScontoMaggiorazioneType)
    
    Private prezzoTotaleField As String
    
    Private aliquotaIVAField As String
    
    Private ritenutaField As RitenutaType
    
    Private ritenutaFieldSpecified As Boolean
    
    Private naturaField As NaturaType
    
    Private naturaFieldSpecified As Boolean
    
    Private riferimentoAmministrazioneField As String
    
    Private altriDatiGestionaliField As System.Collections.Generic.List(Of AltriDatiGestionaliType)
    
End Class

''' <summary>
''' One discount or surcharge entry. Tipo has no Specified companion and is always handled by its
''' own value, while Percentuale and Importo each have a flag. Nothing here requires one of them or
''' forbids both, so an entry can be written with neither.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")>  _
Public Class ScontoMaggiorazioneType
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Tipo() As TipoScontoMaggiorazioneType
        Get
            Return Me.tipoField
        End Get
        Set
            Me.tipoField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The percentage is text, written only while PercentualeSpecified is True.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Percentuale() As String
        Get
            Return Me.percentualeField
        End Get
        Set
            Me.percentualeField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property PercentualeSpecified() As Boolean
        Get
            Return Me.percentualeFieldSpecified
        End Get
        Set
            Me.percentualeFieldSpecified = value
        End Set
    End Property
    
    ''' <summary>
    ''' The amount is text, written only while ImportoSpecified is True. It is independent of
    ''' Percentuale, and nothing computes one from the other.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Importo() As String
        Get
            Return Me.importoField
        End Get
        Set
            Me.importoField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ImportoSpecified() As Boolean
        Get
            Return Me.importoFieldSpecified
        End Get
        Set
            Me.importoFieldSpecified = value
        End Set
    End Property
    
    ''' <summary>
    ''' Both flags start False, so a new entry writes only its Tipo until a flag is set.
    ''' </summary>
    Private tipoField As TipoScontoMaggiorazioneType
    
    Private percentualeField As String
    
    Private percentualeFieldSpecified As Boolean
    
    Private importoField As String
    
    Private importoFieldSpecified As Boolean
    
End Class

''' <summary>
''' Holds the line items and the summary rows as two separate lists. Nothing links them: summary
''' rows are not computed from the lines, so adding or changing a DettaglioLineeType leaves
''' DatiRiepilogo untouched.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")>  _
Public Class DatiBeniServiziType
    
    ''' <summary>
    ''' Each line becomes a DettaglioLinee sibling element with no wrapping element; a Nothing list
    ''' writes no lines at all.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("DettaglioLinee", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property DettaglioLinee() As System.Collections.Generic.List(Of DettaglioLineeType)
        Get
            Return Me.dettaglioLineeField
        End Get
        Set
            Me.dettaglioLineeField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Each summary row becomes a DatiRiepilogo sibling element; as with the lines, a Nothing or
    ''' empty list writes nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("DatiRiepilogo", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property DatiRiepilogo() As System.Collections.Generic.List(Of DatiRiepilogoType)
        Get
            Return Me.datiRiepilogoField
        End Get
        Set
            Me.datiRiepilogoField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Both lists start as Nothing until assigned by a caller or filled by the serializer on read.
    ''' </summary>
    Private dettaglioLineeField As System.Collections.Generic.List(Of DettaglioLineeType)
    
    Private datiRiepilogoField As System.Collections.Generic.List(Of DatiRiepilogoType)
    
End Class

#End Region

End Namespace
