' Classes that XmlSerializer maps onto the elements of an electronic invoice schema: the
' document's general data with its tax, stamp, fund and discount blocks, references to related
' documents, delivery and transport details, and the names and addresses of parties. Each class
' only holds values; the serializer reads and writes them through the public properties, nests one
' object per child element, and writes arrays as repeated sibling elements with no wrapper. An
' optional value-type element comes with a Boolean property ending in Specified: the caller sets
' it to True so that the element is written, and the serializer sets it to True when it reads that
' element. Amounts, rates, weights and counts are held as strings and written exactly as stored,
' so formatting them is up to the caller.
Imports System.Xml.Serialization

Namespace AdE

''' <summary>
''' General data of the document: type, currency, date and number come first, then the optional
''' withholding, stamp duty, pension fund, discount, total, rounding, reasons and art. 73 blocks,
''' in the order of the schema sequence.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")>  _
Public Class DatiGeneraliDocumentoType
    
    ''' <summary>
    ''' An enum is a value type and has no Specified flag here, so this element is written on every
    ''' serialization; if it is never assigned it carries the enum's zero value.
    ''' </summary>
    Private tipoDocumentoField As TipoDocumentoType
    
    ''' <summary>
    ''' Any string is accepted and written as it is, with no check against currency codes; Nothing
    ''' leaves the element out.
    ''' </summary>
    Private divisaField As String
    
    ''' <summary>
    ''' This is a value type with no Specified flag, so a document that never sets it still writes a
    ''' date, 0001-01-01, instead of leaving the element out.
    ''' </summary>
    Private dataField As Date
    
    Private numeroField As String
    
    ''' <summary>
    ''' A single block rather than an array. Nothing omits the whole DatiRitenuta element, while any
    ''' assigned object, even one that is empty, writes it along with whatever children it holds.
    ''' </summary>
    Private datiRitenutaField As DatiRitenutaType
    
    ''' <summary>
    ''' Works like the withholding block: Nothing writes no DatiBollo element and an assigned object
    ''' writes one.
    ''' </summary>
    Private datiBolloField As DatiBolloType
    
    ''' <summary>
    ''' Each array entry becomes its own DatiCassaPrevidenziale element, in array order.
    ''' </summary>
    Private datiCassaPrevidenzialeField As DatiCassaPrevidenzialeType()
    
    ''' <summary>
    ''' Each entry becomes a separate ScontoMaggiorazione element, so several discounts or
    ''' surcharges can be listed one after another.
    ''' </summary>
    Private scontoMaggiorazioneField As ScontoMaggiorazioneType()
    
    ''' <summary>
    ''' Stored as text, so a total computed as a number must be formatted before it is assigned.
    ''' </summary>
    Private importoTotaleDocumentoField As String
    
    ''' <summary>
    ''' Paired with the total by the Specified naming rule that XmlSerializer follows; it has no
    ''' element of its own.
    ''' </summary>
    Private importoTotaleDocumentoFieldSpecified As Boolean
    
    ''' <summary>
    ''' A text amount like the total, and it is only written when ArrotondamentoSpecified is True.
    ''' </summary>
    Private arrotondamentoField As String
    
    ''' <summary>
    ''' While False, Arrotondamento is left out even if it holds text.
    ''' </summary>
    Private arrotondamentoFieldSpecified As Boolean
    
    ''' <summary>
    ''' Each string in the array is written as a separate Causale element, so a long reason can be
    ''' split over several entries.
    ''' </summary>
    Private causaleField As String()
    
    ''' <summary>
    ''' An enum would otherwise always be written, so Art73Specified below decides whether this
    ''' element appears.
    ''' </summary>
    Private art73Field As Art73Type
    
    Private art73FieldSpecified As Boolean
    
    ''' <summary>
    ''' Form Unqualified keeps this child element out of the schema namespace that the type
    ''' declares; when reading, an element that carries that namespace would not match this
    ''' property.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property TipoDocumento() As TipoDocumentoType
        Get
            ' Plain accessors: no validation happens here; the schema rules apply only if the
            ' resulting XML is validated elsewhere.
            Return Me.tipoDocumentoField
        End Get
        Set
            Me.tipoDocumentoField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Divisa() As String
        Get
            Return Me.divisaField
        End Get
        Set
            Me.divisaField = value
        End Set
    End Property
    
    ''' <summary>
    ''' DataType date writes only the date part in year-month-day form, so any time of day stored in
    ''' the value is dropped, and a value read back has its time at midnight.
    ''' </summary>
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
    ''' The number is kept as text, so prefixes or slashes in a document number survive unchanged.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property Numero() As String
        Get
            Return Me.numeroField
        End Get
        Set
            Me.numeroField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The element name comes from the property name because the attribute gives no other one.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property DatiRitenuta() As DatiRitenutaType
        Get
            Return Me.datiRitenutaField
        End Get
        Set
            Me.datiRitenutaField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property DatiBollo() As DatiBolloType
        Get
            Return Me.datiBolloField
        End Get
        Set
            Me.datiBolloField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The explicit element name with an array type gives repeated DatiCassaPrevidenziale elements
    ''' directly under the parent; a Nothing or empty array writes none of them.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("DatiCassaPrevidenziale", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property DatiCassaPrevidenziale() As DatiCassaPrevidenzialeType()
        Get
            Return Me.datiCassaPrevidenzialeField
        End Get
        Set
            Me.datiCassaPrevidenzialeField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("ScontoMaggiorazione", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property ScontoMaggiorazione() As ScontoMaggiorazioneType()
        Get
            Return Me.scontoMaggiorazioneField
        End Get
        Set
            Me.scontoMaggiorazioneField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Written only while ImportoTotaleDocumentoSpecified is True, as the text given (two decimals, dot separator).
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property ImportoTotaleDocumento() As String
        Get
            ' May hold text while ImportoTotaleDocumentoSpecified is False; the serializer then
            ' writes nothing for it.
            Return Me.importoTotaleDocumentoField
        End Get
        Set
            Me.importoTotaleDocumentoField = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlIgnore keeps the flag out of the XML. Example: with ImportoTotaleDocumento = "122.00" and
    ''' this flag True the element is written; with the flag False it is not.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ImportoTotaleDocumentoSpecified() As Boolean
        Get
            Return Me.importoTotaleDocumentoFieldSpecified
        End Get
        Set
            Me.importoTotaleDocumentoFieldSpecified = value
        End Set
    End Property
    
    ''' <summary>
    ''' Both this text and ArrotondamentoSpecified must be set, because either one alone produces no
    ''' element.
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
    
    ''' <summary>
    ''' Set to True by the serializer when an Arrotondamento element is read, which tells a reader
    ''' that the value was present.
    ''' </summary>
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
    ''' The normalizedString data type applies to each entry of the array, and every entry is
    ''' written as its own Causale element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Causale", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property Causale() As String()
        Get
            Return Me.causaleField
        End Get
        Set
            Me.causaleField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The enum value is only used when Art73Specified is True; otherwise the element is left out
    ''' whatever value it holds.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Art73() As Art73Type
        Get
            Return Me.art73Field
        End Get
        Set
            Me.art73Field = value
        End Set
    End Property
    
    ''' <summary>
    ''' Defaults to False, so a new instance writes no Art73 element until this flag is set.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Art73Specified() As Boolean
        Get
            Return Me.art73FieldSpecified
        End Get
        Set
            Me.art73FieldSpecified = value
        End Set
    End Property
    
End Class

''' <summary>
''' Withholding tax of the document.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")>  _
Public Class DatiRitenutaType
    
    ''' <summary>
    ''' An enum with no Specified flag: once a DatiRitenuta block is present, TipoRitenuta is always
    ''' written, using the zero value if it was never set.
    ''' </summary>
    Private tipoRitenutaField As TipoRitenutaType
    
    ''' <summary>
    ''' The withheld amount as text, written verbatim.
    ''' </summary>
    Private importoRitenutaField As String
    
    ''' <summary>
    ''' The rate as text, so a value such as 20 must be formatted as the caller wants it to appear.
    ''' </summary>
    Private aliquotaRitenutaField As String
    
    ''' <summary>
    ''' Like TipoRitenuta, this enum is written whenever the block exists, so it needs a real value
    ''' before serialization.
    ''' </summary>
    Private causalePagamentoField As CausalePagamentoType
    
    ''' <summary>
    ''' Child elements are written in the order in which the properties are declared in this class.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property TipoRitenuta() As TipoRitenutaType
        Get
            Return Me.tipoRitenutaField
        End Get
        Set
            Me.tipoRitenutaField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property ImportoRitenuta() As String
        Get
            Return Me.importoRitenutaField
        End Get
        Set
            Me.importoRitenutaField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property AliquotaRitenuta() As String
        Get
            Return Me.aliquotaRitenutaField
        End Get
        Set
            Me.aliquotaRitenutaField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property CausalePagamento() As CausalePagamentoType
        Get
            Return Me.causalePagamentoField
        End Get
        Set
            Me.causalePagamentoField = value
        End Set
    End Property
    
End Class

''' <summary>
''' Stamp duty: BolloVirtuale SI and its amount.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")>  _
Public Class DatiBolloType
    
    ''' <summary>
    ''' The enum is written whenever a DatiBollo object is attached, so attaching the block without
    ''' setting it still writes the zero value.
    ''' </summary>
    Private bolloVirtualeField As BolloVirtualeType
    
    ''' <summary>
    ''' The stamp amount as text; Nothing leaves only the ImportoBollo element out, while
    ''' BolloVirtuale is still written.
    ''' </summary>
    Private importoBolloField As String
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property BolloVirtuale() As BolloVirtualeType
        Get
            Return Me.bolloVirtualeField
        End Get
        Set
            Me.bolloVirtualeField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property ImportoBollo() As String
        Get
            Return Me.importoBolloField
        End Get
        Set
            Me.importoBolloField = value
        End Set
    End Property
    
End Class

''' <summary>
''' One pension fund contribution.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")>  _
Public Class DatiCassaPrevidenzialeType
    
    ''' <summary>
    ''' Always written for each fund entry, since this enum has no Specified flag.
    ''' </summary>
    Private tipoCassaField As TipoCassaType
    
    ''' <summary>
    ''' The fund rate as text, written as stored.
    ''' </summary>
    Private alCassaField As String
    
    ''' <summary>
    ''' The contribution amount as text; a number must be formatted before it is assigned.
    ''' </summary>
    Private importoContributoCassaField As String
    
    ''' <summary>
    ''' The taxable base of the contribution, also as text.
    ''' </summary>
    Private imponibileCassaField As String
    
    ''' <summary>
    ''' The VAT rate applied to the contribution, as text.
    ''' </summary>
    Private aliquotaIVAField As String
    
    ''' <summary>
    ''' Gated by RitenutaSpecified, so the element is written only when that flag is True.
    ''' </summary>
    Private ritenutaField As RitenutaType
    
    Private ritenutaFieldSpecified As Boolean
    
    ''' <summary>
    ''' Gated by NaturaSpecified, like Ritenuta.
    ''' </summary>
    Private naturaField As NaturaType
    
    Private naturaFieldSpecified As Boolean
    
    ''' <summary>
    ''' An optional reference string; Nothing leaves it out.
    ''' </summary>
    Private riferimentoAmministrazioneField As String
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property TipoCassa() As TipoCassaType
        Get
            Return Me.tipoCassaField
        End Get
        Set
            Me.tipoCassaField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property AlCassa() As String
        Get
            Return Me.alCassaField
        End Get
        Set
            Me.alCassaField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property ImportoContributoCassa() As String
        Get
            Return Me.importoContributoCassaField
        End Get
        Set
            Me.importoContributoCassaField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property ImponibileCassa() As String
        Get
            Return Me.imponibileCassaField
        End Get
        Set
            Me.imponibileCassaField = value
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
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Ritenuta() As RitenutaType
        Get
            Return Me.ritenutaField
        End Get
        Set
            Me.ritenutaField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Must be set together with Ritenuta, because the enum's value alone does not make the element
    ''' appear.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property RitenutaSpecified() As Boolean
        Get
            Return Me.ritenutaFieldSpecified
        End Get
        Set
            Me.ritenutaFieldSpecified = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Natura() As NaturaType
        Get
            Return Me.naturaField
        End Get
        Set
            Me.naturaField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Reading a Natura element sets this flag to True, so code can tell an omitted Natura from one
    ''' that holds the zero value.
    ''' </summary>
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
    
End Class

''' <summary>
''' A document the invoice refers to (order, contract, agreement, receipt, linked invoice).
''' RiferimentoNumeroLinea lists the invoice lines it concerns; none means the whole invoice.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")>  _
Public Class DatiDocumentiCorrelatiType
    
    ''' <summary>
    ''' Line numbers held as strings with the integer data type; each entry becomes its own
    ''' RiferimentoNumeroLinea element. Example: {"1", "3"} writes two elements, with values 1 and
    ''' 3.
    ''' </summary>
    Private riferimentoNumeroLineaField As String()
    
    ''' <summary>
    ''' The id of the referenced document.
    ''' </summary>
    Private idDocumentoField As String
    
    ''' <summary>
    ''' Unlike the general data's date, this one is optional and is gated by DataSpecified.
    ''' </summary>
    Private dataField As Date
    
    ''' <summary>
    ''' A new instance has this False, so Data is left out until the caller sets it.
    ''' </summary>
    Private dataFieldSpecified As Boolean
    
    ''' <summary>
    ''' An item reference within the referenced document, as text.
    ''' </summary>
    Private numItemField As String
    
    Private codiceCommessaConvenzioneField As String
    
    Private codiceCUPField As String
    
    Private codiceCIGField As String
    
    ''' <summary>
    ''' Declared first, so any line references are written before IdDocumento.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("RiferimentoNumeroLinea", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="integer")>  _
    Public Property RiferimentoNumeroLinea() As String()
        Get
            Return Me.riferimentoNumeroLineaField
        End Get
        Set
            Me.riferimentoNumeroLineaField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property IdDocumento() As String
        Get
            Return Me.idDocumentoField
        End Get
        Set
            Me.idDocumentoField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Written in date-only form, and only when DataSpecified is True.
    ''' </summary>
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
    ''' Without this flag a Date field could not be left out, because a value type never reads as
    ''' Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property DataSpecified() As Boolean
        Get
            Return Me.dataFieldSpecified
        End Get
        Set
            Me.dataFieldSpecified = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property NumItem() As String
        Get
            Return Me.numItemField
        End Get
        Set
            Me.numItemField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property CodiceCommessaConvenzione() As String
        Get
            Return Me.codiceCommessaConvenzioneField
        End Get
        Set
            Me.codiceCommessaConvenzioneField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property CodiceCUP() As String
        Get
            Return Me.codiceCUPField
        End Get
        Set
            Me.codiceCUPField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property CodiceCIG() As String
        Get
            Return Me.codiceCIGField
        End Get
        Set
            Me.codiceCIGField = value
        End Set
    End Property
    
End Class

''' <summary>
''' Work progress stage the invoice refers to.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")>  _
Public Class DatiSALType
    
    ''' <summary>
    ''' A stage number with the integer data type, held as a string so that it is passed through
    ''' exactly as given.
    ''' </summary>
    Private riferimentoFaseField As String
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="integer")>  _
    Public Property RiferimentoFase() As String
        Get
            Return Me.riferimentoFaseField
        End Get
        Set
            Me.riferimentoFaseField = value
        End Set
    End Property
    
End Class

''' <summary>
''' A delivery note the invoice refers to, with the invoice lines it covers.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")>  _
Public Class DatiDDTType
    
    ''' <summary>
    ''' The delivery note's number as text.
    ''' </summary>
    Private numeroDDTField As String
    
    ''' <summary>
    ''' A value type with no Specified flag, so every DatiDDT entry writes a date, 0001-01-01 if it
    ''' is unset.
    ''' </summary>
    Private dataDDTField As Date
    
    ''' <summary>
    ''' Each entry is written as a RiferimentoNumeroLinea element after NumeroDDT and DataDDT,
    ''' following the declaration order.
    ''' </summary>
    Private riferimentoNumeroLineaField As String()
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property NumeroDDT() As String
        Get
            Return Me.numeroDDTField
        End Get
        Set
            Me.numeroDDTField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="date")>  _
    Public Property DataDDT() As Date
        Get
            Return Me.dataDDTField
        End Get
        Set
            Me.dataDDTField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("RiferimentoNumeroLinea", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="integer")>  _
    Public Property RiferimentoNumeroLinea() As String()
        Get
            Return Me.riferimentoNumeroLineaField
        End Get
        Set
            Me.riferimentoNumeroLineaField = value
        End Set
    End Property
    
End Class

''' <summary>
''' Transport data of an accompanying invoice.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")>  _
Public Class DatiTrasportoType
    
    ''' <summary>
    ''' A nested carrier object; Nothing leaves out the whole carrier block.
    ''' </summary>
    Private datiAnagraficiVettoreField As DatiAnagraficiVettoreType
    
    Private mezzoTrasportoField As String
    
    Private causaleTrasportoField As String
    
    ''' <summary>
    ''' A count with the integer data type kept as a string, so "3" is written as 3 with no
    ''' conversion.
    ''' </summary>
    Private numeroColliField As String
    
    Private descrizioneField As String
    
    Private unitaMisuraPesoField As String
    
    ''' <summary>
    ''' Gross weight as text; its unit goes in UnitaMisuraPeso, which is written before it.
    ''' </summary>
    Private pesoLordoField As String
    
    ''' <summary>
    ''' Net weight as text, formatted by the caller like the gross weight.
    ''' </summary>
    Private pesoNettoField As String
    
    ''' <summary>
    ''' This date has no DataType, so it serializes as a full dateTime that includes the time of
    ''' day.
    ''' </summary>
    Private dataOraRitiroField As Date
    
    ''' <summary>
    ''' Defaults to False, so the pickup time is left out until this flag is set.
    ''' </summary>
    Private dataOraRitiroFieldSpecified As Boolean
    
    ''' <summary>
    ''' Only the date part is written, because of DataType date on its property.
    ''' </summary>
    Private dataInizioTrasportoField As Date
    
    Private dataInizioTrasportoFieldSpecified As Boolean
    
    ''' <summary>
    ''' Stored and written as plain text without any check.
    ''' </summary>
    Private tipoResaField As String
    
    ''' <summary>
    ''' A nested address with its own optional fields; Nothing leaves out IndirizzoResa.
    ''' </summary>
    Private indirizzoResaField As IndirizzoType
    
    ''' <summary>
    ''' Like DataOraRitiro, a full date and time.
    ''' </summary>
    Private dataOraConsegnaField As Date
    
    ''' <summary>
    ''' This flag has to be set for a delivery time to appear at all.
    ''' </summary>
    Private dataOraConsegnaFieldSpecified As Boolean
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property DatiAnagraficiVettore() As DatiAnagraficiVettoreType
        Get
            Return Me.datiAnagraficiVettoreField
        End Get
        Set
            Me.datiAnagraficiVettoreField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property MezzoTrasporto() As String
        Get
            Return Me.mezzoTrasportoField
        End Get
        Set
            Me.mezzoTrasportoField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property CausaleTrasporto() As String
        Get
            Return Me.causaleTrasportoField
        End Get
        Set
            Me.causaleTrasportoField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="integer")>  _
    Public Property NumeroColli() As String
        Get
            Return Me.numeroColliField
        End Get
        Set
            Me.numeroColliField = value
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
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property UnitaMisuraPeso() As String
        Get
            Return Me.unitaMisuraPesoField
        End Get
        Set
            Me.unitaMisuraPesoField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property PesoLordo() As String
        Get
            Return Me.pesoLordoField
        End Get
        Set
            Me.pesoLordoField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property PesoNetto() As String
        Get
            Return Me.pesoNettoField
        End Get
        Set
            Me.pesoNettoField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Without a DataType the serializer uses its dateTime format, which includes hours, minutes
    ''' and seconds.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property DataOraRitiro() As Date
        Get
            Return Me.dataOraRitiroField
        End Get
        Set
            Me.dataOraRitiroField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property DataOraRitiroSpecified() As Boolean
        Get
            Return Me.dataOraRitiroFieldSpecified
        End Get
        Set
            Me.dataOraRitiroFieldSpecified = value
        End Set
    End Property
    
    ''' <summary>
    ''' DataType date drops the time, unlike the pickup and delivery fields around it.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="date")>  _
    Public Property DataInizioTrasporto() As Date
        Get
            Return Me.dataInizioTrasportoField
        End Get
        Set
            Me.dataInizioTrasportoField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property DataInizioTrasportoSpecified() As Boolean
        Get
            Return Me.dataInizioTrasportoFieldSpecified
        End Get
        Set
            Me.dataInizioTrasportoFieldSpecified = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property TipoResa() As String
        Get
            Return Me.tipoResaField
        End Get
        Set
            Me.tipoResaField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property IndirizzoResa() As IndirizzoType
        Get
            Return Me.indirizzoResaField
        End Get
        Set
            Me.indirizzoResaField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Written as a dateTime only while DataOraConsegnaSpecified is True.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property DataOraConsegna() As Date
        Get
            Return Me.dataOraConsegnaField
        End Get
        Set
            Me.dataOraConsegnaField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property DataOraConsegnaSpecified() As Boolean
        Get
            Return Me.dataOraConsegnaFieldSpecified
        End Get
        Set
            Me.dataOraConsegnaFieldSpecified = value
        End Set
    End Property
    
