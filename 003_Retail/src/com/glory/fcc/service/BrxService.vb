' Defines the XML message shapes for a cash-handling service: opening and closing a session,
' starting, ending and cancelling a cash-in, paying out change and cancelling it, and querying
' status. XmlSerializer reads and writes these messages. Each class only keeps values in private
' fields behind properties that pass them straight through with no checks. The XML attributes on
' the properties alone decide element and attribute names, namespaces and which parts are
' optional. Request types share Id and SeqNo, and all but OpenRequestType add SessionID; response
' types echo Id and SeqNo, add User and carry a result attribute on their root element. Option
' Strict Off allows implicit narrowing and late binding in this file, though every accessor here
' only assigns and returns values of its own declared type.
Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

Namespace com.glory.fcc.service
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
 Serializable()> _
Public Class CashinCancelRequestType

    ''' <summary>
    ''' Backs Id. Id has no XmlElementAttribute, so it is written as an element named Id in the
    ''' namespace given by the class's XmlType attribute. Children marked Unqualified elsewhere in
    ''' this file carry no namespace, so the two kinds are not interchangeable for a reader.
    ''' </summary>
    Private idField As String

    ''' <summary>
    ''' SeqNo is held as text, not as a number, so whatever string the caller sets is written
    ''' unchanged. Nothing in these classes increments it or checks that a response's SeqNo matches
    ''' its request.
    ''' </summary>
    Private seqNoField As String

    ''' <summary>
    ''' If SessionID is Nothing, the SessionID element is left out of the XML. An empty string
    ''' instead writes an empty SessionID element, so the two cases look different on the wire.
    ''' </summary>
    Private sessionIDField As String

    '''<remarks/>
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set(ByVal value As String)
            ' Setters store the value exactly as given, with no trimming, validation or copying.
            ' The same pass-through pattern holds for every property in this file, so any rule on
            ' values must be kept by the callers.
            Me.idField = value
        End Set
    End Property

    '''<remarks/>
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set(ByVal value As String)
            Me.seqNoField = value
        End Set
    End Property

    '''<remarks/>
    Public Property SessionID() As String
        Get
            Return Me.sessionIDField
        End Get
        Set(ByVal value As String)
            Me.sessionIDField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
 Serializable()> _
Public Class CashinOptionType

    ''' <summary>
    ''' Backs the [type] property. The brackets only escape a Visual Basic keyword, so the XML
    ''' attribute is named type.
    ''' </summary>
    Private typeField As String

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
    Public Property [type]() As String
        Get
            ' Qualified form writes the type attribute with the schema namespace prefix rather
            ' than as a bare attribute. DataType integer declares it as xs:integer for the
            ' serializer, while the value itself stays a String in this class.
            Return Me.typeField
        End Get
        Set(ByVal value As String)
            Me.typeField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
 Serializable()> _
Public Class ForeignCurrencyRequestType

    ''' <summary>
    ''' In requests Rate is a String element. ForeignCurrencyResponseType instead carries rate as a
    ''' Double attribute, so moving a rate between request and response needs a conversion that
    ''' callers must do.
    ''' </summary>
    Private rateField As String

    ''' <summary>
    ''' Written as a namespace-qualified cc attribute on whichever element holds this object, for
    ''' example ForeignCurrency. If the value is Nothing, the attribute is left out.
    ''' </summary>
    Private ccField As String

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Rate() As String
        Get
            ' Unqualified form writes Rate with no namespace. The result is that the Rate child
            ' sits outside the namespace of its parent element.
            Return Me.rateField
        End Get
        Set(ByVal value As String)
            Me.rateField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property cc() As String
        Get
            Return Me.ccField
        End Get
        Set(ByVal value As String)
            Me.ccField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
 Serializable()> _
