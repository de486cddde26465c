' Holds the XML message classes for a service whose operation names refer to exit covers, unit
' locks, cassette replenishment, exchange rates and offline event recovery. XmlSerializer turns
' each object into elements and attributes in the schema namespace named by its XmlTypeAttribute,
' and turns incoming XML back into objects. Request classes carry Id, SeqNo and SessionID plus any
' payload. Response classes carry Id, SeqNo and User, an integer-typed result attribute, and any
' returned data. No class holds logic or shared state: each property reads or writes one private
' field, so callers must do all value checks and call ordering.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace com.glory.fcc.service
    
    ''' <summary>
    ''' Every class in the namespace repeats this attribute block. Serializable allows runtime
    ''' serialization, and DebuggerStepThrough makes the debugger skip the accessors.
    ''' DesignerCategory("code") opens the class in code view, and XmlTypeAttribute ties the type to
    ''' the one schema namespace that all the message classes share. This request has only the three
    ''' common fields and no payload, so building it only means filling Id, SeqNo and SessionID.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class OccupyRequestType
        
        ''' <summary>
        ''' Backing store for Id. It starts as Nothing, and XmlSerializer writes no Id element while
        ''' it stays Nothing, so an unset request goes out without it.
        ''' </summary>
        Private idField As String
        
        ''' <summary>
        ''' SeqNo is kept as a string, so nothing here checks or increments it; the caller must
        ''' supply each value.
        ''' </summary>
        Private seqNoField As String
        
        ''' <summary>
        ''' Holds the session identifier passed on each request; this class never creates or checks
        ''' it.
        ''' </summary>
        Private sessionIDField As String
        
        ''' <summary>
        ''' Id has no XML attribute, so XmlSerializer writes it as an element named Id in the type's
        ''' namespace. This is unlike the members marked Unqualified elsewhere in the namespace,
        ''' which carry no namespace.
        ''' </summary>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set
                Me.seqNoField = value
            End Set
        End Property
        
        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set
                Me.sessionIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' This response class swaps the request's SessionID for User and adds the result attribute.
    ''' The same four-member shape repeats in every plain response class below.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class UpdateSettingFileResponseType
        
        ''' <summary>
        ''' The caller reads these fields back from the reply; nothing in the class ties them to the
        ''' values sent in the request.
        ''' </summary>
        Private idField As String
        
        Private seqNoField As String
        
        ''' <summary>
        ''' Holds the User element of the reply, filled only when the XML contains it; otherwise it
        ''' stays Nothing.
        ''' </summary>
        Private userField As String
        
        Private resultField As String
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set
                Me.seqNoField = value
            End Set
        End Property
        
        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set
                Me.userField = value
            End Set
        End Property
        
        ''' <summary>
        ''' result is written as an attribute, not an element, and Form Qualified gives it the
        ''' namespace prefix. DataType integer declares it as xs:integer while the property stays a
        ''' String, so a caller must parse it before comparing it with a code. Nothing leaves the
        ''' attribute out entirely.
        ''' </summary>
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
    ''' A single entry of UpdateSettingFileRequestType.UpdateList, serialized as one Update element
    ''' that carries a single attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class UpdateType
        
        ''' <summary>
        ''' Holds the raw text of the update attribute; no format is enforced, because the XML
        ''' attribute has no DataType.
        ''' </summary>
        Private updateField As String
        
        ''' <summary>
        ''' This attribute has no Form, so XmlSerializer writes it unqualified as plain
        ''' update="...". The result and eventno attributes elsewhere are Qualified and carry the
        ''' namespace prefix.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property update() As String
            Get
                Return Me.updateField
            End Get
            Set
                Me.updateField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' This request adds a file path and a list of Update entries to the common Id, SeqNo and
    ''' SessionID fields.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class UpdateSettingFileRequestType
        
        Private idField As String
        
        Private seqNoField As String
        
        Private sessionIDField As String
        
        ''' <summary>
        ''' Holds the path text exactly as given; this class does no path parsing or checks.
        ''' </summary>
        Private filePathField As String
        
        ''' <summary>
        ''' Holds the array reference that the UpdateList setter assigns; the array is not copied.
        ''' </summary>
        Private updateListField() As UpdateType
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set
                Me.seqNoField = value
            End Set
        End Property
        
        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set
                Me.sessionIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' FilePath is Unqualified, so its element has no namespace, while the Id, SeqNo and
        ''' SessionID siblings do.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property FilePath() As String
            Get
                Return Me.filePathField
            End Get
            Set
                Me.filePathField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlArray makes a wrapper element named UpdateList, and XmlArrayItem names each child
        ''' Update, all unqualified. For example, two entries serialize as one UpdateList containing
        ''' two Update elements. A Nothing array writes no wrapper, and an empty array writes an
        ''' empty one.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.Xml.Serialization.XmlArrayItemAttribute("Update", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)>  _
        Public Property UpdateList() As UpdateType()
            Get
                Return Me.updateListField
            End Get
            Set
                ' The setter stores the caller's array, so changes made to its elements before
                ' serialization show up in the XML.
                Me.updateListField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The reply to SetExchangeRateRequestType has the same four-member shape as the other plain
    ''' responses, with result as a qualified integer attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class SetExchangeRateResponseType
        
        Private idField As String
        
        Private seqNoField As String
        
        Private userField As String
        
        Private resultField As String
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set
                Me.seqNoField = value
            End Set
        End Property
        
        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set
                Me.userField = value
            End Set
        End Property
        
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
    ''' A single exchange-rate entry: the Rate text is an element, and the from and to values are
    ''' namespace-qualified attributes on the same element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class ExchangeRateType
        
        ''' <summary>
        ''' The rate is kept as a string with no DataType, so no numeric format is enforced and the
        ''' caller chooses the decimal notation.
        ''' </summary>
        Private rateField As String
        
        Private fromField As String
        
        Private toField As String
        
        ''' <summary>
        ''' For example, Rate "1.5" with from "A" and to "B" serializes as an ExchangeRate element
        ''' that has qualified from and to attributes and an unqualified Rate child holding 1.5.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property Rate() As String
            Get
                Return Me.rateField
            End Get
            Set
                Me.rateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Qualified form puts the namespace prefix on the from attribute. The value is any string,
        ''' because no DataType is given.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
        Public Property from() As String
            Get
                Return Me.fromField
            End Get
            Set
                Me.fromField = value
            End Set
        End Property
        
        ''' <summary>
        ''' to is a Visual Basic keyword, so the property name is bracketed. The XML attribute is
        ''' still named to.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
        Public Property [to]() As String
            Get
                Return Me.toField
            End Get
            Set
                Me.toField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' This request carries a list of ExchangeRateType entries after the common Id, SeqNo and
    ''' SessionID fields.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class SetExchangeRateRequestType
        
        Private idField As String
        
        Private seqNoField As String
        
        Private sessionIDField As String
        
        ''' <summary>
        ''' Holds the array reference that the ExchangeRateSetting setter assigns; the array is not
        ''' copied.
        ''' </summary>
        Private exchangeRateSettingField() As ExchangeRateType
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set
                Me.seqNoField = value
            End Set
        End Property
        
        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set
                Me.sessionIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serializes as an unqualified ExchangeRateSetting wrapper with one ExchangeRate child per
        ''' array entry. For example, three rates give three ExchangeRate children. A Nothing array
        ''' omits the wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.Xml.Serialization.XmlArrayItemAttribute("ExchangeRate", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)>  _
        Public Property ExchangeRateSetting() As ExchangeRateType()
            Get
                Return Me.exchangeRateSettingField
            End Get
            Set
                Me.exchangeRateSettingField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' This response adds a Url element to the usual Id, SeqNo, User and result members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class EventOfflineRecoveryResponseType
        
        Private idField As String
        
        Private seqNoField As String
        
        Private userField As String
        
        ''' <summary>
        ''' Filled from the reply's Url element when present; otherwise it stays Nothing.
        ''' </summary>
        Private urlField As String
        
        Private resultField As String
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set
                Me.seqNoField = value
            End Set
        End Property
        
        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set
                Me.userField = value
            End Set
        End Property
        
        Public Property Url() As String
            Get
                Return Me.urlField
            End Get
            Set
                Me.urlField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Like the other responses, the result text is xs:integer on the wire but a String here,
        ''' so a caller must parse it before testing for a code.
        ''' </summary>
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
    ''' This request carries a Url and a Port, which travel as elements, plus a list of
    ''' RequireEventType entries naming event numbers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class EventOfflineRecoveryRequestType
        
        Private idField As String
        
        Private seqNoField As String
        
        Private sessionIDField As String
        
        ''' <summary>
        ''' Holds the URL text exactly as given; this class does not parse or check it.
        ''' </summary>
        Private urlField As String
        
        ''' <summary>
        ''' The port stays a string so that it matches the xs:integer element type; a caller
        ''' converts a number with ToString before setting it.
        ''' </summary>
        Private portField As String
        
        ''' <summary>
        ''' Holds the array reference that the RequireEventList setter assigns; the array is not
        ''' copied.
        ''' </summary>
        Private requireEventListField() As RequireEventType
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set
                Me.seqNoField = value
            End Set
        End Property
        
        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set
                Me.sessionIDField = value
            End Set
        End Property
        
        Public Property Url() As String
            Get
                Return Me.urlField
            End Get
            Set
                Me.urlField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Port has DataType integer but no Form, so its element lands in the type's namespace,
        ''' unlike the unqualified RequireEventList beside it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="integer")>  _
        Public Property Port() As String
            Get
                Return Me.portField
            End Get
            Set
                Me.portField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serializes as an unqualified RequireEventList wrapper with one RequireEvent child per
        ''' entry. For example, entries with eventno 1 and 2 give two RequireEvent elements, each
        ''' with a qualified eventno attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.Xml.Serialization.XmlArrayItemAttribute("RequireEvent", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)>  _
        Public Property RequireEventList() As RequireEventType()
            Get
                Return Me.requireEventListField
            End Get
            Set
                Me.requireEventListField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A single event-number entry, written as a RequireEvent element whose only content is its
    ''' attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class RequireEventType
        
        Private eventnoField As String
        
        ''' <summary>
        ''' eventno is a qualified, integer-typed attribute held as a String. Nothing omits the
        ''' attribute and leaves an empty RequireEvent element.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property eventno() As String
            Get
                Return Me.eventnoField
            End Get
            Set
                Me.eventnoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The reply to CloseExitCoverRequestType uses the common response shape with no extra data.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class CloseExitCoverResponseType
        
        Private idField As String
        
        Private seqNoField As String
        
        Private userField As String
        
        Private resultField As String
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set
                Me.seqNoField = value
            End Set
        End Property
        
        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set
                Me.userField = value
            End Set
        End Property
        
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
    ''' This request sends only the common Id, SeqNo and SessionID; nothing else is needed for this
    ''' operation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class CloseExitCoverRequestType
        
        Private idField As String
        
        Private seqNoField As String
        
        Private sessionIDField As String
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set
                Me.seqNoField = value
            End Set
        End Property
        
        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set
                Me.sessionIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' This reply has the same members as CloseExitCoverResponseType, so the reply-reading code can
    ''' match on either the same way.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class OpenExitCoverResponseType
        
        Private idField As String
        
        Private seqNoField As String
        
        Private userField As String
        
        Private resultField As String
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set
                Me.seqNoField = value
            End Set
        End Property
        
        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set
                Me.userField = value
            End Set
        End Property
        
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
    ''' This request has the same shape as CloseExitCoverRequestType and only the three common
    ''' fields.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class OpenExitCoverRequestType
        
        Private idField As String
        
        Private seqNoField As String
        
        Private sessionIDField As String
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set
                Me.seqNoField = value
            End Set
        End Property
        
        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set
                Me.sessionIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The reply to UnLockUnitRequestType has the common response shape.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class UnLockUnitResponseType
        
        Private idField As String
        
        Private seqNoField As String
        
        Private userField As String
        
        Private resultField As String
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set
                Me.seqNoField = value
            End Set
        End Property
        
        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set
                Me.userField = value
            End Set
        End Property
        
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
    ''' Serializes as the Option element of UnLockUnitRequestType, with a single qualified integer
    ''' type attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class UnLockUnitOptionType
        
        Private typeField As String
        
        ''' <summary>
        ''' type holds an xs:integer value as a String; its allowed values are set by the service,
        ''' not by this class.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' This request adds an optional Option child to the common fields. If Option is left as
    ''' Nothing, no Option element is written.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class UnLockUnitRequestType
        
        Private idField As String
        
        Private seqNoField As String
        
        Private sessionIDField As String
        
        ''' <summary>
        ''' Holds the UnLockUnitOptionType reference that the Option setter assigns; the object is
        ''' not copied.
        ''' </summary>
        Private optionField As UnLockUnitOptionType
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set
                Me.seqNoField = value
            End Set
        End Property
        
        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set
                Me.sessionIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Option is a Visual Basic keyword, so the property name is bracketed. The element is
        ''' written unqualified and named Option.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property [Option]() As UnLockUnitOptionType
            Get
                Return Me.optionField
            End Get
            Set
                Me.optionField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The reply to LockUnitRequestType has the same shape as UnLockUnitResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class LockUnitResponseType
        
        Private idField As String
        
        Private seqNoField As String
        
        Private userField As String
        
        Private resultField As String
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set
                Me.seqNoField = value
            End Set
        End Property
        
        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set
                Me.userField = value
            End Set
        End Property
        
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
    ''' This class has the same single attribute as UnLockUnitOptionType but is a separate type, so
    ''' one cannot be assigned where the other is expected.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class LockUnitOptionType
        
        Private typeField As String
        
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' This request mirrors UnLockUnitRequestType, with LockUnitOptionType as its Option.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class LockUnitRequestType
        
        Private idField As String
        
        Private seqNoField As String
        
        Private sessionIDField As String
        
        Private optionField As LockUnitOptionType
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set
                Me.seqNoField = value
            End Set
        End Property
        
        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set
                Me.sessionIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Option is written as an unqualified Option element; Nothing omits it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property [Option]() As LockUnitOptionType
            Get
                Return Me.optionField
            End Get
            Set
                Me.optionField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' This response adds one Cash element, holding denomination entries, to the common response
    ''' members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class EndReplenishmentFromCassetteResponseType
        
        Private idField As String
        
        Private seqNoField As String
        
        Private userField As String
        
        ''' <summary>
        ''' A single CashType, unlike the Cash array in ReplenishmentFromEntranceCancelResponseType;
        ''' it stays Nothing when the reply has no Cash element.
        ''' </summary>
        Private cashField As CashType
        
        Private resultField As String
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set
                Me.seqNoField = value
            End Set
        End Property
        
        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set
                Me.userField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Cash is written as an unqualified element named Cash, with its Denomination children and
        ''' type attribute nested inside.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property Cash() As CashType
            Get
                Return Me.cashField
            End Get
            Set
                Me.cashField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The result attribute is parsed the same way as in every other response here; the Cash
        ''' content is read separately.
        ''' </summary>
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
    ''' A group of denominations plus an integer-typed type attribute. It appears as the Cash
    ''' element in the cassette and entrance-cancel replies.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class CashType
        
        ''' <summary>
        ''' Holds the array reference that the Denomination setter assigns; the array is not copied.
        ''' </summary>
        Private denominationField() As DenominationType
        
        Private typeField As String
        
        ''' <summary>
        ''' XmlElement on an array writes each entry as a separate Denomination element with no
        ''' wrapper. For example, three entries produce three sibling Denomination elements directly
        ''' inside Cash. Reading the XML back collects every Denomination sibling into this array.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Denomination", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property Denomination() As DenominationType()
            Get
                Return Me.denominationField
            End Get
            Set
                Me.denominationField = value
            End Set
        End Property
        
        ''' <summary>
        ''' type is a qualified attribute with xs:integer type, held as a String; Nothing omits it.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A single denomination entry: Piece and Status are child elements, and cc, fv, rev and devid
    ''' are namespace-qualified attributes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class DenominationType
        
        ''' <summary>
        ''' Piece is kept as a string to match its xs:integer element type; a caller must parse it
        ''' before doing any arithmetic.
        ''' </summary>
        Private pieceField As String
        
        Private statusField As String
        
        Private ccField As String
        
        Private fvField As String
        
        Private revField As String
        
        Private devidField As String
        
        ''' <summary>
        ''' A Piece value of "5" serializes as a Piece element containing 5; a Nothing value writes
        ''' no Piece element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="integer")>  _
        Public Property Piece() As String
            Get
                Return Me.pieceField
            End Get
            Set
                Me.pieceField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Status is also an xs:integer element held as a String, and it is written after Piece.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="integer")>  _
        Public Property Status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        ''' <summary>
        ''' cc is a qualified attribute with no DataType, so any string is written as is.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
        Public Property cc() As String
            Get
                Return Me.ccField
            End Get
            Set
                Me.ccField = value
            End Set
        End Property
        
        ''' <summary>
        ''' fv is a qualified attribute declared as xs:integer and held as a String.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property fv() As String
            Get
                Return Me.fvField
            End Get
            Set
                Me.fvField = value
            End Set
        End Property
        
        ''' <summary>
        ''' rev is a qualified attribute declared as xs:integer and held as a String; Nothing omits
        ''' it.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property rev() As String
            Get
                Return Me.revField
            End Get
            Set
                Me.revField = value
            End Set
        End Property
        
        ''' <summary>
        ''' devid is a qualified attribute declared as xs:integer and held as a String; Nothing
        ''' omits it.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property devid() As String
            Get
                Return Me.devidField
            End Get
            Set
                Me.devidField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' This request sends only the common Id, SeqNo and SessionID; its reply returns the Cash data.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class EndReplenishmentFromCassetteRequestType
        
        Private idField As String
        
        Private seqNoField As String
        
        Private sessionIDField As String
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set
                Me.seqNoField = value
            End Set
        End Property
        
        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set
                Me.sessionIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' This reply carries only the common response members and no cash data, unlike
    ''' EndReplenishmentFromCassetteResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class StartReplenishmentFromCassetteResponseType
        
        Private idField As String
        
        Private seqNoField As String
        
        Private userField As String
        
        Private resultField As String
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set
                Me.seqNoField = value
            End Set
        End Property
        
        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set
                Me.userField = value
            End Set
        End Property
        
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
    ''' This request has the same three-field shape as EndReplenishmentFromCassetteRequestType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class StartReplenishmentFromCassetteRequestType
        
        Private idField As String
        
        Private seqNoField As String
        
        Private sessionIDField As String
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set
                Me.seqNoField = value
            End Set
        End Property
        
        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set
                Me.sessionIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The richest reply here: it adds ManualDeposit, a wrapped list of DepositCurrency entries and
    ''' any number of unwrapped Cash elements to the common members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class ReplenishmentFromEntranceCancelResponseType
        
        Private idField As String
        
        Private seqNoField As String
        
        Private userField As String
        
        ''' <summary>
        ''' ManualDeposit is a plain string element in the type namespace, with no DataType and no
        ''' format enforced.
        ''' </summary>
        Private manualDepositField As String
        
        ''' <summary>
        ''' Holds the array reference that the DepositCurrency setter assigns; the array is not
        ''' copied.
        ''' </summary>
        Private depositCurrencyField() As CurrencyType
        
        ''' <summary>
        ''' An array here, unlike the single Cash in EndReplenishmentFromCassetteResponseType, so a
        ''' reply can carry several Cash elements.
        ''' </summary>
        Private cashField() As CashType
        
        Private resultField As String
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set
                Me.seqNoField = value
            End Set
        End Property
        
        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set
                Me.userField = value
            End Set
        End Property
        
        Public Property ManualDeposit() As String
            Get
                Return Me.manualDepositField
            End Get
            Set
                Me.manualDepositField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The entries are wrapped in an unqualified DepositCurrency element, with each child named
        ''' Currency.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.Xml.Serialization.XmlArrayItemAttribute("Currency", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)>  _
        Public Property DepositCurrency() As CurrencyType()
            Get
                Return Me.depositCurrencyField
            End Get
            Set
                Me.depositCurrencyField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlElement on this array writes each CashType as a sibling Cash element with no wrapper.
        ''' For example, two entries give two Cash elements directly under the response, while the
        ''' currency list keeps its DepositCurrency wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Cash", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property Cash() As CashType()
            Get
                Return Me.cashField
            End Get
            Set
                Me.cashField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A caller checks the parsed result before relying on the cash and currency data in this
        ''' reply; the class itself does not link them.
        ''' </summary>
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
    
End Namespace
