Imports System.Runtime.InteropServices

' The type library's id, which ComRegistration writes for the control.
<Assembly: Guid("6f1c2a4e-3b7d-4e52-9a0c-1d8e5f7b2c93")>
