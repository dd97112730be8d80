''' <summary>
''' Holds one anomaly as three public strings (code, description, error type), all set by the
''' constructor.
''' </summary>
Public Class Anomalia
    Public codice As String
    Public descrizione As String
    Public TipoErrore As String
    Public Sub New(ByVal codice As String, ByVal decsrizione As String, ByVal TipoErrore As String)
        Me.codice = codice
        Me.descrizione = decsrizione
        Me.TipoErrore = TipoErrore
    End Sub
End Class
