' Wraps a SOAP web service with four operations: GetSales, GetLastIDSales, GetStock and
' InsertVendita. Each operation has a blocking call and an event-based async call. The blocking
' form passes its arguments to Invoke and casts element 0 of the returned array. The async form
' stores a completion delegate on first use and starts InvokeAsync; that delegate wraps the base
' class's results in a typed event-args class and raises the matching event. The endpoint comes
' from application settings. The shadowed Url and UseDefaultCredentials properties share a flag,
' so default credentials turned on for a localhost endpoint are switched off again when the URL
' moves elsewhere.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace RefLVDistributor
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WsExportDataSoap", [Namespace]:="http://tempuri.org/"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class WsExportData
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion delegates stay Nothing until the first async call of their operation; after
        ''' that the same delegate is reused for every later call.
        ''' </summary>
        Private GetSalesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetLastIDSalesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetStockOperationCompleted As System.Threading.SendOrPostCallback
        
        Private InsertVenditaOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller, or the constructor for a non-local URL, has decided the credential
        ''' setting; the Url setter resets credentials only while this is False.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Assigning through the shadowed Url runs its setter, but the credential reset there
            ' cannot fire yet because the current base Url is not local.
            Me.Url = My.MySettings.Default.Retail_RefLVDistributor_WsExportData
            ' For example, host "LocalHost" on port 8080 counts as local, so default credentials
            ' are turned on while the flag stays False; the same host on port 80 does not count as
            ' local.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local starting endpoint fixes the credential choice, so later Url changes
                ' never alter UseDefaultCredentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows rather than overrides, so code holding this object as a SoapHttpClientProtocol
        ''' reference assigns the base Url and skips the credential reset.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold, and the current URL is tested before the
                ' assignment below. Moving from localhost:8080 to a remote host turns default
                ' credentials off; moving from localhost:8080 to localhost:9090 leaves them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the flag stays False and is not marked
                    ' as a caller's choice.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment, even of the current value, marks the setting as explicit and stops the
        ''' Url setter from changing it.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event GetSalesCompleted As GetSalesCompletedEventHandler
        
        '''<remarks/>
        Public Event GetLastIDSalesCompleted As GetLastIDSalesCompletedEventHandler
        
        '''<remarks/>
        Public Event GetStockCompleted As GetStockCompletedEventHandler
        
        '''<remarks/>
        Public Event InsertVenditaCompleted As InsertVenditaCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetSales", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSales(ByVal id As Integer) As System.Data.DataTable
            ' Invoke sends id in a wrapped document-literal request and returns the response
            ' parts; element 0 is the return value, and a Nothing result stays Nothing after the
            ' cast.
            Dim results() As Object = Me.Invoke("GetSales", New Object() {id})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetSalesAsync(ByVal id As Integer)
            ' Starts the call with no userState, so this call cannot be singled out later by
            ' CancelAsync.
            Me.GetSalesAsync(id, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSalesAsync(ByVal id As Integer, ByVal userState As Object)
            If (Me.GetSalesOperationCompleted Is Nothing) Then
                Me.GetSalesOperationCompleted = AddressOf Me.OnGetSalesOperationCompleted
            End If
            ' Returns at once; the outcome arrives through the stored delegate, and userState
            ' travels with it to the event and to CancelAsync.
            Me.InvokeAsync("GetSales", New Object() {id}, Me.GetSalesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSalesOperationCompleted(ByVal arg As Object)
            ' GetSalesCompletedEvent is the event's hidden backing delegate; with no handler
            ' attached, the result and any error of the call are discarded.
            If (Not (Me.GetSalesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are passed on unchanged, so a handler reading Result gets
                ' the exception instead of a value.
                RaiseEvent GetSalesCompleted(Me, New GetSalesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetLastIDSales", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLastIDSales() As Integer
            ' New Object(-1) {} is an empty argument array because the operation takes no
            ' parameters.
            Dim results() As Object = Me.Invoke("GetLastIDSales", New Object(-1) {})
            ' If the response element is Nothing, CType to Integer yields 0 rather than throwing.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetLastIDSalesAsync()
            Me.GetLastIDSalesAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetLastIDSalesAsync(ByVal userState As Object)
            If (Me.GetLastIDSalesOperationCompleted Is Nothing) Then
                Me.GetLastIDSalesOperationCompleted = AddressOf Me.OnGetLastIDSalesOperationCompleted
            End If
            ' Same lazy-delegate pattern as GetSalesAsync, with an empty argument array.
            Me.InvokeAsync("GetLastIDSales", New Object(-1) {}, Me.GetLastIDSalesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetLastIDSalesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetLastIDSalesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetLastIDSalesCompleted(Me, New GetLastIDSalesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetStock", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStock() As System.Data.DataTable
            ' Same shape as GetSales but with no parameters; a missing table comes back as
            ' Nothing.
            Dim results() As Object = Me.Invoke("GetStock", New Object(-1) {})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetStockAsync()
            Me.GetStockAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetStockAsync(ByVal userState As Object)
            If (Me.GetStockOperationCompleted Is Nothing) Then
                Me.GetStockOperationCompleted = AddressOf Me.OnGetStockOperationCompleted
            End If
            Me.InvokeAsync("GetStock", New Object(-1) {}, Me.GetStockOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStockOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStockCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStockCompleted(Me, New GetStockCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/InsertVendita", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InsertVendita(ByVal codFIT As String) As Integer
            ' codFIT is the only request argument; the integer returned by the service becomes 0
            ' if the response element is Nothing.
            Dim results() As Object = Me.Invoke("InsertVendita", New Object() {codFIT})
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub InsertVenditaAsync(ByVal codFIT As String)
            Me.InsertVenditaAsync(codFIT, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub InsertVenditaAsync(ByVal codFIT As String, ByVal userState As Object)
            If (Me.InsertVenditaOperationCompleted Is Nothing) Then
                Me.InsertVenditaOperationCompleted = AddressOf Me.OnInsertVenditaOperationCompleted
            End If
            ' The delegate is created once and then reused; concurrent calls are told apart only
            ' by userState.
            Me.InvokeAsync("InsertVendita", New Object() {codFIT}, Me.InsertVenditaOperationCompleted, userState)
        End Sub
        
        Private Sub OnInsertVenditaOperationCompleted(ByVal arg As Object)
            If (Not (Me.InsertVenditaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent InsertVenditaCompleted(Me, New InsertVenditaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the pending async call started with this userState; its handler then sees
            ' Cancelled set, and reading Result throws.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing URL returns False before parsing is attempted.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed URL makes the Uri constructor throw, and the exception
            ' reaches the constructor or the Url setter that called this method.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetSalesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw response parts from the base class; element 0 holds the operation's return value.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend restricts creation to this assembly, where the client builds it from
        ''' InvokeCompletedEventArgs.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As System.Data.DataTable
            Get
                ' Throws when the call failed, with the error wrapped as the inner exception, or
                ' when it was cancelled, so a value is only returned for a completed call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Data.DataTable)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetLastIDSalesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing element converts to 0 here.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStockCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As System.Data.DataTable
            Get
                Me.RaiseExceptionIfNecessary
                ' Same pattern as GetSalesCompletedEventArgs.Result, returning the stock table.
                Return CType(Me.results(0),System.Data.DataTable)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class InsertVenditaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the integer from InsertVendita; a Nothing element gives 0.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
End Namespace
