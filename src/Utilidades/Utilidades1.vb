' Helpers bound to the program's installation; the licence answers come from the licence
' service (stubs/ServicioLicencias.vb).
Namespace Utilidades
Partial Public Class Utilidades1
    Private ReadOnly carpetaPrograma As String

    Public Sub New(baseDatos As ConexionBD, disco As String, procesador As String, discoInstalacion As String, carpeta As String)
        carpetaPrograma = carpeta
    End Sub

    ''' <summary>
    ''' The installation date: when the program's folder was created.
    ''' </summary>
    Public Function obtenerF_Instalacion() As DateTime
        Return IO.Directory.GetCreationTime(carpetaPrograma)
    End Function
End Class
End Namespace
