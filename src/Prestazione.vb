''' <summary>
''' Holds one service record as public fields filled by a single constructor. Nearly all values are
''' stored as strings exactly as passed, with no trimming or validation. Two fields are Integer and
''' are converted from string arguments. Differita is not a constructor parameter, so it stays
''' Nothing until a caller sets it directly.
''' </summary>
Public Class Prestazione
    Public ID As String
    Public codice As String
    Public CodNaz As String
    Public CodReg As String
    Public Desc As String
    Public Qta As String
    Public Ticket As String
    Public Rimborso As String
    Public CodNota As String
    Public TestoNota As String
    Public CodDiagnosi As String
    Public TestoDiagnosi As String
    Public TipoAccesso As String
    Public dataIniErog As String
    Public dataFineErog As String
    Public dataPrenotazione As String
    Public statoPresc As Integer
    Public quantitaErogata As Integer
    Public garanziaTempiMax As String
    Public flagErog As String
    Public CodCatErog As String
    Public CodBrancaPrest As String
    Public Differita As String
    Public Sub New(ByVal id As String, ByVal codice As String, ByVal CodNaz As String, ByVal codReg As String, ByVal desc As String, ByVal qta As String, ByVal ticket As String, ByVal rimborso As String, ByVal codNota As String, ByVal testoNota As String, ByVal codDiagnosi As String, ByVal testoDiagnosi As String, ByVal tipoAccesso As String, ByVal dataIniErog As String, ByVal dataFineErog As String, ByVal dataPrenotazione As String, ByVal statoPresc As String, ByVal quantitaErogata As String, ByVal garanziaTempiMax As String, ByVal flagErog As String, ByVal CodCatErog As String, ByVal CodBrancaPrest As String)
        Me.ID = id
        Me.codice = codice
        ' CodNaz is assigned only when it has non-blank text, so an all-space value leaves the
        ' field as Nothing instead of storing the spaces.
        If Len(Trim(CodNaz)) > 0 Then
            Me.CodNaz = CodNaz
        End If
        Me.CodReg = codReg
        Me.Desc = desc
        Me.Qta = qta
        Me.Ticket = ticket
        Me.Rimborso = rimborso
        Me.CodNota = codNota
        Me.TestoNota = testoNota
        Me.CodDiagnosi = codDiagnosi
        Me.TestoDiagnosi = testoDiagnosi
        Me.TipoAccesso = tipoAccesso
        Me.dataIniErog = dataIniErog
        Me.dataFineErog = dataFineErog
        Me.dataPrenotazione = dataPrenotazione
        ' statoPresc and quantitaErogata are Integer fields fed from String parameters, so these
        ' assignments convert implicitly. For example, "3" becomes 3, while non-numeric text
        ' throws InvalidCastException and the object is never constructed.
        Me.statoPresc = statoPresc
        Me.quantitaErogata = quantitaErogata
        Me.garanziaTempiMax = garanziaTempiMax
        Me.flagErog = flagErog
        Me.CodCatErog = CodCatErog
        Me.CodBrancaPrest = CodBrancaPrest
    End Sub
End Class
