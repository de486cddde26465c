' Holds the data of an invoice-data communication as plain classes that XmlSerializer maps to and
' from XML. DTEType carries issued invoices, DTRType received ones, ANNType a cancellation, and
' DichiaranteType the sender. Data runs down a fixed tree: a header party, then a list of
' counterparties, each with a list of invoice bodies, each with general data and a list of VAT
' summary rows. DatiRiepilogoType and the identification types are shared by both directions. No
' member converts or checks values, so amounts, rates and dates are strings written as given and
' formatting is the caller's job. An element is left out when its reference is Nothing, its list
' is Nothing or empty, or its Specified flag is False, while value-type members with no flag are
' always written.
Imports System.Xml.Serialization

Namespace AdECorr

''' <summary>
''' Who sends the data on behalf of the taxpayer: tax code and role (Carica).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v2.0")>  _
Public Class DichiaranteType
    
    ''' <summary>
    ''' Kept as a plain String with no length or pattern check. Nothing leaves the CodiceFiscale
    ''' element out of the output.
    ''' </summary>
    Private codiceFiscaleField As String
    
    ''' <summary>
    ''' Stored as text even though it is serialized as xs:integer, so this class enforces no numeric
    ''' range.
    ''' </summary>
    Private caricaField As String
    
    ''' <summary>
    ''' Unqualified form writes the child element with no namespace, even though the type itself
    ''' sits in the namespace set by XmlType. Every element property in the classes below uses the
    ''' same setting.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property CodiceFiscale() As String
        Get
            Return Me.codiceFiscaleField
        End Get
        Set
            Me.codiceFiscaleField = value
        End Set
    End Property
    
    ''' <summary>
    ''' DataType integer marks the element as xs:integer in the XML form. The CLR side stays String,
    ''' so the value never passes through a numeric type here.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="integer")>  _
    Public Property Carica() As String
        Get
            Return Me.caricaField
        End Get
        Set
            Me.caricaField = value
        End Set
    End Property
    
End Class

''' <summary>
''' Invoices issued (DTE): the seller and one block for each buyer.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v2.0")>  _
Public Class DTEType
    
    ''' <summary>
    ''' Holds the single seller for the whole DTE. If it is left Nothing, no CedentePrestatoreDTE
    ''' element is written.
    ''' </summary>
    Private cedentePrestatoreDTEField As CedentePrestatoreDTEType
    
    ''' <summary>
    ''' Holds one entry per buyer. No constructor creates the list, so it is Nothing until the
    ''' caller assigns one or XmlSerializer fills it on read. Calling Add before assigning a list
    ''' throws NullReferenceException.
    ''' </summary>
    Private cessionarioCommittenteDTEField As System.Collections.Generic.List(Of CessionarioCommittenteDTEType)
    
    ''' <summary>
    ''' The getter and setter only pass the reference through, so changes made to the returned
    ''' object change this DTE directly.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property CedentePrestatoreDTE() As CedentePrestatoreDTEType
        Get
            Return Me.cedentePrestatoreDTEField
        End Get
        Set
            Me.cedentePrestatoreDTEField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The element name combined with a List type makes each buyer a repeated
    ''' CessionarioCommittenteDTE element directly under DTEType, with no wrapping container. For
    ''' example, three buyers give three sibling elements in list order.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CessionarioCommittenteDTE", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property CessionarioCommittenteDTE() As System.Collections.Generic.List(Of CessionarioCommittenteDTEType)
        Get
            Return Me.cessionarioCommittenteDTEField
        End Get
        Set
            Me.cessionarioCommittenteDTEField = value
        End Set
    End Property
    
End Class

''' <summary>
''' The seller of the issued invoices, identified by Italian VAT number.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v2.0")>  _
Public Class CedentePrestatoreDTEType
    
    ''' <summary>
    ''' Uses the identification whose country is limited to NazioneITType, unlike buyers, which take
    ''' IdentificativiFiscaliNoIVAType.
    ''' </summary>
    Private identificativiFiscaliField As IdentificativiFiscaliITType
    
    ''' <summary>
    ''' Replacing this object swaps the VAT number and the tax code together, because both live in
    ''' the same IdentificativiFiscaliITType instance.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property IdentificativiFiscali() As IdentificativiFiscaliITType
        Get
            Return Me.identificativiFiscaliField
        End Get
        Set
            Me.identificativiFiscaliField = value
        End Set
    End Property
    
End Class

