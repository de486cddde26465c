Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Net
Public Class SatispayOnlineSDK

    ''' <summary>
    ''' Internal request response structure
    ''' </summary> 
    Public Class ResponseData
        ''' <summary>
        ''' This is the status shape that every model inherits, so each typed result also carries
        ''' the outcome of its request.
        ''' </summary>
        Public RequestStatus As Boolean = False
        Public Response As String = String.Empty
        Public Wlt As String = String.Empty
        Public ErrorCode As Integer = -1
        Public IdempotencyToken As String = String.Empty
        ''' <summary>
        ''' Field initializers run before the constructor body, so a new instance starts with
        ''' ErrorCode 0, not -1. Deserialized instances also go through this constructor.
        ''' </summary>
        Sub New()
            ErrorCode = 0
        End Sub
    End Class

    ''' <summary>
    ''' Satispay available models
    ''' </summary>
    Public Class Models
        Public Class SatispayUserData
            Inherits ResponseData
            Public phone_number As String = String.Empty
            Public id As String = String.Empty
            Public uuid As String = String.Empty
        End Class
        Public Class SatispayUsersList
            Inherits ResponseData
            ''' <summary>
            ''' has_more comes from the server and tells whether another page exists past this list.
            ''' </summary>
            Public has_more As Boolean = False
            'paginated list
            Public list As New List(Of SatispayUserData)
        End Class
        ''' <summary>
        ''' This shape is used only for error bodies. code, message and wlt are copied into
        ''' ResponseData when a request fails.
        ''' </summary>
        Public Class SatispayError
            Public code As Integer
            Public message As String = String.Empty
            Public wlt As String = String.Empty
            Public data As Object
        End Class
        Public Class ChargeData
            Inherits ResponseData
            Public id As String = String.Empty
            Public description As String = String.Empty
            Public currency As String = String.Empty
            Public amount As Integer = 0
            Public status As String = String.Empty
            Public status_detail As String = String.Empty
            Public user_id As String = String.Empty
            Public user_short_name As String = String.Empty
            ''' <summary>
            ''' Any metadata object in the reply is deserialized into this dictionary, and the
            ''' instance starts with an empty one.
            ''' </summary>
            Public metadata As New Dictionary(Of String, String)
            Public paid As Boolean = False
            Public required_success_email As String = String.Empty
            Public expire_date As String = String.Empty
            Public charge_date As String = String.Empty
            Public callback_url As String = String.Empty
        End Class
        Public Class ChargesList
            Inherits ResponseData
            Public has_more As Boolean
            'paginated list
            Public list As New List(Of ChargeData)
        End Class
        Public Class RefundData
            Inherits ResponseData
            Public id As String = String.Empty
            Public charge_id As String = String.Empty
            Public description As String = String.Empty
            Public currency As String = String.Empty
            Public amount As Integer = 0
            Public created As String = String.Empty
            Public reason As String = String.Empty
            Public metadata As New Dictionary(Of String, String)
        End Class
        Public Class RefundsList
            Inherits ResponseData
            Public has_more As Boolean = False
            'paginated list
            Public list As New List(Of RefundData)
        End Class
    End Class

    ''' <summary>
    ''' Each call builds a JSON body, sends it to the current endpoint and returns a typed model
    ''' with the request status merged in. Failures come back in RequestStatus and ErrorCode, not as
    ''' exceptions, except when an error body fails to parse.
    ''' </summary>
    Public Class SatispayOnline
        'App currency
        Public Const CHARGE_CURRENCY_EURO As String = "EUR"
        'Charge status
        Public Const CHARGE_STATUS_REQUIRED As String = "REQUIRED"
        Public Const CHARGE_STATUS_SUCCESS As String = "SUCCESS"
        Public Const CHARGE_STATUS_FAILURE As String = "FAILURE"
        Public Const CHARGE_STATUS_CANCELED As String = "CANCELED"
        'Charge status details
        Public Const CHARGE_STATUS_DETAIL_DECLINED_BY_PAYER As String = "DECLINED_BY_PAYER"
        Public Const CHARGE_STATUS_DETAIL_DECLINED_BY_PAYER_NOT_REQUIRED As String = "DECLINED_BY_PAYER_NOT_REQUIRED"
        Public Const CHARGE_STATUS_DETAIL_CANCEL_BY_NEW_CHARGE As String = "CANCEL_BY_NEW_CHARGE"
        Public Const CHARGE_STATUS_DETAIL_INTERNAL_FAILURE As String = "INTERNAL_FAILURE"
        Public Const CHARGE_STATUS_DETAIL_EXPIRED As String = "EXPIRED"
        'Refund's reason
        Public Const REFUND_REASON_DUPLICATE As String = "DUPLICATE"
        Public Const REFUND_REASON_FRAUDULENT As String = "FRAUDULENT"
        Public Const REFUND_REASON_REQUESTED_BY_CUSTOMER As String = "REQUESTED_BY_CUSTOMER"
        'working http client
        Private m_httpClient As Net.WebClient
        'network flag
        Private m_netInitOK As Boolean = False
        'Satispay's bearer
        Private m_securityBearer As String = String.Empty
        'useProxy flag
        Private UseProxy As Boolean = False

        ''' <summary>
        ''' Satispay instance
        ''' </summary> 
        Public Sub New(ByVal SecurityBearer As String)
            ' The bearer is stored as given and sent as "Bearer " plus this value on every
            ' request.
            m_securityBearer = SecurityBearer
        End Sub

        ''' <summary>
        ''' Set the production environment
        ''' </summary> 
        ''' <param name="Production">If True, set the production environment</param>
        Public Sub SetEnvironment(ByVal Production As Boolean)
            ' The endpoints are Shared, so this switches the environment for every SatispayOnline
            ' instance in the process. Until it is called, the production URLs are used.
            SPDefinitions.SetEnvironment(Production)
        End Sub

        ''' <summary>
        ''' Init Http client
        ''' </summary> 
        ''' <returns>Request's status and errors</returns>
        Private Function initNetwork() As ResponseData
            Dim ret As New ResponseData
            Try
                ' Without a proxy, every call gets a new WebClient with empty headers. With a
                ' proxy, the client made in InitProxy is kept, and its headers carry over from one
                ' call to the next.
                If Not (UseProxy) Then
                    m_httpClient = New Net.WebClient
                    'receive a fresh response each time
                    m_httpClient.CachePolicy = New System.Net.Cache.RequestCachePolicy(System.Net.Cache.RequestCacheLevel.BypassCache)
                End If
                'Add default headers to http client
                m_httpClient.Headers.Set(HttpRequestHeader.Authorization, "Bearer " + m_securityBearer)
                'Content Sata type
                m_httpClient.Headers.Set(HttpRequestHeader.ContentType, "application/json; charset=UTF-8")
                With ret
                    .RequestStatus = True
                    .Response = "initNetwork - OK"
                    ' ErrorCode is -1 on both success and failure here, so only RequestStatus
                    ' tells the two apart.
                    .ErrorCode = -1
                End With
                Return ret
            Catch ex As Exception
                With ret
                    .RequestStatus = False
                    .Response = "initNetwork - KO" + ex.ToString
                    .ErrorCode = -1
                End With
                Return ret
            End Try
        End Function

        ''' <summary>
        ''' Httpclient proxy init
        ''' </summary> 
        ''' <param name="webProxy">Custom Proxy</param>
        Public Sub InitProxy(ByVal webProxy As Net.WebProxy)
            'force the initProxy
            m_httpClient = New Net.WebClient
            m_httpClient.Proxy = webProxy
            ' After this call, initNetwork stops replacing the client. The proxy then applies to
            ' every later request from this instance.
            UseProxy = True
        End Sub

        ''' <summary>
        ''' CreateUser
        ''' </summary> 
        ''' <param name="IdempotencyToken">Unambiguous id (ie: a guid) request's idempotency_token</param>
        ''' <param name="PhoneNumber">Phone number</param>
        Public Function CreateUser(ByVal IdempotencyToken As String, ByVal PhoneNumber As String) As Models.SatispayUserData
            ' m_netInitOK is never set to True in this class, so initNetwork runs before every
            ' request. Its result is ignored, so a failure there only shows up when the request
            ' itself fails.
            If Not (m_netInitOK) Then
                'Try to init network
                initNetwork()
            End If
            Dim ret As Object
            Dim toPost As New JObject(
                New JProperty("phone_number", PhoneNumber)
            )
            ret = SendRESTCommand(IdempotencyToken, toPost.ToString, SPDefinitions.SATISPAY_ONLINE_USERS, "POST")
            Dim rd As New Models.SatispayUserData
            ' On failure rd stays an empty model and only the status fields below are filled in.
            ' On success every field comes from the parsed body, and Response then holds that same
            ' raw JSON.
            If (ret.RequestStatus) Then
                rd = JsonConvert.DeserializeObject(Of Models.SatispayUserData)(ret.Response)
                rd.IdempotencyToken = ret.IdempotencyToken
            End If
            ' These copy the transport outcome over whatever the body held for the same fields, so
            ' RequestStatus and ErrorCode always reflect the HTTP result.
            With rd
                .ErrorCode = ret.ErrorCode
                .Response = ret.Response
                .RequestStatus = ret.RequestStatus
                .Wlt = ret.Wlt
            End With
            Return rd
        End Function

        ''' <summary>
        ''' GetUser
        ''' </summary> 
        ''' <param name="IdempotencyToken">Unambiguous id (ie: a guid) request's idempotency_token</param>
        ''' <param name="id">User id</param>
        Public Function GetUser(ByVal IdempotencyToken As String, ByVal id As String) As Models.SatispayUserData
            If Not (m_netInitOK) Then
                'Try to init network
                initNetwork()
            End If
            Dim ret As Object
            Dim ep As String = SPDefinitions.SATISPAY_ONLINE_USERS + "/" + id
            ret = SendRESTCommand(IdempotencyToken, "", ep, "GET")
            Dim rd As New Models.SatispayUserData
            If (ret.RequestStatus) Then
                rd = JsonConvert.DeserializeObject(Of Models.SatispayUserData)(ret.Response)
                rd.IdempotencyToken = ret.IdempotencyToken
            End If
            With rd
                .ErrorCode = ret.ErrorCode
                .Response = ret.Response
                .RequestStatus = ret.RequestStatus
                .Wlt = ret.Wlt
            End With
            Return rd
        End Function

        ''' <summary>
        ''' GetUsers
        ''' </summary> 
        ''' <param name="IdempotencyToken">Unambiguous id (ie: a guid) request's idempotency_token</param>
        ''' <param name="limit">Specify a positive value to fetch that many users (default 20)</param>
        ''' <param name="starting_after">If specified, it will return the users after the user with this ID</param>
        ''' <param name="ending_before">If specified, it will return the users up to the user with this ID</param>
        Public Function GetUsers(ByVal IdempotencyToken As String, Optional ByVal limit As Integer = 20, Optional ByVal starting_after As String = "", Optional ByVal ending_before As String = "") As Models.SatispayUsersList
            If Not (m_netInitOK) Then
                'Try to init network
                initNetwork()
            End If
            Dim ret As Object
            ' Example: limit 20 with starting_after "u1" gives the users URL plus
            ' "?limit=20&starting_after=u1". The ids are appended exactly as given.
            Dim ep As String = SPDefinitions.SATISPAY_ONLINE_USERS + "?limit=" + limit.ToString
            'additional parameters
            If Not IsNullOrWhiteSpace(starting_after) Then
                ep = ep + "&starting_after=" + starting_after
            End If
            If Not IsNullOrWhiteSpace(ending_before) Then
                ep = ep + "&ending_before=" + ending_before
            End If
            ret = SendRESTCommand(IdempotencyToken, "", ep, "GET")
            Dim rd As New Models.SatispayUsersList
            If (ret.RequestStatus) Then
                rd = JsonConvert.DeserializeObject(Of Models.SatispayUsersList)(ret.Response)
                rd.IdempotencyToken = ret.IdempotencyToken
            End If
            With rd
                .ErrorCode = ret.ErrorCode
                .Response = ret.Response
                .RequestStatus = ret.RequestStatus
                .Wlt = ret.Wlt
            End With
            Return rd
        End Function

        ''' <summary>
        ''' CreateCharge
        ''' </summary> 
        ''' <param name="IdempotencyToken">Unambiguous id (ie: a guid) request's idempotency_token</param>
        ''' <param name="id">User id</param>
        ''' <param name="description">Description</param>
        ''' <param name="currency">Currency</param>
        ''' <param name="amount">Amount</param>
        ''' <param name="metadata">Additional metadata (key-value pair)</param>
        ''' <param name="required_success_email">Sends an email at success payment</param>
        ''' <param name="expire_in">Expires in next X minutes</param>
        ''' <param name="callback_url">Callback url (https only)</param>
        Public Function CreateCharge(ByVal IdempotencyToken As String, ByVal id As String, ByVal description As String, ByVal currency As String, ByVal amount As Integer, ByVal metadata As Dictionary(Of String, String), ByVal required_success_email As Boolean,
                                     ByVal expire_in As Integer, ByVal callback_url As String) As Models.ChargeData
            If Not (m_netInitOK) Then
                'Try to init network
                initNetwork()
            End If
            Dim ret As Object
            ' amount and expire_in go out as JSON integers, exactly as passed, with no conversion
            ' here.
            Dim toPost As New JObject(
                                New JProperty("user_id", id),
                                New JProperty("description", description),
                                New JProperty("currency", currency),
                                New JProperty("amount", amount),
                                New JProperty("required_success_email", required_success_email),
                                New JProperty("expire_in", expire_in),
                                New JProperty("callback_url", callback_url)
                            )
            'expand metadata
            If (metadata IsNot Nothing) Then
                If (metadata.Count > 0) Then
                    Dim metadataJson = JObject.FromObject(metadata)
                    toPost.Add("metadata", metadataJson)
                End If
            End If

            ret = SendRESTCommand(IdempotencyToken, toPost.ToString, SPDefinitions.SATISPAY_ONLINE_CHARGES, "POST")
            Dim rd As New Models.ChargeData
            If (ret.RequestStatus) Then
                rd = JsonConvert.DeserializeObject(Of Models.ChargeData)(ret.Response)
                rd.IdempotencyToken = ret.IdempotencyToken
            End If
            With rd
                .ErrorCode = ret.ErrorCode
                .Response = ret.Response
                .RequestStatus = ret.RequestStatus
                .Wlt = ret.Wlt
            End With
            Return rd
        End Function

        ''' <summary>
        ''' UpdateCharge
        ''' </summary> 
        ''' <param name="IdempotencyToken">Unambiguous id (ie: a guid) request's idempotency_token</param>
        ''' <param name="id">Charge id</param>
        ''' <param name="description">Description</param>
        ''' <param name="metadata">Additional metadata (key-value pair)</param>
        ''' <param name="charge_state">Charge state</param>
        Public Function UpdateCharge(ByVal IdempotencyToken As String, ByVal id As String, ByVal description As String, ByVal metadata As Dictionary(Of String, String), ByVal charge_state As String) As Models.ChargeData
            If Not (m_netInitOK) Then
                'Try to init network
                initNetwork()
            End If
            'Check parameters
            Dim rd As New Models.ChargeData
            ' The request is skipped when there is nothing to change. The result then has
            ' RequestStatus False, ErrorCode 0 and an empty Response, unlike a server rejection,
            ' which carries the server's code.
            If IsNullOrWhiteSpace(description) AndAlso IsNullOrWhiteSpace(charge_state) AndAlso (metadata Is Nothing OrElse metadata.Count <= 0) Then
                rd.RequestStatus = False
                Return rd
            End If

            Dim pars As New JObject
            If Not IsNullOrWhiteSpace(description) Then
                pars.Add(New JProperty("description", description))
            End If
            If Not IsNullOrWhiteSpace(charge_state) Then
                pars.Add(New JProperty("charge_state", charge_state))
            End If
            'expand metadata
            If (metadata IsNot Nothing) Then
                If (metadata.Count > 0) Then
                    Dim metadataJson = JObject.FromObject(metadata)
                    pars.Add("metadata", metadataJson)
                End If
            End If

            Dim ret As Object
            ' PUT to the charge's own URL, built as the charges endpoint plus "/" plus the id.
            ret = SendRESTCommand(IdempotencyToken, pars.ToString, SPDefinitions.SATISPAY_ONLINE_CHARGES + "/" + id, "PUT")
            If (ret.RequestStatus) Then
                rd = JsonConvert.DeserializeObject(Of Models.ChargeData)(ret.Response)
                rd.IdempotencyToken = ret.IdempotencyToken
            End If
            With rd
                .ErrorCode = ret.ErrorCode
                .Response = ret.Response
                .RequestStatus = ret.RequestStatus
                .Wlt = ret.Wlt
            End With
            Return rd
        End Function

        ''' <summary>
        ''' GetCharge
        ''' </summary> 
        ''' <param name="IdempotencyToken">Unambiguous id (ie: a guid) request's idempotency_token</param>
        ''' <param name="id">Charge id</param>
        Public Function GetCharge(ByVal IdempotencyToken As String, ByVal id As String) As Models.ChargeData
            If Not (m_netInitOK) Then
                'Try to init network
                initNetwork()
            End If
            Dim ret As Object
            Dim ep As String = SPDefinitions.SATISPAY_ONLINE_CHARGES + "/" + id
            ret = SendRESTCommand(IdempotencyToken, "", ep, "GET")
            Dim rd As New Models.ChargeData
            If (ret.RequestStatus) Then
                rd = JsonConvert.DeserializeObject(Of Models.ChargeData)(ret.Response)
                rd.IdempotencyToken = ret.IdempotencyToken
            End If
            With rd
                .ErrorCode = ret.ErrorCode
                .Response = ret.Response
                .RequestStatus = ret.RequestStatus
                .Wlt = ret.Wlt
            End With
            Return rd
        End Function

        ''' <summary>
        ''' GetCharges
        ''' </summary> 
        ''' <param name="IdempotencyToken">Unambiguous id (ie: a guid) request's idempotency_token</param>
        ''' <param name="limit">Specify a positive value to fetch that many charges (default 20)</param>
        ''' <param name="starting_after">If specified, it will return the charges after the charge with this ID</param>
        ''' <param name="ending_before">If specified, it will return the charges up to the charge with this ID</param>
        Public Function GetCharges(ByVal IdempotencyToken As String, Optional ByVal limit As Integer = 20, Optional ByVal starting_after As String = "", Optional ByVal ending_before As String = "") As Models.ChargesList
            If Not (m_netInitOK) Then
                'Try to init network
                initNetwork()
            End If
            Dim ret As Object
            Dim ep As String = SPDefinitions.SATISPAY_ONLINE_CHARGES + "?limit=" + limit.ToString
            'additional parameters
            If Not IsNullOrWhiteSpace(starting_after) Then
                ep = ep + "&starting_after=" + starting_after
            End If
            If Not IsNullOrWhiteSpace(ending_before) Then
                ep = ep + "&ending_before=" + ending_before
            End If
            ret = SendRESTCommand(IdempotencyToken, "", ep, "GET")
            Dim rd As New Models.ChargesList
            If (ret.RequestStatus) Then
                rd = JsonConvert.DeserializeObject(Of Models.ChargesList)(ret.Response)
                rd.IdempotencyToken = ret.IdempotencyToken
            End If
            With rd
                .ErrorCode = ret.ErrorCode
                .Response = ret.Response
                .RequestStatus = ret.RequestStatus
                .Wlt = ret.Wlt
            End With
            Return rd
        End Function

        ''' <summary>
        ''' RefundCharge
        ''' </summary> 
        ''' <param name="IdempotencyToken">Unambiguous id (ie: a guid) request's idempotency_token</param>
        ''' <param name="id">Charge id</param>
        ''' <param name="description">Description</param>
        ''' <param name="currency">Currency</param>
        ''' <param name="amount">Amount</param>
        ''' <param name="metadata">Additional metadata (key-value pair)</param>
        ''' <param name="reason">Refund reason</param>
        Public Function RefundCharge(ByVal IdempotencyToken As String, ByVal id As String, ByVal description As String, ByVal currency As String, ByVal amount As Integer, ByVal metadata As Dictionary(Of String, String), ByVal reason As String) As Models.RefundData
            If Not (m_netInitOK) Then
                'Try to init network
                initNetwork()
            End If
            Dim ret As Object
            ' charge_id, description, currency, amount and reason are always sent, and a Nothing
            ' string is written as JSON null.
            Dim toPost As New JObject(
                New JProperty("charge_id", id),
                New JProperty("description", description),
                New JProperty("currency", currency),
                New JProperty("amount", amount),
                New JProperty("reason", reason)
            )
            'expand metadata
            If (metadata IsNot Nothing) Then
                If (metadata.Count > 0) Then
                    Dim metadataJson = JObject.FromObject(metadata)
                    toPost.Add("metadata", metadataJson)
                End If
            End If

            ret = SendRESTCommand(IdempotencyToken, toPost.ToString, SPDefinitions.SATISPAY_ONLINE_REFUNDS, "POST")
            Dim rd As New Models.RefundData
            If (ret.RequestStatus) Then
                rd = JsonConvert.DeserializeObject(Of Models.RefundData)(ret.Response)
                rd.IdempotencyToken = ret.IdempotencyToken
            End If
            With rd
                .ErrorCode = ret.ErrorCode
                .Response = ret.Response
                .RequestStatus = ret.RequestStatus
                .Wlt = ret.Wlt
            End With
            Return rd
        End Function

        ''' <summary>
        ''' GetRefund
        ''' </summary> 
        ''' <param name="IdempotencyToken">Unambiguous id (ie: a guid) request's idempotency_token</param>
        ''' <param name="id">Refund id</param>
        Public Function GetRefund(ByVal IdempotencyToken As String, ByVal id As String) As Models.RefundData
            If Not (m_netInitOK) Then
                'Try to init network
                initNetwork()
            End If
            Dim ret As Object
            Dim ep As String = SPDefinitions.SATISPAY_ONLINE_REFUNDS + "/" + id
            ret = SendRESTCommand(IdempotencyToken, "", ep, "GET")
            Dim rd As New Models.RefundData
            If (ret.RequestStatus) Then
                rd = JsonConvert.DeserializeObject(Of Models.RefundData)(ret.Response)
                rd.IdempotencyToken = ret.IdempotencyToken
            End If
            With rd
                .ErrorCode = ret.ErrorCode
                .Response = ret.Response
                .RequestStatus = ret.RequestStatus
                .Wlt = ret.Wlt
            End With
            Return rd
        End Function

        ''' <summary>
        ''' GetRefunds
        ''' </summary> 
        ''' <param name="IdempotencyToken">Unambiguous id (ie: a guid) request's idempotency_token</param>
        ''' <param name="limit">Specify a positive value to fetch that many refunds (default 20)</param>
        ''' <param name="starting_after">If specified, it will return the refunds after the refund with this ID</param>
        ''' <param name="ending_before">If specified, it will return the refunds up to the refund with this ID</param>
        Public Function GetRefunds(ByVal IdempotencyToken As String, Optional ByVal limit As Integer = 20, Optional ByVal starting_after As String = "", Optional ByVal ending_before As String = "") As Models.RefundsList
            If Not (m_netInitOK) Then
                'Try to init network
                initNetwork()
            End If
            Dim ret As Object
            Dim ep As String = SPDefinitions.SATISPAY_ONLINE_REFUNDS + "?limit=" + limit.ToString
            'additional parameters
            If Not IsNullOrWhiteSpace(starting_after) Then
                ep = ep + "&starting_after=" + starting_after
            End If
            If Not IsNullOrWhiteSpace(ending_before) Then
                ep = ep + "&ending_before=" + ending_before
            End If
            ret = SendRESTCommand(IdempotencyToken, "", ep, "GET")
            Dim rd As New Models.RefundsList
            If (ret.RequestStatus) Then
                rd = JsonConvert.DeserializeObject(Of Models.RefundsList)(ret.Response)
                rd.IdempotencyToken = ret.IdempotencyToken
            End If
            With rd
                .ErrorCode = ret.ErrorCode
                .Response = ret.Response
                .RequestStatus = ret.RequestStatus
                .Wlt = ret.Wlt
            End With
            Return rd
        End Function

        ''' <summary>
        ''' UpdateRefund
        ''' </summary> 
        ''' <param name="IdempotencyToken">Unambiguous id (ie: a guid) request's idempotency_token</param>
        ''' <param name="id">Refund id</param>
        ''' <param name="metadata">Additional metadata (key-value pair)</param>
        Public Function UpdateRefund(ByVal IdempotencyToken As String, ByVal id As String, ByVal metadata As Dictionary(Of String, String)) As Models.RefundData
            If Not (m_netInitOK) Then
                'Try to init network
                initNetwork()
            End If
            Dim rd As New Models.RefundData
            ' Metadata is the only field this update sends. With no metadata, nothing is sent and
            ' the result has RequestStatus False and ErrorCode 0.
            If metadata Is Nothing OrElse metadata.Count <= 0 Then
                rd.RequestStatus = False
                Return rd
            End If

            Dim data As New JObject
            'expand metadata 
            Dim metadataJson = JObject.FromObject(metadata)
            data.Add("metadata", metadataJson)
            Dim ret As Object
            ret = SendRESTCommand(IdempotencyToken, data.ToString, SPDefinitions.SATISPAY_ONLINE_REFUNDS + "/" + id, "PUT")
            If (ret.RequestStatus) Then
                rd = JsonConvert.DeserializeObject(Of Models.RefundData)(ret.Response)
                rd.IdempotencyToken = ret.IdempotencyToken
            End If
            With rd
                .ErrorCode = ret.ErrorCode
                .Response = ret.Response
                .RequestStatus = ret.RequestStatus
                .Wlt = ret.Wlt
            End With
            Return rd
        End Function

        ''' <summary>
        ''' SetupHeaders
        ''' </summary> 
        ''' <param name="IdempotencyToken">Unambiguous id (ie: a guid) request's idempotency_token</param>
        Private Sub SetupHeaders(ByVal IdempotencyToken As String)
            'setup additional headers (if missing)
            'Content Sata type again
            If (m_httpClient.Headers(HttpRequestHeader.ContentType) Is Nothing) Then
                m_httpClient.Headers.Add(HttpRequestHeader.ContentType, "application/json; charset=UTF-8")
            End If
            ' The key is added when the header is absent and replaced otherwise, so each request
            ' carries its own token.
            If (m_httpClient.Headers(SPDefinitions.HEADER_PARAM_IDEMPOTENCY_KEY) Is Nothing) Then
                m_httpClient.Headers.Add(SPDefinitions.HEADER_PARAM_IDEMPOTENCY_KEY, IdempotencyToken)
            Else
                m_httpClient.Headers.Set(SPDefinitions.HEADER_PARAM_IDEMPOTENCY_KEY, IdempotencyToken)
            End If
        End Sub

        ''' <summary>
        ''' SendRESTCommand
        ''' </summary> 
        ''' <param name="IdempotencyToken">Unambiguous id (ie: a guid) request's idempotency_token</param>
        ''' <param name="thepayload">Body payload</param>
        ''' <param name="TheEndpoint">Endpoint</param>
        ''' <param name="method">Http Method (POST as default, just when method=GET, a get method would be called instead, just when method=PUT, a put method would be called instead)</param>
        Private Function SendRESTCommand(ByVal IdempotencyToken As String, ByVal thepayload As String, ByVal TheEndpoint As String, Optional ByVal method As String = "POST") As ResponseData
            'setup the ID header
            SetupHeaders(IdempotencyToken)
            Dim ret As New ResponseData
            Try
                Dim s As String = String.Empty
                ' Method matching is case-sensitive: only "GET" and "PUT" are recognised, and
                ' anything else, including "get", is sent as a POST with the payload. GET ignores
                ' the payload.
                If (method = "GET") Then
                    s = m_httpClient.DownloadString(TheEndpoint)
                Else
                    If (method = "PUT") Then
                        s = m_httpClient.UploadString(TheEndpoint, "PUT", thepayload)
                    Else
                        s = m_httpClient.UploadString(TheEndpoint, thepayload)
                    End If
                End If
                ' The whole body is parsed into ResponseData first, so a top-level wlt in the
                ' reply lands in Wlt. ErrorCode, Response and RequestStatus are then overwritten,
                ' and Response ends up holding the raw JSON text that the typed callers parse
                ' again.
                ret = JsonConvert.DeserializeObject(Of ResponseData)(s)
                'get the server response
                If (m_httpClient.Headers(SPDefinitions.HEADER_PARAM_IDEMPOTENCY_KEY) IsNot Nothing) Then
                    ' This reads the client's request headers, not the server's reply, so the
                    ' token reported on success is the one that was sent.
                    ret.IdempotencyToken = m_httpClient.Headers(SPDefinitions.HEADER_PARAM_IDEMPOTENCY_KEY).ToString
                End If
                ret.ErrorCode = 0
                ret.Response = s
                ret.RequestStatus = True
            Catch ex As Exception
                If TypeOf ex Is WebException AndAlso CType(ex, WebException).Response IsNot Nothing Then
                    'Grab the error code
                    Dim toCheck = CType(CType(ex, WebException).Response, HttpWebResponse).StatusCode
                    ' A WebException carrying status 200 or 204 skips this block and returns the
                    ' defaults: RequestStatus False, ErrorCode 0 and an empty Response.
                    If (toCheck <> HttpStatusCode.OK AndAlso toCheck <> HttpStatusCode.NoContent) Then
                        'If not Ok...
                        Dim myResponseStream As IO.Stream = CType(CType(ex, WebException).Response, HttpWebResponse).GetResponseStream
                        Dim buffer(1023) As Byte
                        ' The stream is read in 1024-byte chunks until it ends, so strError holds
                        ' the whole body.
                        Dim bodyBytes As New IO.MemoryStream
                        Dim byteswrote As Integer = myResponseStream.Read(buffer, 0, buffer.Length)
                        Do While byteswrote > 0
                            bodyBytes.Write(buffer, 0, byteswrote)
                            byteswrote = myResponseStream.Read(buffer, 0, buffer.Length)
                        Loop
                        myResponseStream.Close()
                        Dim strError As String = System.Text.Encoding.UTF8.GetString(bodyBytes.ToArray)
                        ' This runs inside the Catch with no Try of its own, so a body that does
                        ' not parse as SatispayError raises to the caller instead of coming back
                        ' in ret.
                        Dim theError = JsonConvert.DeserializeObject(Of Models.SatispayError)(strError)
                        If theError Is Nothing Then
                            theError = New Models.SatispayError With {.code = CInt(toCheck)}
                        End If
                        'err from server
                        If (CType(CType(ex, WebException).Response, HttpWebResponse).Headers(SPDefinitions.HEADER_PARAM_IDEMPOTENCY_KEY) IsNot Nothing) Then
                            ret.IdempotencyToken = CType(CType(ex, WebException).Response, HttpWebResponse).Headers(SPDefinitions.HEADER_PARAM_IDEMPOTENCY_KEY).ToString
                        End If
                        ' Server failures carry the server's own code and message, while local
                        ' failures use -1 and the exception text. Callers can use ErrorCode to
                        ' tell the two apart.
                        ret.ErrorCode = theError.code
                        ret.Response = theError.message
                        ret.RequestStatus = False
                        ret.Wlt = theError.wlt
                        CType(ex, WebException).Response.Close()
                    End If
                Else
                    ' This covers non-web exceptions and WebExceptions with no response, such as a
                    ' failed connection.
                    ret.RequestStatus = False
                    ret.ErrorCode = -1
                    ret.Response = ex.ToString
                End If
            End Try
            Return ret
        End Function

        ''' <summary>
        ''' Whether a string is null, empty, or only whitespace.
        ''' </summary> 
        ''' <param name="theString">The string to be evaluated</param>
        Private Function IsNullOrWhiteSpace(ByVal theString As String) As Boolean
            ' Nothing, "" and "   " all give True, while " a " gives False. The check stops at the
            ' first non-whitespace character.
            If theString IsNot Nothing Then
                For Each ch In theString
                    If Char.IsWhiteSpace(ch) = False Then
                        Return False
                    End If
                Next
            End If
            Return True
        End Function

    End Class

    ''' <summary>
    ''' Private and nested, so only code inside SatispayOnlineSDK can read the endpoints or switch
    ''' them.
    ''' </summary>
    Private Class SPDefinitions
        Public Const HEADER_PARAM_IDEMPOTENCY_KEY As String = "Idempotency-Key"

        'NOTE: Ideally you should change between staging and production environment adding to other two URLs "staging.".
        'These two URL prefix come from the settings (SatisPay_Url, SatisPay_UrlStaging), the rest of the user and transaction URL are dynamic.
        'So, you have to just SET THE PRODUCTION ENVIRONMENT FLAG!!!!!!!!

        'STAGING (setting SatisPay_UrlStaging, by default https://staging.authservices.satispay.com/)
        Private Shared ReadOnly Property BUSINESS_PREFIX_STAGING As String
            Get
                Return Libreria_Impostazioni._VG_SatisPay_UrlStaging
            End Get
        End Property
        'PRODUCTION (setting SatisPay_Url, by default https://authservices.satispay.com/)
        Private Shared ReadOnly Property BUSINESS_PREFIX As String
            Get
                Return Libreria_Impostazioni._VG_SatisPay_Url
            End Get
        End Property

        ' User's resource
        Public Shared SATISPAY_ONLINE_USERS As String = BUSINESS_PREFIX + "online/v1/users"
        ' Charge's resource
        Public Shared SATISPAY_ONLINE_CHARGES As String = BUSINESS_PREFIX + "online/v1/charges"
        ' Refund's resource
        Public Shared SATISPAY_ONLINE_REFUNDS As String = BUSINESS_PREFIX + "online/v1/refunds"

        ''' <summary>
        ''' True selects the production prefix and False the staging prefix. Each resource URL is
        ''' the prefix plus a fixed path, for example the staging prefix plus "online/v1/charges".
        ''' </summary>
        Public Shared Sub SetEnvironment(ByVal Production As Boolean)
            If (Production = True) Then
                'SET TO PRODUCTION
                'Set users resource endpoint
                SATISPAY_ONLINE_USERS = BUSINESS_PREFIX + "online/v1/users"
                'Set transactions resource endpoint
                SATISPAY_ONLINE_CHARGES = BUSINESS_PREFIX + "online/v1/charges"
                'Set refunds resource endpoint
                SATISPAY_ONLINE_REFUNDS = BUSINESS_PREFIX + "online/v1/refunds"
            Else
                'SET TO STAGING
                'Set users resource endpoint
                SATISPAY_ONLINE_USERS = BUSINESS_PREFIX_STAGING + "online/v1/users"
                'Set transactions resource endpoint
                SATISPAY_ONLINE_CHARGES = BUSINESS_PREFIX_STAGING + "online/v1/charges"
                'Set refunds resource endpoint
                SATISPAY_ONLINE_REFUNDS = BUSINESS_PREFIX_STAGING + "online/v1/refunds"
            End If
        End Sub

    End Class

End Class