Public Class StartCashinRequestType

    ''' <summary>
    ''' XmlSerializer writes elements in the order the properties are declared: Id, SeqNo,
    ''' SessionID, Option, ForeignCurrency. Moving a property in this class changes the element
    ''' order in the XML it produces.
    ''' </summary>
    Private idField As String

    Private seqNoField As String

    Private sessionIDField As String

    ''' <summary>
    ''' If this is Nothing, the Option element is left out. When it is set, the element's only
    ''' content is the type attribute from CashinOptionType, so an empty Option element can still be
    ''' written if that attribute is also Nothing.
    ''' </summary>
    Private optionField As CashinOptionType

    ''' <summary>
    ''' Optional in the same way as Option. A non-null value writes a ForeignCurrency element
    ''' holding an unqualified Rate child and a qualified cc attribute.
    ''' </summary>
    Private foreignCurrencyField As ForeignCurrencyRequestType

    '''<remarks/>
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set(ByVal value As String)
            Me.idField = value
        End Set
    End Property

    '''<remarks/>
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set(ByVal value As String)
            Me.seqNoField = value
        End Set
    End Property

    '''<remarks/>
    Public Property SessionID() As String
        Get
            Return Me.sessionIDField
        End Get
        Set(ByVal value As String)
            Me.sessionIDField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property [Option]() As CashinOptionType
        Get
            ' [Option] is bracketed because Option is a Visual Basic keyword; the element name
            ' written to XML is Option.
            Return Me.optionField
        End Get
        Set(ByVal value As CashinOptionType)
            Me.optionField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property ForeignCurrency() As ForeignCurrencyRequestType
        Get
            Return Me.foreignCurrencyField
        End Get
        Set(ByVal value As ForeignCurrencyRequestType)
            Me.foreignCurrencyField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
 Serializable()> _
Public Class StartCashinResponseType

    ''' <summary>
    ''' Response types hold the same Id and SeqNo element pair as the requests. These classes do not
    ''' link a response to its request; any matching of the two is up to the caller.
    ''' </summary>
    Private idField As String

    Private seqNoField As String

    ''' <summary>
    ''' User appears on every response type here. Among the requests only OpenRequestType has a User
    ''' element, so the other responses report a user that their requests never sent.
    ''' </summary>
    Private userField As String

    ''' <summary>
    ''' result is an integer-typed, namespace-qualified attribute on the response's root element,
    ''' stored as text. These classes never parse it, so callers must convert it themselves. If it
    ''' is Nothing, the attribute is left out.
    ''' </summary>
    Private resultField As String

    '''<remarks/>
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set(ByVal value As String)
            Me.idField = value
        End Set
    End Property

    '''<remarks/>
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set(ByVal value As String)
            Me.seqNoField = value
        End Set
    End Property

    '''<remarks/>
    Public Property User() As String
        Get
            Return Me.userField
        End Get
        Set(ByVal value As String)
            Me.userField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
    Public Property result() As String
        Get
            Return Me.resultField
        End Get
        Set(ByVal value As String)
            Me.resultField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
 Serializable()> _
Public Class EndCashinRequestType

    ''' <summary>
    ''' Has the same three fields as CashinCancelRequestType, ChangeCancelRequestType and
    ''' CloseRequestType. Because it is a separate class, XmlSerializer maps it to its own XML type
    ''' named after the class, so the types cannot stand in for each other.
    ''' </summary>
    Private idField As String

    Private seqNoField As String

    Private sessionIDField As String

    '''<remarks/>
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set(ByVal value As String)
            Me.idField = value
        End Set
    End Property

    '''<remarks/>
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set(ByVal value As String)
            Me.seqNoField = value
        End Set
    End Property

    '''<remarks/>
    Public Property SessionID() As String
        Get
            Return Me.sessionIDField
        End Get
        Set(ByVal value As String)
            Me.sessionIDField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
 Serializable()> _
Public Class EndCashinResponseType

    Private idField As String

    Private seqNoField As String

    Private userField As String

    ''' <summary>
    ''' ManualDeposit has no XmlElementAttribute, so it is written qualified with the schema
    ''' namespace. ManualDepositDetails, declared right after it, is written unqualified.
    ''' </summary>
    Private manualDepositField As String

    ''' <summary>
    ''' If this is Nothing, ManualDepositDetails is left out. CashInAmountDetails uses the same
    ''' DepositDetailsType, so both elements have one shape and an instance can be assigned to
    ''' either.
    ''' </summary>
    Private manualDepositDetailsField As DepositDetailsType

    ''' <summary>
    ''' Written as a DepositCurrency wrapper element with one Currency child per array item. If the
    ''' array is Nothing, the wrapper is left out; a zero-length array writes an empty
    ''' DepositCurrency element instead.
    ''' </summary>
    Private depositCurrencyField() As CurrencyType

    ''' <summary>
    ''' Holds a single CashType here, while ChangeResponseType holds an array of them under the same
    ''' Cash element name. Code that reads both responses cannot treat Cash the same way.
    ''' </summary>
    Private cashField As CashType

    Private cashInAmountDetailsField As DepositDetailsType

    Private resultField As String

    '''<remarks/>
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set(ByVal value As String)
            Me.idField = value
        End Set
    End Property

    '''<remarks/>
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set(ByVal value As String)
            Me.seqNoField = value
        End Set
    End Property

    '''<remarks/>
    Public Property User() As String
        Get
            Return Me.userField
        End Get
        Set(ByVal value As String)
            Me.userField = value
        End Set
    End Property

    '''<remarks/>
    Public Property ManualDeposit() As String
        Get
            Return Me.manualDepositField
        End Get
        Set(ByVal value As String)
            Me.manualDepositField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property ManualDepositDetails() As DepositDetailsType
        Get
            Return Me.manualDepositDetailsField
        End Get
        Set(ByVal value As DepositDetailsType)
            Me.manualDepositDetailsField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), _
     System.Xml.Serialization.XmlArrayItemAttribute("Currency", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=False)> _
    Public Property DepositCurrency() As CurrencyType()
        Get
            ' Returns the stored array reference itself, not a copy, so a caller that changes
            ' items in the returned array changes this response's contents.
            Return Me.depositCurrencyField
        End Get
        Set(ByVal value As CurrencyType())
            Me.depositCurrencyField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Cash() As CashType
        Get
            Return Me.cashField
        End Get
        Set(ByVal value As CashType)
            Me.cashField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property CashInAmountDetails() As DepositDetailsType
        Get
            Return Me.cashInAmountDetailsField
        End Get
        Set(ByVal value As DepositDetailsType)
            Me.cashInAmountDetailsField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
    Public Property result() As String
        Get
            Return Me.resultField
        End Get
        Set(ByVal value As String)
            Me.resultField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
 Serializable()> _
Public Class ForeignCurrencyResponseType

    ''' <summary>
    ''' PreAmount and ExchangedAmount are unqualified text elements. Nothing in this class computes
    ''' one from the other through rate, so all three values are stored separately as given.
    ''' </summary>
    Private preAmountField As String

    Private exchangedAmountField As String

    Private ccField As String

    ''' <summary>
    ''' Defaults to 0 like any Double. An unset rate therefore cannot be told apart from a real rate
    ''' of zero by this field alone, which is why rateFieldSpecified exists.
    ''' </summary>
    Private rateField As Double

    ''' <summary>
    ''' XmlSerializer pairs this flag with rate by the Specified suffix on the property name. When
    ''' writing, it emits the rate attribute only if this is True; when reading, it sets this to
    ''' True if a rate attribute was present. For example, rate 1.25 with rateSpecified False writes
    ''' no rate attribute, while setting rateSpecified True writes rate as 1.25.
    ''' </summary>
    Private rateFieldSpecified As Boolean

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property PreAmount() As String
        Get
            Return Me.preAmountField
        End Get
        Set(ByVal value As String)
            Me.preAmountField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property ExchangedAmount() As String
        Get
            Return Me.exchangedAmountField
        End Get
        Set(ByVal value As String)
            Me.exchangedAmountField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property cc() As String
        Get
            Return Me.ccField
        End Get
        Set(ByVal value As String)
            Me.ccField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property rate() As Double
        Get
            ' Reading rate from a deserialized object gives 0 when the attribute was missing, so
            ' check rateSpecified before trusting this value.
            Return Me.rateField
        End Get
        Set(ByVal value As Double)
            ' Setting rate does not change rateSpecified; both must be set for the attribute to
            ' appear in the XML.
            Me.rateField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property rateSpecified() As Boolean
        Get
            ' XmlIgnore keeps this flag itself out of the XML; it only controls whether rate is
            ' written.
            Return Me.rateFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.rateFieldSpecified = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
 Serializable()> _
Public Class ChangeRequestType

    Private idField As String

    Private seqNoField As String

    Private sessionIDField As String

    ''' <summary>
    ''' Amount is namespace-qualified text with no numeric type or range applied here. A value such
    ''' as 100 and a non-numeric string both pass through unchanged until some other layer checks
    ''' them.
    ''' </summary>
    Private amountField As String

    ''' <summary>
    ''' Holds a single CashType, written as an unqualified Cash element. If it is Nothing, the
    ''' element is left out.
    ''' </summary>
    Private cashField As CashType

    ''' <summary>
    ''' Same optional ForeignCurrency child as in StartCashinRequestType, and written in the same
    ''' way.
    ''' </summary>
    Private foreignCurrencyField As ForeignCurrencyRequestType

    '''<remarks/>
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set(ByVal value As String)
            Me.idField = value
        End Set
    End Property

    '''<remarks/>
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set(ByVal value As String)
            Me.seqNoField = value
        End Set
    End Property

    '''<remarks/>
    Public Property SessionID() As String
        Get
            Return Me.sessionIDField
        End Get
        Set(ByVal value As String)
            Me.sessionIDField = value
        End Set
    End Property

    '''<remarks/>
    Public Property Amount() As String
        Get
            Return Me.amountField
        End Get
        Set(ByVal value As String)
            Me.amountField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Cash() As CashType
        Get
            Return Me.cashField
        End Get
        Set(ByVal value As CashType)
            Me.cashField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property ForeignCurrency() As ForeignCurrencyRequestType
        Get
            Return Me.foreignCurrencyField
        End Get
        Set(ByVal value As ForeignCurrencyRequestType)
            Me.foreignCurrencyField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
 Serializable()> _
