''' <summary>
''' Does the host's part: puts the control on a form, sets the licence properties and the service
''' from name=value arguments (a control property when it has that name, an InputField otherwise),
''' calls MakeOutput for the Emilia-Romagna services, then Send, and prints what the host reads.
''' </summary>
Module Program
    Sub Main(args As String())
        Dim form As New Form
        Dim ctl As New ZennoVo.InteropUserControl
        form.Controls.Add(ctl)
        For Each arg In args
            Dim name = arg.Substring(0, arg.IndexOf("="c))
            Dim value = arg.Substring(arg.IndexOf("="c) + 1)
            If GetType(ZennoVo.InteropUserControl).GetProperty(name) IsNot Nothing AndAlso name <> "InputField" Then
                CallByName(ctl, name, CallType.Let, value)
            Else
                ctl.InputField(name) = value
            End If
        Next
        If ctl.ServiceName.EndsWith("_ER") OrElse ctl.ServiceName.StartsWith("ER_FSE") Then
            If ctl.ServiceName.StartsWith("ER_FSE_+") Then ctl.FSE_MakeCDA()
            ctl.MakeOutput()
        End If
        ctl.Send()
        Console.WriteLine("SendError: " & ctl.SendError)
        Console.WriteLine("SendErrorMessage: " & ctl.SendErrorMessage)
        Console.WriteLine("XmlResponse: " & ctl.XmlResponse)
    End Sub
End Module
