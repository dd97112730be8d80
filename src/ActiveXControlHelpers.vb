''' <summary>
''' What a COM host needs of the control: OLE colours for ForegroundColor and BackgroundColor,
''' the focus of the child controls, and the validation of the control when a child loses focus.
''' </summary>
Friend NotInheritable Class ActiveXControlHelpers

    Friend Shared Function GetColorFromOleColor(oleColor As Integer) As Color
        Return ColorTranslator.FromOle(oleColor)
    End Function

    Friend Shared Function GetOleColorFromColor(color As Color) As Integer
        Return ColorTranslator.ToOle(color)
    End Function

    ''' <summary>
    ''' When the focus leaves the control for the host, no child stays active, so the host's next
    ''' activation enters the control afresh.
    ''' </summary>
    Friend Shared Sub HandleFocus(f As UserControl)
        If Not f.ContainsFocus Then
            f.ActiveControl = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Hands the LostFocus of the control and of every child, present or added later, to value.
    ''' </summary>
    Friend Shared Sub WireUpHandlers(ctl As Control, value As EventHandler)
        AddHandler ctl.LostFocus, value
        AddHandler ctl.ControlAdded, Sub(sender As Object, e As ControlEventArgs) WireUpHandlers(e.Control, value)
        For Each child As Control In ctl.Controls
            WireUpHandlers(child, value)
        Next
    End Sub
End Class
