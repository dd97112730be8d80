''' <summary>
''' What the test command (test.sh) lays out for the tests: the certificates it made, the ports of
''' the stand-in server, and a watcher that closes the message boxes the control shows.
''' </summary>
Public Module TestEnv
    Public ReadOnly Property CertDir As String
        Get
            Return Environment.GetEnvironmentVariable("ZENNOVO_CERTS")
        End Get
    End Property

    Public Function LoadCert(name As String) As X509Certificate2
        Return New X509Certificate2(Path.Combine(CertDir, name & ".p12"), "secret")
    End Function

    ''' <summary>Runs the action while a background thread closes every message box, and returns
    ''' the texts of the boxes it closed.</summary>
    Public Function WithMsgBoxes(action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Dim running = True
        Dim closer As New Threading.Thread(
            Sub()
                While running
                    Threading.Thread.Sleep(100)
                    Dim forms As New List(Of Form)
                    Try
                        For Each f As Form In Application.OpenForms
                            forms.Add(f)
                        Next
                    Catch
                    End Try
                    For Each f In forms
                        If f.GetType().FullName = "System.Windows.Forms.MessageBox+MessageBoxForm" AndAlso f.IsHandleCreated Then
                            Dim fld = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                            SyncLock texts
                                texts.Add(If(fld Is Nothing, f.Text, CStr(fld.GetValue(f))))
                            End SyncLock
                            Try
                                f.BeginInvoke(New MethodInvoker(AddressOf f.Close))
                            Catch
                            End Try
                        End If
                    Next
                End While
            End Sub)
        closer.IsBackground = True
        closer.Start()
        Try
            action()
        Finally
            running = False
            closer.Join()
        End Try
        Return texts
    End Function
End Module

''' <summary>
''' The control as a licensed host sets it up, and the private parts the tests reach by
''' reflection: SendRequest (Send behind its licence checks) and the fields it fills.
''' </summary>
Public Module Host
    Public Function NewControl(serviceName As String) As ZennoVo.InteropUserControl
        Dim ctl As New ZennoVo.InteropUserControl
        ctl.appName = "ZennoVo Test"
        ctl.appCompany = "Laboratorio Test"
        ctl.appVer = "1.0"
        ctl.appNonce = "nonce-test"
        ctl.appOptions = "SAR 730"
        ctl.appDataScadenza = Date.Today.AddYears(1)
        ctl.appEnabledKey = "nessuna-chiave"
        ctl.CertificateEnabled = True
        ctl.ServiceName = serviceName
        Return ctl
    End Function

    Public Function SendRequest(ctl As ZennoVo.InteropUserControl) As List(Of String)
        Dim m = GetType(ZennoVo.InteropUserControl).GetMethod("SendRequest", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' Mono's HttpWebRequest may post its completion to the calling thread's WinForms
        ' SynchronizationContext, which the blocked call never pumps: the call runs without one.
        Dim context = Threading.SynchronizationContext.Current
        Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
        Try
            Return WithMsgBoxes(Sub() m.Invoke(ctl, Nothing))
        Finally
            Threading.SynchronizationContext.SetSynchronizationContext(context)
        End Try
    End Function

    Public Function Field(ctl As ZennoVo.InteropUserControl, name As String) As Object
        Return GetType(ZennoVo.InteropUserControl).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(ctl)
    End Function
End Module
