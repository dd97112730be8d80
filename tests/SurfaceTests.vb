Imports Microsoft.Win32

''' <summary>
''' The rest of the control's surface.
''' </summary>
Public Class SurfaceTests
    <Fact>
    Public Sub TestServiceShowsTestOk()
        ' Only the host setup and the service name run here, and exactly one box saying "Test OK"
        ' must appear.
        Dim texts = WithMsgBoxes(Sub() NewControl("TEST-VELNOVAN"))
        Assert.Equal({"Test OK"}, texts)
    End Sub

    <Fact>
    Public Sub CertificateExpiringSoonIsWarnedOnce_UnknownCNListsTheOthers()
        Dim c As New ZennoVo.InteropUserControl
        ' The regex accepts 9 or 10 days so the count may fall on either side of a day boundary
        ' relative to when the test certificate was made.
        Dim texts = WithMsgBoxes(Sub() c.CertCN = "ExpiringSoon")
        Assert.Single(texts)
        Assert.Matches("^Attenzione!! Il certificato SSL Client scade tra (9|10) giorni \(", texts(0))
        ' A second assignment of the same CN must show no box, so the warning is given once.
        Assert.Empty(WithMsgBoxes(Sub() c.CertCN = "ExpiringSoon"))
        texts = WithMsgBoxes(Sub() c.CertCN = "NessunCertificato")
        Assert.Equal({"Certificato CNS non installato/riconosciuto ..."}, texts)
        ' Single requires exactly one list form, and it is closed at the end so later tests do not
        ' find two.
        Dim lista = Application.OpenForms.OfType(Of ZennoVo.FormCert)().Single()
        ' The private ListBox is read by reflection, and each entry starts with an installed
        ' certificate's CN.
        Dim voci = CType(GetType(ZennoVo.FormCert).GetField("_LstCert", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(lista), ListBox).Items.Cast(Of String)()
        Assert.Contains(voci, Function(v) v.StartsWith("TestClient"))
        Assert.Contains(voci, Function(v) v.StartsWith("ExpiringSoon"))
        lista.Close()
    End Sub

    <Fact>
    Public Sub ColoursVisibilityEventsAndValidation()
        Dim c As New ZennoVo.InteropUserControl
        ' The colour integer is in BGR order: &HFF puts 255 in the low byte, which is red.
        c.ForegroundColor = &HFF
        Assert.Equal(Color.Red.ToArgb(), c.ForeColor.ToArgb())
        c.BackColor = Color.FromArgb(0, 128, 255)
        ' In reverse, RGB (0,128,255) becomes blue 255 in the high byte, green 128 in the middle
        ' and red 0 in the low byte, giving &HFF8000.
        Assert.Equal(&HFF8000, c.BackgroundColor)
        c.Enabled = False
        Assert.False(CType(c, Control).Enabled)
        Dim clicks = 0, doubles = 0, validated = 0
        AddHandler c.Click, Sub() clicks += 1
        AddHandler c.DblClick, Sub() doubles += 1
        AddHandler c.Validated, Sub(s, e) validated += 1
        ' Protected On* methods are invoked by reflection to simulate input without showing a
        ' window.
        Dim raise = Sub(target As Control, name As String) target.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {EventArgs.Empty})
        raise(c, "OnClick")
        raise(c, "OnDoubleClick")
        Assert.Equal(1, clicks)
        Assert.Equal(1, doubles)
        Dim child As New TextBox
        c.Controls.Add(child)
        ' Focus leaving a child control must raise the control's Validated event once.
        raise(child, "OnLostFocus")
        Assert.Equal(1, validated)
    End Sub

    <Fact>
    Public Sub RegisterWritesAndUnregisterRemovesTheComKeys()
        Dim t = GetType(ZennoVo.InteropUserControl)
        Dim key = "CLSID\{" & ZennoVo.InteropUserControl.ClassId & "}"
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static
        ' Register and Unregister are private shared methods that take the type, so they are
        ' reached by reflection.
        t.GetMethod("Register", flags).Invoke(Nothing, {t})
        Using k = Registry.ClassesRoot.OpenSubKey(key)
            Assert.NotNull(k.OpenSubKey("Control"))
            Assert.Equal("131457", k.OpenSubKey("MiscStatus").GetValue(""))
            Assert.Matches("^\d+\.\d+$", k.OpenSubKey("Version").GetValue(""))
            ' TypeLib must hold a braced 36-character lowercase GUID.
            Assert.Matches("^\{[0-9a-f-]{36}\}$", k.OpenSubKey("TypeLib").GetValue(""))
        End Using
        t.GetMethod("Unregister", flags).Invoke(Nothing, {t})
        ' Unregister must remove the whole CLSID key, not just its subkeys.
        Assert.Null(Registry.ClassesRoot.OpenSubKey(key))
    End Sub

    Private Shared Sub Setting(name As String, value As String)
        Dim t = GetType(ZennoVo.InteropUserControl).Assembly.GetType("ZennoVo.My.MySettings")
        ' Writes through the settings class's Default instance by reflection, because that class
        ' is in the control's assembly.
        t.GetProperty(name).SetValue(t.GetProperty("Default").GetValue(Nothing), value)
    End Sub

    <Fact>
    Public Sub PostsTheMessageWithTheClientCertificate()
        ' The stub server's base URL comes from the environment, and it requires a client
        ' certificate.
        Dim base = Environment.GetEnvironmentVariable("STUB_CLIENTCERT")
        Setting("LogCertPath", Path.Combine(CertDir, "client.p12"))
        Setting("LogCertPassword", "secret")
        Setting("LogServerUrl", base & "/log")
        Dim messaggio = "{""evento"":""prova " & Guid.NewGuid().ToString() & """}"
        Assert.True(ZennoVo.InteropUserControl.SendPostMessage(messaggio))
        ' The stub echoes logged posts prefixed by the client certificate's CN, and the GUID keeps
        ' the match from hitting an earlier run.
        Using r As New StreamReader(Net.WebRequest.Create(base & "/log").GetResponse().GetResponseStream())
            Assert.Contains("TestClient: " & messaggio, r.ReadToEnd())
        End Using
        ' Nothing listens on loopback port 1, so the post fails and SendPostMessage must return
        ' False rather than throw.
        Setting("LogServerUrl", "https://127.0.0.1:1/log")
        Assert.False(ZennoVo.InteropUserControl.SendPostMessage(messaggio))
    End Sub

    <Fact>
    Public Sub FindsTheElementByNameOrNothing()
        Dim doc As New XmlDocument
        doc.LoadXml("<r><a><elencoIncarichi n='2'><incarico><cod>1</cod><desc>x</desc></incarico></elencoIncarichi></a></r>")
        Dim c As New ZennoVo.InteropUserControl
        ' The search goes through descendants, reaching elencoIncarichi two levels down and
        ' returning that element itself.
        Assert.Equal("2", c.RecurseNodeElencoIncarichi(doc.DocumentElement, "elencoIncarichi").Attributes("n").Value)
        ' RecurseNodeIncarico returns the matching element's children in document order.
        Assert.Equal({"cod", "desc"}, c.RecurseNodeIncarico(doc.DocumentElement, "incarico").Cast(Of XmlNode)().Select(Function(n) n.Name))
        ' An absent name yields Nothing from both searches.
        Assert.Null(c.RecurseNodeElencoIncarichi(doc.DocumentElement, "assente"))
        Assert.Null(c.RecurseNodeIncarico(doc.DocumentElement, "assente"))
    End Sub
End Class
