' Maps two XML invoice schemas onto plain .NET classes so that XmlSerializer can read and write
' them. The AdE classes cover the general data and party records of the version 1.2 invoice body,
' and the AdECorr classes cover the root and header of the version 2.0 DatiFattura document. Each
' class is a set of private backing fields behind pass-through properties with no logic, so the
' serialization attributes alone decide element names, namespaces, optional presence and
' repetition. Nothing is initialised, so every reference, array and list property stays Nothing
' until a caller or the serializer assigns it.
Imports System.Xml.Serialization

Namespace AdE
''' <summary>
''' XmlType places this type in the version 1.2 namespace, while every child element uses Form
''' Unqualified. Only the enclosing element is namespace-qualified, and children are written without
''' a namespace, so changing Form on one property moves that element into the namespace and changes
''' the XML the class reads and writes.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")> _
<System.SerializableAttribute()> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")> _
Public Class DatiGeneraliType
    
    ''' <summary>
    ''' A single optional child. When it is Nothing, XmlSerializer writes no DatiGeneraliDocumento
    ''' element. When reading, it stays Nothing if the element is absent.
    ''' </summary>
    Private datiGeneraliDocumentoField As DatiGeneraliDocumentoType
    
    ''' <summary>
    ''' Uses a generic List while its siblings use arrays. Callers can Add order references to it
    ''' directly, but only after assigning a new List, because the field starts as Nothing.
    ''' </summary>
    Private datiOrdineAcquistoField As System.Collections.Generic.List(Of DatiDocumentiCorrelatiType)
    
    ''' <summary>
    ''' An array, like the next three fields. Adding one contract reference means building a new,
    ''' larger array and assigning it, because arrays cannot grow in place.
    ''' </summary>
    Private datiContrattoField() As DatiDocumentiCorrelatiType
    
    Private datiConvenzioneField() As DatiDocumentiCorrelatiType
    
    Private datiRicezioneField() As DatiDocumentiCorrelatiType
    
    ''' <summary>
    ''' Holds linked-invoice references with the same DatiDocumentiCorrelatiType as orders,
    ''' contracts, agreements and receipts. Only the element name given on each property tells these
    ''' five groups apart in the XML.
    ''' </summary>
    Private datiFattureCollegateField() As DatiDocumentiCorrelatiType
    
    ''' <summary>
    ''' One entry per DatiSAL element. A Nothing or empty array produces no elements at all.
    ''' </summary>
    Private datiSALField() As DatiSALType
    
    ''' <summary>
    ''' A List like DatiOrdineAcquisto, so DDT entries can be appended once the list exists.
    ''' </summary>
    Private datiDDTField As System.Collections.Generic.List(Of DatiDDTType)
    
    ''' <summary>
    ''' Optional single transport block, omitted from the output when Nothing.
    ''' </summary>
    Private datiTrasportoField As DatiTrasportoType
    
    ''' <summary>
    ''' Optional single reference, omitted when Nothing.
    ''' </summary>
    Private fatturaPrincipaleField As FatturaPrincipaleType
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property DatiGeneraliDocumento() As DatiGeneraliDocumentoType
        Get
            Return Me.datiGeneraliDocumentoField
        End Get
        Set
            Me.datiGeneraliDocumentoField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Naming the element on a collection property makes XmlSerializer write each list item as its
    ''' own repeated DatiOrdineAcquisto element directly inside the parent, with no wrapper element.
    ''' An empty list and a Nothing list both produce no elements.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("DatiOrdineAcquisto", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property DatiOrdineAcquisto() As System.Collections.Generic.List(Of DatiDocumentiCorrelatiType)
        Get
            Return Me.datiOrdineAcquistoField
        End Get
        Set
            Me.datiOrdineAcquistoField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Same flattening as DatiOrdineAcquisto: each array entry becomes a sibling DatiContratto
    ''' element. When reading, the serializer builds the array from every DatiContratto element it
    ''' finds.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("DatiContratto", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property DatiContratto() As DatiDocumentiCorrelatiType()
        Get
            Return Me.datiContrattoField
        End Get
        Set
            Me.datiContrattoField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("DatiConvenzione", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property DatiConvenzione() As DatiDocumentiCorrelatiType()
        Get
            Return Me.datiConvenzioneField
        End Get
        Set
            Me.datiConvenzioneField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("DatiRicezione", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property DatiRicezione() As DatiDocumentiCorrelatiType()
        Get
            Return Me.datiRicezioneField
        End Get
        Set
            Me.datiRicezioneField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("DatiFattureCollegate", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property DatiFattureCollegate() As DatiDocumentiCorrelatiType()
        Get
            Return Me.datiFattureCollegateField
        End Get
        Set
            Me.datiFattureCollegateField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Entries are written in array order, so index 0 becomes the first DatiSAL element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("DatiSAL", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property DatiSAL() As DatiSALType()
        Get
            Return Me.datiSALField
        End Get
        Set
            Me.datiSALField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Flattened like the other collections. Replacing the list through this setter drops any items
    ''' added to the previous list.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("DatiDDT", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property DatiDDT() As System.Collections.Generic.List(Of DatiDDTType)
        Get
            Return Me.datiDDTField
        End Get
        Set
            Me.datiDDTField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Written after the DDT elements because XmlSerializer emits members in declaration order.
    ''' Reordering these properties reorders the output elements.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property DatiTrasporto() As DatiTrasportoType
        Get
            Return Me.datiTrasportoField
        End Get
        Set
            Me.datiTrasportoField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property FatturaPrincipale() As FatturaPrincipaleType
        Get
            Return Me.fatturaPrincipaleField
        End Get
        Set
            Me.fatturaPrincipaleField = value
        End Set
    End Property
End Class

''' <summary>
''' Top-level container of one invoice body. It groups the general data, the goods-and-services
''' block, vehicle data, and repeated payment and attachment entries, all written as unqualified
''' children.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")> _
<System.SerializableAttribute()> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")> _
Public Class FatturaElettronicaBodyType
    
    ''' <summary>
    ''' Holds the DatiGeneraliType defined above, which is the only link between the two classes.
    ''' </summary>
    Private datiGeneraliField As DatiGeneraliType
    
    Private datiBeniServiziField As DatiBeniServiziType
    
    Private datiVeicoliField As DatiVeicoliType
    
    ''' <summary>
    ''' Lists are Nothing by default. Create them before adding payment or attachment entries,
    ''' otherwise Add throws a NullReferenceException.
    ''' </summary>
    Private datiPagamentoField As System.Collections.Generic.List(Of DatiPagamentoType)
    
    Private allegatiField As System.Collections.Generic.List(Of AllegatiType)
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property DatiGenerali() As DatiGeneraliType
        Get
            Return Me.datiGeneraliField
        End Get
        Set
            Me.datiGeneraliField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property DatiBeniServizi() As DatiBeniServiziType
        Get
            Return Me.datiBeniServiziField
        End Get
        Set
            Me.datiBeniServiziField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property DatiVeicoli() As DatiVeicoliType
        Get
            Return Me.datiVeicoliField
        End Get
        Set
            Me.datiVeicoliField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Each DatiPagamentoType in the list becomes a separate DatiPagamento element with no wrapper.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("DatiPagamento", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property DatiPagamento() As System.Collections.Generic.List(Of DatiPagamentoType)
        Get
            Return Me.datiPagamentoField
        End Get
        Set
            Me.datiPagamentoField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Repeated Allegati elements, one per list item. An empty list writes nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Allegati", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Allegati() As System.Collections.Generic.List(Of AllegatiType)
        Get
            Return Me.allegatiField
        End Get
        Set
            Me.allegatiField = value
        End Set
    End Property
End Class

''' <summary>
''' Has the same three members as DatiAnagraficiCessionarioType and
''' DatiAnagraficiRappresentanteType, but it is a distinct class. An instance of one cannot be
''' assigned to a property of another, so moving data between them means copying member by member.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")> _
<System.SerializableAttribute()> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")> _
Public Class DatiAnagraficiTerzoIntermediarioType
    
    ''' <summary>
    ''' Both IdFiscaleIVA and CodiceFiscale are optional here. No code in this class requires that
    ''' either one is set.
    ''' </summary>
    Private idFiscaleIVAField As IdFiscaleType
    
    Private codiceFiscaleField As String
    
    Private anagraficaField As AnagraficaType
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property IdFiscaleIVA() As IdFiscaleType
        Get
            Return Me.idFiscaleIVAField
        End Get
        Set
            Me.idFiscaleIVAField = value
        End Set
    End Property
    
    ''' <summary>
    ''' CodiceFiscale has no DataType, so it maps to a plain string element. Any text assigned is
    ''' written unchanged.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property CodiceFiscale() As String
        Get
            Return Me.codiceFiscaleField
        End Get
        Set
            Me.codiceFiscaleField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Anagrafica() As AnagraficaType
        Get
            Return Me.anagraficaField
        End Get
        Set
            Me.anagraficaField = value
        End Set
    End Property
End Class

''' <summary>
''' A thin wrapper whose only child is the intermediary's DatiAnagrafici record. When that record is
''' Nothing, the wrapper serializes as an empty element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")> _
<System.SerializableAttribute()> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")> _
Public Class TerzoIntermediarioSoggettoEmittenteType
    
    Private datiAnagraficiField As DatiAnagraficiTerzoIntermediarioType
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property DatiAnagrafici() As DatiAnagraficiTerzoIntermediarioType
        Get
            Return Me.datiAnagraficiField
        End Get
        Set
            Me.datiAnagraficiField = value
        End Set
    End Property
End Class

''' <summary>
''' Unlike RappresentanteFiscaleType below, which nests a DatiAnagrafici record, this representative
''' holds its tax id and a choice of name elements directly.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")> _
<System.SerializableAttribute()> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")> _
Public Class RappresentanteFiscaleCessionarioType
    
    Private idFiscaleIVAField As IdFiscaleType
    
    ''' <summary>
    ''' Parallel to itemsElementNameField. Entry i here is the text of the element named by entry i
    ''' there.
    ''' </summary>
    Private itemsField() As String
    
    ''' <summary>
    ''' Records, for each entry of Items, which of the three element names it was read from or is to
    ''' be written as.
    ''' </summary>
    Private itemsElementNameField() As ItemsChoiceType1
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property IdFiscaleIVA() As IdFiscaleType
        Get
            Return Me.idFiscaleIVAField
        End Get
        Set
            Me.idFiscaleIVAField = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlChoiceIdentifier ties each string in Items to the ItemsChoiceType1 value at the same
    ''' index in ItemsElementName. The serializer uses that value, not the string, to pick the
    ''' element name. For example, Items {"A","B"} paired with the values for Nome and Cognome is
    ''' written as a Nome element then a Cognome element. The two arrays must therefore be assigned
    ''' together and kept the same length.
    ''' </summary>
    <System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemsElementName")> _
    <System.Xml.Serialization.XmlElementAttribute("Nome", GetType(String), Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString"),  _
     System.Xml.Serialization.XmlElementAttribute("Denominazione", GetType(String), Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString"),  _
     System.Xml.Serialization.XmlElementAttribute("Cognome", GetType(String), Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")> _
    Public Property Items() As String()
        Get
            Return Me.itemsField
        End Get
        Set
            Me.itemsField = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlIgnore keeps this array out of the XML itself. It exists only so the serializer can look
    ''' up, and on reading fill in, the element name for each entry of Items.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    <System.Xml.Serialization.XmlElementAttribute("ItemsElementName")> _
    Public Property ItemsElementName() As ItemsChoiceType1()
        Get
            Return Me.itemsElementNameField
        End Get
        Set
            Me.itemsElementNameField = value
        End Set
    End Property
End Class

''' <summary>
''' Identification block for the buyer side. It shares the shape of the other DatiAnagrafici types
''' but not their class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")> _
<System.SerializableAttribute()> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")> _
Public Class DatiAnagraficiCessionarioType
    
    Private idFiscaleIVAField As IdFiscaleType
    
    Private codiceFiscaleField As String
    
    Private anagraficaField As AnagraficaType
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property IdFiscaleIVA() As IdFiscaleType
        Get
            Return Me.idFiscaleIVAField
        End Get
        Set
            Me.idFiscaleIVAField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property CodiceFiscale() As String
        Get
            Return Me.codiceFiscaleField
        End Get
        Set
            Me.codiceFiscaleField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Anagrafica() As AnagraficaType
        Get
            Return Me.anagraficaField
        End Get
        Set
            Me.anagraficaField = value
        End Set
    End Property
End Class

''' <summary>
''' Buyer-side party record that combines identity, address data and an optional fiscal
''' representative.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")> _
<System.SerializableAttribute()> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")> _
Public Class CessionarioCommittenteType
    
    Private datiAnagraficiField As DatiAnagraficiCessionarioType
    
    ''' <summary>
    ''' Sede and StabileOrganizzazione are both IndirizzoType. Only the element name separates the
    ''' registered address from the permanent establishment, so swapping the two assignments would
    ''' silently swap them in the XML.
    ''' </summary>
    Private sedeField As IndirizzoType
    
    Private stabileOrganizzazioneField As IndirizzoType
    
    ''' <summary>
    ''' Uses the choice-based RappresentanteFiscaleCessionarioType, whose names go through Items and
    ''' ItemsElementName, rather than the RappresentanteFiscaleType defined further down.
    ''' </summary>
    Private rappresentanteFiscaleField As RappresentanteFiscaleCessionarioType
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property DatiAnagrafici() As DatiAnagraficiCessionarioType
        Get
            Return Me.datiAnagraficiField
        End Get
        Set
            Me.datiAnagraficiField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Sede() As IndirizzoType
        Get
            Return Me.sedeField
        End Get
        Set
            Me.sedeField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property StabileOrganizzazione() As IndirizzoType
        Get
            Return Me.stabileOrganizzazioneField
        End Get
        Set
            Me.stabileOrganizzazioneField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property RappresentanteFiscale() As RappresentanteFiscaleCessionarioType
        Get
            Return Me.rappresentanteFiscaleField
        End Get
        Set
            Me.rappresentanteFiscaleField = value
        End Set
    End Property
End Class

''' <summary>
''' Identification block for a fiscal representative, wrapped by RappresentanteFiscaleType.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")> _
<System.SerializableAttribute()> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")> _
Public Class DatiAnagraficiRappresentanteType
    
    Private idFiscaleIVAField As IdFiscaleType
    
    Private codiceFiscaleField As String
    
    Private anagraficaField As AnagraficaType
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property IdFiscaleIVA() As IdFiscaleType
        Get
            Return Me.idFiscaleIVAField
        End Get
        Set
            Me.idFiscaleIVAField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property CodiceFiscale() As String
        Get
            Return Me.codiceFiscaleField
        End Get
        Set
            Me.codiceFiscaleField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Anagrafica() As AnagraficaType
        Get
            Return Me.anagraficaField
        End Get
        Set
            Me.anagraficaField = value
        End Set
    End Property
End Class

''' <summary>
''' Wraps only DatiAnagraficiRappresentanteType. A Nothing DatiAnagrafici leaves an empty element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")> _
<System.SerializableAttribute()> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")> _
Public Class RappresentanteFiscaleType
    
    Private datiAnagraficiField As DatiAnagraficiRappresentanteType
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property DatiAnagrafici() As DatiAnagraficiRappresentanteType
        Get
            Return Me.datiAnagraficiField
        End Get
        Set
            Me.datiAnagraficiField = value
        End Set
    End Property
End Class

''' <summary>
''' Optional contact details for the seller. Each property that is Nothing is left out of the
''' output.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")> _
<System.SerializableAttribute()> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")> _
Public Class ContattiType
    
    Private telefonoField As String
    
    Private faxField As String
    
    Private emailField As String
    
    ''' <summary>
    ''' DataType normalizedString maps Telefono to the xs:normalizedString type instead of plain
    ''' xs:string.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")> _
    Public Property Telefono() As String
        Get
            Return Me.telefonoField
        End Get
        Set
            Me.telefonoField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Also mapped as normalizedString, like Telefono.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")> _
    Public Property Fax() As String
        Get
            Return Me.faxField
        End Get
        Set
            Me.faxField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Email has no DataType, so unlike Telefono and Fax it maps to plain xs:string.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Email() As String
        Get
            Return Me.emailField
        End Get
        Set
            Me.emailField = value
        End Set
    End Property
End Class

''' <summary>
''' Register entry for the seller. The optional CapitaleSociale and SocioUnico are controlled by
''' Specified flags, while the other members have no such companion.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")> _
<System.SerializableAttribute()> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")> _
Public Class IscrizioneREAType
    
    Private ufficioField As String
    
    Private numeroREAField As String
    
    ''' <summary>
    ''' Stored as a string, not a number, so no decimal formatting happens here. The caller's text
    ''' is written exactly as given.
    ''' </summary>
    Private capitaleSocialeField As String
    
    ''' <summary>
    ''' Companion flag for CapitaleSociale. XmlSerializer writes that element only when this flag is
    ''' True, so setting the string alone produces no output.
    ''' </summary>
    Private capitaleSocialeFieldSpecified As Boolean
    
    ''' <summary>
    ''' Paired with socioUnicoFieldSpecified, which decides whether this value is written at all.
    ''' </summary>
    Private socioUnicoField As SocioUnicoType
    
    Private socioUnicoFieldSpecified As Boolean
    
    ''' <summary>
    ''' Unlike SocioUnico, StatoLiquidazione has no Specified companion, so its presence in the
    ''' output is not controlled by a flag.
    ''' </summary>
    Private statoLiquidazioneField As StatoLiquidazioneType
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Ufficio() As String
        Get
            Return Me.ufficioField
        End Get
        Set
            Me.ufficioField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Mapped as normalizedString, while Ufficio above has no DataType.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")> _
    Public Property NumeroREA() As String
        Get
            Return Me.numeroREAField
        End Get
        Set
            Me.numeroREAField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property CapitaleSociale() As String
        Get
            Return Me.capitaleSocialeField
        End Get
        Set
            Me.capitaleSocialeField = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlIgnore keeps the flag out of the XML. When reading, XmlSerializer sets it to True if a
    ''' CapitaleSociale element was present and leaves it False otherwise, which lets callers tell
    ''' "absent" from "empty".
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property CapitaleSocialeSpecified() As Boolean
        Get
            Return Me.capitaleSocialeFieldSpecified
        End Get
        Set
            Me.capitaleSocialeFieldSpecified = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property SocioUnico() As SocioUnicoType
        Get
            Return Me.socioUnicoField
        End Get
        Set
            Me.socioUnicoField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Must be set to True alongside SocioUnico for the value to be written. When reading, it
    ''' reports whether the element was present.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property SocioUnicoSpecified() As Boolean
        Get
            Return Me.socioUnicoFieldSpecified
        End Get
        Set
            Me.socioUnicoFieldSpecified = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property StatoLiquidazione() As StatoLiquidazioneType
        Get
            Return Me.statoLiquidazioneField
        End Get
        Set
            Me.statoLiquidazioneField = value
        End Set
    End Property
End Class

''' <summary>
''' Seller identification block. Beyond the shared three members, it adds the optional
''' professional-register fields and the tax regime.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")> _
<System.SerializableAttribute()> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")> _
Public Class DatiAnagraficiCedenteType
    
    Private idFiscaleIVAField As IdFiscaleType
    
    Private codiceFiscaleField As String
    
    Private anagraficaField As AnagraficaType
    
    ''' <summary>
    ''' The register name, its province, number and date are independent optional members. Nothing
    ''' here enforces that they are filled together.
    ''' </summary>
    Private alboProfessionaleField As String
    
    Private provinciaAlboField As String
    
    Private numeroIscrizioneAlboField As String
    
    ''' <summary>
    ''' Date is a value type, so this field always holds a value (Date.MinValue by default). Whether
    ''' it appears in the XML is decided by dataIscrizioneAlboFieldSpecified.
    ''' </summary>
    Private dataIscrizioneAlboField As Date
    
    ''' <summary>
    ''' Must be True for DataIscrizioneAlbo to be written. Without it, a date set by the caller is
    ''' silently dropped on output.
    ''' </summary>
    Private dataIscrizioneAlboFieldSpecified As Boolean
    
    ''' <summary>
    ''' RegimeFiscale has no Specified companion, so its output is not gated by a flag.
    ''' </summary>
    Private regimeFiscaleField As RegimeFiscaleType
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property IdFiscaleIVA() As IdFiscaleType
        Get
            Return Me.idFiscaleIVAField
        End Get
        Set
            Me.idFiscaleIVAField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property CodiceFiscale() As String
        Get
            Return Me.codiceFiscaleField
        End Get
        Set
            Me.codiceFiscaleField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Anagrafica() As AnagraficaType
        Get
            Return Me.anagraficaField
        End Get
        Set
            Me.anagraficaField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")> _
    Public Property AlboProfessionale() As String
        Get
            Return Me.alboProfessionaleField
        End Get
        Set
            Me.alboProfessionaleField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property ProvinciaAlbo() As String
        Get
            Return Me.provinciaAlboField
        End Get
        Set
            Me.provinciaAlboField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")> _
    Public Property NumeroIscrizioneAlbo() As String
        Get
            Return Me.numeroIscrizioneAlboField
        End Get
        Set
            Me.numeroIscrizioneAlboField = value
        End Set
    End Property
    
    ''' <summary>
    ''' DataType date serializes only the calendar date, so any time-of-day part of the Date value
    ''' is lost on output. When reading, the value has a midnight time.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="date")> _
    Public Property DataIscrizioneAlbo() As Date
        Get
            Return Me.dataIscrizioneAlboField
        End Get
        Set
            Me.dataIscrizioneAlboField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Set this together with DataIscrizioneAlbo when building a document. After reading, it shows
    ''' whether the date element was present.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property DataIscrizioneAlboSpecified() As Boolean
        Get
            Return Me.dataIscrizioneAlboFieldSpecified
        End Get
        Set
            Me.dataIscrizioneAlboFieldSpecified = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property RegimeFiscale() As RegimeFiscaleType
        Get
            Return Me.regimeFiscaleField
        End Get
        Set
            Me.regimeFiscaleField = value
        End Set
    End Property
End Class

''' <summary>
''' Seller-side party record. It combines the identification block, two addresses, the optional
''' register entry, contacts and an administration reference.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")> _
<System.SerializableAttribute()> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")> _
Public Class CedentePrestatoreType
    
    Private datiAnagraficiField As DatiAnagraficiCedenteType
    
    ''' <summary>
    ''' The same IndirizzoType serves for both the seat and the permanent establishment, so the
    ''' element name is the only thing that separates them.
    ''' </summary>
    Private sedeField As IndirizzoType
    
    Private stabileOrganizzazioneField As IndirizzoType
    
    ''' <summary>
    ''' Optional. A Nothing value omits the whole IscrizioneREA element, along with any Specified
    ''' flags inside it.
    ''' </summary>
    Private iscrizioneREAField As IscrizioneREAType
    
    ''' <summary>
    ''' Uses ContattiType, which includes Fax, and not the two-field ContattiTrasmittenteType below.
    ''' </summary>
    Private contattiField As ContattiType
    
    Private riferimentoAmministrazioneField As String
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property DatiAnagrafici() As DatiAnagraficiCedenteType
        Get
            Return Me.datiAnagraficiField
        End Get
        Set
            Me.datiAnagraficiField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Sede() As IndirizzoType
        Get
            Return Me.sedeField
        End Get
        Set
            Me.sedeField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property StabileOrganizzazione() As IndirizzoType
        Get
            Return Me.stabileOrganizzazioneField
        End Get
        Set
            Me.stabileOrganizzazioneField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property IscrizioneREA() As IscrizioneREAType
        Get
            Return Me.iscrizioneREAField
        End Get
        Set
            Me.iscrizioneREAField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Contatti() As ContattiType
        Get
            Return Me.contattiField
        End Get
        Set
            Me.contattiField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Mapped as normalizedString. It is omitted when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")> _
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
''' Contact block with only Telefono and Email. It is a separate class from ContattiType, so
''' instances of the two are not interchangeable.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")> _
<System.SerializableAttribute()> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")> _
Public Class ContattiTrasmittenteType
    
    Private telefonoField As String
    
    Private emailField As String
    
    ''' <summary>
    ''' Same mapping as ContattiType.Telefono: normalizedString, omitted when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")> _
    Public Property Telefono() As String
        Get
            Return Me.telefonoField
        End Get
        Set
            Me.telefonoField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Email() As String
        Get
            Return Me.emailField
        End Get
        Set
            Me.emailField = value
        End Set
    End Property
End Class

End Namespace

Namespace AdECorr

''' <summary>
''' Root class of the version 2.0 document. XmlRoot lets an XmlSerializer built on this type read
''' and write a top-level DatiFattura element in the version 2.0 namespace, and IsNullable False
''' means a Nothing root is never written as an xsi:nil element. Its namespace differs from the AdE
''' classes, so those classes cannot be nested here.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v2.0"),  _
 System.Xml.Serialization.XmlRootAttribute("DatiFattura", [Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v2.0", IsNullable:=false)>  _
Public Class DatiFatturaType
    
    ''' <summary>
    ''' Header written first, before the single payload in Item.
    ''' </summary>
    Private datiFatturaHeaderField As DatiFatturaHeaderType
    
    ''' <summary>
    ''' Declared as Object so it can hold exactly one of the three payload types listed on the Item
    ''' property.
    ''' </summary>
    Private itemField As Object
    
    Private versioneField As VersioneType
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property DatiFatturaHeader() As DatiFatturaHeaderType
        Get
            Return Me.datiFatturaHeaderField
        End Get
        Set
            Me.datiFatturaHeaderField = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlSerializer picks the element name from the runtime type of Item: a DTEType is written as
    ''' DTE, an ANNType as ANN and a DTRType as DTR. Assigning any other type makes serialization
    ''' throw an InvalidOperationException. After reading, callers must test the type of Item to
    ''' know which payload arrived.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("DTE", GetType(DTEType), Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
     System.Xml.Serialization.XmlElementAttribute("ANN", GetType(ANNType), Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
     System.Xml.Serialization.XmlElementAttribute("DTR", GetType(DTRType), Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Item() As Object
        Get
            Return Me.itemField
        End Get
        Set
            Me.itemField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Written as an attribute on the DatiFattura element rather than as a child element.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property versione() As VersioneType
        Get
            Return Me.versioneField
        End Get
        Set
            Me.versioneField = value
        End Set
    End Property
End Class

''' <summary>
''' Header of the version 2.0 document. It holds a progressive send number, the declarant, a system
''' id and a free data field.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v2.0")>  _
Public Class DatiFatturaHeaderType
    
    ''' <summary>
    ''' All three string members of the header use normalizedString and are omitted when Nothing.
    ''' </summary>
    Private progressivoInvioField As String
    
    ''' <summary>
    ''' Optional declarant block, left out of the output when Nothing.
    ''' </summary>
    Private dichiaranteField As DichiaranteType
    
    Private idSistemaField As String
    
    Private spazioDatiFatturaField As String
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property ProgressivoInvio() As String
        Get
            Return Me.progressivoInvioField
        End Get
        Set
            Me.progressivoInvioField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Dichiarante() As DichiaranteType
        Get
            Return Me.dichiaranteField
        End Get
        Set
            Me.dichiaranteField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property IdSistema() As String
        Get
            Return Me.idSistemaField
        End Get
        Set
            Me.idSistemaField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Serialized last in the header, following declaration order.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
    Public Property SpazioDatiFattura() As String
        Get
            Return Me.spazioDatiFatturaField
        End Get
        Set
            Me.spazioDatiFatturaField = value
        End Set
    End Property
End Class

End Namespace
