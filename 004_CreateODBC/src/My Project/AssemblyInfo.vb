Imports System.Reflection

' The product name names the log file (Logs\CreateODBC.log).
<Assembly: AssemblyTitle("Create ODBC Utility")>
<Assembly: AssemblyProduct("CreateODBC")>
<Assembly: AssemblyVersion("1.0.0.0")>