''' <summary>
''' One buyer with the bodies of the invoices issued to it.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v2.0")>  _
Public Class CessionarioCommittenteDTEType
    
    ''' <summary>
    ''' Buyers take the identification with a free-text country code, in which either part may be
    ''' missing.
    ''' </summary>
    Private identificativiFiscaliField As IdentificativiFiscaliNoIVAType
    
    ''' <summary>
    ''' Invoices issued to this buyer, in list order. Nothing or an empty list writes no
    ''' DatiFatturaBodyDTE element at all.
    ''' </summary>
    Private datiFatturaBodyDTEField As System.Collections.Generic.List(Of DatiFatturaBodyDTEType)
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property IdentificativiFiscali() As IdentificativiFiscaliNoIVAType
        Get
            Return Me.identificativiFiscaliField
        End Get
        Set
            Me.identificativiFiscaliField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Written as repeated DatiFatturaBodyDTE elements with no wrapper. One buyer with two invoices
    ''' yields one CessionarioCommittenteDTE holding two bodies, not two buyer blocks.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("DatiFatturaBodyDTE", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property DatiFatturaBodyDTE() As System.Collections.Generic.List(Of DatiFatturaBodyDTEType)
        Get
            Return Me.datiFatturaBodyDTEField
        End Get
        Set
            Me.datiFatturaBodyDTEField = value
        End Set
    End Property
    
End Class

''' <summary>
''' Italian VAT number, then the tax code.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v2.0")>  _
Public Class IdentificativiFiscaliITType
    
    ''' <summary>
    ''' The country is typed as NazioneITType, so only values of that enum can reach the XML through
    ''' this block.
    ''' </summary>
    Private idFiscaleIVAField As IdFiscaleITType
    
    ''' <summary>
    ''' Nothing omits the element. No code ties this tax code to the VAT number in IdFiscaleIVA.
    ''' </summary>
    Private codiceFiscaleField As String
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property IdFiscaleIVA() As IdFiscaleITType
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
    
End Class

''' <summary>
''' VAT number whose country can only be IT.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v2.0")>  _
Public Class IdFiscaleITType
    
    ''' <summary>
    ''' An enum is a value type, so IdPaese has no Specified flag and is always written. An
    ''' IdFiscaleITType whose IdPaese was never set writes the enum's zero value.
    ''' </summary>
    Private idPaeseField As NazioneITType
    
    ''' <summary>
    ''' The VAT number itself, held as text. Nothing checks its length or digits here.
    ''' </summary>
    Private idCodiceField As String
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property IdPaese() As NazioneITType
        Get
            Return Me.idPaeseField
        End Get
        Set
            Me.idPaeseField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property IdCodice() As String
        Get
            Return Me.idCodiceField
        End Get
        Set
            Me.idCodiceField = value
        End Set
    End Property
    
End Class

''' <summary>
''' VAT number and tax code, both optional.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v2.0")>  _
Public Class IdentificativiFiscaliNoIVAType
    
    ''' <summary>
    ''' When this is Nothing, only CodiceFiscale, if set, identifies the party in the XML.
    ''' </summary>
    Private idFiscaleIVAField As IdFiscaleType
    
    Private codiceFiscaleField As String
    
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
    
End Class

