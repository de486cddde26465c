' Declares XML-serializable message classes for a release request and for release and occupy
' responses, along with a family of completion-argument classes, each of which carries the outcome
' of one asynchronous web-service call. The message classes are plain holders: each private field
' backs one public property, and XmlSerializer reads and writes those properties as XML in the
' namespace set on each type. Each argument class receives the call's raw object array together
' with any error, a cancellation flag and the caller's state object. Reading its Result property
' first rethrows any failure or cancellation, and only then casts element zero to that operation's
' response type.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace com.glory.fcc.service
    
    ''' <summary>
    ''' Response message for the release exchange. Every member is a String, so reading a response
    ''' into this object never parses or range-checks numbers. An element missing from the incoming
    ''' XML leaves its property Nothing instead of a default value. SerializableAttribute adds
    ''' binary serialization of the private fields, which is separate from the XML mapping set by
    ''' the property attributes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")>  _
    Public Class ReleaseResponseType
        
        ''' <summary>
        ''' Backing store for Id. It stays Nothing until a caller sets it or the serializer reads a
        ''' matching element.
        ''' </summary>
        Private idField As String
        
        ''' <summary>
        ''' Backing store for SeqNo. Because it is held as text, formatting in the wire value, such
        ''' as leading zeros, survives a round trip unchanged.
        ''' </summary>
        Private seqNoField As String
        
        ''' <summary>
        ''' Backing store for User. The request class has SessionID in this position instead, so the
        ''' two directions of the exchange do not share this member.
        ''' </summary>
        Private userField As String
        
        ''' <summary>
        ''' Backing store for result. The property is mapped to the XML Schema integer type but
        ''' stored as a String, and that schema type has no fixed size. Callers must parse it
        ''' themselves and should allow for values beyond Int32 or Int64.
        ''' </summary>
        Private resultField As String
        
        '''<remarks/>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                ' A Nothing assigned here makes XmlSerializer leave the Id element out of the
                ' written XML, because the property is not marked nullable.
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set
                ' Element order in the written XML follows the order of the properties in the
                ' class, so moving this property changes where SeqNo appears relative to Id and
                ' User.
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
                ' Returns the raw attribute text. An empty attribute arrives as an empty string,
                ' while a missing attribute leaves this as Nothing, so callers need to check for
                ' both before parsing.
                Return Me.resultField
            End Get
            Set
                ' Because of the XmlAttribute mapping with qualified form, this value is written
                ' as a namespace-qualified attribute on the response element rather than as a
                ' child element like Id, SeqNo and User.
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
    Public Class ReleaseRequestType
        
        ''' <summary>
        ''' Request side of the release exchange. It carries Id and SeqNo like the responses, but
        ''' has SessionID in place of User and no result attribute, so all three values are written
        ''' as child elements.
        ''' </summary>
        Private idField As String
        
        Private seqNoField As String
        
        ''' <summary>
        ''' Backing store for SessionID. Nothing in this class checks that it is set, so an unset
        ''' value is simply left out of the serialized request.
        ''' </summary>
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
                ' Accepts any string, including Nothing or an empty string, with no validation at
                ' this layer.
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
    Public Class OccupyResponseType
        
        ''' <summary>
        ''' Same shape and serialization rules as ReleaseResponseType, including the integer-mapped
        ''' result attribute held as text. The two are distinct types, however, so a value of one
        ''' cannot be cast to the other.
        ''' </summary>
        Private idField As String
        
        Private seqNoField As String
        
        Private userField As String
        
        ''' <summary>
        ''' Backing store for result, with the same unbounded-integer-as-text rule as in
        ''' ReleaseResponseType.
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
                ' Stores the text as given. Whatever is set here is written out as the qualified
                ' result attribute when this object is serialized.
                Me.resultField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class OccupyOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Object array from the asynchronous call. Result reads only index 0, so the response
        ''' object is expected there.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The constructor is Friend, so only code in this assembly can create these arguments;
        ''' code outside can read them but never build them.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class records the error, the cancelled flag and userState first. These back
            ' the inherited Error, Cancelled and UserState properties and the check that Result
            ' makes.
            MyBase.New(exception, cancelled, userState)
            ' The array itself is kept rather than a copy, since arrays are reference types. Any
            ' later change to its elements shows through Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As OccupyResponseType
            Get
                ' Throws before results is touched if the call failed or was cancelled. A stored
                ' exception is rethrown wrapped in TargetInvocationException, with the original
                ' exception as InnerException. Cancellation raises InvalidOperationException.
                ' Because of this order, a failed call is reported as its own error, not as an
                ' index or cast failure on results.
                Me.RaiseExceptionIfNecessary
                ' Casts element zero. A Nothing element yields Nothing, and an element of another
                ' type raises InvalidCastException. Example: results = {r}, where r is an
                ' OccupyResponseType, returns r. A zero-length array raises
                ' IndexOutOfRangeException, and a Nothing array raises NullReferenceException.
                Return CType(Me.results(0),OccupyResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ReleaseOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Same storage rule as the other argument classes: the field is set only here and
            ' never reassigned, so every read of Result sees the same array.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ReleaseResponseType
            Get
                ' The check is not cached. Every read of Result on a failed or cancelled call
                ' throws again, so handlers that read it more than once should test Error and
                ' Cancelled first.
                Me.RaiseExceptionIfNecessary
                ' Only index 0 is read, and any further elements in results are ignored.
                Return CType(Me.results(0),ReleaseResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Arguments are positional in the order results, exception, cancelled, userState. With
        ''' Option Strict Off, passing the state object where the exception is expected would
        ''' compile through an implicit narrowing and fail only at run time, so callers must keep
        ''' this order.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As StatusResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' StatusResponseType is declared in another file. The cast succeeds only if the
                ' element is that type or derives from it.
                Return CType(Me.results(0),StatusResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class OpenOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' If cancelled is True while exception is Nothing, Result still throws, because the base
        ''' class tests Cancelled after Error.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As OpenResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' The same response object is returned on every read, so a handler that changes
                ' its properties affects any other code holding these arguments.
                Return CType(Me.results(0),OpenResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CloseOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' userState passes through untouched to the inherited UserState property. It is the only
        ''' value here that a handler can use to match this completion to the call that started it.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As CloseResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' Example: with Error set and results = {response}, the line above throws, so that
                ' response cannot be reached through Result even though it was stored.
                Return CType(Me.results(0),CloseResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ChangeOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Private and never exposed, so Result is the only way to read the response out of these
        ''' arguments.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ChangeResponseType
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ChangeResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ChangeCancelOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Unlike the message classes, the argument classes carry no SerializableAttribute, so they
        ''' are not marked for binary serialization.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ChangeCancelResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' CType is explicit here, so this line behaves the same whether Option Strict is
                ' On or Off.
                Return CType(Me.results(0),ChangeCancelResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class StartCashinOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' No locking is used. That is enough because results is written only in the
            ' constructor and the base fields are set through the base constructor, so concurrent
            ' reads of Result return the same value.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As StartCashinResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' When Error is Nothing and Cancelled is False, the line above returns without
                ' throwing and control reaches this cast.
                Return CType(Me.results(0),StartCashinResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EndCashinOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The exception argument may be Nothing for a successful call. It then becomes the
            ' inherited Error property, which Result tests before reading results.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As EndCashinResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' DebuggerStepThroughAttribute on the class makes the debugger step over this
                ' getter. A breakpoint inside it is needed to stop here.
                Return CType(Me.results(0),EndCashinResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CashinCancelOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The stored array is never checked for length or content at construction, so a bad
            ' array is detected only when Result is read.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As CashinCancelResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' A TargetInvocationException raised just above wraps the original failure.
                ' Handlers looking for a specific error type should inspect InnerException rather
                ' than the outer exception.
                Return CType(Me.results(0),CashinCancelResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CashoutOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' results is stored even when an exception is supplied, but Result never reads it in
            ' that case.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As CashoutResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' Element zero is cast directly, with no TryCast fallback. A mismatched type
                ' surfaces as InvalidCastException, not as Nothing.
                Return CType(Me.results(0),CashoutResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class InventoryOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Same construction pattern as the other argument classes: the base state first, then
            ' the results array.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As InventoryResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the response object itself; the property is read-only only in the sense
                ' that the reference cannot be replaced.
                Return CType(Me.results(0),InventoryResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ResetOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The field name matches the parameter name, so the Me qualifier is what makes this an
            ' assignment to the field rather than a self-assignment of the parameter.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ResetResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' If the response element in results was deserialized as Nothing, this returns
                ' Nothing without throwing, so callers must still check for Nothing after a
                ' successful call.
                Return CType(Me.results(0),ResetResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CollectOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Construction does no work beyond storing state, so creating an instance cannot fail
            ' on the results argument.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As CollectResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' Throws through RaiseExceptionIfNecessary on the line above exactly as the other
                ' argument classes do; a cancelled call never reaches this cast.
                Return CType(Me.results(0),CollectResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CounterClearOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored by reference, so the caller that supplied the array must not reuse it for
            ' another call while these arguments are still being read.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As CounterClearResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' The target type is declared in another file; the cast requires the element to be
                ' that type or a subclass.
                Return CType(Me.results(0),CounterClearResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RegisterEventOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' One instance wraps exactly one completed call, and none of its fields change after
            ' construction.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RegisterEventResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' Reading Result is the only path to the typed response; the raw array stays
                ' private.
                Return CType(Me.results(0),RegisterEventResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UnRegisterEventOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The base constructor runs before results is stored; nothing in between reads the
            ' field.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As UnRegisterEventResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' A stored Error takes priority over a cancellation flag, so a call that both
                ' failed and was cancelled rethrows the wrapped error.
                Return CType(Me.results(0),UnRegisterEventResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EventNotificationStatusOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The argument list mirrors every other class in this file, so one callback shape can
            ' build any of them.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As EventNotificationStatusResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns Nothing only when element zero itself is Nothing; an empty array throws
                ' rather than returning Nothing.
                Return CType(Me.results(0),EventNotificationStatusResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoginUserOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the caller-supplied array without validating it.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As LoginUserResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' As with every Result getter here, the failure and cancellation check runs on
                ' each read before the cast.
                Return CType(Me.results(0),LoginUserResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LogoutUserOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The constructor only records state; no network or serializer work happens here.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As LogoutUserResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' Example: results = {Nothing} with no error returns Nothing; results = {"x"}
                ' raises InvalidCastException.
                Return CType(Me.results(0),LogoutUserResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RomVersionOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Field assignment is the last step of construction, so the object is complete as soon
            ' as the constructor returns.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RomVersionResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' Element zero is the only value read from results.
                Return CType(Me.results(0),RomVersionResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class StartDownloadOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The exception, cancelled and userState values go straight to the base class
            ' unchanged.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As StartDownloadResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' Handlers that have already confirmed Error is Nothing and Cancelled is False can
                ' read this without a try block, apart from the cast and index failures on
                ' results.
                Return CType(Me.results(0),StartDownloadResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class StartLogreadOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' These arguments hold no reference to the proxy or to the request, only to the
            ' results array and the base state.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As StartLogreadResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' Same check-then-cast sequence as the other Result getters.
                Return CType(Me.results(0),StartLogreadResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdateManualDepositTotalOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The array may hold more than one element; only the first is used later.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As UpdateManualDepositTotalResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' The cast target is the operation's response type, declared in another file.
                Return CType(Me.results(0),UpdateManualDepositTotalResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RefreshSalesTotalOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Nothing passed as results is accepted here and fails only when Result indexes it.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RefreshSalesTotalResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' Cancellation raises InvalidOperationException on the line above, before this
                ' cast is reached.
                Return CType(Me.results(0),RefreshSalesTotalResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ReturnCashOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Instance state never changes after construction.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ReturnCashResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' Repeated reads return the same object reference.
                Return CType(Me.results(0),ReturnCashResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EnableDenomOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Base state is set first and results second; the order makes no difference, since the
            ' constructor itself reads neither.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As EnableDenomResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the typed response from the first slot of the stored array.
                Return CType(Me.results(0),EnableDenomResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DisableDenomOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the array reference itself, not a copy.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As DisableDenomResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' A wrong element type surfaces here as InvalidCastException.
                Return CType(Me.results(0),DisableDenomResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class PowerControlOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Fields are set only in this constructor.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As PowerControlResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' Error takes priority over Cancelled in the check on the line above.
                Return CType(Me.results(0),PowerControlResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AdjustTimeOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' No validation is done at construction.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As AdjustTimeResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' An empty results array raises IndexOutOfRangeException here once the error and
                ' cancellation check has passed.
                Return CType(Me.results(0),AdjustTimeResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class StartReplenishmentFromEntranceOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Same pattern: base state, then the raw results.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As StartReplenishmentFromEntranceResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' The element must be this response type or derive from it.
                Return CType(Me.results(0),StartReplenishmentFromEntranceResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EndReplenishmentFromEntranceOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' results is stored even when a failure is supplied.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As EndReplenishmentFromEntranceResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' A failed call rethrows on the line above, so the cast runs only for calls that
                ' completed.
                Return CType(Me.results(0),EndReplenishmentFromEntranceResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ReplenishmentFromEntranceCancelOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' This constructor has no effect beyond recording state.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ReplenishmentFromEntranceCancelResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns Nothing when the first element is Nothing.
                Return CType(Me.results(0),ReplenishmentFromEntranceCancelResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class StartReplenishmentFromCassetteOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The array reference is kept as given.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As StartReplenishmentFromCassetteResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' Reads index 0 only, after the usual check.
                Return CType(Me.results(0),StartReplenishmentFromCassetteResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EndReplenishmentFromCassetteOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' State is fixed once construction ends.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As EndReplenishmentFromCassetteResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' InvalidCastException if element zero holds another type.
                Return CType(Me.results(0),EndReplenishmentFromCassetteResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LockUnitOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The base class holds the error, cancellation and user state; this class adds only
            ' results.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As LockUnitResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' Same rethrow-then-cast order as every other Result getter in this file.
                Return CType(Me.results(0),LockUnitResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UnLockUnitOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The last argument class in this file follows the same construction rule.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As UnLockUnitResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns element zero as the operation's response, once no error or cancellation
                ' is recorded.
                Return CType(Me.results(0),UnLockUnitResponseType)
            End Get
        End Property
    End Class
    
End Namespace