End Class

''' <summary>
''' Carrier of the goods.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")>  _
Public Class DatiAnagraficiVettoreType
    
    ''' <summary>
    ''' The carrier's VAT id as a nested object; Nothing leaves it out.
    ''' </summary>
    Private idFiscaleIVAField As IdFiscaleType
    
    ''' <summary>
    ''' A tax code as text, optional through Nothing.
    ''' </summary>
    Private codiceFiscaleField As String
    
    ''' <summary>
    ''' The carrier's name block, filled through AnagraficaType's paired arrays.
    ''' </summary>
    Private anagraficaField As AnagraficaType
    
    ''' <summary>
    ''' A licence number as text.
    ''' </summary>
    Private numeroLicenzaGuidaField As String
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property IdFiscaleIVA() As IdFiscaleType
        Get
            Return Me.idFiscaleIVAField
        End Get
        Set
            Me.idFiscaleIVAField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property CodiceFiscale() As String
        Get
            Return Me.codiceFiscaleField
        End Get
        Set
            Me.codiceFiscaleField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Anagrafica() As AnagraficaType
        Get
            Return Me.anagraficaField
        End Get
        Set
            Me.anagraficaField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property NumeroLicenzaGuida() As String
        Get
            Return Me.numeroLicenzaGuidaField
        End Get
        Set
            Me.numeroLicenzaGuidaField = value
        End Set
    End Property
    