Public Class ChangeCancelRequestType

    ''' <summary>
    ''' Has the same shape as the other session-only requests: Id, SeqNo and SessionID, all written
    ''' as namespace-qualified elements.
    ''' </summary>
    Private idField As String

    Private seqNoField As String

    Private sessionIDField As String

    '''<remarks/>
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set(ByVal value As String)
            Me.idField = value
        End Set
    End Property

    '''<remarks/>
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set(ByVal value As String)
            Me.seqNoField = value
        End Set
    End Property

    '''<remarks/>
    Public Property SessionID() As String
        Get
            Return Me.sessionIDField
        End Get
        Set(ByVal value As String)
            Me.sessionIDField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
 Serializable()> _
Public Class ChangeCancelResponseType

    ''' <summary>
    ''' Its fields match StartCashinResponseType and CloseResponseType exactly: only identification,
    ''' User and the result attribute, with no payload.
    ''' </summary>
    Private idField As String

    Private seqNoField As String

    Private userField As String

    Private resultField As String

    '''<remarks/>
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set(ByVal value As String)
            Me.idField = value
        End Set
    End Property

    '''<remarks/>
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set(ByVal value As String)
            Me.seqNoField = value
        End Set
    End Property

    '''<remarks/>
    Public Property User() As String
        Get
            Return Me.userField
        End Get
        Set(ByVal value As String)
            Me.userField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
    Public Property result() As String
        Get
            Return Me.resultField
        End Get
        Set(ByVal value As String)
            Me.resultField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
 Serializable()> _
