' The colour scheme of a form, read from the Colores row whose Formulario is the name given
' (colours as HTML names or #RRGGBB). Without a row the colours stay empty and the form keeps
' its own.
Namespace Utilidades
Public Class Colorear
    Private fondo As Color
    Private fondoBoton As Color
    Private hijo As Color
    Private nieto As Color

    Public Sub New(conexion As OleDb.OleDbConnection, disco As String, procesador As String, nombre As String)
        Dim DT As DataTableReader = New ConexionBD(conexion).ConsultaBD_DataTableReader("Select * From Colores Where Formulario=@p0", nombre)
        If DT.Read() Then
            fondo = ColorTranslator.FromHtml(DT("Fondo"))
            fondoBoton = ColorTranslator.FromHtml(DT("FondoBoton"))
            hijo = ColorTranslator.FromHtml(DT("Hijo"))
            nieto = ColorTranslator.FromHtml(DT("Nieto"))
        End If
    End Sub

    Public Sub ColorearFormulario(formulario As Form)
        formulario.BackColor = fondo
    End Sub

    Public Function ObtenercolorFondoBoton() As Color
        Return fondoBoton
    End Function

    Public Function ObtenercolorHijo() As Color
        Return hijo
    End Function

    Public Function ObtenercolorNieto() As Color
        Return nieto
    End Function
End Class
End Namespace
