' Holds shared state for the application: a database connection, helper objects, paths, window
' size and position, version, and language code, which other code reads and assigns.
' IsInternetAvailable requests a web address read from string resources and reports whether the
' request succeeded. GetLanguageName and GetLanguageTag both map LanguageCode through string
' resources, so LanguageCode must be assigned before either is called.
Namespace App.Core
Module AppGlobals
Friend Connection As OleDb.OleDbConnection
''' <summary>
''' InitialVariables is the only object field created when the module loads; the other object fields
''' stay Nothing until code elsewhere assigns them.
''' </summary>
Friend InitialVariables As New Utilidades.VariablesIniciales
Friend Resizer As Utilidades.Redimensionar
Friend Colorizer As Utilidades.Colorear
Friend TranslationLanguage As String
Friend Languages As Utilidades.Idiomas
Friend LanguageCode As String
Friend Database As Utilidades.ConexionBD
Friend DataPath As String
Friend Processor As String
Friend Helpers As Utilidades.Utilidades1
Friend ApplicationPath As String
Friend WindowSize As System.Drawing.Size
Friend WindowLocation As Point
Friend UpdaterPath As String
Friend InstalledVersion As String = ""
Friend AvailableVersion As String = ""

''' <summary>
''' The Boolean returned on each path is a resource integer compared with zero, not a literal.
''' </summary>
Public Function IsInternetAvailable() As Boolean
    Dim uriEspecifica As New Uri(ResourceStringReader.ReadString(3924))
    Dim Peticion As System.Net.WebRequest = System.Net.WebRequest.Create(uriEspecifica)
    Try
        Dim Respuesta = Peticion.GetResponse
        ' Closing the response frees its connection; unclosed responses keep connections open, so
        ' repeated checks could stall.
        Respuesta.Close()
        Peticion = Nothing
        Return ResourceIntReader.ReadInt32(1508) <> 0
    Catch Ex As Exception
        Peticion = Nothing
        ' Any exception from GetResponse lands here, such as a name lookup failure, a timeout or
        ' an HTTP error status.
        Return ResourceIntReader.ReadInt32(1512) <> 0
    End Try
End Function

Public Function GetLanguageName() As String
    ' Only codes containing this first code string reach the Select; any other code takes the Else
    ' branch, even if it equals a later Case value.
    If LanguageCode.Contains(ResourceStringReader.ReadString(2897)) Then
        Dim idiomaUsuario As String = ""
        ' The Cases compare whole strings, so a code that passed the Contains test but matches no
        ' Case leaves idiomaUsuario empty, and an empty string is returned.
        Select Case LanguageCode
            Case ResourceStringReader.ReadString(2897)
                idiomaUsuario = ResourceStringReader.ReadString(4244)
            Case ResourceStringReader.ReadString(3969)
                idiomaUsuario = ResourceStringReader.ReadString(4269)
            Case ResourceStringReader.ReadString(3996)
                idiomaUsuario = ResourceStringReader.ReadString(4298)
            Case ResourceStringReader.ReadString(4023)
                idiomaUsuario = ResourceStringReader.ReadString(4327)
            Case ResourceStringReader.ReadString(4046)
                idiomaUsuario = ResourceStringReader.ReadString(4352)
            Case ResourceStringReader.ReadString(4071)
                idiomaUsuario = ResourceStringReader.ReadString(4379)
            Case ResourceStringReader.ReadString(4102)
                idiomaUsuario = ResourceStringReader.ReadString(4412)
            Case ResourceStringReader.ReadString(4127)
                idiomaUsuario = ResourceStringReader.ReadString(4439)
            Case ResourceStringReader.ReadString(4150)
                idiomaUsuario = ResourceStringReader.ReadString(4464)
            Case ResourceStringReader.ReadString(4171)
                idiomaUsuario = ResourceStringReader.ReadString(4487)
            Case ResourceStringReader.ReadString(4190)
                idiomaUsuario = ResourceStringReader.ReadString(4508)
            Case ResourceStringReader.ReadString(4217)
                idiomaUsuario = ResourceStringReader.ReadString(4537)
        End Select
        Return idiomaUsuario
    Else
        ' A code that fails the test returns a resource prefix joined to the lowercased code, so
        ' "XY" yields that prefix followed by "xy".
        Return ResourceStringReader.ReadString(4566) & LCase(LanguageCode)
    End If
End Function

Friend Function GetLanguageTag() As String
    ' Eight codes have a tag here; the four further codes that GetLanguageName names fall through,
    ' as does any other code.
    Select Case LanguageCode
        Case ResourceStringReader.ReadString(3969)
            Return ResourceStringReader.ReadString(4595)
        Case ResourceStringReader.ReadString(2897)
            Return ResourceStringReader.ReadString(4658)
        Case ResourceStringReader.ReadString(3996)
            Return ResourceStringReader.ReadString(4695)
        Case ResourceStringReader.ReadString(4023)
            Return ResourceStringReader.ReadString(4736)
        Case ResourceStringReader.ReadString(4046)
            Return ResourceStringReader.ReadString(4807)
        Case ResourceStringReader.ReadString(4071)
            Return ResourceStringReader.ReadString(4848)
        Case ResourceStringReader.ReadString(4102)
            Return ResourceStringReader.ReadString(4895)
        Case ResourceStringReader.ReadString(4127)
            Return ResourceStringReader.ReadString(4936)
    End Select
    ' Unmatched codes come back unchanged, so "XY" returns "XY".
    Return LanguageCode
End Function

End Module
End Namespace