''' <summary>
''' VAT number of any country: country code and code.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v2.0")>  _
Public Class IdFiscaleType
    
    ''' <summary>
    ''' A plain String rather than the enum used by IdFiscaleITType, so any country code text is
    ''' accepted without conversion.
    ''' </summary>
    Private idPaeseField As String
    
    ''' <summary>
    ''' Held as given. Nothing checks its format against IdPaese.
    ''' </summary>
    Private idCodiceField As String
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property IdPaese() As String
        Get
            Return Me.idPaeseField
        End Get
        Set
            Me.idPaeseField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property IdCodice() As String
        Get
            Return Me.idCodiceField
        End Get
        Set
            Me.idCodiceField = value
        End Set
    End Property
    
End Class

''' <summary>
''' One issued invoice: general data and its VAT summary rows.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v2.0")>  _
Public Class DatiFatturaBodyDTEType
    
    ''' <summary>
    ''' A Nothing value drops the DatiGenerali element, leaving only the summary rows in the body.
    ''' </summary>
    Private datiGeneraliField As DatiGeneraliDTEType
    
    ''' <summary>
    ''' Summary rows use DatiRiepilogoType, the same class that received invoices use, so a change
    ''' to it affects both DTE and DTR output.
    ''' </summary>
    Private datiRiepilogoField As System.Collections.Generic.List(Of DatiRiepilogoType)
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property DatiGenerali() As DatiGeneraliDTEType
        Get
            Return Me.datiGeneraliField
        End Get
        Set
            Me.datiGeneraliField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Each row becomes its own DatiRiepilogo element under the body. An invoice with two rate rows
    ''' gives two sibling elements in list order.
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
    
End Class

''' <summary>
''' Type, date (yyyy-MM-dd text) and number of an issued invoice.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v2.0")>  _
Public Class DatiGeneraliDTEType
    
    ''' <summary>
    ''' An enum with no Specified flag, so it is always written. If it is never assigned, the enum's
    ''' zero value is written.
    ''' </summary>
    Private tipoDocumentoField As TipoDocumentoType
    
    ''' <summary>
    ''' The date is kept as text and the serializer writes it verbatim, so the caller must turn a
    ''' DateTime into text. For example, ToString("yyyy-MM-dd", CultureInfo.InvariantCulture) keeps
    ''' the Gregorian calendar whatever the thread culture is.
    ''' </summary>
    Private dataField As String
    
    ''' <summary>
    ''' The invoice number is free text, not a number, so letters and separators are kept as
    ''' entered.
    ''' </summary>
    Private numeroField As String
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property TipoDocumento() As TipoDocumentoType
        Get
            Return Me.tipoDocumentoField
        End Get
        Set
            Me.tipoDocumentoField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Data() As String
        Get
            Return Me.dataField
        End Get
        Set
            Me.dataField = value
        End Set
    End Property
    
    ''' <summary>
    ''' normalizedString describes the XML type only. The setter stores the text unchanged and
    ''' strips no tabs or line breaks.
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
    
End Class

''' <summary>
''' One VAT summary row: taxable amount, tax and rate, nature for a zero rate.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v2.0")>  _
Public Class DatiRiepilogoType
    
    ''' <summary>
    ''' The amount is kept as text, so the serializer applies no culture formatting. Building it
    ''' with a culture that uses a comma as the decimal separator puts that comma into the XML.
    ''' </summary>
    Private imponibileImportoField As String
    
    ''' <summary>
    ''' Holds the tax and the rate. When it is Nothing, the whole DatiIVA element is omitted,
    ''' whatever the flags inside it say.
    ''' </summary>
    Private datiIVAField As DatiIVAType
    
    ''' <summary>
    ''' An enum paired with NaturaSpecified. Its value reaches the XML only while that flag is True.
    ''' </summary>
    Private naturaField As NaturaType
    
    ''' <summary>
    ''' False by default, so a new row writes no Natura element until the caller sets the flag. On
    ''' read, XmlSerializer sets it to True when the element is present.
    ''' </summary>
    Private naturaFieldSpecified As Boolean
    
    ''' <summary>
    ''' Text with no flag, so it is written whenever it is not Nothing.
    ''' </summary>
    Private detraibileField As String
    
    ''' <summary>
    ''' Written only while DeducibileSpecified is True, following the same pattern as Natura.
    ''' </summary>
    Private deducibileField As DeducibileType
    
    ''' <summary>
    ''' Must be set together with Deducibile. Assigning Deducibile alone leaves this False and the
    ''' element out.
    ''' </summary>
    Private deducibileFieldSpecified As Boolean
    
    ''' <summary>
    ''' The enum always holds some value, so only EsigibilitaIVASpecified decides whether the
    ''' element appears, not whether a value was assigned.
    ''' </summary>
    Private esigibilitaIVAField As EsigibilitaIVAType
    
    Private esigibilitaIVAFieldSpecified As Boolean
    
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
    Public Property DatiIVA() As DatiIVAType
        Get
            Return Me.datiIVAField
        End Get
        Set
            Me.datiIVAField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Setting Natura does not raise NaturaSpecified. Both must be assigned for the element to
    ''' appear.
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
    
    ''' <summary>
    ''' XmlIgnore keeps the flag itself out of the XML. XmlSerializer still uses it because its name
    ''' is the member name followed by Specified.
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
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Detraibile() As String
        Get
            Return Me.detraibileField
        End Get
        Set
            Me.detraibileField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Paired with DeducibileSpecified. A round trip through XmlSerializer restores both the value
    ''' and the flag.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Deducibile() As DeducibileType
        Get
            Return Me.deducibileField
        End Get
        Set
            Me.deducibileField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Starts False, so the Deducibile element is omitted until the caller sets this to True.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property DeducibileSpecified() As Boolean
        Get
            Return Me.deducibileFieldSpecified
        End Get
        Set
            Me.deducibileFieldSpecified = value
        End Set
    End Property
    
    ''' <summary>
    ''' Paired with EsigibilitaIVASpecified. Without the flag set, the enum's current value is
    ''' ignored on output.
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
    
    ''' <summary>
    ''' XmlSerializer sets this to True when it reads an EsigibilitaIVA element, so a deserialized
    ''' row can be written back with the element still present.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property EsigibilitaIVASpecified() As Boolean
        Get
            Return Me.esigibilitaIVAFieldSpecified
        End Get
        Set
            Me.esigibilitaIVAFieldSpecified = value
        End Set
    End Property
    
End Class

''' <summary>
''' Tax amount and rate, each written only while its Specified flag is True.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v2.0")>  _
Public Class DatiIVAType
    
    ''' <summary>
    ''' The tax amount as text. A value of Nothing is enough to omit it, but a value that is set is
    ''' still dropped while ImpostaSpecified is False.
    ''' </summary>
    Private impostaField As String
    
    ''' <summary>
    ''' Starts False. For example, setting Imposta = "22.00" and leaving this flag False produces a
    ''' DatiIVA element with no Imposta child.
    ''' </summary>
    Private impostaFieldSpecified As Boolean
    
    ''' <summary>
    ''' The rate as text, for example "22.00". No check compares it with Imposta divided by
    ''' ImponibileImporto.
    ''' </summary>
    Private aliquotaField As String
    
    ''' <summary>
    ''' Independent of ImpostaSpecified, so either of the two values can be written without the
    ''' other.
    ''' </summary>
    Private aliquotaFieldSpecified As Boolean
    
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
    ''' When deserializing, the serializer sets this to True if it reads an Imposta element, so a
    ''' round trip keeps the element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ImpostaSpecified() As Boolean
        Get
            Return Me.impostaFieldSpecified
        End Get
        Set
            Me.impostaFieldSpecified = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Aliquota() As String
        Get
            Return Me.aliquotaField
        End Get
        Set
            Me.aliquotaField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Must be True alongside a non-Nothing Aliquota for the rate element to be written.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property AliquotaSpecified() As Boolean
        Get
            Return Me.aliquotaFieldSpecified
        End Get
        Set
            Me.aliquotaFieldSpecified = value
        End Set
    End Property
    
End Class

''' <summary>
''' Invoices received (DTR): the buyer and one block for each seller.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v2.0")>  _
Public Class DTRType
    
    ''' <summary>
    ''' The one buyer whose received invoices this DTR reports. It uses the NazioneITType-based
    ''' identification, mirroring the DTE seller.
    ''' </summary>
    Private cessionarioCommittenteDTRField As CessionarioCommittenteDTRType
    
    ''' <summary>
    ''' Holds one entry per seller. The same list rules apply as for the buyer list in DTEType: the
    ''' list is Nothing until it is assigned.
    ''' </summary>
    Private cedentePrestatoreDTRField As System.Collections.Generic.List(Of CedentePrestatoreDTRType)
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property CessionarioCommittenteDTR() As CessionarioCommittenteDTRType
        Get
            Return Me.cessionarioCommittenteDTRField
        End Get
        Set
            Me.cessionarioCommittenteDTRField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Each seller becomes a repeated CedentePrestatoreDTR element directly under DTRType, with no
    ''' wrapper element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CedentePrestatoreDTR", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property CedentePrestatoreDTR() As System.Collections.Generic.List(Of CedentePrestatoreDTRType)
        Get
            Return Me.cedentePrestatoreDTRField
        End Get
        Set
            Me.cedentePrestatoreDTRField = value
        End Set
    End Property
    
