' Gives the rest of the program a typed WCF proxy for the RicevutaPdf730 service contract. A
' caller builds a datiInput and passes it to RicevutaPdf or RicevutaPdfAsync. The client wraps it
' in a RicevutaPdfRequest and sends it through the interface method, which forwards it to the
' ClientBase channel. The synchronous path unwraps the reply to datiOutput, while the asynchronous
' path returns the whole response.
Option Strict On
Option Explicit On


Namespace SR_Ricevuta730PDF
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class RicevutaPdf730Client
        Inherits System.ServiceModel.ClientBase(Of ZennoVo.SR_Ricevuta730PDF.RicevutaPdf730)
        Implements ZennoVo.SR_Ricevuta730PDF.RicevutaPdf730
        
        ''' <summary>
        ''' Uses the one endpoint configured for the RicevutaPdf730 contract in the application
        ''' configuration; ClientBase throws if there is none or more than one.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the client entirely from code, without reading any endpoint configuration.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function SR_Ricevuta730PDF_RicevutaPdf730_RicevutaPdf(ByVal request As ZennoVo.SR_Ricevuta730PDF.RicevutaPdfRequest) As ZennoVo.SR_Ricevuta730PDF.RicevutaPdfResponse Implements ZennoVo.SR_Ricevuta730PDF.RicevutaPdf730.RicevutaPdf
            ' Channel is the proxy that ClientBase opens on first use; transport errors and
            ' service faults surface here as exceptions.
            Return MyBase.Channel.RicevutaPdf(request)
        End Function
        
        Public Function RicevutaPdf(ByVal DatiInputRichiesta As ZennoVo.SR_Ricevuta730PDF.datiInput) As ZennoVo.SR_Ricevuta730PDF.datiOutput
            Dim inValue As ZennoVo.SR_Ricevuta730PDF.RicevutaPdfRequest = New ZennoVo.SR_Ricevuta730PDF.RicevutaPdfRequest()
            inValue.DatiInputRichiesta = DatiInputRichiesta
            ' Casting Me to the contract interface routes the call to the interface method above,
            ' because the public RicevutaPdf only accepts datiInput, not the request message.
            Dim retVal As ZennoVo.SR_Ricevuta730PDF.RicevutaPdfResponse = CType(Me,ZennoVo.SR_Ricevuta730PDF.RicevutaPdf730).RicevutaPdf(inValue)
            Return retVal.DatiOutputRichiesta
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function SR_Ricevuta730PDF_RicevutaPdf730_RicevutaPdfAsync(ByVal request As ZennoVo.SR_Ricevuta730PDF.RicevutaPdfRequest) As System.Threading.Tasks.Task(Of ZennoVo.SR_Ricevuta730PDF.RicevutaPdfResponse) Implements ZennoVo.SR_Ricevuta730PDF.RicevutaPdf730.RicevutaPdfAsync
            Return MyBase.Channel.RicevutaPdfAsync(request)
        End Function
        
        ''' <summary>
        ''' Unlike RicevutaPdf, the result is not unwrapped: the caller must read
        ''' DatiOutputRichiesta from the completed response.
        ''' </summary>
        Public Function RicevutaPdfAsync(ByVal DatiInputRichiesta As ZennoVo.SR_Ricevuta730PDF.datiInput) As System.Threading.Tasks.Task(Of ZennoVo.SR_Ricevuta730PDF.RicevutaPdfResponse)
            Dim inValue As ZennoVo.SR_Ricevuta730PDF.RicevutaPdfRequest = New ZennoVo.SR_Ricevuta730PDF.RicevutaPdfRequest()
            inValue.DatiInputRichiesta = DatiInputRichiesta
            Return CType(Me,ZennoVo.SR_Ricevuta730PDF.RicevutaPdf730).RicevutaPdfAsync(inValue)
        End Function
    End Class
End Namespace
