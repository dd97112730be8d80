Imports Microsoft.Win32
Imports System.Runtime.InteropServices

''' <summary>
''' Writes and removes the keys a COM host needs to place the control on a form, under
''' HKEY_CLASSES_ROOT\CLSID\{ClassId}.
''' </summary>
Friend Module ComRegistration

    Friend Sub RegisterControl(t As Type)
        Using key As RegistryKey = Registry.ClassesRoot.CreateSubKey("CLSID\" & t.GUID.ToString("B"))
            key.CreateSubKey("Control").Close()
            ' OLEMISC_RECOMPOSEONRESIZE, CANTLINKINSIDE, INSIDEOUT, ACTIVATEWHENVISIBLE, SETCLIENTSITEFIRST
            key.CreateSubKey("MiscStatus").SetValue("", "131457")
            Dim typeLib = CType(t.Assembly.GetCustomAttributes(GetType(GuidAttribute), False)(0), GuidAttribute)
            key.CreateSubKey("TypeLib").SetValue("", "{" & typeLib.Value & "}")
            Dim version As Version = t.Assembly.GetName().Version
            key.CreateSubKey("Version").SetValue("", version.Major & "." & version.Minor)
            key.CreateSubKey("ToolboxBitmap32").SetValue("", t.Assembly.Location & ", 101")
        End Using
    End Sub

    Friend Sub UnregisterControl(t As Type)
        Registry.ClassesRoot.DeleteSubKeyTree("CLSID\" & t.GUID.ToString("B"), False)
    End Sub
End Module
