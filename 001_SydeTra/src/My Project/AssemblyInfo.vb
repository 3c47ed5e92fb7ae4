Imports System.Reflection
Imports System.Runtime.InteropServices

' The type library of the controls: ComRegistration writes this GUID and version under each
' control's CLSID key.
<Assembly: AssemblyTitle("SydeTra")>
<Assembly: Guid("5c0a3f64-2d7e-4b1a-9e83-71f4a6c2d918")>
<Assembly: AssemblyVersion("1.0.0.0")>
