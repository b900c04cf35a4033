' Stand-in for the run-time that serves the strings and numbers this code hides. It decodes
' nothing and holds no value of its own: it answers what the program's settings (appSettings)
' give under the id, else "" or 0.
Module ResourceStringReader
    Public Function ReadString(id As Integer) As String
        Return If(Configuration.ConfigurationManager.AppSettings(CStr(id)), "")
    End Function
End Module

Module ResourceIntReader
    Public Function ReadInt32(id As Integer) As Integer
        Return CInt(Val(Configuration.ConfigurationManager.AppSettings(CStr(id))))
    End Function
End Module