End Class

''' <summary>
''' An address: street, number, postcode, town, province and country code.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")>  _
Public Class IndirizzoType
    
    ''' <summary>
    ''' Street name as text.
    ''' </summary>
    Private indirizzoField As String
    
    ''' <summary>
    ''' House number as text, so values such as 12/B are written as they are.
    ''' </summary>
    Private numeroCivicoField As String
    
    ''' <summary>
    ''' Held as a string, so a postcode with leading zeros keeps them, where a number type would
    ''' lose them.
    ''' </summary>
    Private cAPField As String
    
    Private comuneField As String
    
    ''' <summary>
    ''' No length or code check is made here; the string is written as stored.
    ''' </summary>
    Private provinciaField As String
    
    ''' <summary>
    ''' The country code as text, written verbatim.
    ''' </summary>
    Private nazioneField As String
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property Indirizzo() As String
        Get
            Return Me.indirizzoField
        End Get
        Set
            Me.indirizzoField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property NumeroCivico() As String
        Get
            Return Me.numeroCivicoField
        End Get
        Set
            Me.numeroCivicoField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property CAP() As String
        Get
            Return Me.cAPField
        End Get
        Set
            Me.cAPField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property Comune() As String
        Get
            Return Me.comuneField
        End Get
        Set
            Me.comuneField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Provincia() As String
        Get
            Return Me.provinciaField
        End Get
        Set
            Me.provinciaField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Nazione() As String
        Get
            Return Me.nazioneField
        End Get
        Set
            Me.nazioneField = value
        End Set
    End Property
    
