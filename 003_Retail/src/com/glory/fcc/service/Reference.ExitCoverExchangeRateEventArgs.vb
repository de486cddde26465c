' Defines typed completion arguments for five async SOAP operations: opening and closing an exit
' cover, offline event recovery, setting an exchange rate and updating a setting file. Each class
' keeps the raw results array it is given and exposes one Result property. Result first rethrows
' any error or cancellation, then casts element 0 to that operation's response type. The Friend
' constructors limit creation to the same assembly.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace com.glory.fcc.service
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class OpenExitCoverOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Response parts as passed to the constructor; only element 0 is read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Exception, cancelled flag and userState go to AsyncCompletedEventArgs, which handles
        ''' them for Result and for handlers.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As OpenExitCoverResponseType
            Get
                ' Throws if the call failed or was cancelled, so reading Result in those cases
                ' raises an exception instead of returning Nothing.
                Me.RaiseExceptionIfNecessary
                ' The cast assumes element 0 is an OpenExitCoverResponseType or Nothing; any other
                ' type throws InvalidCastException.
                Return CType(Me.results(0),OpenExitCoverResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CloseExitCoverOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As CloseExitCoverResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' Same rethrow-then-cast order as OpenExitCover, typed as
                ' CloseExitCoverResponseType.
                Return CType(Me.results(0),CloseExitCoverResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EventOfflineRecoveryOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As EventOfflineRecoveryResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the recovery response; a Nothing element yields Nothing.
                Return CType(Me.results(0),EventOfflineRecoveryResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SetExchangeRateOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As SetExchangeRateResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' Same rethrow-then-cast order, typed as SetExchangeRateResponseType.
                Return CType(Me.results(0),SetExchangeRateResponseType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdateSettingFileOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As UpdateSettingFileResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' Same rethrow-then-cast order, typed as UpdateSettingFileResponseType; a Nothing
                ' element yields Nothing.
                Return CType(Me.results(0),UpdateSettingFileResponseType)
            End Get
        End Property
    End Class
    
End Namespace
