' Severity levels numbered 0 to 5, which NLogLogger.LogMessage maps to NLog's logging calls of the
' same name.
Imports Org.Veltarix.Ixletec.Utils
Namespace Global.Org.Veltarix.Ixletec.Logging
    Public Enum EnNLogLevel As Int16
        Level_Trace = 0
        Level_Debug = 1
        Level_Info = 2
        Level_Warn = 3
        Level_Error = 4
        Level_Fatal = 5
    End Enum
End Namespace
