' Defines the XML message shapes passed to and from a cash machine. The program fills request
' objects, and the XmlSerializer writes them out; it also builds reply objects from the machine's
' answers. Each type holds private fields behind public properties, and serializer attributes
' decide whether a value travels as an element or an attribute, and in which namespace. Requests
' carry Id, SeqNo and usually SessionID, plus small option classes whose single type attribute
' picks a mode; every reply carries Id, SeqNo, User and a result attribute. Inventory data nests
' from the reply to per-device CashUnits, then single CashUnit entries, then their denominations.
' Nothing here converts or validates: numeric values stay strings, so parsing and range checks
' fall to the callers.
Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

Namespace com.glory.fcc.service

    ''' <summary>
    ''' Request of a collection: where the cash goes (Option), whether the stackers are mixed (Mix), a partial collection (Partial) and the cash asked for.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class CollectRequestType
        
        ''' <summary>
        ''' Backing store for Id. The XmlSerializer only sees the public property, never this
        ''' private field, so renaming the field leaves the XML unchanged, while renaming the
        ''' property changes the element name.
        ''' </summary>
        Private idField As String
        
        ''' <summary>
        ''' Kept as text with no format check. Whatever string is set is written as the SeqNo
        ''' element, and Nothing leaves the element out entirely.
        ''' </summary>
        Private seqNoField As String
        
        ''' <summary>
        ''' SessionID appears on the Collect, Inventory, Reset and Cashout requests here, but
        ''' RegisterEventRequestType has no such member.
        ''' </summary>
        Private sessionIDField As String
        
        ''' <summary>
        ''' Option and Mix both use CollectOptionType, so each becomes an element holding one type
        ''' attribute. The element names come from the property names, not from the class.
        ''' </summary>
        Private optionField As CollectOptionType
        
        ''' <summary>
        ''' While this is Nothing, no RequireVerification element is written, so the request carries
        ''' no verification choice at all.
        ''' </summary>
        Private requireVerificationField As RequireVerificationType
        
        Private mixField As CollectOptionType
        
        ''' <summary>
        ''' A separate class from CollectOptionType with the same shape, one integer-as-text type
        ''' attribute, so the two can be changed independently.
        ''' </summary>
        Private partialField As CollectPartialType
        
        ''' <summary>
        ''' A single CashType here, unlike InventoryResponseType, where Cash is an array mapped to
        ''' repeated elements.
        ''' </summary>
        Private cashField As CashType
        
        '''<remarks/>
        Public Property Id() As String
            Get
                ' Returns the stored value as is; nothing is defaulted, so an Id that was never
                ' set reads back as Nothing.
                Return Me.idField
            End Get
            Set
                ' Stored without trimming or checking. An empty string is written as an empty Id
                ' element, while Nothing omits the element.
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set
                ' Stored untouched; two requests given the same SeqNo text serialize identically,
                ' since nothing here tracks or increments it.
                Me.seqNoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set
                ' Taken as given; an empty string still produces a SessionID element, only Nothing
                ' drops it.
                Me.sessionIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property [Option]() As CollectOptionType
            Get
                ' Option is bracketed because it is a Visual Basic keyword; the element name stays
                ' Option. Form Unqualified writes it in no namespace, while Id, SeqNo and
                ' SessionID, which lack an XmlElement attribute, are written in the type's
                ' namespace. Changing either form changes the names the other side sees.
                Return Me.optionField
            End Get
            Set
                ' Only the reference is kept, so changing the type attribute of the assigned
                ' CollectOptionType afterwards changes what this request serializes.
                Me.optionField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property RequireVerification() As RequireVerificationType
            Get
                Return Me.requireVerificationField
            End Get
            Set
                ' The same RequireVerificationType instance can be assigned to several requests; a
                ' change to its type attribute then shows in each of them.
                Me.requireVerificationField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property Mix() As CollectOptionType
            Get
                ' Because Mix and Option take the same class, Mix can hold the very instance also
                ' set as Option, and both elements then carry the same type value.
                Return Me.mixField
            End Get
            Set
                Me.mixField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property [Partial]() As CollectPartialType
            Get
                ' Partial is also a Visual Basic keyword, hence the brackets; the XML element is
                ' still named Partial and, like Option, unqualified.
                Return Me.partialField
            End Get
            Set
                ' Nothing here omits the Partial element, which is different from sending a
                ' Partial element whose type attribute is absent.
                Me.partialField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property Cash() As CashType
            Get
                Return Me.cashField
            End Get
            Set
                ' Keeps the caller's CashType reference, so edits made to that object before
                ' serialization are included in the request.
                Me.cashField = value
            End Set
        End Property
        
    End Class
    
    ''' <summary>
    ''' Collection option: its only content is the type attribute, an xs:integer held as text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class CollectOptionType
        
        ''' <summary>
        ''' The attribute value stays a String even though the schema type is integer, so
        ''' comparisons are textual: "01" and "1" differ unless parsed first.
        ''' </summary>
        Private typeField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property [type]() As String
            Get
                ' Form Qualified writes the type attribute with the namespace prefix, unlike the
                ' unqualified Option, Mix and Partial elements that hold it.
                Return Me.typeField
            End Get
            Set
                ' Nothing leaves the attribute out, which yields a bare element with no type value
                ' inside the request.
                Me.typeField = value
            End Set
        End Property
        
    End Class
    
    ''' <summary>
    ''' Partial collection: the type attribute tells what part is collected.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class CollectPartialType
        
        ''' <summary>
        ''' Same text-held integer as CollectOptionType.type, passed through without parsing.
        ''' </summary>
        Private typeField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property [type]() As String
            Get
                Return Me.typeField
            End Get
            Set
                ' Stored as given; a value such as "2" and a value such as " 2" serialize
                ' differently, since no trimming is done.
                Me.typeField = value
            End Set
        End Property
        
    End Class
    
    ''' <summary>
    ''' Reply to a collection. Only result is read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class CollectResponseType
        
        ''' <summary>
        ''' Reply members mirror the request's Id and SeqNo, but carry User where requests carry
        ''' SessionID.
        ''' </summary>
        Private idField As String
        
        Private seqNoField As String
        
        ''' <summary>
        ''' User comes back as element text; nothing here relates it to the SessionID sent in the
        ''' request.
        ''' </summary>
        Private userField As String
        
        ''' <summary>
        ''' The outcome sits as an attribute on the response element itself, not as a child element.
        ''' It stays text, so a caller must parse it before a numeric test: compared as text, "10"
        ''' sorts before "9".
        ''' </summary>
        Private resultField As String
        
        '''<remarks/>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set
                Me.seqNoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set
                Me.userField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property result() As String
            Get
                ' Returns Nothing when the reply lacked a result attribute, so a caller should
                ' check before parsing.
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
    End Class
    
    ''' <summary>
    ''' Request of the inventory; Option tells which counts are wanted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class InventoryRequestType
        
        ''' <summary>
        ''' Inventory requests have the same Id, SeqNo and SessionID layout as the other requests,
        ''' with their own option class.
        ''' </summary>
        Private idField As String
        
        Private seqNoField As String
        
        Private sessionIDField As String
        
        ''' <summary>
        ''' Uses InventoryOptionType, not CollectOptionType; the shape is the same single type
        ''' attribute, but the classes are separate.
        ''' </summary>
        Private optionField As InventoryOptionType
        
        '''<remarks/>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set
                Me.seqNoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set
                Me.sessionIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property [Option]() As InventoryOptionType
            Get
                ' Returns the held reference; an unset option reads as Nothing, and no Option
                ' element is then written.
                Return Me.optionField
            End Get
            Set
                Me.optionField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class InventoryOptionType
        
        ''' <summary>
        ''' Text like every other type attribute here; which numbers select which inventory counts
        ''' is not fixed by this class.
        ''' </summary>
        Private typeField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property [type]() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
    End Class
    
    ''' <summary>
    ''' Inventory reply: the cash by denomination and the cash units of each device. The event listener builds the same shape from an inventory notification.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class InventoryResponseType
        
        ''' <summary>
        ''' Reply layout matches the other responses, plus the Cash and CashUnits arrays.
        ''' </summary>
        Private idField As String
        
        Private seqNoField As String
        
        Private userField As String
        
        ''' <summary>
        ''' Array mapped to repeated Cash elements with no wrapper element. It stays Nothing until
        ''' set, so check it before looping.
        ''' </summary>
        Private cashField() As CashType
        
        ''' <summary>
        ''' One CashUnitsType per device, kept in the order the CashUnits elements appear in the
        ''' XML.
        ''' </summary>
        Private cashUnitsField() As CashUnitsType
        
        Private resultField As String
        
        '''<remarks/>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set
                Me.seqNoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set
                Me.userField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Cash", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property Cash() As CashType()
            Get
                ' Returns the array itself, not a copy, so writing into an element of it changes
                ' this response.
                Return Me.cashField
            End Get
            Set
                ' Stores the caller's array reference; later changes the caller makes to that
                ' array show here too.
                Me.cashField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("CashUnits", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property CashUnits() As CashUnitsType()
            Get
                Return Me.cashUnitsField
            End Get
            Set
                ' Replacing the array replaces all per-device groups at once; there is no
                ' per-device add or merge.
                Me.cashUnitsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property result() As String
            Get
                ' The inventory outcome is also text, read the same way as the other replies'
                ' result attribute.
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
    End Class
    
    ''' <summary>
    ''' The cash units of one device, named by the devid attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class CashUnitsType
        
        ''' <summary>
        ''' Repeated CashUnit elements of this device, in document order, with no wrapper element.
        ''' </summary>
        Private cashUnitField() As CashUnitType
        
        ''' <summary>
        ''' devid is text, so devices are told apart only by comparing these strings; "1" and "01"
        ''' would count as different devices.
        ''' </summary>
        Private devidField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("CashUnit", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property CashUnit() As CashUnitType()
            Get
                Return Me.cashUnitField
            End Get
            Set
                ' Holds the given array reference without copying, the same as the other array
                ' properties.
                Me.cashUnitField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property devid() As String
            Get
                ' Qualified, like every attribute here, so it is written with the namespace
                ' prefix.
                Return Me.devidField
            End Get
            Set
                Me.devidField = value
            End Set
        End Property
        
    End Class
    
    ''' <summary>
    ''' One cash unit (stacker, cassette) with its denominations. unitno, st, nf, ne and max are its number, status, near-full and near-empty levels and capacity, all xs:integer held as text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class CashUnitType
        
        ''' <summary>
        ''' Repeated Denomination elements under one cash unit, in document order; Nothing writes
        ''' none.
        ''' </summary>
        Private denominationField() As DenominationType
        
        ''' <summary>
        ''' Unit number as text; two units of one device are only distinguished by these strings.
        ''' </summary>
        Private unitnoField As String
        
        ''' <summary>
        ''' Status kept as raw text; mapping it to a meaning is left to whoever reads it.
        ''' </summary>
        Private stField As String
        
        ''' <summary>
        ''' nf, ne and max are all strings, so a level check needs parsing first: compared as text,
        ''' "100" sorts before "95", but parsed as numbers 95 is below 100.
        ''' </summary>
        Private nfField As String
        
        Private neField As String
        
        ''' <summary>
        ''' Capacity as text; no check ties it to nf or ne, so a reply where nf exceeds max is
        ''' accepted unchanged.
        ''' </summary>
        Private maxField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Denomination", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property Denomination() As DenominationType()
            Get
                Return Me.denominationField
            End Get
            Set
                Me.denominationField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property unitno() As String
            Get
                Return Me.unitnoField
            End Get
            Set
                Me.unitnoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property st() As String
            Get
                ' The debugger steps over these accessors because of the class's
                ' DebuggerStepThrough attribute; put breakpoints in callers instead.
                Return Me.stField
            End Get
            Set
                Me.stField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property nf() As String
            Get
                Return Me.nfField
            End Get
            Set
                Me.nfField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property ne() As String
            Get
                Return Me.neField
            End Get
            Set
                Me.neField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property max() As String
            Get
                Return Me.maxField
            End Get
            Set
                ' Stored as given; an empty string is written as an empty max attribute, and only
                ' Nothing drops it.
                Me.maxField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class ResetRequestType
        
        ''' <summary>
        ''' A reset carries only Id, SeqNo and SessionID, with no option element, so the request
        ''' body is just these three.
        ''' </summary>
        Private idField As String
        
        Private seqNoField As String
        
        Private sessionIDField As String
        
        '''<remarks/>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set
                Me.seqNoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set
                Me.sessionIDField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class ResetResponseType
        
        Private idField As String
        
        Private seqNoField As String
        
        Private userField As String
        
        ''' <summary>
        ''' Reset outcome, an attribute read like every other reply's result.
        ''' </summary>
        Private resultField As String
        
        '''<remarks/>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set
                Me.seqNoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set
                Me.userField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property result() As String
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
    End Class
    
    ''' <summary>
    ''' Registers this program for the machine's event notifications: Url is the address and Port the port the machine sends them to.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class RegisterEventRequestType
        
        ''' <summary>
        ''' Registration carries Id and SeqNo but no SessionID, unlike the other requests in this
        ''' namespace.
        ''' </summary>
        Private idField As String
        
        Private seqNoField As String
        
        ''' <summary>
        ''' Url and Port are separate plain-string elements; nothing here joins them or checks that
        ''' Port holds a number.
        ''' </summary>
        Private urlField As String
        
        ''' <summary>
        ''' Port is kept as a String, so a value such as "8080" is sent exactly as typed, with no
        ''' range check.
        ''' </summary>
        Private portField As String
        
        '''<remarks/>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set
                Me.seqNoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Url() As String
            Get
                Return Me.urlField
            End Get
            Set
                Me.urlField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Port() As String
            Get
                Return Me.portField
            End Get
            Set
                Me.portField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class RegisterEventResponseType
        
        Private idField As String
        
        Private seqNoField As String
        
        Private userField As String
        
        ''' <summary>
        ''' Registration outcome; like the other results it must be parsed by the caller.
        ''' </summary>
        Private resultField As String
        
        '''<remarks/>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set
                Me.seqNoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set
                Me.userField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property result() As String
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class CounterClearResponseType
        
        Private idField As String
        
        Private seqNoField As String
        
        Private userField As String
        
        ''' <summary>
        ''' Same four-member reply layout as the other responses, with result again an attribute.
        ''' </summary>
        Private resultField As String
        
        '''<remarks/>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set
                Me.seqNoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set
                Me.userField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property result() As String
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
    End Class
    
    ''' <summary>
    ''' Pays out the pieces given in Cash.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class CashoutRequestType
        
        Private idField As String
        
        Private seqNoField As String
        
        Private sessionIDField As String
        
        ''' <summary>
        ''' A single Cash element, like CollectRequestType.Cash; Nothing omits it, and the request
        ''' then names no pieces.
        ''' </summary>
        Private cashField As CashType
        
        '''<remarks/>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set
                Me.seqNoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set
                Me.sessionIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property Cash() As CashType
            Get
                Return Me.cashField
            End Get
            Set
                ' Keeps the reference, so filling the CashType after assignment still reaches the
                ' serialized request.
                Me.cashField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class CashoutResponseType
        
        Private idField As String
        
        Private seqNoField As String
        
        Private userField As String
        
        ''' <summary>
        ''' Payout outcome, text as in every reply here.
        ''' </summary>
        Private resultField As String
        
        '''<remarks/>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set
                Me.seqNoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set
                Me.userField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property result() As String
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class CashinCancelResponseType
        
        Private idField As String
        
        Private seqNoField As String
        
        Private userField As String
        
        ''' <summary>
        ''' Outcome of a deposit cancel, read the same way as the other replies.
        ''' </summary>
        Private resultField As String
        
        '''<remarks/>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set
                Me.seqNoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set
                Me.userField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property result() As String
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
    End Class
    
    ''' <summary>
    ''' Details of a deposit. The program reads none of its content, so none is mapped: the XmlSerializer skips the elements it does not know.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class DepositDetailsType
        
    End Class
    
    ''' <summary>
    ''' Machine status. Code is the status code that the program compares with its STATUS_CODE_ constants.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class StatusType
        
        ''' <summary>
        ''' Code is an element, not an attribute, and has no XmlElement attribute, so it is written
        ''' in the type's namespace. It is compared as text.
        ''' </summary>
        Private codeField As String
        
        '''<remarks/>
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                ' Stored unchanged; a code with extra whitespace would not equal a constant with
                ' the same digits.
                Me.codeField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class StatusOptionType
        
        ''' <summary>
        ''' A single integer-as-text attribute, the same shape as the other option classes.
        ''' </summary>
        Private typeField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property [type]() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
    End Class
    
    ''' <summary>
    ''' Asks for the verification information; the type attribute switches it on or off.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class RequireVerificationType
        
        ''' <summary>
        ''' Text like the other type attributes; which value means on and which means off is not
        ''' fixed in this class.
        ''' </summary>
        Private typeField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property [type]() As String
            Get
                Return Me.typeField
            End Get
            Set
                ' Nothing omits the attribute, leaving an empty RequireVerification element in any
                ' request that holds this instance.
                Me.typeField = value
            End Set
        End Property
        
    End Class
    
End Namespace