Public Class ChangeResponseType

    Private idField As String

    Private seqNoField As String

    Private userField As String

    ''' <summary>
    ''' Amount in the response is text, just as in ChangeRequestType. Nothing here compares it with
    ''' the amount requested.
    ''' </summary>
    Private amountField As String

    ''' <summary>
    ''' Like EndCashinResponseType, this type holds ManualDeposit as a qualified element, followed
    ''' by unqualified detail and currency elements.
    ''' </summary>
    Private manualDepositField As String

    Private manualDepositDetailsField As DepositDetailsType

    ''' <summary>
    ''' Serialized like the DepositCurrency list in EndCashinResponseType: a wrapper element whose
    ''' Currency children follow the array order.
    ''' </summary>
    Private depositCurrencyField() As CurrencyType

    ''' <summary>
    ''' Status is a nested element that only this type and StatusResponseType carry among the
    ''' responses. If it is Nothing, the element is left out.
    ''' </summary>
    Private statusField As StatusType

    ''' <summary>
    ''' Unlike DepositCurrency, this array uses XmlElement rather than XmlArray. Each item is
    ''' written as its own Cash element directly under the response, with no wrapper. Two items give
    ''' two sibling Cash elements, and a null or zero-length array gives none.
    ''' </summary>
    Private cashField() As CashType

    Private cashInAmountDetailsField As DepositDetailsType

    Private resultField As String

    '''<remarks/>
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set(ByVal value As String)
            Me.idField = value
        End Set
    End Property

    '''<remarks/>
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set(ByVal value As String)
            Me.seqNoField = value
        End Set
    End Property

    '''<remarks/>
    Public Property User() As String
        Get
            Return Me.userField
        End Get
        Set(ByVal value As String)
            Me.userField = value
        End Set
    End Property

    '''<remarks/>
    Public Property Amount() As String
        Get
            Return Me.amountField
        End Get
        Set(ByVal value As String)
            Me.amountField = value
        End Set
    End Property

    '''<remarks/>
    Public Property ManualDeposit() As String
        Get
            Return Me.manualDepositField
        End Get
        Set(ByVal value As String)
            Me.manualDepositField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property ManualDepositDetails() As DepositDetailsType
        Get
            Return Me.manualDepositDetailsField
        End Get
        Set(ByVal value As DepositDetailsType)
            Me.manualDepositDetailsField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), _
     System.Xml.Serialization.XmlArrayItemAttribute("Currency", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=False)> _
    Public Property DepositCurrency() As CurrencyType()
        Get
            Return Me.depositCurrencyField
        End Get
        Set(ByVal value As CurrencyType())
            Me.depositCurrencyField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Status() As StatusType
        Get
            Return Me.statusField
        End Get
        Set(ByVal value As StatusType)
            Me.statusField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Cash", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Cash() As CashType()
        Get
            ' Returns the stored array as it is, so callers see and can change the same item
            ' references the response holds.
            Return Me.cashField
        End Get
        Set(ByVal value As CashType())
            Me.cashField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property CashInAmountDetails() As DepositDetailsType
        Get
            Return Me.cashInAmountDetailsField
        End Get
        Set(ByVal value As DepositDetailsType)
            Me.cashInAmountDetailsField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
    Public Property result() As String
        Get
            Return Me.resultField
        End Get
        Set(ByVal value As String)
            Me.resultField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
 Serializable()> _
