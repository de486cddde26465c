' Defines the message classes a SOAP client exchanges as XML: request and response bodies for
' logging a user in and out, querying ROM versions, event-notification status, event
' unregistration and starting a download. Every class is plain state, with private backing fields
' exposed through pass-through properties and no validation, defaults or behavior. The XML
' serializer drives all data flow: it creates instances through the implicit parameterless
' constructor and reads or writes each public read/write property by name. RomVersionResponseType
' and EventNotificationStatusResponseType are the only classes that nest other classes from this
' file. Instances share no state, and no call order is required.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace com.glory.fcc.service

    ''' <summary>
    ''' Request body holding Id, SeqNo and SessionID as plain strings. It has the same members as
    ''' RomVersionRequestType, but it is a distinct class with no shared base, so a change to one
    ''' does not carry over to the other. XmlType places the child elements in the schema namespace
    ''' it names, so a peer that sends these elements without that namespace will not have them
    ''' matched.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class StartDownloadRequestType

        ''' <summary>
        ''' Backing fields keep whatever string the caller or the serializer assigns, Nothing
        ''' included. A field left as Nothing makes the serializer omit that element entirely
        ''' instead of writing an empty one.
        ''' </summary>
        Private idField As String

        ''' <summary>
        ''' SeqNo is held as text with no numeric meaning here. Nothing in this class increments it
        ''' or pairs a response with its request, so callers that match responses by SeqNo must do
        ''' that themselves.
        ''' </summary>
        Private seqNoField As String

        Private sessionIDField As String

        ''' <summary>
        ''' The XML element name comes straight from the property name, so renaming Id, SeqNo or
        ''' SessionID changes the wire format. Get and Set must both stay public, because the
        ''' serializer ignores read-only properties of simple types.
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

        ''' <summary>
        ''' No format or length is enforced on SessionID. An empty string is written as an empty
        ''' element, which differs from Nothing, which omits the element altogether.
        ''' </summary>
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
    ''' Version block with four string members, carried inside RomVersionResponseType as its RCW100
    ''' element. The parent writes that wrapper element unqualified, while these inner members still
    ''' take the namespace from this class's XmlType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class RCW100RomVerType

        ''' <summary>
        ''' Each version value is stored as an opaque string. Nothing here parses, trims or compares
        ''' it, so a caller that orders or compares versions must parse them itself.
        ''' </summary>
        Private cV_APField As String

        Private cV_COUNTRYField As String

        Private mAIN_APField As String

        ''' <summary>
        ''' SPEC_INFO and MAIN_AP also appear in RBW100RomVerType and RBW100HVE200RomVerType as
        ''' separate properties. The classes share no base type or interface, so code that reads
        ''' these values has to handle each class on its own.
        ''' </summary>
        Private sPEC_INFOField As String

        ''' <summary>
        ''' Underscored names are written verbatim as XML element names. Casing and underscores must
        ''' match the peer exactly, or the value deserializes as Nothing without raising an error.
        ''' </summary>
        Public Property CV_AP() As String
            Get
                Return Me.cV_APField
            End Get
            Set
                Me.cV_APField = value
            End Set
        End Property

        Public Property CV_COUNTRY() As String
            Get
                Return Me.cV_COUNTRYField
            End Get
            Set
                Me.cV_COUNTRYField = value
            End Set
        End Property

        Public Property MAIN_AP() As String
            Get
                Return Me.mAIN_APField
            End Get
            Set
                Me.mAIN_APField = value
            End Set
        End Property

        Public Property SPEC_INFO() As String
            Get
                Return Me.sPEC_INFOField
            End Get
            Set
                Me.sPEC_INFOField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Version block with eighteen string members, second in size only to RBW100RomVerType. The
    ''' serializer writes elements in declaration order, so inserting or moving a property changes
    ''' the sequence that a strict schema reader expects.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class RBW100HVE200RomVerType

        ''' <summary>
        ''' The member set overlaps with RBW100RomVerType but is not the same. This class adds
        ''' BV_SNAP, FPGA, BV_SETTINGVALUE, UN_OPALL1 and UN_OPALL2, and lacks BV_DL, BV_FORMAT,
        ''' PLD1, PLD2, FPGA1, FPGA2 and UN_SERIAL, so the two cannot be copied member for member.
        ''' </summary>
        Private bV_GENERAL1Field As String

        Private bV_GENERAL2Field As String

        Private iPLField As String

        Private bV_APField As String

        Private bV_SNAPField As String

        ''' <summary>
        ''' FPGA is a single member here, while RBW100RomVerType has FPGA1, FPGA2, PLD1 and PLD2
        ''' instead. There is no one-to-one member match between them.
        ''' </summary>
        Private fPGAField As String

        Private bV_PARAM1Field As String

        Private bV_PARAM2Field As String

        ''' <summary>
        ''' This element name is unique among the version classes. Similar-looking names elsewhere,
        ''' such as BV_SET and BVSetting, are different XML elements and cannot be used in its
        ''' place.
        ''' </summary>
        Private bV_SETTINGVALUEField As String

        ''' <summary>
        ''' UN_OPALL1 and UN_OPALL2 exist only in this class. Each pair member is serialized as its
        ''' own element and can be present or absent independently.
        ''' </summary>
        Private uN_OPALL1Field As String

        Private uN_OPALL2Field As String

        Private uN_GENERALField As String

        Private uN_FUNCField As String

        Private uN_CCField As String

        Private uN_CMBField As String

        Private mAIN_APField As String

        Private cOLLECT_SERIALField As String

        Private sPEC_INFOField As String

        ''' <summary>
        ''' Each property just stores and returns its field. There is no trimming, no change
        ''' notification and no cross-field check, so whatever is assigned is written back
        ''' unchanged.
        ''' </summary>
        Public Property BV_GENERAL1() As String
            Get
                Return Me.bV_GENERAL1Field
            End Get
            Set
                Me.bV_GENERAL1Field = value
            End Set
        End Property

        Public Property BV_GENERAL2() As String
            Get
                Return Me.bV_GENERAL2Field
            End Get
            Set
                Me.bV_GENERAL2Field = value
            End Set
        End Property

        Public Property IPL() As String
            Get
                Return Me.iPLField
            End Get
            Set
                Me.iPLField = value
            End Set
        End Property

        Public Property BV_AP() As String
            Get
                Return Me.bV_APField
            End Get
            Set
                Me.bV_APField = value
            End Set
        End Property

        Public Property BV_SNAP() As String
            Get
                Return Me.bV_SNAPField
            End Get
            Set
                Me.bV_SNAPField = value
            End Set
        End Property

        Public Property FPGA() As String
            Get
                Return Me.fPGAField
            End Get
            Set
                Me.fPGAField = value
            End Set
        End Property

        Public Property BV_PARAM1() As String
            Get
                Return Me.bV_PARAM1Field
            End Get
            Set
                Me.bV_PARAM1Field = value
            End Set
        End Property

        Public Property BV_PARAM2() As String
            Get
                Return Me.bV_PARAM2Field
            End Get
            Set
                Me.bV_PARAM2Field = value
            End Set
        End Property

        Public Property BV_SETTINGVALUE() As String
            Get
                Return Me.bV_SETTINGVALUEField
            End Get
            Set
                Me.bV_SETTINGVALUEField = value
            End Set
        End Property

        Public Property UN_OPALL1() As String
            Get
                Return Me.uN_OPALL1Field
            End Get
            Set
                Me.uN_OPALL1Field = value
            End Set
        End Property

        Public Property UN_OPALL2() As String
            Get
                Return Me.uN_OPALL2Field
            End Get
            Set
                Me.uN_OPALL2Field = value
            End Set
        End Property

        Public Property UN_GENERAL() As String
            Get
                Return Me.uN_GENERALField
            End Get
            Set
                Me.uN_GENERALField = value
            End Set
        End Property

        Public Property UN_FUNC() As String
            Get
                Return Me.uN_FUNCField
            End Get
            Set
                Me.uN_FUNCField = value
            End Set
        End Property

        Public Property UN_CC() As String
            Get
                Return Me.uN_CCField
            End Get
            Set
                Me.uN_CCField = value
            End Set
        End Property

        Public Property UN_CMB() As String
            Get
                Return Me.uN_CMBField
            End Get
            Set
                Me.uN_CMBField = value
            End Set
        End Property

        Public Property MAIN_AP() As String
            Get
                Return Me.mAIN_APField
            End Get
            Set
                Me.mAIN_APField = value
            End Set
        End Property

        Public Property COLLECT_SERIAL() As String
            Get
                Return Me.cOLLECT_SERIALField
            End Get
            Set
                Me.cOLLECT_SERIALField = value
            End Set
        End Property

        ''' <summary>
        ''' SPEC_INFO is declared last, so it is also the last child element written. Any new member
        ''' added below it will be emitted after it.
        ''' </summary>
        Public Property SPEC_INFO() As String
            Get
                Return Me.sPEC_INFOField
            End Get
            Set
                Me.sPEC_INFOField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Largest version block, with twenty string members, carried as the RBW100 element of
    ''' RomVersionResponseType. Like the other version classes, it has no behavior, and every member
    ''' is optional in practice because a Nothing value is simply left out of the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class RBW100RomVerType

        Private bV_GENERAL1Field As String

        Private bV_GENERAL2Field As String

        Private iPLField As String

        ''' <summary>
        ''' BV_DL is also a member name in RZ100RomVerType and RZ50RomVerType. It produces the same
        ''' element name there, but the classes are unrelated types.
        ''' </summary>
        Private bV_DLField As String

        Private bV_APField As String

        Private bV_PARAM1Field As String

        Private bV_PARAM2Field As String

        Private bV_FORMATField As String

        ''' <summary>
        ''' PLD1/FPGA1 and PLD2/FPGA2 are declared as interleaved pairs. That declaration order is
        ''' the element order on the wire, so regrouping them changes the output.
        ''' </summary>
        Private pLD1Field As String

        Private fPGA1Field As String

        Private pLD2Field As String

        Private fPGA2Field As String

        Private uN_GENERALField As String

        Private uN_FUNCField As String

        ''' <summary>
        ''' UN_SERIAL appears only in this class. COLLECT_SERIAL below is a separate element with a
        ''' different name.
        ''' </summary>
        Private uN_SERIALField As String

        Private uN_CCField As String

        Private uN_CMBField As String

        ''' <summary>
        ''' MAIN_AP, COLLECT_SERIAL and SPEC_INFO close this class in the same order as in
        ''' RBW100HVE200RomVerType, so both blocks end with the same three element names.
        ''' </summary>
        Private mAIN_APField As String

        Private cOLLECT_SERIALField As String

        Private sPEC_INFOField As String

        Public Property BV_GENERAL1() As String
            Get
                Return Me.bV_GENERAL1Field
            End Get
            Set
                Me.bV_GENERAL1Field = value
            End Set
        End Property

        Public Property BV_GENERAL2() As String
            Get
                Return Me.bV_GENERAL2Field
            End Get
            Set
                Me.bV_GENERAL2Field = value
            End Set
        End Property

        Public Property IPL() As String
            Get
                Return Me.iPLField
            End Get
            Set
                Me.iPLField = value
            End Set
        End Property

        Public Property BV_DL() As String
            Get
                Return Me.bV_DLField
            End Get
            Set
                Me.bV_DLField = value
            End Set
        End Property

        Public Property BV_AP() As String
            Get
                Return Me.bV_APField
            End Get
            Set
                Me.bV_APField = value
            End Set
        End Property

        Public Property BV_PARAM1() As String
            Get
                Return Me.bV_PARAM1Field
            End Get
            Set
                Me.bV_PARAM1Field = value
            End Set
        End Property

        Public Property BV_PARAM2() As String
            Get
                Return Me.bV_PARAM2Field
            End Get
            Set
                Me.bV_PARAM2Field = value
            End Set
        End Property

        Public Property BV_FORMAT() As String
            Get
                Return Me.bV_FORMATField
            End Get
            Set
                Me.bV_FORMATField = value
            End Set
        End Property

        Public Property PLD1() As String
            Get
                Return Me.pLD1Field
            End Get
            Set
                Me.pLD1Field = value
            End Set
        End Property

        Public Property FPGA1() As String
            Get
                Return Me.fPGA1Field
            End Get
            Set
                Me.fPGA1Field = value
            End Set
        End Property

        Public Property PLD2() As String
            Get
                Return Me.pLD2Field
            End Get
            Set
                Me.pLD2Field = value
            End Set
        End Property

        Public Property FPGA2() As String
            Get
                Return Me.fPGA2Field
            End Get
            Set
                Me.fPGA2Field = value
            End Set
        End Property

        Public Property UN_GENERAL() As String
            Get
                Return Me.uN_GENERALField
            End Get
            Set
                Me.uN_GENERALField = value
            End Set
        End Property

        Public Property UN_FUNC() As String
            Get
                Return Me.uN_FUNCField
            End Get
            Set
                Me.uN_FUNCField = value
            End Set
        End Property

        Public Property UN_SERIAL() As String
            Get
                Return Me.uN_SERIALField
            End Get
            Set
                Me.uN_SERIALField = value
            End Set
        End Property

        Public Property UN_CC() As String
            Get
                Return Me.uN_CCField
            End Get
            Set
                Me.uN_CCField = value
            End Set
        End Property

        Public Property UN_CMB() As String
            Get
                Return Me.uN_CMBField
            End Get
            Set
                Me.uN_CMBField = value
            End Set
        End Property

        Public Property MAIN_AP() As String
            Get
                Return Me.mAIN_APField
            End Get
            Set
                Me.mAIN_APField = value
            End Set
        End Property

        Public Property COLLECT_SERIAL() As String
            Get
                Return Me.cOLLECT_SERIALField
            End Get
            Set
                Me.cOLLECT_SERIALField = value
            End Set
        End Property

        ''' <summary>
        ''' As in every version class, a Nothing value here leaves the SPEC_INFO element out on
        ''' serialization, and a missing element leaves this property Nothing after deserialization.
        ''' </summary>
        Public Property SPEC_INFO() As String
            Get
                Return Me.sPEC_INFOField
            End Get
            Set
                Me.sPEC_INFOField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Version block with seventeen string members, carried as the RZ100 element of
    ''' RomVersionResponseType. Its member set is a superset of RZ50RomVerType's, adding ESCROW and
    ''' the odd-numbered CST members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class RZ100RomVerType

        Private uP_APLField As String

        ''' <summary>
        ''' ESCROW exists only in this class among the version blocks.
        ''' </summary>
        Private eSCROWField As String

        Private bV_CONTROLField As String

        Private bV_DLField As String

        Private bV_SETField As String

        Private bV_FORMATField As String

        Private bV_PLDField As String

        Private lOW_APLField As String

        ''' <summary>
        ''' Eight separate CST members are used rather than a collection, so each one serializes as
        ''' its own element. A missing one stays Nothing independently of the others.
        ''' </summary>
        Private cST1Field As String

        Private cST2Field As String

        Private cST3Field As String

        Private cST4Field As String

        Private cST5Field As String

        Private cST6Field As String

        Private cST7Field As String

        Private cST8Field As String

        ''' <summary>
        ''' COLLECT is a different element name from COLLECT_SERIAL in the RBW100 classes, so values
        ''' do not map between them by name.
        ''' </summary>
        Private cOLLECTField As String

        Public Property UP_APL() As String
            Get
                Return Me.uP_APLField
            End Get
            Set
                Me.uP_APLField = value
            End Set
        End Property

        Public Property ESCROW() As String
            Get
                Return Me.eSCROWField
            End Get
            Set
                Me.eSCROWField = value
            End Set
        End Property

        Public Property BV_CONTROL() As String
            Get
                Return Me.bV_CONTROLField
            End Get
            Set
                Me.bV_CONTROLField = value
            End Set
        End Property

        Public Property BV_DL() As String
            Get
                Return Me.bV_DLField
            End Get
            Set
                Me.bV_DLField = value
            End Set
        End Property

        Public Property BV_SET() As String
            Get
                Return Me.bV_SETField
            End Get
            Set
                Me.bV_SETField = value
            End Set
        End Property

        Public Property BV_FORMAT() As String
            Get
                Return Me.bV_FORMATField
            End Get
            Set
                Me.bV_FORMATField = value
            End Set
        End Property

        Public Property BV_PLD() As String
            Get
                Return Me.bV_PLDField
            End Get
            Set
                Me.bV_PLDField = value
            End Set
        End Property

        Public Property LOW_APL() As String
            Get
                Return Me.lOW_APLField
            End Get
            Set
                Me.lOW_APLField = value
            End Set
        End Property

        Public Property CST1() As String
            Get
                Return Me.cST1Field
            End Get
            Set
                Me.cST1Field = value
            End Set
        End Property

        Public Property CST2() As String
            Get
                Return Me.cST2Field
            End Get
            Set
                Me.cST2Field = value
            End Set
        End Property

        Public Property CST3() As String
            Get
                Return Me.cST3Field
            End Get
            Set
                Me.cST3Field = value
            End Set
        End Property

        Public Property CST4() As String
            Get
                Return Me.cST4Field
            End Get
            Set
                Me.cST4Field = value
            End Set
        End Property

        Public Property CST5() As String
            Get
                Return Me.cST5Field
            End Get
            Set
                Me.cST5Field = value
            End Set
        End Property

        Public Property CST6() As String
            Get
                Return Me.cST6Field
            End Get
            Set
                Me.cST6Field = value
            End Set
        End Property

        Public Property CST7() As String
            Get
                Return Me.cST7Field
            End Get
            Set
                Me.cST7Field = value
            End Set
        End Property

        Public Property CST8() As String
            Get
                Return Me.cST8Field
            End Get
            Set
                Me.cST8Field = value
            End Set
        End Property

        Public Property COLLECT() As String
            Get
                Return Me.cOLLECTField
            End Get
            Set
                Me.cOLLECTField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Version block with twelve string members, carried as the RZ50 element of
    ''' RomVersionResponseType. It matches RZ100RomVerType except that ESCROW, CST1, CST3, CST5 and
    ''' CST7 are absent. The remaining names keep their numbering, so shared members produce
    ''' identical element names in both classes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class RZ50RomVerType

        Private uP_APLField As String

        Private bV_CONTROLField As String

        Private bV_DLField As String

        Private bV_SETField As String

        Private bV_FORMATField As String

        Private bV_PLDField As String

        Private lOW_APLField As String

        ''' <summary>
        ''' CST2, CST4, CST6 and CST8 keep the same names they have in RZ100RomVerType. A value
        ''' copied between the two classes therefore lands in an element with the same name.
        ''' </summary>
        Private cST2Field As String

        Private cST4Field As String

        Private cST6Field As String

        Private cST8Field As String

        Private cOLLECTField As String

        Public Property UP_APL() As String
            Get
                Return Me.uP_APLField
            End Get
            Set
                Me.uP_APLField = value
            End Set
        End Property

        Public Property BV_CONTROL() As String
            Get
                Return Me.bV_CONTROLField
            End Get
            Set
                Me.bV_CONTROLField = value
            End Set
        End Property

        Public Property BV_DL() As String
            Get
                Return Me.bV_DLField
            End Get
            Set
                Me.bV_DLField = value
            End Set
        End Property

        Public Property BV_SET() As String
            Get
                Return Me.bV_SETField
            End Get
            Set
                Me.bV_SETField = value
            End Set
        End Property

        Public Property BV_FORMAT() As String
            Get
                Return Me.bV_FORMATField
            End Get
            Set
                Me.bV_FORMATField = value
            End Set
        End Property

        Public Property BV_PLD() As String
            Get
                Return Me.bV_PLDField
            End Get
            Set
                Me.bV_PLDField = value
            End Set
        End Property

        Public Property LOW_APL() As String
            Get
                Return Me.lOW_APLField
            End Get
            Set
                Me.lOW_APLField = value
            End Set
        End Property

        Public Property CST2() As String
            Get
                Return Me.cST2Field
            End Get
            Set
                Me.cST2Field = value
            End Set
        End Property

        Public Property CST4() As String
            Get
                Return Me.cST4Field
            End Get
            Set
                Me.cST4Field = value
            End Set
        End Property

        Public Property CST6() As String
            Get
                Return Me.cST6Field
            End Get
            Set
                Me.cST6Field = value
            End Set
        End Property

        Public Property CST8() As String
            Get
                Return Me.cST8Field
            End Get
            Set
                Me.cST8Field = value
            End Set
        End Property

        Public Property COLLECT() As String
            Get
                Return Me.cOLLECTField
            End Get
            Set
                Me.cOLLECTField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Small version block with five string members, carried as the RCW8X element of
    ''' RomVersionResponseType. It shares AP, Boot, IPL and FPGA with RBW10RomVerType but has one BV
    ''' member where that class has five BV-prefixed members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class RCW8XRomVerType

        Private apField As String

        ''' <summary>
        ''' BV is a single value here, with no equivalent split into control, download, setting,
        ''' format or PLD members as in RBW10RomVerType.
        ''' </summary>
        Private bvField As String

        Private bootField As String

        Private iPLField As String

        Private fPGAField As String

        Public Property AP() As String
            Get
                Return Me.apField
            End Get
            Set
                Me.apField = value
            End Set
        End Property

        Public Property BV() As String
            Get
                Return Me.bvField
            End Get
            Set
                Me.bvField = value
            End Set
        End Property

        Public Property Boot() As String
            Get
                Return Me.bootField
            End Get
            Set
                Me.bootField = value
            End Set
        End Property

        Public Property IPL() As String
            Get
                Return Me.iPLField
            End Get
            Set
                Me.iPLField = value
            End Set
        End Property

        Public Property FPGA() As String
            Get
                Return Me.fPGAField
            End Get
            Set
                Me.fPGAField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Version block with nine string members, carried as the RBW10 element of
    ''' RomVersionResponseType. Its names use mixed case without underscores (BVControl,
    ''' BVDownload), unlike the underscored upper-case names in the RZ classes, so the XML element
    ''' names differ even where the words look alike.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class RBW10RomVerType

        Private apField As String

        ''' <summary>
        ''' Element names are case-sensitive: BVControl here and BV_CONTROL in the RZ classes are
        ''' different elements, and a peer using the wrong spelling leaves the property Nothing.
        ''' </summary>
        Private bVControlField As String

        Private bVDownloadField As String

        Private bVSettingField As String

        Private bVFormatField As String

        Private bVPLDField As String

        Private bootField As String

        Private iPLField As String

        Private fPGAField As String

        Public Property AP() As String
            Get
                Return Me.apField
            End Get
            Set
                Me.apField = value
            End Set
        End Property

        Public Property BVControl() As String
            Get
                Return Me.bVControlField
            End Get
            Set
                Me.bVControlField = value
            End Set
        End Property

        Public Property BVDownload() As String
            Get
                Return Me.bVDownloadField
            End Get
            Set
                Me.bVDownloadField = value
            End Set
        End Property

        Public Property BVSetting() As String
            Get
                Return Me.bVSettingField
            End Get
            Set
                Me.bVSettingField = value
            End Set
        End Property

        Public Property BVFormat() As String
            Get
                Return Me.bVFormatField
            End Get
            Set
                Me.bVFormatField = value
            End Set
        End Property

        Public Property BVPLD() As String
            Get
                Return Me.bVPLDField
            End Get
            Set
                Me.bVPLDField = value
            End Set
        End Property

        Public Property Boot() As String
            Get
                Return Me.bootField
            End Get
            Set
                Me.bootField = value
            End Set
        End Property

        Public Property IPL() As String
            Get
                Return Me.iPLField
            End Get
            Set
                Me.iPLField = value
            End Set
        End Property

        Public Property FPGA() As String
            Get
                Return Me.fPGAField
            End Get
            Set
                Me.fPGAField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Response body for a ROM version query. Id, SeqNo and User come first, then CUTE, KERNEL,
    ''' UBOOT and SUBCPU as top-level strings, then seven optional per-model version blocks, then
    ''' the result attribute. Nothing in the class restricts how many blocks are filled in, so
    ''' callers must null-check each block rather than assume exactly one is present.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class RomVersionResponseType

        Private idField As String

        Private seqNoField As String

        Private userField As String

        ''' <summary>
        ''' These four version values sit directly on the response rather than inside a model block.
        ''' They are read and written regardless of which model blocks are present.
        ''' </summary>
        Private cUTEField As String

        Private kERNELField As String

        Private uBOOTField As String

        Private sUBCPUField As String

        ''' <summary>
        ''' Each model block field stays Nothing unless its element is present in the received XML.
        ''' On serialization, a Nothing block is omitted entirely rather than written empty.
        ''' </summary>
        Private rBW10Field As RBW10RomVerType

        Private rCW8XField As RCW8XRomVerType

        Private rZ50Field As RZ50RomVerType

        Private rZ100Field As RZ100RomVerType

        Private rBW100Field As RBW100RomVerType

        Private rBW100HVE200Field As RBW100HVE200RomVerType

        Private rCW100Field As RCW100RomVerType

        ''' <summary>
        ''' Holds the text of the result attribute, not a parsed number.
        ''' </summary>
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

        Public Property CUTE() As String
            Get
                Return Me.cUTEField
            End Get
            Set
                Me.cUTEField = value
            End Set
        End Property

        Public Property KERNEL() As String
            Get
                Return Me.kERNELField
            End Get
            Set
                Me.kERNELField = value
            End Set
        End Property

        Public Property UBOOT() As String
            Get
                Return Me.uBOOTField
            End Get
            Set
                Me.uBOOTField = value
            End Set
        End Property

        Public Property SUBCPU() As String
            Get
                Return Me.sUBCPUField
            End Get
            Set
                Me.sUBCPUField = value
            End Set
        End Property

        ''' <summary>
        ''' Unlike the string members above, which take the class's namespace, this element is
        ''' written and matched with no namespace. If a peer qualifies it, the serializer does not
        ''' recognize it and RBW10 stays Nothing without an exception. The same Form setting is
        ''' repeated on each model block below.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property RBW10() As RBW10RomVerType
            Get
                Return Me.rBW10Field
            End Get
            Set
                Me.rBW10Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property RCW8X() As RCW8XRomVerType
            Get
                Return Me.rCW8XField
            End Get
            Set
                Me.rCW8XField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property RZ50() As RZ50RomVerType
            Get
                Return Me.rZ50Field
            End Get
            Set
                Me.rZ50Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property RZ100() As RZ100RomVerType
            Get
                Return Me.rZ100Field
            End Get
            Set
                Me.rZ100Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property RBW100() As RBW100RomVerType
            Get
                Return Me.rBW100Field
            End Get
            Set
                Me.rBW100Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property RBW100HVE200() As RBW100HVE200RomVerType
            Get
                Return Me.rBW100HVE200Field
            End Get
            Set
                Me.rBW100HVE200Field = value
            End Set
        End Property

        ''' <summary>
        ''' RCW100 is the last block declared, so it is written after the other six. Block order
        ''' follows declaration order, the same as for simple members.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property RCW100() As RCW100RomVerType
            Get
                Return Me.rCW100Field
            End Get
            Set
                Me.rCW100Field = value
            End Set
        End Property

        ''' <summary>
        ''' Emitted as an XML attribute rather than an element, and qualified with the class's
        ''' namespace, so it carries a namespace prefix on the wire. DataType integer is accepted by
        ''' the serializer only on a String property; changing the type to Integer makes serializer
        ''' construction throw. Callers must parse the text themselves, and Nothing means the
        ''' attribute was absent.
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
    ''' Request body for the ROM version query, holding Id, SeqNo and SessionID. It has the same
    ''' members as StartDownloadRequestType, but the two are unrelated classes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class RomVersionRequestType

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
    ''' Response body with Id, SeqNo, User and a result attribute. LoginUserResponseType and
    ''' UnRegisterEventResponseType have the same four members, but each is a separate class with no
    ''' shared base, so shared handling has to be written once per type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class LogoutUserResponseType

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

        ''' <summary>
        ''' User is echoed as a plain string element. Nothing here checks it against the request's
        ''' value.
        ''' </summary>
        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set
                Me.userField = value
            End Set
        End Property

        ''' <summary>
        ''' Same attribute mapping as RomVersionResponseType.result: a namespace-qualified attribute
        ''' whose xs:integer text is kept as a String.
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
    ''' Carries only Id and SeqNo. Unlike the other request classes here, it has neither a SessionID
    ''' nor a User member, so nothing in this body names a session or a user.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class LogoutUserRequestType

        Private idField As String

        Private seqNoField As String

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
    End Class

    ''' <summary>
    ''' Response body for the login request. The result attribute is again namespace-qualified text
    ''' with the integer schema type, left for the caller to interpret.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class LoginUserResponseType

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

        ''' <summary>
        ''' Kept as String because of the integer DataType; a Nothing value omits the attribute from
        ''' the output.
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
    ''' Carries User where most of the other request classes carry SessionID, and has no SessionID
    ''' member of its own.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class LoginUserRequestType

        Private idField As String

        Private seqNoField As String

        ''' <summary>
        ''' User is sent as given; an empty string yields an empty element, while Nothing leaves the
        ''' element out.
        ''' </summary>
        Private userField As String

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
    End Class

    ''' <summary>
    ''' Wrapper holding one ComStatus value, serialized as the Status element of
    ''' EventNotificationStatusResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class EventNotificationStatusType

        Private comStatusField As String

        ''' <summary>
        ''' Written as a child element whose schema type is integer. The value stays a String, so no
        ''' numeric range or overflow applies here, and callers must parse it before comparing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="integer")>  _
        Public Property ComStatus() As String
            Get
                Return Me.comStatusField
            End Get
            Set
                Me.comStatusField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Response body that adds a nested Status object to the usual Id, SeqNo, User and result
    ''' members. A caller has to check both result and whether Status is Nothing, since the two are
    ''' filled independently.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class EventNotificationStatusResponseType

        Private idField As String

        Private seqNoField As String

        Private userField As String

        ''' <summary>
        ''' References the nested status object. When the Status element is absent from the XML,
        ''' this stays Nothing, so callers must null-check it before reading ComStatus.
        ''' </summary>
        Private statusField As EventNotificationStatusType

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
        ''' Status is matched without a namespace, like the model blocks in RomVersionResponseType.
        ''' A namespace-qualified Status from the peer would be ignored, leaving this property
        ''' Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property Status() As EventNotificationStatusType
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property

        ''' <summary>
        ''' Same qualified integer attribute as the other responses, stored as text.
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
    ''' Request body with Id, SeqNo and SessionID plus Url and Port. It has the same five members as
    ''' UnRegisterEventRequestType, but the two are separate classes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class EventNotificationStatusRequestType

        Private idField As String

        Private seqNoField As String

        Private sessionIDField As String

        Private urlField As String

        Private portField As String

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
        ''' Url accepts any string; no format, scheme or length check is made before it is
        ''' serialized.
        ''' </summary>
        Public Property Url() As String
            Get
                Return Me.urlField
            End Get
            Set
                Me.urlField = value
            End Set
        End Property

        ''' <summary>
        ''' Port has an integer schema type but is stored as text with no range limit. For example,
        ''' "70000" is kept and sent exactly as given, and a non-numeric string is not rejected by
        ''' this setter.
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
    End Class

    ''' <summary>
    ''' Response body for unregistering, with the same Id, SeqNo, User and result members as the
    ''' login and logout responses.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class UnRegisterEventResponseType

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
    ''' Request body for unregistering, with the same Url and Port members as
    ''' EventNotificationStatusRequestType. Values copied from one request to the other keep the
    ''' same element names.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class UnRegisterEventRequestType

        Private idField As String

        Private seqNoField As String

        Private sessionIDField As String

        Private urlField As String

        Private portField As String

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
        ''' Same mapping as the Port on EventNotificationStatusRequestType: integer-typed XML,
        ''' String in code, no range check.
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
    End Class

End Namespace
