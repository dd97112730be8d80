Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace SR_SAR_Puglia
    
    ''' <summary>
    ''' The Namespace is compared as an exact string. It differs from the FSE_Puglia one by having
    ''' no scheme, so the two must not be made equal. No XmlSerializerFormatAttribute appears on
    ''' this contract or its operations, so WCF's default DataContractSerializer handles their
    ''' messages.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="www.sist.puglia.it/Schemas/PDD_SIST/SCATEL/", ConfigurationName:="SR_SAR_Puglia.CVP")>  _
    Public Interface CVP
        
        ''' <summary>
        ''' Every operation here sets ProtectionLevel.None, so WCF neither signs nor encrypts these
        ''' messages at message level. Any protection comes from the transport. Each Action is the
        ''' CVPPortType urn, then #, then the operation name.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="urn:sist:pddsasl:bindings:1.0:CVPPortType#getPrescrizioneFirmata", ReplyAction:="*")>  _
        Function getPrescrizioneFirmata(ByVal request As Global.ZennoVo.SR_SAR_Puglia.getPrescrizioneFirmataRequest) As Global.ZennoVo.SR_SAR_Puglia.getPrescrizioneFirmataResponse
        
        ''' <summary>
        ''' WCF pairs a method with its Async twin by name and throws InvalidOperationException when
        ''' their Actions differ. Every Async method below must therefore copy its partner's Action
        ''' exactly.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="urn:sist:pddsasl:bindings:1.0:CVPPortType#getPrescrizioneFirmata", ReplyAction:="*")>  _
        Function getPrescrizioneFirmataAsync(ByVal request As Global.ZennoVo.SR_SAR_Puglia.getPrescrizioneFirmataRequest) As System.Threading.Tasks.Task(Of Global.ZennoVo.SR_SAR_Puglia.getPrescrizioneFirmataResponse)
        
        ''' <summary>
        ''' This takes one chkPrescrizioneRequest and blocks until a chkPrescrizioneResponse arrives
        ''' or the channel throws. The explicit Action replaces the default WCF would otherwise
        ''' build from the contract Namespace, the interface name and the method name.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="urn:sist:pddsasl:bindings:1.0:CVPPortType#chkPrescrizione", ReplyAction:="*")>  _
        Function chkPrescrizione(ByVal request As Global.ZennoVo.SR_SAR_Puglia.chkPrescrizioneRequest) As Global.ZennoVo.SR_SAR_Puglia.chkPrescrizioneResponse
        
        ''' <summary>
        ''' Faults returned by the service, and channel errors, surface through the returned Task as
        ''' an exception when it is awaited or its Result is read.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="urn:sist:pddsasl:bindings:1.0:CVPPortType#chkPrescrizione", ReplyAction:="*")>  _
        Function chkPrescrizioneAsync(ByVal request As Global.ZennoVo.SR_SAR_Puglia.chkPrescrizioneRequest) As System.Threading.Tasks.Task(Of Global.ZennoVo.SR_SAR_Puglia.chkPrescrizioneResponse)
        
        ''' <summary>
        ''' No Name is set on the attribute, so WCF takes the operation name from the method name.
        ''' Renaming this method changes the operation name in the contract description, while the
        ''' fixed Action keeps the header unchanged.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="urn:sist:pddsasl:bindings:1.0:CVPPortType#getReportErogatoMensile", ReplyAction:="*")>  _
        Function getReportErogatoMensile(ByVal request As Global.ZennoVo.SR_SAR_Puglia.getReportErogatoMensileRequest) As Global.ZennoVo.SR_SAR_Puglia.getReportErogatoMensileResponse
        
        ''' <summary>
        ''' If the Async suffix were misspelled, WCF would see a second operation with a duplicate
        ''' Action rather than a twin. Loading the contract would then fail.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="urn:sist:pddsasl:bindings:1.0:CVPPortType#getReportErogatoMensile", ReplyAction:="*")>  _
        Function getReportErogatoMensileAsync(ByVal request As Global.ZennoVo.SR_SAR_Puglia.getReportErogatoMensileRequest) As System.Threading.Tasks.Task(Of Global.ZennoVo.SR_SAR_Puglia.getReportErogatoMensileResponse)
        
        ''' <summary>
        ''' getPrescrizioniIdentificate and getPrescrizioneIdentificata further down differ only in
        ''' their endings. Copying the wrong Action silently calls the other operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="urn:sist:pddsasl:bindings:1.0:CVPPortType#getPrescrizioniIdentificate", ReplyAction:="*")>  _
        Function getPrescrizioniIdentificate(ByVal request As Global.ZennoVo.SR_SAR_Puglia.getPrescrizioniIdentificateRequest) As Global.ZennoVo.SR_SAR_Puglia.getPrescrizioniIdentificateResponse
        
        ''' <summary>
        ''' Both halves of this pair end in "Identificate". Choosing the synchronous or Task form
        ''' reaches the same service operation; only the way the caller waits differs.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="urn:sist:pddsasl:bindings:1.0:CVPPortType#getPrescrizioniIdentificate", ReplyAction:="*")>  _
        Function getPrescrizioniIdentificateAsync(ByVal request As Global.ZennoVo.SR_SAR_Puglia.getPrescrizioniIdentificateRequest) As System.Threading.Tasks.Task(Of Global.ZennoVo.SR_SAR_Puglia.getPrescrizioniIdentificateResponse)
        
        ''' <summary>
        ''' From here down, every operation name starts with set, except
        ''' getPrescrizioneIdentificata. The prefix shows only in the names and Actions; WCF handles
        ''' these operations the same way as the get and chk ones above.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="urn:sist:pddsasl:bindings:1.0:CVPPortType#setRegistraPrescrizione", ReplyAction:="*")>  _
        Function setRegistraPrescrizione(ByVal request As Global.ZennoVo.SR_SAR_Puglia.setRegistraPrescrizioneRequest) As Global.ZennoVo.SR_SAR_Puglia.setRegistraPrescrizioneResponse
        
        ''' <summary>
        ''' This and setRegistraPrescrizione are alternative ways to make one call, not steps to
        ''' combine. Calling both for the same request sends the message twice.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="urn:sist:pddsasl:bindings:1.0:CVPPortType#setRegistraPrescrizione", ReplyAction:="*")>  _
        Function setRegistraPrescrizioneAsync(ByVal request As Global.ZennoVo.SR_SAR_Puglia.setRegistraPrescrizioneRequest) As System.Threading.Tasks.Task(Of Global.ZennoVo.SR_SAR_Puglia.setRegistraPrescrizioneResponse)
        
        ''' <summary>
        ''' setRegistraErogazioneSpec and setRegistraErogazioneFarm have Actions that differ only in
        ''' the final suffix. A copied Action must get its suffix changed too.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="urn:sist:pddsasl:bindings:1.0:CVPPortType#setRegistraErogazioneSpec", ReplyAction:="*")>  _
        Function setRegistraErogazioneSpec(ByVal request As Global.ZennoVo.SR_SAR_Puglia.setRegistraErogazioneSpecRequest) As Global.ZennoVo.SR_SAR_Puglia.setRegistraErogazioneSpecResponse
        
        ''' <summary>
        ''' The Task completes with a setRegistraErogazioneSpecResponse, the same kind of object the
        ''' synchronous form returns directly.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="urn:sist:pddsasl:bindings:1.0:CVPPortType#setRegistraErogazioneSpec", ReplyAction:="*")>  _
        Function setRegistraErogazioneSpecAsync(ByVal request As Global.ZennoVo.SR_SAR_Puglia.setRegistraErogazioneSpecRequest) As System.Threading.Tasks.Task(Of Global.ZennoVo.SR_SAR_Puglia.setRegistraErogazioneSpecResponse)
        
        ''' <summary>
        ''' The Farm form has its own Request and Response types, so the compiler stops a Spec
        ''' request from being passed here. Only the Action string has to be checked by hand to keep
        ''' the wire message right.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="urn:sist:pddsasl:bindings:1.0:CVPPortType#setRegistraErogazioneFarm", ReplyAction:="*")>  _
        Function setRegistraErogazioneFarm(ByVal request As Global.ZennoVo.SR_SAR_Puglia.setRegistraErogazioneFarmRequest) As Global.ZennoVo.SR_SAR_Puglia.setRegistraErogazioneFarmResponse
        
        ''' <summary>
        ''' This must carry the Farm suffix in its Action, matching setRegistraErogazioneFarm and
        ''' not the Spec pair just above.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="urn:sist:pddsasl:bindings:1.0:CVPPortType#setRegistraErogazioneFarm", ReplyAction:="*")>  _
        Function setRegistraErogazioneFarmAsync(ByVal request As Global.ZennoVo.SR_SAR_Puglia.setRegistraErogazioneFarmRequest) As System.Threading.Tasks.Task(Of Global.ZennoVo.SR_SAR_Puglia.setRegistraErogazioneFarmResponse)
        
        ''' <summary>
        ''' The order of methods in this interface does not affect the wire. WCF matches messages to
        ''' operations by Action, so this get operation can sit among the set operations without
        ''' effect.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="urn:sist:pddsasl:bindings:1.0:CVPPortType#getPrescrizioneIdentificata", ReplyAction:="*")>  _
        Function getPrescrizioneIdentificata(ByVal request As Global.ZennoVo.SR_SAR_Puglia.getPrescrizioneIdentificataRequest) As Global.ZennoVo.SR_SAR_Puglia.getPrescrizioneIdentificataResponse
        
        ''' <summary>
        ''' This pairs with the singular getPrescrizioneIdentificata; its Action ends in
        ''' "Identificata", not "Identificate".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="urn:sist:pddsasl:bindings:1.0:CVPPortType#getPrescrizioneIdentificata", ReplyAction:="*")>  _
        Function getPrescrizioneIdentificataAsync(ByVal request As Global.ZennoVo.SR_SAR_Puglia.getPrescrizioneIdentificataRequest) As System.Threading.Tasks.Task(Of Global.ZennoVo.SR_SAR_Puglia.getPrescrizioneIdentificataResponse)
        
        ''' <summary>
        ''' The Annulla operations come in Farm and Spec forms, again told apart only by the Action
        ''' suffix. Check the suffix when editing either one.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="urn:sist:pddsasl:bindings:1.0:CVPPortType#setAnnullaErogazioneFarm", ReplyAction:="*")>  _
        Function setAnnullaErogazioneFarm(ByVal request As Global.ZennoVo.SR_SAR_Puglia.setAnnullaErogazioneFarmRequest) As Global.ZennoVo.SR_SAR_Puglia.setAnnullaErogazioneFarmResponse
        
        ''' <summary>
        ''' The Task form of setAnnullaErogazioneFarm. It takes the Farm request type, and the Farm
        ''' suffix in its Action must match.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="urn:sist:pddsasl:bindings:1.0:CVPPortType#setAnnullaErogazioneFarm", ReplyAction:="*")>  _
        Function setAnnullaErogazioneFarmAsync(ByVal request As Global.ZennoVo.SR_SAR_Puglia.setAnnullaErogazioneFarmRequest) As System.Threading.Tasks.Task(Of Global.ZennoVo.SR_SAR_Puglia.setAnnullaErogazioneFarmResponse)
        
        ''' <summary>
        ''' This Spec form takes setAnnullaErogazioneSpecRequest, which is a different type from the
        ''' Farm request above. A caller switching between the two forms must build the matching
        ''' request object.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="urn:sist:pddsasl:bindings:1.0:CVPPortType#setAnnullaErogazioneSpec", ReplyAction:="*")>  _
        Function setAnnullaErogazioneSpec(ByVal request As Global.ZennoVo.SR_SAR_Puglia.setAnnullaErogazioneSpecRequest) As Global.ZennoVo.SR_SAR_Puglia.setAnnullaErogazioneSpecResponse
        
        ''' <summary>
        ''' The Action here must end in Spec, like setAnnullaErogazioneSpec, so that both forms
        ''' reach the same service operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="urn:sist:pddsasl:bindings:1.0:CVPPortType#setAnnullaErogazioneSpec", ReplyAction:="*")>  _
        Function setAnnullaErogazioneSpecAsync(ByVal request As Global.ZennoVo.SR_SAR_Puglia.setAnnullaErogazioneSpecRequest) As System.Threading.Tasks.Task(Of Global.ZennoVo.SR_SAR_Puglia.setAnnullaErogazioneSpecResponse)
        
        ''' <summary>
        ''' setAnnullaPrescrizione shares the setAnnulla prefix with the two Erogazione operations
        ''' above, but it has no Farm or Spec form. Its Action ends directly in "Prescrizione".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="urn:sist:pddsasl:bindings:1.0:CVPPortType#setAnnullaPrescrizione", ReplyAction:="*")>  _
        Function setAnnullaPrescrizione(ByVal request As Global.ZennoVo.SR_SAR_Puglia.setAnnullaPrescrizioneRequest) As Global.ZennoVo.SR_SAR_Puglia.setAnnullaPrescrizioneResponse
        
        ''' <summary>
        ''' The Task form of setAnnullaPrescrizione, with the identical Action string.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="urn:sist:pddsasl:bindings:1.0:CVPPortType#setAnnullaPrescrizione", ReplyAction:="*")>  _
        Function setAnnullaPrescrizioneAsync(ByVal request As Global.ZennoVo.SR_SAR_Puglia.setAnnullaPrescrizioneRequest) As System.Threading.Tasks.Task(Of Global.ZennoVo.SR_SAR_Puglia.setAnnullaPrescrizioneResponse)
        
        ''' <summary>
        ''' ReplyAction "*" applies here as everywhere in this contract, so a reply with any action
        ''' header is accepted.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="urn:sist:pddsasl:bindings:1.0:CVPPortType#setCambioStatoPrescrizione", ReplyAction:="*")>  _
        Function setCambioStatoPrescrizione(ByVal request As Global.ZennoVo.SR_SAR_Puglia.setCambioStatoPrescrizioneRequest) As Global.ZennoVo.SR_SAR_Puglia.setCambioStatoPrescrizioneResponse
        
        ''' <summary>
        ''' This keeps ProtectionLevel.None and the "*" ReplyAction like its synchronous partner;
        ''' only the return type changes to a Task of the same response.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="urn:sist:pddsasl:bindings:1.0:CVPPortType#setCambioStatoPrescrizione", ReplyAction:="*")>  _
        Function setCambioStatoPrescrizioneAsync(ByVal request As Global.ZennoVo.SR_SAR_Puglia.setCambioStatoPrescrizioneRequest) As System.Threading.Tasks.Task(Of Global.ZennoVo.SR_SAR_Puglia.setCambioStatoPrescrizioneResponse)
        
        ''' <summary>
        ''' The Action string is joined across two lines. The halves must concatenate with no space,
        ''' or the header no longer names the operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="urn:sist:pddsasl:bindings:1.0:CVPPortType#setSospendiErogazioneRilasciaPrescr"& _ 
            "izione", ReplyAction:="*")>  _
        Function setSospendiErogazioneRilasciaPrescrizione(ByVal request As Global.ZennoVo.SR_SAR_Puglia.setSospendiErogazioneRilasciaPrescrizioneRequest) As Global.ZennoVo.SR_SAR_Puglia.setSospendiErogazioneRilasciaPrescrizioneResponse
        
        ''' <summary>
        ''' This must carry the same joined Action as setSospendiErogazioneRilasciaPrescrizione
        ''' above, split included.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(ProtectionLevel:=System.Net.Security.ProtectionLevel.None, Action:="urn:sist:pddsasl:bindings:1.0:CVPPortType#setSospendiErogazioneRilasciaPrescr"& _ 
            "izione", ReplyAction:="*")>  _
        Function setSospendiErogazioneRilasciaPrescrizioneAsync(ByVal request As Global.ZennoVo.SR_SAR_Puglia.setSospendiErogazioneRilasciaPrescrizioneRequest) As System.Threading.Tasks.Task(Of Global.ZennoVo.SR_SAR_Puglia.setSospendiErogazioneRilasciaPrescrizioneResponse)
    End Interface
    
End Namespace