Public Class CloseRequestType

    ''' <summary>
    ''' Has the same session-only shape as the other cancel and end requests. Only the class, and so
    ''' the XML type name, sets it apart.
    ''' </summary>
    Private idField As String

    Private seqNoField As String

    Private sessionIDField As String

    '''<remarks/>
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set(ByVal value As String)
            Me.idField = value
        End Set
    End Property

    '''<remarks/>
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set(ByVal value As String)
            Me.seqNoField = value
        End Set
    End Property

    '''<remarks/>
    Public Property SessionID() As String
        Get
            Return Me.sessionIDField
        End Get
        Set(ByVal value As String)
            Me.sessionIDField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
 Serializable()> _
Public Class CloseResponseType

    ''' <summary>
    ''' Has the same fields as the other plain responses: Id, SeqNo, User and an integer-typed
    ''' result attribute.
    ''' </summary>
    Private idField As String

    Private seqNoField As String

    Private userField As String

    Private resultField As String

    '''<remarks/>
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set(ByVal value As String)
            Me.idField = value
        End Set
    End Property

    '''<remarks/>
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set(ByVal value As String)
            Me.seqNoField = value
        End Set
    End Property

    '''<remarks/>
    Public Property User() As String
        Get
            Return Me.userField
        End Get
        Set(ByVal value As String)
            Me.userField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
    Public Property result() As String
        Get
            Return Me.resultField
        End Get
        Set(ByVal value As String)
            Me.resultField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
 Serializable()> _
