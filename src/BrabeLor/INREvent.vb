Option Strict Off
Option Explicit On

Imports System
Imports System.Runtime.Serialization

Namespace BrabeLor
    
    ''' <summary>
    ''' The patient an INR event or result is about.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute(Name:="PatientID", [Namespace]:="http://schemas.datacontract.org/2004/07/InteropService.Models"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    Public Class PatientID
        
        ''' <summary>
        ''' BirthDate is a Date, a value type. When it is never set, it is still written, carrying
        ''' Date's default value rather than being left out.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property BirthDate() As Date
        
        ''' <summary>
        ''' No member sets Order, so the DataContractSerializer writes them in alphabetical order.
        ''' Renaming a member therefore moves its position on the wire as well as changing its name.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MPI() As String
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property NSS() As String
        
        ''' <summary>
        ''' A Nothing string is written as a nil element, because EmitDefaultValue keeps its
        ''' default.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Name() As String
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Surname() As String
    End Class
    
    ''' <summary>
    ''' An INR event notified for a patient.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute(Name:="INREvent", [Namespace]:="http://schemas.datacontract.org/2004/07/InteropService.Models"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    Public Class INREvent
        
        ''' <summary>
        ''' The INREvent data is only this PatientID, the same type that INRResut carries.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property PatientID() As PatientID
    End Class
    
    ''' <summary>
    ''' An INR result uploaded with the prescription it uses.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute(Name:="INRResut", [Namespace]:="http://schemas.datacontract.org/2004/07/InteropService.Models"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    Public Class INRResut
        
        ''' <summary>
        ''' The wire name comes from the DataContract Name, not from the class name, so it must
        ''' match the service exactly.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property PatientID() As PatientID
        
        ''' <summary>
        ''' This is written after PatientID because of alphabetical member order.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Prescription() As Prescription
    End Class
    
End Namespace
