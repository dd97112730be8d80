''' <summary>
''' Declares frmShowActivity as a public class with no members defined here.
''' </summary>
Public Class frmShowActivity

End Class
