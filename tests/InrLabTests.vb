''' <summary>
''' The INR lab service (group 6) over https and over http, against stubs/InrLab.vb.
''' </summary>
Public Class InrLabTests
    ''' <summary>
    ''' Points the control at the /inr path under the base URL read from the environment variable
    ''' named by base. MPI is left empty, so the patient has to be matched by NSS and personal data.
    ''' </summary>
    Private Shared Function Ctl(service As String, base As String, nss As String, cognome As String) As ZennoVo.InteropUserControl
        Dim c = NewControl(service)
        c.Endpoint = Environment.GetEnvironmentVariable(base) & "/inr"
        c.InputField("PatientID.Name") = "Mario"
        c.InputField("PatientID.Surname") = cognome
        c.InputField("PatientID.NSS") = nss
        c.InputField("PatientID.BirthDate") = "1950-04-12"
        c.InputField("PatientID.MPI") = ""
        Return c
    End Function

    <Theory>
    <InlineData("STUB_HTTPS")>
    <InlineData("STUB_HTTP")>
    Public Sub NotifiesAnEventForAKnownPatientOnly(base As String)
        Dim c = Ctl("NOTIFYINREVENT", base, "SSN000111", "Rossi")
        SendRequest(c)
        ' On success SendErrorMessage carries the outcome text of the reply ("Success"). It is
        ' also passed as the assertion message so a failure shows what came back.
        Assert.False(c.SendError, c.SendErrorMessage)
        Assert.Equal("Success", c.SendErrorMessage)
        Assert.Contains("SSN000111", c.XmlRequest)
        ' A call that fails keeps its own error, not the outcome of the reply before it.
        c.Endpoint = Environment.GetEnvironmentVariable(base) & "/nessuno"
        SendRequest(c)
        Assert.True(c.SendError)
        Assert.StartsWith("Errore su richiesta Web Service", c.SendErrorMessage)
        ' Verdi has no MPI in the service: an NSS that is not his does not find him.
        c = Ctl("NOTIFYINREVENT", base, "SSN999999", "Verdi")
        SendRequest(c)
        Assert.True(c.SendError)
        Assert.Equal("Paziente sconosciuto", c.SendErrorMessage)
    End Sub

    ''' <summary>
    ''' Builds an upload for one prescription with the given item count, using one item per call,
    ''' and sends it at once. The caller then inspects SendError and SendErrorMessage.
    ''' </summary>
    Private Shared Function Upload(base As String, nss As String, cognome As String, id As String, count As String) As ZennoVo.InteropUserControl
        Dim c = Ctl("UPLOADINRRESULT", base, nss, cognome)
        c.InputField("Prescription.ID") = id
        c.InputField("Prescription.IssueDate") = "2026-11-20"
        c.InputField("Prescription.Digital") = "True"
        c.InputField("Prescription.INRItemsCount") = count
        c.InputField("Prescription.INRItemsUsed") = "1"
        SendRequest(c)
        Return c
    End Function

    <Fact>
    Public Sub UploadsResultsUntilThePrescriptionIsUsedUp()
        ' Both uploads go to the same prescription, one per transport. With a count of 2 they use
        ' it up whichever scheme carries them, so the third upload is refused as exhausted.
        For Each base In {"STUB_HTTPS", "STUB_HTTP"}
            Dim c = Upload(base, "SSN000111", "Rossi", "RX-INR-1", "2")
            Assert.False(c.SendError, c.SendErrorMessage)
            Assert.Equal("Success", c.SendErrorMessage)
        Next
        Dim over = Upload("STUB_HTTPS", "SSN000111", "Rossi", "RX-INR-1", "2")
        Assert.True(over.SendError)
        Assert.Equal("Prescrizione RX-INR-1 esaurita", over.SendErrorMessage)
        ' A prescription ID not issued to this patient gets a different refusal than an exhausted
        ' one.
        Dim other = Upload("STUB_HTTP", "SSN000111", "Rossi", "RX-INR-2", "5")
        Assert.Equal("Prescrizione RX-INR-2 non trovata per il paziente", other.SendErrorMessage)
    End Sub
End Class
