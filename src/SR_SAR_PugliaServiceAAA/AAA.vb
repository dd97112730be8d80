' Declares the WCF client contract for one operation that sends a
' getRuoliStruttureOperatoreRequest and receives its response, in blocking and Task-returning
' forms.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace SR_SAR_PugliaServiceAAA
    
    ''' <summary>
    ''' The contract Namespace here has no URI scheme. It is used verbatim as the XML namespace, so
    ''' it must stay exactly as the service expects.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", ConfigurationName:="SR_SAR_PugliaServiceAAA.AAA")>  _
    Public Interface AAA
        
        ''' <summary>
        ''' No XmlSerializerFormat attribute is set, unlike the other contracts in this set, so WCF
        ''' uses its default DataContractSerializer formatter. ProtectionLevel.None asks for no
        ''' message signing or encryption.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="urn:sist:pddsasl:bindings:1.0:AAAPortType#getRuoliStruttureOperatore", ReplyAction:="*")>  _
        Function getRuoliStruttureOperatore(ByVal request As Global.ZennoVo.SR_SAR_PugliaServiceAAA.getRuoliStruttureOperatoreRequest) As Global.ZennoVo.SR_SAR_PugliaServiceAAA.getRuoliStruttureOperatoreResponse
        
        ''' <summary>
        ''' The identical URN Action is what lets WCF merge this method with the synchronous one.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="urn:sist:pddsasl:bindings:1.0:AAAPortType#getRuoliStruttureOperatore", ReplyAction:="*")>  _
        Function getRuoliStruttureOperatoreAsync(ByVal request As Global.ZennoVo.SR_SAR_PugliaServiceAAA.getRuoliStruttureOperatoreRequest) As System.Threading.Tasks.Task(Of Global.ZennoVo.SR_SAR_PugliaServiceAAA.getRuoliStruttureOperatoreResponse)
    End Interface
    
End Namespace