Public Class OpenRequestType

    ''' <summary>
    ''' The only request type without SessionID; it carries User, UserPwd and DeviceName instead.
    ''' This is the one request that does not depend on a session value from an earlier response.
    ''' </summary>
    Private idField As String

    Private seqNoField As String

    Private userField As String

    ''' <summary>
    ''' Stored and serialized as ordinary element text, like every other string here. Nothing in
    ''' this class masks or transforms it, so any XML written from an instance contains it as given.
    ''' </summary>
    Private userPwdField As String

    ''' <summary>
    ''' DeviceName is the last element written in this request, after UserPwd, because it is
    ''' declared last.
    ''' </summary>
    Private deviceNameField As String

    '''<remarks/>
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set(ByVal value As String)
            Me.idField = value
        End Set
    End Property

    '''<remarks/>
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set(ByVal value As String)
            Me.seqNoField = value
        End Set
    End Property

    '''<remarks/>
    Public Property User() As String
        Get
            Return Me.userField
        End Get
        Set(ByVal value As String)
            Me.userField = value
        End Set
    End Property

    '''<remarks/>
    Public Property UserPwd() As String
        Get
            Return Me.userPwdField
        End Get
        Set(ByVal value As String)
            Me.userPwdField = value
        End Set
    End Property

    '''<remarks/>
    Public Property DeviceName() As String
        Get
            Return Me.deviceNameField
        End Get
        Set(ByVal value As String)
            Me.deviceNameField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
 Serializable()> _
Public Class OpenResponseType

    Private idField As String

    Private seqNoField As String

    Private userField As String

    ''' <summary>
    ''' The only response type here with a SessionID element. It has the same element name and form
    ''' that the session-bearing request types use.
    ''' </summary>
    Private sessionIDField As String

    ''' <summary>
    ''' Also held as text, so callers compare or parse the result value themselves.
    ''' </summary>
    Private resultField As String

    '''<remarks/>
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set(ByVal value As String)
            Me.idField = value
        End Set
    End Property

    '''<remarks/>
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set(ByVal value As String)
            Me.seqNoField = value
        End Set
    End Property

    '''<remarks/>
    Public Property User() As String
        Get
            Return Me.userField
        End Get
        Set(ByVal value As String)
            Me.userField = value
        End Set
    End Property

    '''<remarks/>
    Public Property SessionID() As String
        Get
            Return Me.sessionIDField
        End Get
        Set(ByVal value As String)
            Me.sessionIDField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
    Public Property result() As String
        Get
            Return Me.resultField
        End Get
        Set(ByVal value As String)
            Me.resultField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
System.Diagnostics.DebuggerStepThroughAttribute(),  _
System.ComponentModel.DesignerCategoryAttribute("code"),  _
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
Serializable()> _
Public Class MainAmountType

    ''' <summary>
    ''' Pairs an Amount text element, qualified because it has no XmlElementAttribute, with a
    ''' qualified cc attribute. This is the same element-plus-attribute layout as
    ''' ForeignCurrencyRequestType.
    ''' </summary>
    Private amountField As String

    Private ccField As String

    '''<remarks/>
    Public Property Amount() As String
        Get
            Return Me.amountField
        End Get
        Set(ByVal value As String)
            Me.amountField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property cc() As String
        Get
            Return Me.ccField
        End Get
        Set(ByVal value As String)
            Me.ccField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
 Serializable()> _
