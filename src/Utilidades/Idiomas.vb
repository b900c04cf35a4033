' Translates a form: each Traducciones row for the form's name gives the text of one control.
Namespace Utilidades
Public Class Idiomas
    Public Sub TraducirFormulario(conexion As OleDb.OleDbConnection, formulario As Form)
        Dim DT As DataTableReader = New ConexionBD(conexion).ConsultaBD_DataTableReader("Select * From Traducciones Where Formulario=@p0", formulario.Name)
        While DT.Read()
            For Each control As Control In formulario.Controls.Find(DT("Control"), True)
                control.Text = DT("Texto")
            Next
        End While
    End Sub
End Class
End Namespace
