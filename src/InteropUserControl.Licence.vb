Imports System.ComponentModel

Imports System.ServiceModel
Imports System.IO.Compression

Imports System.Xml.Serialization
Imports System.CodeDom.Compiler
Imports System.Security.Permissions
Imports System.Security.Cryptography
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates

Partial Public Class InteropUserControl
    Inherits System.Windows.Forms.UserControl


    'Variabili usate per la verifica del prodotto

    Friend Sub ValidationHandler(ByVal sender As Object, ByVal e As EventArgs)
        'Non validare se il focus è già su un controllo figlio
        If ContainsFocus Then Exit Sub
        ' Raises Leave only after focus has left the control and all of its children, so Leave
        ' handlers run before Validating.
        OnLeave(e)
        If CausesValidation Then
            Dim ce = New CancelEventArgs()
            OnValidating(ce)
            ' When a Validating handler cancels, focus goes back to the active child and Validated
            ' is not raised.
            If ce.Cancel Then
                If ActiveControl IsNot Nothing Then ActiveControl.Focus()
            Else
                OnValidated(e)
            End If
        End If
    End Sub

    Private Function NotEnabled() As Boolean
        Dim tmpKey As String
        Dim tmpAnno As Integer
        Dim tmpMese As Integer
        Dim tmpGiorno As Integer

        ' Any empty licence field means the control is not enabled; a Nothing field also equals ""
        ' in Visual Basic.
        If m_appCompany = "" Or m_appName = "" Or m_appVer = "" Or m_appOptions = "" Then Return True

        ' The expiry date is added as day/month/year with no padding, so 9 September 2016 becomes
        ' "9/9/2016".
        tmpKey = m_appCompany & m_appName & m_appVer & m_appOptions & CStr(DateAndTime.Day(m_appDataScadenza)) & "/" & CStr(Month(m_appDataScadenza)) & "/" & CStr(Year(m_appDataScadenza))


        ' Unless xStr of the name equals this fixed string, the CUP and structure codes are added
        ' to the key.
        If Not (xStr(m_appName.ToCharArray()) = "3>=1:+") Then
            tmpKey &= m_CodiceCup & m_codStruttura
        Else
            m_codiceApplicativo = "YOUR_APPLICATION_CODE"
        End If

        ' The expected key is the option 0 digest followed by the option 1 digest; any difference
        ' returns True.
        NotEnabled = IIf(CdCVal(0, tmpKey) & CdCVal(1, tmpKey) = m_appEnabledKey, False, True)
    End Function

    Private Function CdCVal(ByVal OptNum As Integer, ByVal InpString As String) As String

        Dim i, a, Tmpint As Integer
        Dim tmpString As String
        Dim TmpVal As Single

        For i = 1 To Len(InpString)
            tmpString = UCase(Mid(InpString, i, 1))
            a = Asc(tmpString)
            Select Case OptNum
                Case 0
                    'Moltiplica tutti i caratteri della chiave
                    TmpVal = TmpVal + a + (i * a)
                Case 1
                    'Somma il quadrato della differnza Codice -Posizione carattere
                    TmpVal = TmpVal + ((a - i) * (a - i))
                Case 2
                    'moltiplica codice per posizione carattere
                    TmpVal = TmpVal + (a * i)
            End Select
        Next i

        ' A negative argument reseeds Rnd, so the same sum always gives the same number.
        TmpVal = Rnd(TmpVal * -1)
        Tmpint = InStr(Str(TmpVal), ".")
        ' This keeps up to five digits after the point, and Val drops leading zeros.
        TmpVal = Val(Mid(Str(TmpVal), Tmpint + 1, 5))
        CdCVal = CStr(TmpVal)
    End Function

End Class
