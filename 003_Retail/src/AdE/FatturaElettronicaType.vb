' Classes that XmlSerializer maps to and from the electronic invoice XML. FatturaElettronicaType
' is the document root: it holds one header, a list of bodies and a versione attribute. The header
' nests the transmission data and the party blocks, and the transmission data holds the fiscal id
' pair. Each class only stores fields behind get/set properties. The serializer walks the tree
' from the root and reads the attributes on each property to choose element or attribute, the
' element name and the namespace form. No content is checked here, so any rule of the invoice
' format must be kept by the code that fills these objects.
Namespace AdE

    ''' <summary>
    ''' The XmlRoot attribute makes this the only class here that serializes as a document on its
    ''' own. The root element is FatturaElettronica in the v1.2 namespace. DebuggerStepThrough makes
    ''' the debugger step over these accessors, as it does in every class of this file.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),
     System.SerializableAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2"),
     System.Xml.Serialization.XmlRootAttribute("FatturaElettronica", [Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2", IsNullable:=False)>
    Public Class FatturaElettronicaType

        Private fatturaElettronicaHeaderField As FatturaElettronicaHeaderType

        Private fatturaElettronicaBodyField As List(Of FatturaElettronicaBodyType)

        Private versioneField As FormatoTrasmissioneType

        ''' <summary>
        ''' Form Unqualified, used on every child element in this file, writes the element with no
        ''' namespace even though the enclosing type is declared in the v1.2 namespace, so only the
        ''' root element carries it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
        Public Property FatturaElettronicaHeader() As FatturaElettronicaHeaderType
            Get
                Return Me.fatturaElettronicaHeaderField
            End Get
            Set(ByVal value As FatturaElettronicaHeaderType)
                Me.fatturaElettronicaHeaderField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlElement on a List writes each item as its own FatturaElettronicaBody element directly
        ''' under the root, with no wrapping list element. Two bodies give two sibling elements, and
        ''' a Nothing or empty list gives none. On reading, one item is added for each element
        ''' found.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("FatturaElettronicaBody", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
        Public Property FatturaElettronicaBody() As List(Of FatturaElettronicaBodyType)
            Get
                Return Me.fatturaElettronicaBodyField
            End Get
            Set(ByVal value As List(Of FatturaElettronicaBodyType))
                Me.fatturaElettronicaBodyField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as an attribute of the root element rather than as a child element, and it uses
        ''' the same type as DatiTrasmissione.FormatoTrasmissione.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property versione() As FormatoTrasmissioneType
            Get
                Return Me.versioneField
            End Get
            Set(ByVal value As FormatoTrasmissioneType)
                Me.versioneField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The header groups the transmission block and the party blocks. XmlSerializer writes its
    ''' properties in declaration order, so DatiTrasmissione comes first and SoggettoEmittente last,
    ''' and moving a property here moves its element in the output.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),
     System.SerializableAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")>
    Public Class FatturaElettronicaHeaderType

        Private datiTrasmissioneField As DatiTrasmissioneType

        Private cedentePrestatoreField As CedentePrestatoreType

        Private rappresentanteFiscaleField As RappresentanteFiscaleType

        Private cessionarioCommittenteField As CessionarioCommittenteType

        Private terzoIntermediarioOSoggettoEmittenteField As TerzoIntermediarioSoggettoEmittenteType

        Private soggettoEmittenteField As SoggettoEmittenteType

        ''' <summary>
        ''' Backing flag for SoggettoEmittenteSpecified; it defaults to False, so a newly built
        ''' header leaves SoggettoEmittente out of the XML.
        ''' </summary>
        Private soggettoEmittenteFieldSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
        Public Property DatiTrasmissione() As DatiTrasmissioneType
            Get
                Return Me.datiTrasmissioneField
            End Get
            Set(ByVal value As DatiTrasmissioneType)
                Me.datiTrasmissioneField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
        Public Property CedentePrestatore() As CedentePrestatoreType
            Get
                Return Me.cedentePrestatoreField
            End Get
            Set(ByVal value As CedentePrestatoreType)
                Me.cedentePrestatoreField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
        Public Property RappresentanteFiscale() As RappresentanteFiscaleType
            Get
                Return Me.rappresentanteFiscaleField
            End Get
            Set(ByVal value As RappresentanteFiscaleType)
                Me.rappresentanteFiscaleField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
        Public Property CessionarioCommittente() As CessionarioCommittenteType
            Get
                Return Me.cessionarioCommittenteField
            End Get
            Set(ByVal value As CessionarioCommittenteType)
                Me.cessionarioCommittenteField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
        Public Property TerzoIntermediarioOSoggettoEmittente() As TerzoIntermediarioSoggettoEmittenteType
            Get
                Return Me.terzoIntermediarioOSoggettoEmittenteField
            End Get
            Set(ByVal value As TerzoIntermediarioSoggettoEmittenteType)
                Me.terzoIntermediarioOSoggettoEmittenteField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
        Public Property SoggettoEmittente() As SoggettoEmittenteType
            Get
                Return Me.soggettoEmittenteField
            End Get
            Set(ByVal value As SoggettoEmittenteType)
                Me.soggettoEmittenteField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlSerializer pairs this flag with SoggettoEmittente through the ...Specified naming
        ''' rule: the element is written only while the flag is True, and reading a document that
        ''' contains the element sets it to True. XmlIgnore keeps the flag itself out of the XML, so
        ''' assigning SoggettoEmittente without also setting this to True leaves the value
        ''' unwritten.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property SoggettoEmittenteSpecified() As Boolean
            Get
                Return Me.soggettoEmittenteFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.soggettoEmittenteFieldSpecified = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Transmission block of the header. Reference-typed properties left as Nothing, strings
    ''' included, are not written at all, so an optional element is omitted simply by leaving it
    ''' unset.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),
     System.SerializableAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")>
    Public Class DatiTrasmissioneType

        Private idTrasmittenteField As IdFiscaleType

        Private progressivoInvioField As String

        Private formatoTrasmissioneField As FormatoTrasmissioneType

        Private codiceDestinatarioField As String

        Private contattiTrasmittenteField As ContattiTrasmittenteType

        Private pECDestinatarioField As String

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
        Public Property IdTrasmittente() As IdFiscaleType
            Get
                Return Me.idTrasmittenteField
            End Get
            Set(ByVal value As IdFiscaleType)
                Me.idTrasmittenteField = value
            End Set
        End Property

        ''' <summary>
        ''' Mapped to xs:normalizedString instead of the default xs:string for this element; the
        ''' string is stored exactly as assigned.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>
        Public Property ProgressivoInvio() As String
            Get
                Return Me.progressivoInvioField
            End Get
            Set(ByVal value As String)
                Me.progressivoInvioField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
        Public Property FormatoTrasmissione() As FormatoTrasmissioneType
            Get
                Return Me.formatoTrasmissioneField
            End Get
            Set(ByVal value As FormatoTrasmissioneType)
                Me.formatoTrasmissioneField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
        Public Property CodiceDestinatario() As String
            Get
                Return Me.codiceDestinatarioField
            End Get
            Set(ByVal value As String)
                Me.codiceDestinatarioField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
        Public Property ContattiTrasmittente() As ContattiTrasmittenteType
            Get
                Return Me.contattiTrasmittenteField
            End Get
            Set(ByVal value As ContattiTrasmittenteType)
                Me.contattiTrasmittenteField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
        Public Property PECDestinatario() As String
            Get
                Return Me.pECDestinatarioField
            End Get
            Set(ByVal value As String)
                Me.pECDestinatarioField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Country-and-code pair, used here for IdTrasmittente. Both parts are free strings with no
    ''' length or format check in this class.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),
     System.SerializableAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")>
    Public Class IdFiscaleType

        Private idPaeseField As String

        Private idCodiceField As String

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
        Public Property IdPaese() As String
            Get
                Return Me.idPaeseField
            End Get
            Set(ByVal value As String)
                Me.idPaeseField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
        Public Property IdCodice() As String
            Get
                Return Me.idCodiceField
            End Get
            Set(ByVal value As String)
                Me.idCodiceField = value
            End Set
        End Property
    End Class
End Namespace