End Class

''' <summary>
''' The buyer of the received invoices, identified by Italian VAT number.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v2.0")>  _
Public Class CessionarioCommittenteDTRType
    
    ''' <summary>
    ''' If this is Nothing, the buyer block is written empty, because the class has no other member.
    ''' </summary>
    Private identificativiFiscaliField As IdentificativiFiscaliITType
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property IdentificativiFiscali() As IdentificativiFiscaliITType
        Get
            Return Me.identificativiFiscaliField
        End Get
        Set
            Me.identificativiFiscaliField = value
        End Set
    End Property
    
End Class

''' <summary>
''' One seller with the bodies of the invoices received from it.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v2.0")>  _
Public Class CedentePrestatoreDTRType
    
    ''' <summary>
    ''' Sellers of received invoices use the identification with a free-text country code and
    ''' optional parts.
    ''' </summary>
    Private identificativiFiscaliField As IdentificativiFiscaliNoIVAType
    
    ''' <summary>
    ''' Invoices received from this seller, in list order. Nothing or an empty list writes no
    ''' DatiFatturaBodyDTR element.
    ''' </summary>
    Private datiFatturaBodyDTRField As System.Collections.Generic.List(Of DatiFatturaBodyDTRType)
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property IdentificativiFiscali() As IdentificativiFiscaliNoIVAType
        Get
            Return Me.identificativiFiscaliField
        End Get
        Set
            Me.identificativiFiscaliField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Written as repeated DatiFatturaBodyDTR elements under the seller, one for each invoice body.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("DatiFatturaBodyDTR", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property DatiFatturaBodyDTR() As System.Collections.Generic.List(Of DatiFatturaBodyDTRType)
        Get
            Return Me.datiFatturaBodyDTRField
        End Get
        Set
            Me.datiFatturaBodyDTRField = value
        End Set
    End Property
    
End Class

''' <summary>
''' One received invoice: general data and its VAT summary rows.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v2.0")>  _
Public Class DatiFatturaBodyDTRType
    
    ''' <summary>
    ''' DTR bodies use DatiGeneraliDTRType, which adds DataRegistrazione. Their summary rows share
    ''' DatiRiepilogoType with DTE.
    ''' </summary>
    Private datiGeneraliField As DatiGeneraliDTRType
    
    Private datiRiepilogoField As System.Collections.Generic.List(Of DatiRiepilogoType)
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property DatiGenerali() As DatiGeneraliDTRType
        Get
            Return Me.datiGeneraliField
        End Get
        Set
            Me.datiGeneraliField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Written as repeated DatiRiepilogo elements, exactly as in DatiFatturaBodyDTEType.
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
    
End Class

''' <summary>
''' Type, date, number and registration date of a received invoice.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v2.0")>  _
Public Class DatiGeneraliDTRType
    
    ''' <summary>
    ''' An enum with no Specified flag, so it is always written. If it is never assigned, the enum's
    ''' zero value is written.
    ''' </summary>
    Private tipoDocumentoField As TipoDocumentoType
    
    ''' <summary>
    ''' Text written verbatim, so it follows the same formatting rule as Data in
    ''' DatiGeneraliDTEType.
    ''' </summary>
    Private dataField As String
    
    Private numeroField As String
    
    ''' <summary>
    ''' The registration date as text, written verbatim like Data. Nothing checks that it falls on
    ''' or after Data.
    ''' </summary>
    Private dataRegistrazioneField As String
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property TipoDocumento() As TipoDocumentoType
        Get
            Return Me.tipoDocumentoField
        End Get
        Set
            Me.tipoDocumentoField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Data() As String
        Get
            Return Me.dataField
        End Get
        Set
            Me.dataField = value
        End Set
    End Property
    
    ''' <summary>
    ''' normalizedString applies to the XML form only. The setter keeps the text exactly as given.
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
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property DataRegistrazione() As String
        Get
            Return Me.dataRegistrazioneField
        End Get
        Set
            Me.dataRegistrazioneField = value
        End Set
    End Property
    
End Class

''' <summary>
''' Cancels a file already sent (IdFile), or only the block at Posizione in it.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v2.0")>  _
Public Class ANNType
    
    ''' <summary>
    ''' The identifier of the file being cancelled, held as text. Nothing omits the element.
    ''' </summary>
    Private idFileField As String
    
    ''' <summary>
    ''' Stored as a String although the XML form is an integer. Nothing omits Posizione, so only
    ''' IdFile is written.
    ''' </summary>
    Private posizioneField As String
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property IdFile() As String
        Get
            Return Me.idFileField
        End Get
        Set
            Me.idFileField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The integer DataType applies to the XML form only. The position is not bounded here, so 0 or
    ''' a negative value is stored as given.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="integer")>  _
    Public Property Posizione() As String
        Get
            Return Me.posizioneField
        End Get
        Set
            Me.posizioneField = value
        End Set
    End Property
    
End Class

End Namespace
