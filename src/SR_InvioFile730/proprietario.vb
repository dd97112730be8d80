Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace SR_InvioFile730
    
    ''' <summary>
    ''' Identifies the owner of a medical-expense submission. The child elements are Unqualified, so
    ''' they are written without a namespace even though the type declares one.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ejb.invioTelematicoSS730p.sanita.finanze.it/")>  _
    Public Class proprietario
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing store for codiceRegione; it stays Nothing until set, and XmlSerializer then
        ''' omits the element instead of writing an empty one.
        ''' </summary>
        Private codiceRegioneField As String
        
        Private codiceAslField As String
        
        Private codiceSSAField As String
        
        ''' <summary>
        ''' cfProprietario follows the same rule: an unset value produces no cfProprietario element
        ''' in the output.
        ''' </summary>
        Private cfProprietarioField As String
        
        ''' <summary>
        ''' Order 0 to 3 fixes the sequence codiceRegione, codiceAsl, codiceSSA, cfProprietario. All
        ''' four are plain strings with no length or format check here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property codiceRegione() As String
            Get
                Return Me.codiceRegioneField
            End Get
            Set
                ' Setters raise PropertyChanged unconditionally. With no handler attached,
                ' RaiseEvent does nothing.
                Me.codiceRegioneField = value
                ' The string must match the property name exactly, because listeners filter on
                ' PropertyName; a mismatch would leave bound views stale.
                Me.RaisePropertyChanged("codiceRegione")
            End Set
        End Property
        
        ''' <summary>
        ''' Once any member has an Order, XmlSerializer requires one on every element member, so a
        ''' new property here needs its own distinct Order value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property codiceAsl() As String
            Get
                Return Me.codiceAslField
            End Get
            Set
                ' The value is stored before notifying, so handlers that read codiceAsl during the
                ' event see the new value.
                Me.codiceAslField = value
                Me.RaisePropertyChanged("codiceAsl")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property codiceSSA() As String
            Get
                Return Me.codiceSSAField
            End Get
            Set
                Me.codiceSSAField = value
                Me.RaisePropertyChanged("codiceSSA")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 3 makes this the last child, written and expected after codiceSSA.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property cfProprietario() As String
            Get
                Return Me.cfProprietarioField
            End Get
            Set
                Me.cfProprietarioField = value
                Me.RaisePropertyChanged("cfProprietario")
            End Set
        End Property
        
        ''' <summary>
        ''' Declared with Implements so it is the interface's event itself; handlers receive this
        ''' proprietario as sender.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so derived classes can notify for their own members through the same event.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The sender passed is Me, so a handler shared across several proprietario objects can
            ' tell which one changed.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
