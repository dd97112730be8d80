' create composite roles : role (+struture +admin)
Public Class RuoloIstituzionale
    ''' <summary>
    ''' Each code field pairs with the description field after it, for the role, the structure and
    ''' the administration.
    ''' </summary>
    Public codRuoloIstituzionale As String
    Public descRuoloIstituzionale As String
    Public codStruttura As String
    Public descStruttura As String
    Public codAmministrazione As String
    Public descAmministrazione As String
    ''' <summary>
    ''' Copies the six arguments in order into the matching fields with no checks, so Nothing or
    ''' blank values are kept as given.
    ''' </summary>
    Public Sub New(ByVal codRuoloIstituzionale As String, ByVal descRuoloIstituzionale As String, ByVal codStruttura As String, ByVal descStruttura As String, ByVal codAmministrazione As String, ByVal descAmministrazione As String)
        Me.codRuoloIstituzionale = codRuoloIstituzionale
        Me.descRuoloIstituzionale = descRuoloIstituzionale
        Me.codStruttura = codStruttura
        Me.descStruttura = descStruttura
        Me.codAmministrazione = codAmministrazione
        Me.descAmministrazione = descAmministrazione
    End Sub
End Class
