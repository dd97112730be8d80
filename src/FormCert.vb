''' <summary>
''' Declares FormCert as a public class with no members defined here.
''' </summary>
Public Class FormCert

End Class