Public Class RequireVerifyCollectionContainerType

    ''' <summary>
    ''' SerialNo is the only element in this type. devid and val are attributes, and all three
    ''' values are held as text.
    ''' </summary>
    Private serialNoField As String

    ''' <summary>
    ''' devid is marked as a schema integer but stored as a String, so a value that is not an
    ''' integer is not stopped here.
    ''' </summary>
    Private devidField As String

    ''' <summary>
    ''' val follows the same integer-attribute rule as devid, and its meaning is left to the code
    ''' that reads it.
    ''' </summary>
    Private valField As String

    '''<remarks/>
    Public Property SerialNo() As String
        Get
            Return Me.serialNoField
        End Get
        Set(ByVal value As String)
            Me.serialNoField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
    Public Property devid() As String
        Get
            Return Me.devidField
        End Get
        Set(ByVal value As String)
            Me.devidField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
    Public Property val() As String
        Get
            Return Me.valField
        End Get
        Set(ByVal value As String)
            Me.valField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
 Serializable()> _
Public Class RequireVerifyDenominationType

    ''' <summary>
    ''' The Cash child is unqualified and optional; if it is Nothing, the RequireVerifyDenomination
    ''' item holds only its devid and val attributes.
    ''' </summary>
    Private cashField As CashType

    Private devidField As String

    Private valField As String

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Cash() As CashType
        Get
            Return Me.cashField
        End Get
        Set(ByVal value As CashType)
            Me.cashField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
    Public Property devid() As String
        Get
            Return Me.devidField
        End Get
        Set(ByVal value As String)
            Me.devidField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
    Public Property val() As String
        Get
            Return Me.valField
        End Get
        Set(ByVal value As String)
            Me.valField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
 Serializable()> _
Public Class RequireVerifyMixStackerType

    ''' <summary>
    ''' Has no child elements, only the devid and val attributes, so an instance serializes to an
    ''' empty element that carries those attributes.
    ''' </summary>
    Private devidField As String

    Private valField As String

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
    Public Property devid() As String
        Get
            Return Me.devidField
        End Get
        Set(ByVal value As String)
            Me.devidField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
    Public Property val() As String
        Get
            Return Me.valField
        End Get
        Set(ByVal value As String)
            Me.valField = value
        End Set
    End Property
End Class


'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
 Serializable()> _
Public Class RequireVerifyInfosType

    ''' <summary>
    ''' Each of the three arrays is written under its own unqualified wrapper, with item names
    ''' RequireVerifyDenomination, RequireVerifyCollectionContainer and RequireVerifyMixStacker. An
    ''' array set to Nothing leaves out its wrapper, so one RequireVerifyInfos element can hold any
    ''' subset of the three lists.
    ''' </summary>
    Private requireVerifyDenominationInfosField() As RequireVerifyDenominationType

    ''' <summary>
    ''' This list is written between the denomination list and the mix stacker list, following the
    ''' declaration order of the properties.
    ''' </summary>
    Private requireVerifyCollectionContainerInfosField() As RequireVerifyCollectionContainerType

    ''' <summary>
    ''' If this array is empty rather than Nothing, it still writes an empty
    ''' RequireVerifyMixStackerInfos wrapper.
    ''' </summary>
    Private requireVerifyMixStackerInfosField() As RequireVerifyMixStackerType

    '''<remarks/>
    <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), _
     System.Xml.Serialization.XmlArrayItemAttribute("RequireVerifyDenomination", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=False)> _
    Public Property RequireVerifyDenominationInfos() As RequireVerifyDenominationType()
        Get
            Return Me.requireVerifyDenominationInfosField
        End Get
        Set(ByVal value As RequireVerifyDenominationType())
            Me.requireVerifyDenominationInfosField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), _
     System.Xml.Serialization.XmlArrayItemAttribute("RequireVerifyCollectionContainer", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=False)> _
    Public Property RequireVerifyCollectionContainerInfos() As RequireVerifyCollectionContainerType()
        Get
            Return Me.requireVerifyCollectionContainerInfosField
        End Get
        Set(ByVal value As RequireVerifyCollectionContainerType())
            Me.requireVerifyCollectionContainerInfosField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), _
     System.Xml.Serialization.XmlArrayItemAttribute("RequireVerifyMixStacker", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=False)> _
    Public Property RequireVerifyMixStackerInfos() As RequireVerifyMixStackerType()
        Get
            Return Me.requireVerifyMixStackerInfosField
        End Get
        Set(ByVal value As RequireVerifyMixStackerType())
            Me.requireVerifyMixStackerInfosField = value
        End Set
    End Property
