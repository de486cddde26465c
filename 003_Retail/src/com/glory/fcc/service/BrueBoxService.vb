' Wraps the device's SOAP operations behind typed calls: each blocking method passes its single
' request object to the base Invoke under the operation's name and casts the first returned
' element to the matching response type. Twelve operations also have an asynchronous pair, and the
' second overload of each creates its per-operation callback delegate on first use and starts
' InvokeAsync. When the base class reports completion, a private On...Completed handler repackages
' the InvokeCompletedEventArgs into the operation's own event arguments and raises its event.
' Eight operations, among them the sales-total refresh, change cancel, power control and the
' replenishment steps, exist only in blocking form. The shadowed Url and UseDefaultCredentials
' properties share the useDefaultCredentialsSetExplicitly flag, so default credentials that the
' constructor turned on for a local address are turned off when the address moves elsewhere,
' unless a caller set them itself.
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
    ''' SOAP client of the Glory cash machine (BrueBox web service). Each operation has a blocking
    ''' form and, where the program waits for it in the background, an Async form that raises a
    ''' matching Completed event. Requests and replies are document/literal elements in the
    ''' bruebox.xsd namespace. The address is read from the settings at construction; the device
    ''' screen sets Url again from its own configuration.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="BrueBoxSoapBinding", [Namespace]:="http://www.glory.co.jp/bruebox.wsdl"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class BrueBoxService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
                ''' <summary>
                ''' One SendOrPostCallback per asynchronous operation, twelve in all, matching the
                ''' twelve Completed events. Each field stays Nothing until the first Async call of
                ''' its operation assigns it, and the same delegate is then reused for every later
                ''' call, so InvokeAsync is never handed a Nothing callback.
                ''' </summary>
                Private GetStatusOperationCompleted As System.Threading.SendOrPostCallback
                Private ResetOperationOperationCompleted As System.Threading.SendOrPostCallback
                Private RegisterEventOperationOperationCompleted As System.Threading.SendOrPostCallback
                Private InventoryOperationOperationCompleted As System.Threading.SendOrPostCallback
                Private StartCashinOperationOperationCompleted As System.Threading.SendOrPostCallback
                Private CashinCancelOperationOperationCompleted As System.Threading.SendOrPostCallback
                Private EndCashinOperationOperationCompleted As System.Threading.SendOrPostCallback
                Private CashoutOperationOperationCompleted As System.Threading.SendOrPostCallback
                Private ChangeOperationOperationCompleted As System.Threading.SendOrPostCallback
                Private CollectOperationOperationCompleted As System.Threading.SendOrPostCallback
                Private LockUnitOperationOperationCompleted As System.Threading.SendOrPostCallback
                Private UnLockUnitOperationOperationCompleted As System.Threading.SendOrPostCallback
                ''' <summary>
                ''' True once the credential choice is taken as final, either because the
                ''' constructor saw a non-local address or because something assigned the shadowed
                ''' UseDefaultCredentials. It is False only after the constructor turned default
                ''' credentials on for a local address, the one case in which the Url setter may
                ''' still turn them off.
                ''' </summary>
                Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' Base construction runs first so that the protocol's own defaults exist before Url
            ' and the credentials are adjusted below.
            MyBase.New
            ' Assigned through the shadowed Url setter, not MyBase.Url, and the flag still holds
            ' its Boolean default False here, so the setter's credential reset can only fire if
            ' the base Url held before this line already counted as local.
            Me.Url = Global.Retail.My.MySettings.Default.Retail_com_glory_fcc_service_BrueBoxService
            ' Only a localhost address on port 1024 or above counts as local: host localhost with
            ' port 8080 takes this branch, while the same host on port 80, or any other host, goes
            ' to Else.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must come after the previous line, because assigning Me.UseDefaultCredentials
                ' went through the shadowed setter and set the flag True. Putting it back to False
                ' marks these credentials as the constructor's own, so the Url setter may drop
                ' them if the address later leaves localhost.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a remote address the base credentials are left as they are and the choice is
                ' marked final, so no later Url assignment will change UseDefaultCredentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows, not Overrides: the credential check runs only when Url is set through a
        ''' BrueBoxService-typed reference; setting it through a SoapHttpClientProtocol reference
        ''' reaches the base property directly and skips the check.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three tests must hold: the current address is local, the credentials came
                ' from the constructor rather than from a caller, and the new address is not
                ' local. Example: constructed with localhost:8080 and then set to a remote host,
                ' default credentials go from True to False; set instead to localhost:9000, they
                ' stay True.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property so the flag stays False; going through
                    ' Me.UseDefaultCredentials would mark the choice explicit. Moving back to a
                    ' local address later does not turn the credentials on again, since this
                    ' setter only ever turns them off.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new address is stored in every case, and only after the check, because the
                ' check needs the old address still held in MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so that every assignment made through this class, True or
        ''' False, is recorded as the caller's choice and protected from the automatic reset in the
        ''' Url setter.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Set after the base assignment; from then on the Url setter leaves credentials
                ' alone for the life of the instance, since only the constructor ever sets the
                ' flag back to False.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event GetStatusCompleted As GetStatusCompletedEventHandler
        
        '''<remarks/>
        Public Event ResetOperationCompleted As ResetOperationCompletedEventHandler
        
        '''<remarks/>
        Public Event RegisterEventOperationCompleted As RegisterEventOperationCompletedEventHandler
        
        '''<remarks/>
        Public Event InventoryOperationCompleted As InventoryOperationCompletedEventHandler
        
        '''<remarks/>
        Public Event StartCashinOperationCompleted As StartCashinOperationCompletedEventHandler
        
        '''<remarks/>
        Public Event CashinCancelOperationCompleted As CashinCancelOperationCompletedEventHandler
        
        '''<remarks/>
        Public Event EndCashinOperationCompleted As EndCashinOperationCompletedEventHandler
        
        '''<remarks/>
        Public Event CashoutOperationCompleted As CashoutOperationCompletedEventHandler
        
        '''<remarks/>
        Public Event ChangeOperationCompleted As ChangeOperationCompletedEventHandler
        
        '''<remarks/>
        Public Event CollectOperationCompleted As CollectOperationCompletedEventHandler
        
        '''<remarks/>
        Public Event LockUnitOperationCompleted As LockUnitOperationCompletedEventHandler
        
        '''<remarks/>
        Public Event UnLockUnitOperationCompleted As UnLockUnitOperationCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetStatus(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal StatusRequest As StatusRequestType) As <System.Xml.Serialization.XmlElementAttribute("StatusResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> StatusResponseType
            ' Invoke serialises the request as the message body, sends it to Url and blocks until
            ' the reply arrives or the base Timeout, 100000 ms unless changed, runs out. The
            ' string must equal this method's name, because the base class looks up the
            ' operation's SOAP attributes by that name; a SOAP fault comes back as an exception,
            ' not as a response object.
            Dim results() As Object = Me.Invoke("GetStatus", New Object() {StatusRequest})
            ' The bare reply holds one element, so index 0 is the response; with Option Strict Off
            ' the CType is checked only at run time, and a Nothing element is returned as Nothing.
            Return CType(results(0),StatusResponseType)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetStatusAsync(ByVal StatusRequest As StatusRequestType)
            ' Passes Nothing as userState, so a Completed handler cannot use the state to tell
            ' overlapping GetStatus calls apart.
            Me.GetStatusAsync(StatusRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetStatusAsync(ByVal StatusRequest As StatusRequestType, ByVal userState As Object)
            ' The delegate is built once, on the first asynchronous GetStatus, and the field keeps
            ' it for every later call.
            If (Me.GetStatusOperationCompleted Is Nothing) Then
                Me.GetStatusOperationCompleted = AddressOf Me.OnGetStatusOperationCompleted
            End If
            ' Returns at once; the base class captures the caller's synchronization context, so
            ' when started on the UI thread the completion callback below runs back on that thread
            ' and its handlers may touch controls.
            Me.InvokeAsync("GetStatus", New Object() {StatusRequest}, Me.GetStatusOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the base class's completion object typed as Object and turns it into this
        ''' operation's own event.
        ''' </summary>
        Private Sub OnGetStatusOperationCompleted(ByVal arg As Object)
            ' GetStatusCompletedEvent is the hidden delegate field Visual Basic creates for the
            ' GetStatusCompleted event; with no handler attached, the reply, including any error,
            ' is dropped without being looked at.
            If (Not (Me.GetStatusCompletedEvent) Is Nothing) Then
                ' SendOrPostCallback hands its argument over as Object, so the
                ' InvokeCompletedEventArgs the base class supplies has to be cast back before its
                ' parts can be read.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed across unchanged, so a
                ' handler has to check Error and Cancelled before it relies on the reply.
                RaiseEvent GetStatusCompleted(Me, New GetStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function ResetOperation(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal ResetRequest As ResetRequestType) As <System.Xml.Serialization.XmlElementAttribute("ResetResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ResetResponseType
            ' Same request and reply path as GetStatus under the name ResetOperation; the request
            ' travels alone in a one-element array because the Bare style sends it as the whole
            ' message body.
            Dim results() As Object = Me.Invoke("ResetOperation", New Object() {ResetRequest})
            Return CType(results(0),ResetResponseType)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ResetOperationAsync(ByVal ResetRequest As ResetRequestType)
            ' Nothing as userState, the same as every other single-argument Async overload in this
            ' class.
            Me.ResetOperationAsync(ResetRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ResetOperationAsync(ByVal ResetRequest As ResetRequestType, ByVal userState As Object)
            ' Each operation keeps its own callback field because each callback raises a different
            ' event; sharing one field between operations would raise the wrong Completed event.
            If (Me.ResetOperationOperationCompleted Is Nothing) Then
                Me.ResetOperationOperationCompleted = AddressOf Me.OnResetOperationOperationCompleted
            End If
            Me.InvokeAsync("ResetOperation", New Object() {ResetRequest}, Me.ResetOperationOperationCompleted, userState)
        End Sub
        
        Private Sub OnResetOperationOperationCompleted(ByVal arg As Object)
            ' ResetOperationCompleted is raised only when something has subscribed; otherwise the
            ' completion, whether it succeeded or failed, is ignored.
            If (Not (Me.ResetOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ResetOperationCompleted(Me, New ResetOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function RegisterEventOperation(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal RegisterEventRequest As RegisterEventRequestType) As <System.Xml.Serialization.XmlElementAttribute("RegisterEventResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> RegisterEventResponseType
            ' Blocking call: like every synchronous method here, it holds the calling thread until
            ' the service answers or the timeout expires.
            Dim results() As Object = Me.Invoke("RegisterEventOperation", New Object() {RegisterEventRequest})
            Return CType(results(0),RegisterEventResponseType)
        End Function
        
        '''<remarks/>
        Public Overloads Sub RegisterEventOperationAsync(ByVal RegisterEventRequest As RegisterEventRequestType)
            Me.RegisterEventOperationAsync(RegisterEventRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RegisterEventOperationAsync(ByVal RegisterEventRequest As RegisterEventRequestType, ByVal userState As Object)
            If (Me.RegisterEventOperationOperationCompleted Is Nothing) Then
                Me.RegisterEventOperationOperationCompleted = AddressOf Me.OnRegisterEventOperationOperationCompleted
            End If
            ' The userState given here reaches RegisterEventOperationCompletedEventArgs unchanged,
            ' which lets a caller match the event to the request it started.
            Me.InvokeAsync("RegisterEventOperation", New Object() {RegisterEventRequest}, Me.RegisterEventOperationOperationCompleted, userState)
        End Sub
        
        Private Sub OnRegisterEventOperationOperationCompleted(ByVal arg As Object)
            ' Tests the hidden RegisterEventOperationCompletedEvent field, so raising costs
            ' nothing when no handler is attached.
            If (Not (Me.RegisterEventOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RegisterEventOperationCompleted(Me, New RegisterEventOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function InventoryOperation(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal InventoryRequest As InventoryRequestType) As <System.Xml.Serialization.XmlElementAttribute("InventoryResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> InventoryResponseType
            ' The return attribute names the expected reply element, InventoryResponse, in the
            ' same namespace as the request element.
            Dim results() As Object = Me.Invoke("InventoryOperation", New Object() {InventoryRequest})
            Return CType(results(0),InventoryResponseType)
        End Function
        
        '''<remarks/>
        Public Overloads Sub InventoryOperationAsync(ByVal InventoryRequest As InventoryRequestType)
            Me.InventoryOperationAsync(InventoryRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub InventoryOperationAsync(ByVal InventoryRequest As InventoryRequestType, ByVal userState As Object)
            ' As with the other operations, the delegate is created on the first asynchronous
            ' inventory request only.
            If (Me.InventoryOperationOperationCompleted Is Nothing) Then
                Me.InventoryOperationOperationCompleted = AddressOf Me.OnInventoryOperationOperationCompleted
            End If
            ' Starts without blocking; the reply reaches InventoryOperationCompleted handlers
            ' through OnInventoryOperationOperationCompleted.
            Me.InvokeAsync("InventoryOperation", New Object() {InventoryRequest}, Me.InventoryOperationOperationCompleted, userState)
        End Sub
        
        Private Sub OnInventoryOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.InventoryOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A handler receives the base results array, error and cancel state just as the
                ' base class delivered them.
                RaiseEvent InventoryOperationCompleted(Me, New InventoryOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function StartCashinOperation(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal StartCashinRequest As StartCashinRequestType) As <System.Xml.Serialization.XmlElementAttribute("StartCashinResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> StartCashinResponseType
            ' Blocking form; the caller waits here for the StartCashinResponse element before the
            ' next statement runs.
            Dim results() As Object = Me.Invoke("StartCashinOperation", New Object() {StartCashinRequest})
            Return CType(results(0),StartCashinResponseType)
        End Function
        
        '''<remarks/>
        Public Overloads Sub StartCashinOperationAsync(ByVal StartCashinRequest As StartCashinRequestType)
            Me.StartCashinOperationAsync(StartCashinRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub StartCashinOperationAsync(ByVal StartCashinRequest As StartCashinRequestType, ByVal userState As Object)
            ' The callback field is shared by every asynchronous StartCashin call on this
            ' instance; it only decides which event is raised and holds no per-call data.
            If (Me.StartCashinOperationOperationCompleted Is Nothing) Then
                Me.StartCashinOperationOperationCompleted = AddressOf Me.OnStartCashinOperationOperationCompleted
            End If
            Me.InvokeAsync("StartCashinOperation", New Object() {StartCashinRequest}, Me.StartCashinOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Per-call data travels in the completion argument, not in instance fields, so overlapping
        ''' StartCashin calls do not overwrite each other's results.
        ''' </summary>
        Private Sub OnStartCashinOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.StartCashinOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent StartCashinOperationCompleted(Me, New StartCashinOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CashinCancelOperation(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal CashinCancelRequest As CashinCancelRequestType) As <System.Xml.Serialization.XmlElementAttribute("CashinCancelResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> CashinCancelResponseType
            ' Blocking call; its string name CashinCancelOperation must stay in step with the
            ' method name for the lookup in Invoke to find this method.
            Dim results() As Object = Me.Invoke("CashinCancelOperation", New Object() {CashinCancelRequest})
            Return CType(results(0),CashinCancelResponseType)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CashinCancelOperationAsync(ByVal CashinCancelRequest As CashinCancelRequestType)
            Me.CashinCancelOperationAsync(CashinCancelRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CashinCancelOperationAsync(ByVal CashinCancelRequest As CashinCancelRequestType, ByVal userState As Object)
            ' Created once and reused, exactly as for the other operations.
            If (Me.CashinCancelOperationOperationCompleted Is Nothing) Then
                Me.CashinCancelOperationOperationCompleted = AddressOf Me.OnCashinCancelOperationOperationCompleted
            End If
            Me.InvokeAsync("CashinCancelOperation", New Object() {CashinCancelRequest}, Me.CashinCancelOperationOperationCompleted, userState)
        End Sub
        
        Private Sub OnCashinCancelOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.CashinCancelOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CashinCancelOperationCompleted(Me, New CashinCancelOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function EndCashinOperation(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal EndCashinRequest As EndCashinRequestType) As <System.Xml.Serialization.XmlElementAttribute("EndCashinResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> EndCashinResponseType
            ' Blocking form of EndCashin; the cast fails at run time if the reply element cannot
            ' be read as EndCashinResponseType.
            Dim results() As Object = Me.Invoke("EndCashinOperation", New Object() {EndCashinRequest})
            Return CType(results(0),EndCashinResponseType)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EndCashinOperationAsync(ByVal EndCashinRequest As EndCashinRequestType)
            Me.EndCashinOperationAsync(EndCashinRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EndCashinOperationAsync(ByVal EndCashinRequest As EndCashinRequestType, ByVal userState As Object)
            ' First asynchronous EndCashin fills the callback field; later calls find it already
            ' set.
            If (Me.EndCashinOperationOperationCompleted Is Nothing) Then
                Me.EndCashinOperationOperationCompleted = AddressOf Me.OnEndCashinOperationOperationCompleted
            End If
            Me.InvokeAsync("EndCashinOperation", New Object() {EndCashinRequest}, Me.EndCashinOperationOperationCompleted, userState)
        End Sub
        
        Private Sub OnEndCashinOperationOperationCompleted(ByVal arg As Object)
            ' No subscriber means the EndCashin result is discarded, so a caller relying on the
            ' asynchronous form must attach its handler before starting the call.
            If (Not (Me.EndCashinOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EndCashinOperationCompleted(Me, New EndCashinOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function RefreshSalesTotalOperation(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal RefreshSalesTotalRequest As RefreshSalesTotalRequestType) As <System.Xml.Serialization.XmlElementAttribute("RefreshSalesTotalResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> RefreshSalesTotalResponseType
            ' This operation has no Async pair, callback field or event, so it can only be called
            ' in blocking form, and a caller on the UI thread waits until the reply or the
            ' timeout.
            Dim results() As Object = Me.Invoke("RefreshSalesTotalOperation", New Object() {RefreshSalesTotalRequest})
            Return CType(results(0),RefreshSalesTotalResponseType)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CashoutOperation(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal CashoutRequest As CashoutRequestType) As <System.Xml.Serialization.XmlElementAttribute("CashoutResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> CashoutResponseType
            ' Blocking form; the asynchronous pair below raises CashoutOperationCompleted instead
            ' of returning the response.
            Dim results() As Object = Me.Invoke("CashoutOperation", New Object() {CashoutRequest})
            Return CType(results(0),CashoutResponseType)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CashoutOperationAsync(ByVal CashoutRequest As CashoutRequestType)
            Me.CashoutOperationAsync(CashoutRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CashoutOperationAsync(ByVal CashoutRequest As CashoutRequestType, ByVal userState As Object)
            ' Built on the first asynchronous Cashout and reused afterwards.
            If (Me.CashoutOperationOperationCompleted Is Nothing) Then
                Me.CashoutOperationOperationCompleted = AddressOf Me.OnCashoutOperationOperationCompleted
            End If
            Me.InvokeAsync("CashoutOperation", New Object() {CashoutRequest}, Me.CashoutOperationOperationCompleted, userState)
        End Sub
        
        Private Sub OnCashoutOperationOperationCompleted(ByVal arg As Object)
            ' Cashout completions reach handlers only through this test of the hidden event field.
            If (Not (Me.CashoutOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CashoutOperationCompleted(Me, New CashoutOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function ChangeOperation(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal ChangeRequest As ChangeRequestType) As <System.Xml.Serialization.XmlElementAttribute("ChangeResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ChangeResponseType
            ' Blocking form of Change; the asynchronous pair below follows the same lazy-callback
            ' pattern.
            Dim results() As Object = Me.Invoke("ChangeOperation", New Object() {ChangeRequest})
            Return CType(results(0),ChangeResponseType)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ChangeOperationAsync(ByVal ChangeRequest As ChangeRequestType)
            Me.ChangeOperationAsync(ChangeRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ChangeOperationAsync(ByVal ChangeRequest As ChangeRequestType, ByVal userState As Object)
            ' Lazy creation of the Change callback, kept for every later asynchronous call.
            If (Me.ChangeOperationOperationCompleted Is Nothing) Then
                Me.ChangeOperationOperationCompleted = AddressOf Me.OnChangeOperationOperationCompleted
            End If
            Me.InvokeAsync("ChangeOperation", New Object() {ChangeRequest}, Me.ChangeOperationOperationCompleted, userState)
        End Sub
        
        Private Sub OnChangeOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.ChangeOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ChangeOperationCompleted(Me, New ChangeOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function ChangeCancelOperation(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal ChangeCancelRequest As ChangeCancelRequestType) As <System.Xml.Serialization.XmlElementAttribute("ChangeCancelResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ChangeCancelResponseType
            ' Blocking only: there is no ChangeCancelOperationAsync, so a caller that needs to
            ' avoid blocking must run this call on another thread itself.
            Dim results() As Object = Me.Invoke("ChangeCancelOperation", New Object() {ChangeCancelRequest})
            Return CType(results(0),ChangeCancelResponseType)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CollectOperation(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal CollectRequest As CollectRequestType) As <System.Xml.Serialization.XmlElementAttribute("CollectResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> CollectResponseType
            ' Blocking form of Collect; the asynchronous form reports through
            ' CollectOperationCompleted.
            Dim results() As Object = Me.Invoke("CollectOperation", New Object() {CollectRequest})
            Return CType(results(0),CollectResponseType)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CollectOperationAsync(ByVal CollectRequest As CollectRequestType)
            Me.CollectOperationAsync(CollectRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CollectOperationAsync(ByVal CollectRequest As CollectRequestType, ByVal userState As Object)
            ' The Collect callback is created here once and then reused.
            If (Me.CollectOperationOperationCompleted Is Nothing) Then
                Me.CollectOperationOperationCompleted = AddressOf Me.OnCollectOperationOperationCompleted
            End If
            Me.InvokeAsync("CollectOperation", New Object() {CollectRequest}, Me.CollectOperationOperationCompleted, userState)
        End Sub
        
        Private Sub OnCollectOperationOperationCompleted(ByVal arg As Object)
            ' Unsubscribed Collect completions, including failures, are dropped here.
            If (Not (Me.CollectOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CollectOperationCompleted(Me, New CollectOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function PowerControlOperation(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal PowerControlRequest As PowerControlRequestType) As <System.Xml.Serialization.XmlElementAttribute("PowerControlResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> PowerControlResponseType
            ' Blocking only; no callback field or event exists for PowerControl.
            Dim results() As Object = Me.Invoke("PowerControlOperation", New Object() {PowerControlRequest})
            Return CType(results(0),PowerControlResponseType)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function LockUnitOperation(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal LockUnitRequest As LockUnitRequestType) As <System.Xml.Serialization.XmlElementAttribute("LockUnitResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> LockUnitResponseType
            ' Blocking form of LockUnit; the asynchronous pair raises LockUnitOperationCompleted.
            Dim results() As Object = Me.Invoke("LockUnitOperation", New Object() {LockUnitRequest})
            Return CType(results(0),LockUnitResponseType)
        End Function
        
        '''<remarks/>
        Public Overloads Sub LockUnitOperationAsync(ByVal LockUnitRequest As LockUnitRequestType)
            Me.LockUnitOperationAsync(LockUnitRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub LockUnitOperationAsync(ByVal LockUnitRequest As LockUnitRequestType, ByVal userState As Object)
            ' Created on the first asynchronous LockUnit call and kept afterwards.
            If (Me.LockUnitOperationOperationCompleted Is Nothing) Then
                Me.LockUnitOperationOperationCompleted = AddressOf Me.OnLockUnitOperationOperationCompleted
            End If
            Me.InvokeAsync("LockUnitOperation", New Object() {LockUnitRequest}, Me.LockUnitOperationOperationCompleted, userState)
        End Sub
        
        Private Sub OnLockUnitOperationOperationCompleted(ByVal arg As Object)
            ' LockUnit completions go only to attached handlers of LockUnitOperationCompleted.
            If (Not (Me.LockUnitOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LockUnitOperationCompleted(Me, New LockUnitOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function UnLockUnitOperation(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal UnLockUnitRequest As UnLockUnitRequestType) As <System.Xml.Serialization.XmlElementAttribute("UnLockUnitResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> UnLockUnitResponseType
            ' Blocking form of UnLockUnit, the counterpart of LockUnitOperation with its own
            ' request and response types.
            Dim results() As Object = Me.Invoke("UnLockUnitOperation", New Object() {UnLockUnitRequest})
            Return CType(results(0),UnLockUnitResponseType)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UnLockUnitOperationAsync(ByVal UnLockUnitRequest As UnLockUnitRequestType)
            Me.UnLockUnitOperationAsync(UnLockUnitRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UnLockUnitOperationAsync(ByVal UnLockUnitRequest As UnLockUnitRequestType, ByVal userState As Object)
            ' Its own callback field, separate from LockUnit's, so the two asynchronous calls
            ' raise their own events.
            If (Me.UnLockUnitOperationOperationCompleted Is Nothing) Then
                Me.UnLockUnitOperationOperationCompleted = AddressOf Me.OnUnLockUnitOperationOperationCompleted
            End If
            Me.InvokeAsync("UnLockUnitOperation", New Object() {UnLockUnitRequest}, Me.UnLockUnitOperationOperationCompleted, userState)
        End Sub
        
        Private Sub OnUnLockUnitOperationOperationCompleted(ByVal arg As Object)
            ' Raises UnLockUnitOperationCompleted only when a handler is attached.
            If (Not (Me.UnLockUnitOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UnLockUnitOperationCompleted(Me, New UnLockUnitOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function StartReplenishmentFromEntranceOperation(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal StartReplenishmentFromEntranceRequest As StartReplenishmentFromEntranceRequestType) As <System.Xml.Serialization.XmlElementAttribute("StartReplenishmentFromEntranceResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> StartReplenishmentFromEntranceResponseType
            ' Blocking only, as are the four replenishment calls that follow; none of them has a
            ' callback field or Completed event.
            Dim results() As Object = Me.Invoke("StartReplenishmentFromEntranceOperation", New Object() {StartReplenishmentFromEntranceRequest})
            Return CType(results(0),StartReplenishmentFromEntranceResponseType)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function EndReplenishmentFromEntranceOperation(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal EndReplenishmentFromEntranceRequest As EndReplenishmentFromEntranceRequestType) As <System.Xml.Serialization.XmlElementAttribute("EndReplenishmentFromEntranceResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> EndReplenishmentFromEntranceResponseType
            ' Ends the entrance replenishment in blocking form, holding the caller until the
            ' EndReplenishmentFromEntranceResponse element arrives.
            Dim results() As Object = Me.Invoke("EndReplenishmentFromEntranceOperation", New Object() {EndReplenishmentFromEntranceRequest})
            Return CType(results(0),EndReplenishmentFromEntranceResponseType)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function ReplenishmentFromEntranceCancelOperation(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal ReplenishmentFromEntranceCancelRequest As ReplenishmentFromEntranceCancelRequestType) As <System.Xml.Serialization.XmlElementAttribute("ReplenishmentFromEntranceCancelResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ReplenishmentFromEntranceCancelResponseType
            ' Blocking cancel for the entrance replenishment; a fault raises an exception in the
            ' caller instead of returning a response.
            Dim results() As Object = Me.Invoke("ReplenishmentFromEntranceCancelOperation", New Object() {ReplenishmentFromEntranceCancelRequest})
            Return CType(results(0),ReplenishmentFromEntranceCancelResponseType)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function StartReplenishmentFromCassetteOperation(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal StartReplenishmentFromCassetteRequest As StartReplenishmentFromCassetteRequestType) As <System.Xml.Serialization.XmlElementAttribute("StartReplenishmentFromCassetteResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> StartReplenishmentFromCassetteResponseType
            ' Blocking start of the cassette replenishment, with request and response types
            ' separate from the entrance ones.
            Dim results() As Object = Me.Invoke("StartReplenishmentFromCassetteOperation", New Object() {StartReplenishmentFromCassetteRequest})
            Return CType(results(0),StartReplenishmentFromCassetteResponseType)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function EndReplenishmentFromCassetteOperation(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal EndReplenishmentFromCassetteRequest As EndReplenishmentFromCassetteRequestType) As <System.Xml.Serialization.XmlElementAttribute("EndReplenishmentFromCassetteResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> EndReplenishmentFromCassetteResponseType
            ' Blocking end of the cassette replenishment, cast from the single bare reply element.
            Dim results() As Object = Me.Invoke("EndReplenishmentFromCassetteOperation", New Object() {EndReplenishmentFromCassetteRequest})
            Return CType(results(0),EndReplenishmentFromCassetteResponseType)
        End Function
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Shadows the base method without changing it: the base cancels the pending
            ' asynchronous call started with this same userState, and that call's Completed event
            ' then reports Cancelled True. Calls started through the single-argument overloads
            ' carry Nothing as their state.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether an address counts as local for the credential rules; the constructor
        ''' calls it once, and the Url setter up to twice, for the old address and then, if the
        ''' chain gets that far, for the new one.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A missing address is treated as not local and never reaches the Uri parse below.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' New Uri throws UriFormatException for a relative or malformed address, so such a
            ' configured Url makes the constructor fail, and in the Url setter it throws whenever
            ' the AndAlso chain reaches this call.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both tests must pass: port 1024 or above and a host equal to localhost ignoring
            ' case. localhost:8080 gives True; localhost with no port, which takes the scheme
            ' default such as 80 for http, or a numeric loopback address gives False, because only
            ' the literal host name is compared.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Any other address is treated as remote.
            Return false
        End Function
    End Class
End Namespace
