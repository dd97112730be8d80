' Wraps a SOAP service contract with three operations, create, revoke and checkToken, each in a
' blocking form and a Task-returning form. Every call takes the same route. A public method puts
' the caller's body object into a new request message and casts the client to the contract
' interface. That cast lands the call on the matching explicit implementation, which hands the
' message to the WCF channel held by ClientBase. Channel, endpoint and binding state live in
' ClientBase and are fixed by the constructor used; no member here keeps state of its own.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.ServiceModel

Namespace A2FAuthService1
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class authenticationserviceporttypeClient
        Inherits System.ServiceModel.ClientBase(Of ZennoVo.A2FAuthService1.authenticationserviceporttype)
        Implements ZennoVo.A2FAuthService1.authenticationserviceporttype
        
        ''' <summary>
        ''' Uses the endpoint for this contract found in the application's configuration; ClientBase
        ''' throws if it cannot pick a single one.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Selects a named endpoint element from configuration, which matters when several
        ''' endpoints share this contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Keeps the binding of the named endpoint but sends to the given address instead of the
        ''' configured one.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Needs no configuration entry: binding and address are both supplied in code.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Explicit implementation of the contract's create. It is hidden from IntelliSense and
        ''' passes the message contract straight to the channel; the public create reaches it
        ''' through the interface cast.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function A2FAuthService1_authenticationserviceporttype_create(ByVal request As ZennoVo.A2FAuthService1.createRequest) As ZennoVo.A2FAuthService1.createResponse Implements ZennoVo.A2FAuthService1.authenticationserviceporttype.create
            Return MyBase.Channel.create(request)
        End Function
        
        ''' <summary>
        ''' Blocking call: wraps CreateAuthReq in a new createRequest, sends it, and returns just
        ''' the CreateAuthRes body from the reply message.
        ''' </summary>
        Public Function create(ByVal CreateAuthReq As ZennoVo.A2FAuthService1.CreateAuthReq) As ZennoVo.A2FAuthService1.CreateAuthRes
            Dim inValue As ZennoVo.A2FAuthService1.createRequest = New ZennoVo.A2FAuthService1.createRequest()
            inValue.CreateAuthReq = CreateAuthReq
            ' The cast is needed because the interface member is implemented under another name;
            ' calling create on Me would resolve to this public overload instead.
            Dim retVal As ZennoVo.A2FAuthService1.createResponse = CType(Me,ZennoVo.A2FAuthService1.authenticationserviceporttype).create(inValue)
            Return retVal.CreateAuthRes
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function A2FAuthService1_authenticationserviceporttype_createAsync(ByVal request As ZennoVo.A2FAuthService1.createRequest) As System.Threading.Tasks.Task(Of ZennoVo.A2FAuthService1.createResponse) Implements ZennoVo.A2FAuthService1.authenticationserviceporttype.createAsync
            Return MyBase.Channel.createAsync(request)
        End Function
        
        ''' <summary>
        ''' Unlike the blocking form, the task yields the whole createResponse message, so awaiting
        ''' callers must read CreateAuthRes from it themselves.
        ''' </summary>
        Public Function createAsync(ByVal CreateAuthReq As ZennoVo.A2FAuthService1.CreateAuthReq) As System.Threading.Tasks.Task(Of ZennoVo.A2FAuthService1.createResponse)
            Dim inValue As ZennoVo.A2FAuthService1.createRequest = New ZennoVo.A2FAuthService1.createRequest()
            inValue.CreateAuthReq = CreateAuthReq
            Return CType(Me,ZennoVo.A2FAuthService1.authenticationserviceporttype).createAsync(inValue)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function A2FAuthService1_authenticationserviceporttype_revoke(ByVal request As ZennoVo.A2FAuthService1.revokeRequest) As ZennoVo.A2FAuthService1.revokeResponse Implements ZennoVo.A2FAuthService1.authenticationserviceporttype.revoke
            Return MyBase.Channel.revoke(request)
        End Function
        
        ''' <summary>
        ''' Same pattern as create: wrap RevokeAuthReq, call through the interface, unwrap
        ''' RevokeAuthRes.
        ''' </summary>
        Public Function revoke(ByVal RevokeAuthReq As ZennoVo.A2FAuthService1.RevokeAuthReq) As ZennoVo.A2FAuthService1.RevokeAuthRes
            Dim inValue As ZennoVo.A2FAuthService1.revokeRequest = New ZennoVo.A2FAuthService1.revokeRequest()
            inValue.RevokeAuthReq = RevokeAuthReq
            Dim retVal As ZennoVo.A2FAuthService1.revokeResponse = CType(Me,ZennoVo.A2FAuthService1.authenticationserviceporttype).revoke(inValue)
            Return retVal.RevokeAuthRes
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function A2FAuthService1_authenticationserviceporttype_revokeAsync(ByVal request As ZennoVo.A2FAuthService1.revokeRequest) As System.Threading.Tasks.Task(Of ZennoVo.A2FAuthService1.revokeResponse) Implements ZennoVo.A2FAuthService1.authenticationserviceporttype.revokeAsync
            Return MyBase.Channel.revokeAsync(request)
        End Function
        
        ''' <summary>
        ''' Returns a task of the revokeResponse message rather than of the RevokeAuthRes body.
        ''' </summary>
        Public Function revokeAsync(ByVal RevokeAuthReq As ZennoVo.A2FAuthService1.RevokeAuthReq) As System.Threading.Tasks.Task(Of ZennoVo.A2FAuthService1.revokeResponse)
            Dim inValue As ZennoVo.A2FAuthService1.revokeRequest = New ZennoVo.A2FAuthService1.revokeRequest()
            inValue.RevokeAuthReq = RevokeAuthReq
            Return CType(Me,ZennoVo.A2FAuthService1.authenticationserviceporttype).revokeAsync(inValue)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function A2FAuthService1_authenticationserviceporttype_checkToken(ByVal request As ZennoVo.A2FAuthService1.checkTokenRequest) As ZennoVo.A2FAuthService1.checkTokenResponse Implements ZennoVo.A2FAuthService1.authenticationserviceporttype.checkToken
            Return MyBase.Channel.checkToken(request)
        End Function
        
        ''' <summary>
        ''' Wraps CheckTokenReq, makes the blocking call and returns the CheckTokenRes body; a
        ''' service fault surfaces here as an exception.
        ''' </summary>
        Public Function checkToken(ByVal CheckTokenReq As ZennoVo.A2FAuthService1.CheckTokenReq) As ZennoVo.A2FAuthService1.CheckTokenRes
            Dim inValue As ZennoVo.A2FAuthService1.checkTokenRequest = New ZennoVo.A2FAuthService1.checkTokenRequest()
            inValue.CheckTokenReq = CheckTokenReq
            Dim retVal As ZennoVo.A2FAuthService1.checkTokenResponse = CType(Me,ZennoVo.A2FAuthService1.authenticationserviceporttype).checkToken(inValue)
            Return retVal.CheckTokenRes
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function A2FAuthService1_authenticationserviceporttype_checkTokenAsync(ByVal request As ZennoVo.A2FAuthService1.checkTokenRequest) As System.Threading.Tasks.Task(Of ZennoVo.A2FAuthService1.checkTokenResponse) Implements ZennoVo.A2FAuthService1.authenticationserviceporttype.checkTokenAsync
            Return MyBase.Channel.checkTokenAsync(request)
        End Function
        
        ''' <summary>
        ''' The task result is the checkTokenResponse wrapper, matching the other Async methods.
        ''' </summary>
        Public Function checkTokenAsync(ByVal CheckTokenReq As ZennoVo.A2FAuthService1.CheckTokenReq) As System.Threading.Tasks.Task(Of ZennoVo.A2FAuthService1.checkTokenResponse)
            Dim inValue As ZennoVo.A2FAuthService1.checkTokenRequest = New ZennoVo.A2FAuthService1.checkTokenRequest()
            inValue.CheckTokenReq = CheckTokenReq
            Return CType(Me,ZennoVo.A2FAuthService1.authenticationserviceporttype).checkTokenAsync(inValue)
        End Function
    End Class
End Namespace