End Class


'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
 Serializable()> _
Public Class StatusRequestType

    Private idField As String

    Private seqNoField As String

    Private sessionIDField As String

    ''' <summary>
    ''' The element name is Option, the same as in StartCashinRequestType. Here it holds a
    ''' StatusOptionType rather than a CashinOptionType, so each request class decides how its
    ''' Option element is read.
    ''' </summary>
    Private optionField As StatusOptionType

    ''' <summary>
    ''' If this is Nothing, RequireVerification is left out of the request.
    ''' </summary>
    Private requireVerificationField As RequireVerificationType

    '''<remarks/>
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set(ByVal value As String)
            Me.idField = value
        End Set
    End Property

    '''<remarks/>
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set(ByVal value As String)
            Me.seqNoField = value
        End Set
    End Property

    '''<remarks/>
    Public Property SessionID() As String
        Get
            Return Me.sessionIDField
        End Get
        Set(ByVal value As String)
            Me.sessionIDField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property [Option]() As StatusOptionType
        Get
            Return Me.optionField
        End Get
        Set(ByVal value As StatusOptionType)
            Me.optionField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property RequireVerification() As RequireVerificationType
        Get
            Return Me.requireVerificationField
        End Get
        Set(ByVal value As RequireVerificationType)
            Me.requireVerificationField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
 Serializable()> _
Public Class StatusResponseType

    Private idField As String

    Private seqNoField As String

    Private userField As String

    ''' <summary>
    ''' The Status child is unqualified and optional, and it is written before Cash because of the
    ''' declaration order.
    ''' </summary>
    Private statusField As StatusType

    ''' <summary>
    ''' Holds a single CashType, as EndCashinResponseType does, rather than the array form used by
    ''' ChangeResponseType.
    ''' </summary>
    Private cashField As CashType

    ''' <summary>
    ''' If this is Nothing, RequireVerifyInfos is left out entirely. When it is set, only the arrays
    ''' that are not Nothing produce wrapper elements inside it.
    ''' </summary>
    Private requireVerifyInfosField As RequireVerifyInfosType

    ''' <summary>
    ''' Like every other result in this file, this is a qualified, integer-typed attribute held as
    ''' text, and it is set and read without any conversion.
    ''' </summary>
    Private resultField As String

    '''<remarks/>
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set(ByVal value As String)
            Me.idField = value
        End Set
    End Property

    '''<remarks/>
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set(ByVal value As String)
            Me.seqNoField = value
        End Set
    End Property

    '''<remarks/>
    Public Property User() As String
        Get
            Return Me.userField
        End Get
        Set(ByVal value As String)
            Me.userField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Status() As StatusType
        Get
            Return Me.statusField
        End Get
        Set(ByVal value As StatusType)
            Me.statusField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Cash() As CashType
        Get
            Return Me.cashField
        End Get
        Set(ByVal value As CashType)
            Me.cashField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property RequireVerifyInfos() As RequireVerifyInfosType
        Get
            Return Me.requireVerifyInfosField
        End Get
        Set(ByVal value As RequireVerifyInfosType)
            Me.requireVerifyInfosField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")> _
    Public Property result() As String
        Get
            Return Me.resultField
        End Get
        Set(ByVal value As String)
            Me.resultField = value
        End Set
    End Property
End Class

End Namespace
