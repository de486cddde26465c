' Defines the XML message shapes for a set of cash-handling operations. Request classes carry Id,
' SeqNo and SessionID. Response classes carry Id, SeqNo, User and an integer-typed result
' attribute. A few operations add payload: a CashType element, arrays of CurrencyType, date and
' time parts, an option type or an amount. Every class is a passive holder: each property reads or
' writes one private field with no checks, so any string, including Nothing, is kept and sent
' exactly as given. The XmlSerializer attributes alone decide the wire form. Nothing here matches
' a response to its request or orders calls; that is left to the code that uses these types.
Namespace com.glory.fcc.service


    ''' <summary>
    ''' Holds one currency entry written entirely as XML attributes rather than child elements.
    ''' Three of its four members (type, fv and piece) are declared with the schema data type
    ''' integer but stored as String, and the class never parses them, so "12", "012" and "abc" are
    ''' all kept unchanged. Instances appear as the Currency items of the DepositCurrency arrays in
    ''' EndReplenishmentFromEntranceResponseType and UpdateManualDepositTotalRequestType.
    ''' SerializableAttribute also lets field-based runtime serializers copy the four private
    ''' fields.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class CurrencyType

        ''' <summary>
        ''' Backing store for the type attribute; it stays Nothing until set, and XmlSerializer
        ''' leaves a Nothing string attribute out of the output instead of writing it empty.
        ''' </summary>
        Private typeField As String

        ''' <summary>
        ''' Backing store for cc, the only CurrencyType member without an integer data type, so
        ''' whatever text is assigned is mapped as a plain string.
        ''' </summary>
        Private ccField As String

        ''' <summary>
        ''' Holds fv as text exactly as assigned; "0100" stays "0100" here even though an integer
        ''' reading of it equals 100, so compare parsed values, not strings.
        ''' </summary>
        Private fvField As String

        ''' <summary>
        ''' Holds piece as text with no sign or range check, so a value such as "-1" is stored and
        ''' sent as given.
        ''' </summary>
        Private pieceField As String

        ''' <summary>
        ''' Bracketed because type is a Visual Basic keyword; the XML name is still type. Form
        ''' Qualified makes the serializer give this attribute the schema namespace with a prefix,
        ''' whereas attributes are normally unqualified.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property [type]() As String
            Get
                Return Me.typeField
            End Get
            Set(ByVal value As String)
                Me.typeField = value
            End Set
        End Property

        ''' <summary>
        ''' Qualified like the other CurrencyType attributes but with no DataType, so no integer
        ''' mapping applies to its text.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
        Public Property cc() As String
            Get
                Return Me.ccField
            End Get
            Set(ByVal value As String)
                Me.ccField = value
            End Set
        End Property

        ''' <summary>
        ''' The accessors are plain pass-through. DebuggerStepThrough on the class makes the
        ''' debugger step over them, so breakpoints belong in the calling code.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property fv() As String
            Get
                Return Me.fvField
            End Get
            Set(ByVal value As String)
                Me.fvField = value
            End Set
        End Property

        ''' <summary>
        ''' Same integer-typed, qualified attribute mapping as fv; an unset value is omitted from
        ''' the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property piece() As String
            Get
                Return Me.pieceField
            End Get
            Set(ByVal value As String)
                Me.pieceField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Request body with the same three members as the start and end replenishment requests. It is
    ''' still its own class, so the XmlTypeAttribute maps it to a separate XML type named after this
    ''' class. No link to an earlier request exists beyond the values the caller copies in.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class ReplenishmentFromEntranceCancelRequestType

        ''' <summary>
        ''' Id has no serialization attribute, so XmlSerializer writes it as a child element named
        ''' Id with the default element form. The same holds for SeqNo and SessionID in this class.
        ''' </summary>
        Private idField As String

        ''' <summary>
        ''' SeqNo is a String, so ordinal comparison puts "10" before "9"; parse it before ordering
        ''' or incrementing.
        ''' </summary>
        Private seqNoField As String

        ''' <summary>
        ''' SessionID appears on every request class in this namespace and on no response class;
        ''' responses return User instead.
        ''' </summary>
        Private sessionIDField As String

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set(ByVal value As String)
                Me.sessionIDField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' The richest response in this namespace. Beside the common Id, SeqNo, User and result
    ''' members, it returns ManualDeposit as text, a DepositCurrency list of CurrencyType entries
    ''' and a Cash element. Each member is independent: setting one never touches another, and
    ''' members the caller never set are simply left out of the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class EndReplenishmentFromEntranceResponseType

        ''' <summary>
        ''' Written as an unqualified-by-attribute child element named Id, like every other
        ''' unattributed String member of these classes.
        ''' </summary>
        Private idField As String

        Private seqNoField As String

        ''' <summary>
        ''' User is an ordinary child element, unlike result, which is an attribute on the response
        ''' element itself.
        ''' </summary>
        Private userField As String

        ''' <summary>
        ''' ManualDeposit is an unattributed String element whose content is not interpreted
        ''' anywhere in these classes.
        ''' </summary>
        Private manualDepositField As String

        ''' <summary>
        ''' The setter stores the caller's array reference, not a copy, so later changes to that
        ''' array's elements show up in this object and in any XML written afterwards.
        ''' </summary>
        Private depositCurrencyField() As CurrencyType

        ''' <summary>
        ''' Holds the Cash element; Nothing means the element is omitted when serialized.
        ''' </summary>
        Private cashField As CashType

        ''' <summary>
        ''' Backing store for the integer-typed result attribute, kept as text like every numeric
        ''' member here.
        ''' </summary>
        Private resultField As String

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set(ByVal value As String)
                Me.userField = value
            End Set
        End Property

        Public Property ManualDeposit() As String
            Get
                Return Me.manualDepositField
            End Get
            Set(ByVal value As String)
                Me.manualDepositField = value
            End Set
        End Property

        ''' <summary>
        ''' Maps the array to a wrapper element named DepositCurrency that holds one Currency child
        ''' per entry, all unqualified. For example, two entries give a DepositCurrency element
        ''' containing two Currency elements, each carrying its type, cc, fv and piece attributes. A
        ''' Nothing array omits the wrapper, and an empty array writes an empty wrapper. With
        ''' IsNullable False, Nothing entries are not written as nil elements.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.Xml.Serialization.XmlArrayItemAttribute("Currency", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=False)>  _
        Public Property DepositCurrency() As CurrencyType()
            Get
                Return Me.depositCurrencyField
            End Get
            Set(ByVal value() As CurrencyType)
                Me.depositCurrencyField = value
            End Set
        End Property

        ''' <summary>
        ''' Form Unqualified writes Cash without the schema namespace, while unattributed siblings
        ''' such as Id keep the default form.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property Cash() As CashType
            Get
                Return Me.cashField
            End Get
            Set(ByVal value As CashType)
                Me.cashField = value
            End Set
        End Property

        ''' <summary>
        ''' result is a qualified attribute with the integer data type on the response element, not
        ''' a child element; its text is returned exactly as read, so callers must parse it before
        ''' any numeric test.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property result() As String
            Get
                Return Me.resultField
            End Get
            Set(ByVal value As String)
                Me.resultField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Request body for ending the replenishment operation; it carries only the three common
    ''' request members and no payload, unlike the matching response, which returns the deposit
    ''' details.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class EndReplenishmentFromEntranceRequestType

        ''' <summary>
        ''' Child element Id, set by the caller; no value is generated here.
        ''' </summary>
        Private idField As String

        Private seqNoField As String

        ''' <summary>
        ''' Sent as a SessionID child element; a Nothing value leaves the element out rather than
        ''' sending it empty.
        ''' </summary>
        Private sessionIDField As String

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set(ByVal value As String)
                Me.sessionIDField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Response to starting the replenishment operation, with only the four common response members
    ''' and no payload. It shares its shape with several other responses but stays a separate class
    ''' so each maps to its own XML type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class StartReplenishmentFromEntranceResponseType

        Private idField As String

        Private seqNoField As String

        ''' <summary>
        ''' User is returned as a plain string element and is not checked against the request's
        ''' SessionID here.
        ''' </summary>
        Private userField As String

        Private resultField As String

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set(ByVal value As String)
                Me.userField = value
            End Set
        End Property

        ''' <summary>
        ''' Same qualified integer attribute as every result in this namespace; an unset value is
        ''' left out of the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property result() As String
            Get
                Return Me.resultField
            End Get
            Set(ByVal value As String)
                Me.resultField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Request body for starting the replenishment operation; its three members carry no payload
    ''' and mirror the cancel and end request classes member for member.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class StartReplenishmentFromEntranceRequestType

        ''' <summary>
        ''' Id, SeqNo and SessionID are plain elements; callers fill all three, since nothing here
        ''' supplies defaults.
        ''' </summary>
        Private idField As String

        Private seqNoField As String

        Private sessionIDField As String

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set(ByVal value As String)
                Me.sessionIDField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Response to the AdjustTime request, holding the common Id, SeqNo, User and result members
    ''' and nothing about the time that was applied.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class AdjustTimeResponseType

        Private idField As String

        Private seqNoField As String

        Private userField As String

        ''' <summary>
        ''' result text, mapped as a qualified integer attribute; parse it before comparing against
        ''' numeric codes.
        ''' </summary>
        Private resultField As String

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set(ByVal value As String)
                Me.userField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property result() As String
            Get
                Return Me.resultField
            End Get
            Set(ByVal value As String)
                Me.resultField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Carries a time of day as three qualified integer attributes with no range checks, so hour
    ''' "25" or minute "-1" is stored as given. Leading zeros survive, so "07" and "7" differ as
    ''' strings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class AdjustTimeTimeType

        ''' <summary>
        ''' Hour text as assigned; the class does not define whether it is on a 12- or 24-hour
        ''' clock.
        ''' </summary>
        Private hourField As String

        ''' <summary>
        ''' Minute text, kept without padding or validation.
        ''' </summary>
        Private minuteField As String

        ''' <summary>
        ''' Second text, kept without padding or validation.
        ''' </summary>
        Private secondField As String

        ''' <summary>
        ''' Each time part is its own qualified attribute on the Time element, so an unset part is
        ''' omitted rather than defaulted to zero.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property hour() As String
            Get
                Return Me.hourField
            End Get
            Set(ByVal value As String)
                Me.hourField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property minute() As String
            Get
                Return Me.minuteField
            End Get
            Set(ByVal value As String)
                Me.minuteField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property second() As String
            Get
                Return Me.secondField
            End Get
            Set(ByVal value As String)
                Me.secondField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Carries a calendar date as three qualified integer attributes declared month, day, year. The
    ''' class never combines them, so an impossible date such as month "2", day "30" is accepted.
    ''' For a date of 5 March 2021 the caller sets month "3", day "5" and year "2021".
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class AdjustTimeDateType

        ''' <summary>
        ''' Month text; no check keeps it within 1 to 12.
        ''' </summary>
        Private monthField As String

        ''' <summary>
        ''' Day text; it is not checked against the month or year.
        ''' </summary>
        Private dayField As String

        ''' <summary>
        ''' Year text, with no assumption about digit count, so "21" and "2021" are both stored.
        ''' </summary>
        Private yearField As String

        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property month() As String
            Get
                Return Me.monthField
            End Get
            Set(ByVal value As String)
                Me.monthField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property day() As String
            Get
                Return Me.dayField
            End Get
            Set(ByVal value As String)
                Me.dayField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property year() As String
            Get
                Return Me.yearField
            End Get
            Set(ByVal value As String)
                Me.yearField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Request body for the AdjustTime operation: the three common request members plus a Date
    ''' element and a Time element built from the two classes above. The date and time parts stay
    ''' separate objects, and either may be left Nothing, in which case its element is simply not
    ''' serialized.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class AdjustTimeRequestType

        Private idField As String

        Private seqNoField As String

        Private sessionIDField As String

        ''' <summary>
        ''' Holds the AdjustTimeDateType instance by reference; changes the caller makes to that
        ''' object after assignment show in this request.
        ''' </summary>
        Private dateField As AdjustTimeDateType

        ''' <summary>
        ''' Holds the AdjustTimeTimeType instance by reference, like the date.
        ''' </summary>
        Private timeField As AdjustTimeTimeType

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set(ByVal value As String)
                Me.sessionIDField = value
            End Set
        End Property

        ''' <summary>
        ''' Bracketed because Date is a Visual Basic keyword and type name; the XML element is still
        ''' named Date and, with Form Unqualified, carries no namespace.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property [Date]() As AdjustTimeDateType
            Get
                Return Me.dateField
            End Get
            Set(ByVal value As AdjustTimeDateType)
                Me.dateField = value
            End Set
        End Property

        ''' <summary>
        ''' Time element, unqualified like Date; its three attributes come from AdjustTimeTimeType.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property Time() As AdjustTimeTimeType
            Get
                Return Me.timeField
            End Get
            Set(ByVal value As AdjustTimeTimeType)
                Me.timeField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Response to the PowerControl request with only the common members; whatever the request
    ''' option asked for is not echoed back here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class PowerControlResponseType

        Private idField As String

        Private seqNoField As String

        Private userField As String

        ''' <summary>
        ''' result text for this response, mapped the same way as every other result attribute.
        ''' </summary>
        Private resultField As String

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set(ByVal value As String)
                Me.userField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property result() As String
            Get
                Return Me.resultField
            End Get
            Set(ByVal value As String)
                Me.resultField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Wraps a single qualified integer attribute named type. The values it may take are not
    ''' defined in this class, and any text is stored.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class PowerControlOptionType

        ''' <summary>
        ''' Option type text, kept as assigned.
        ''' </summary>
        Private typeField As String

        ''' <summary>
        ''' Bracketed because type is a keyword; the attribute name stays type and carries the
        ''' schema-namespace prefix.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property [type]() As String
            Get
                Return Me.typeField
            End Get
            Set(ByVal value As String)
                Me.typeField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Request body for the PowerControl operation: the three common request members plus an Option
    ''' element of PowerControlOptionType. A Nothing option is omitted from the XML, not replaced by
    ''' a default.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class PowerControlRequestType

        Private idField As String

        Private seqNoField As String

        Private sessionIDField As String

        ''' <summary>
        ''' Holds the PowerControlOptionType instance; the option classes of the two operations are
        ''' not interchangeable, since each property is typed to its own class.
        ''' </summary>
        Private optionField As PowerControlOptionType

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set(ByVal value As String)
                Me.sessionIDField = value
            End Set
        End Property

        ''' <summary>
        ''' Bracketed because Option is a Visual Basic keyword; the element name stays Option and is
        ''' written unqualified.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property [Option]() As PowerControlOptionType
            Get
                Return Me.optionField
            End Get
            Set(ByVal value As PowerControlOptionType)
                Me.optionField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Response to the DisableDenom request with the four common response members only.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class DisableDenomResponseType

        Private idField As String

        Private seqNoField As String

        Private userField As String

        ''' <summary>
        ''' result text, kept as received; an unset value is not written.
        ''' </summary>
        Private resultField As String

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set(ByVal value As String)
                Me.userField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property result() As String
            Get
                Return Me.resultField
            End Get
            Set(ByVal value As String)
                Me.resultField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Request body for the DisableDenom operation: the three common request members plus a Cash
    ''' element of CashType. It has exactly the same members as EnableDenomRequestType, so the XML
    ''' type name alone, set by the class, tells the two requests apart.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class DisableDenomRequestType

        Private idField As String

        Private seqNoField As String

        Private sessionIDField As String

        ''' <summary>
        ''' Holds the CashType sent with the request; the request class reads nothing inside it.
        ''' </summary>
        Private cashField As CashType

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set(ByVal value As String)
                Me.sessionIDField = value
            End Set
        End Property

        ''' <summary>
        ''' Cash is written as an unqualified element; Nothing leaves the element out.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property Cash() As CashType
            Get
                Return Me.cashField
            End Get
            Set(ByVal value As CashType)
                Me.cashField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Response to the EnableDenom request with the four common response members only.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class EnableDenomResponseType

        Private idField As String

        Private seqNoField As String

        Private userField As String

        ''' <summary>
        ''' result text, mapped as a qualified integer attribute.
        ''' </summary>
        Private resultField As String

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set(ByVal value As String)
                Me.userField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property result() As String
            Get
                Return Me.resultField
            End Get
            Set(ByVal value As String)
                Me.resultField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Request body for the EnableDenom operation, member for member the same as
    ''' DisableDenomRequestType, including the CashType payload.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class EnableDenomRequestType

        Private idField As String

        Private seqNoField As String

        Private sessionIDField As String

        ''' <summary>
        ''' Holds the CashType payload by reference.
        ''' </summary>
        Private cashField As CashType

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set(ByVal value As String)
                Me.sessionIDField = value
            End Set
        End Property

        ''' <summary>
        ''' Unqualified Cash element, omitted when Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property Cash() As CashType
            Get
                Return Me.cashField
            End Get
            Set(ByVal value As CashType)
                Me.cashField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Response to the ReturnCash request with only the common members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class ReturnCashResponseType

        Private idField As String

        Private seqNoField As String

        Private userField As String

        ''' <summary>
        ''' result text for this response, unparsed.
        ''' </summary>
        Private resultField As String

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set(ByVal value As String)
                Me.userField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property result() As String
            Get
                Return Me.resultField
            End Get
            Set(ByVal value As String)
                Me.resultField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Same single-attribute shape as PowerControlOptionType but a separate class, so the two
    ''' cannot be passed for each other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class ReturnCashOptionType

        ''' <summary>
        ''' Text of the type attribute, stored as given with no check against any list of values.
        ''' </summary>
        Private typeField As String

        ''' <summary>
        ''' Bracketed keyword name; written as a qualified integer-typed attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property [type]() As String
            Get
                Return Me.typeField
            End Get
            Set(ByVal value As String)
                Me.typeField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Request body for the ReturnCash operation: the three common request members plus an Option
    ''' element of ReturnCashOptionType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class ReturnCashRequestType

        Private idField As String

        Private seqNoField As String

        Private sessionIDField As String

        ''' <summary>
        ''' Holds the option object; Nothing means no Option element is sent.
        ''' </summary>
        Private optionField As ReturnCashOptionType

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set(ByVal value As String)
                Me.sessionIDField = value
            End Set
        End Property

        ''' <summary>
        ''' Bracketed because Option is a keyword; serialized as an unqualified element named
        ''' Option.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property [Option]() As ReturnCashOptionType
            Get
                Return Me.optionField
            End Get
            Set(ByVal value As ReturnCashOptionType)
                Me.optionField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Response to the RefreshSalesTotal request with only the common members; it returns no total.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class RefreshSalesTotalResponseType

        Private idField As String

        Private seqNoField As String

        Private userField As String

        ''' <summary>
        ''' result text; parse it before numeric tests.
        ''' </summary>
        Private resultField As String

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set(ByVal value As String)
                Me.userField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property result() As String
            Get
                Return Me.resultField
            End Get
            Set(ByVal value As String)
                Me.resultField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Request body for the RefreshSalesTotal operation: the three common request members plus an
    ''' Amount element. Amount is a String with no attribute, so it is written as a plain child
    ''' element. The class does no arithmetic or formatting on it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class RefreshSalesTotalRequestType

        Private idField As String

        Private seqNoField As String

        Private sessionIDField As String

        ''' <summary>
        ''' The amount as text; since nothing here formats numbers, a culture-specific value such as
        ''' "1,5" passes through unchanged, so the caller must choose the format.
        ''' </summary>
        Private amountField As String

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set(ByVal value As String)
                Me.sessionIDField = value
            End Set
        End Property

        ''' <summary>
        ''' Plain String element; a Nothing amount omits the element rather than sending zero.
        ''' </summary>
        Public Property Amount() As String
            Get
                Return Me.amountField
            End Get
            Set(ByVal value As String)
                Me.amountField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Response to the UpdateManualDepositTotal request with only the common members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class UpdateManualDepositTotalResponseType

        Private idField As String

        Private seqNoField As String

        Private userField As String

        ''' <summary>
        ''' result text, mapped as a qualified integer attribute.
        ''' </summary>
        Private resultField As String

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set(ByVal value As String)
                Me.userField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property result() As String
            Get
                Return Me.resultField
            End Get
            Set(ByVal value As String)
                Me.resultField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Pairs an amount with a currency code: Amount is a child element, while cc is a qualified
    ''' attribute on the same ForeignAmount element. Neither is parsed or checked against the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class ForeignAmountType

        ''' <summary>
        ''' Amount text kept as assigned, with no number format imposed.
        ''' </summary>
        Private amountField As String

        ''' <summary>
        ''' Currency code text with no data type, so any string is mapped.
        ''' </summary>
        Private ccField As String

        Public Property Amount() As String
            Get
                Return Me.amountField
            End Get
            Set(ByVal value As String)
                Me.amountField = value
            End Set
        End Property

        ''' <summary>
        ''' Qualified attribute, so cc carries the schema-namespace prefix, matching cc on
        ''' CurrencyType.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
        Public Property cc() As String
            Get
                Return Me.ccField
            End Get
            Set(ByVal value As String)
                Me.ccField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Request body for the UpdateManualDepositTotal operation. Beside the three common request
    ''' members it carries an Amount element, a DepositCurrency list of CurrencyType entries and a
    ''' ForeignAmount element. No rule here requires Amount to match the currency entries, so the
    ''' caller must keep them consistent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class UpdateManualDepositTotalRequestType

        Private idField As String

        Private seqNoField As String

        Private sessionIDField As String

        ''' <summary>
        ''' Amount text for the total, separate from the Amount inside ForeignAmount.
        ''' </summary>
        Private amountField As String

        ''' <summary>
        ''' Stores the caller's array reference, as in EndReplenishmentFromEntranceResponseType, so
        ''' later edits to the array show through.
        ''' </summary>
        Private depositCurrencyField() As CurrencyType

        Private foreignAmountField As ForeignAmountType

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set(ByVal value As String)
                Me.sessionIDField = value
            End Set
        End Property

        Public Property Amount() As String
            Get
                Return Me.amountField
            End Get
            Set(ByVal value As String)
                Me.amountField = value
            End Set
        End Property

        ''' <summary>
        ''' Same wrapper-and-items mapping as the response's DepositCurrency: one unqualified
        ''' Currency child per entry, the wrapper omitted when the array is Nothing, an empty
        ''' wrapper for an empty array, and no nil elements for Nothing entries.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.Xml.Serialization.XmlArrayItemAttribute("Currency", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=False)>  _
        Public Property DepositCurrency() As CurrencyType()
            Get
                Return Me.depositCurrencyField
            End Get
            Set(ByVal value() As CurrencyType)
                Me.depositCurrencyField = value
            End Set
        End Property

        ''' <summary>
        ''' ForeignAmount is written as an unqualified element holding its own Amount child and cc
        ''' attribute; Nothing omits it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ForeignAmount() As ForeignAmountType
            Get
                Return Me.foreignAmountField
            End Get
            Set(ByVal value As ForeignAmountType)
                Me.foreignAmountField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Response to the StartLogread request with only the common members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class StartLogreadResponseType

        Private idField As String

        Private seqNoField As String

        Private userField As String

        ''' <summary>
        ''' result text, mapped the same way as every result attribute here.
        ''' </summary>
        Private resultField As String

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set(ByVal value As String)
                Me.userField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
        Public Property result() As String
            Get
                Return Me.resultField
            End Get
            Set(ByVal value As String)
                Me.resultField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Request body for the StartLogread operation, carrying only the three common request members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class StartLogreadRequestType

        Private idField As String

        Private seqNoField As String

        ''' <summary>
        ''' SessionID text, sent as a child element when set.
        ''' </summary>
        Private sessionIDField As String

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set(ByVal value As String)
                Me.sessionIDField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Response with only the common members, mapped to its own XML type named after this class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class StartDownloadResponseType

        Private idField As String

        Private seqNoField As String

        Private userField As String

        ''' <summary>
        ''' Backing store for the result attribute, unparsed text.
        ''' </summary>
        Private resultField As String

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(ByVal value As String)
                Me.seqNoField = value
            End Set
        End Property

        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set(ByVal value As String)
                Me.userField = value
            End Set
        End Property

        ''' <summary>
        ''' Qualified integer-typed result attribute; as everywhere in this namespace, callers must
        ''' parse the string themselves.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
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