End Class

''' <summary>
''' The main invoice an accessory invoice refers to.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")>  _
Public Class FatturaPrincipaleType
    
    ''' <summary>
    ''' Number of the main invoice as text.
    ''' </summary>
    Private numeroFatturaPrincipaleField As String
    
    ''' <summary>
    ''' A value type with no Specified flag, so it is always written, as 0001-01-01 if unset.
    ''' </summary>
    Private dataFatturaPrincipaleField As Date
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property NumeroFatturaPrincipale() As String
        Get
            Return Me.numeroFatturaPrincipaleField
        End Get
        Set
            Me.numeroFatturaPrincipaleField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="date")>  _
    Public Property DataFatturaPrincipale() As Date
        Get
            Return Me.dataFatturaPrincipaleField
        End Get
        Set
            Me.dataFatturaPrincipaleField = value
        End Set
    End Property
    
End Class

''' <summary>
''' Name of a party: a company name or a person's first and last name, then title and EORI code.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")>  _
Public Class AnagraficaType
    
    ''' <summary>
    ''' Element values whose names come from the matching positions of itemsElementNameField.
    ''' </summary>
    Private itemsField() As String
    
    ''' <summary>
    ''' The serializer takes each entry's element name from this enum, whose members must match the
    ''' element names listed on Items.
    ''' </summary>
    Private itemsElementNameField() As ItemsChoiceType
    
    ''' <summary>
    ''' An optional title; Nothing leaves it out.
    ''' </summary>
    Private titoloField As String
    
    ''' <summary>
    ''' An optional EORI code, written after the title.
    ''' </summary>
    Private codEORIField As String
    
    ''' <summary>
    ''' Denominazione for a company, or Nome and Cognome for a person: each Items(i) is written
    ''' under the element name in ItemsElementName(i), so both arrays are filled in step.
    ''' </summary>
    <System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemsElementName")> _
    <System.Xml.Serialization.XmlElementAttribute("Cognome", GetType(String), Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString"),  _
     System.Xml.Serialization.XmlElementAttribute("Denominazione", GetType(String), Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString"),  _
     System.Xml.Serialization.XmlElementAttribute("Nome", GetType(String), Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")> _
    Public Property Items() As String()
        Get
            ' Example: a company uses Items = {name} with ItemsElementName = {Denominazione}; a
            ' person uses Items = {first, last} with {Nome, Cognome}, and the elements are written
            ' in that array order.
            Return Me.itemsField
        End Get
        Set
            Me.itemsField = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlIgnore keeps the name array out of the XML; it only guides how Items is written and is
    ''' filled in when Items is read.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property ItemsElementName() As ItemsChoiceType()
        Get
            ' Returns the array itself, so changing its entries changes which element names are
            ' written for Items.
            Return Me.itemsElementNameField
        End Get
        Set
            Me.itemsElementNameField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Written after the name elements, following the declaration order.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property Titolo() As String
        Get
            Return Me.titoloField
        End Get
        Set
            Me.titoloField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Written last in the name block, and only when it is not Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property CodEORI() As String
        Get
            Return Me.codEORIField
        End Get
        Set
            Me.codEORIField = value
        End Set
    End Property
    
End Class

End Namespace
