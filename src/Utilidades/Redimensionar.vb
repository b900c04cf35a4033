' Resizes forms: CambiarTamaño scales a form and its controls from the old size to the new.
Namespace Utilidades
Public Class Redimensionar
    Public Sub New(conexion As OleDb.OleDbConnection, disco As String, procesador As String)
    End Sub

    ''' <summary>
    ''' escalarFuentes is not used by this program's calls.
    ''' </summary>
    Public Sub CambiarTamaño(formulario As Form, anchoAnterior As Integer, altoAnterior As Integer, anchoNuevo As Integer, altoNuevo As Integer, escalarFuentes As Boolean)
        formulario.Scale(New SizeF(anchoNuevo / anchoAnterior, altoNuevo / altoAnterior))
    End Sub
End Class
End Namespace
