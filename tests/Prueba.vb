' Shared steps of the tests: a fresh database from the shipped schema, private members of the
' form, and a message loop that runs until a condition holds.
Imports System.Reflection

Module Prueba
    Function NuevaBase(ParamArray cambios() As String) As OleDb.OleDbConnection
        IO.File.Delete("pruebas.db")
        Dim conexion As New OleDb.OleDbConnection(Configuration.ConfigurationManager.ConnectionStrings("Datos").ConnectionString)
        conexion.Open()
        Dim bd As New ConexionBD(conexion)
        bd.GrabacionBD(IO.File.ReadAllText("schema.sql"))
        For Each cambio In cambios
            bd.GrabacionBD(cambio)
        Next
        Return conexion
    End Function

    Function Consulta(conexion As OleDb.OleDbConnection, sentencia As String) As Object
        Dim DT = New ConexionBD(conexion).ConsultaBD_DataTableReader(sentencia)
        DT.Read()
        Return DT(0)
    End Function

    Function Llamar(formulario As frmAviso, nombre As String, ParamArray argumentos() As Object) As Object
        Try
            Return GetType(frmAviso).GetMethod(nombre, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static).Invoke(formulario, argumentos)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    Sub Campo(formulario As frmAviso, nombre As String, valor As Object)
        GetType(frmAviso).GetField(nombre, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(formulario, valor)
    End Sub

    Function Esperar(condicion As Func(Of Boolean)) As Boolean
        Dim limite = DateTime.Now.AddSeconds(10)
        While Not condicion() AndAlso DateTime.Now < limite
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        End While
        Return condicion()
    End Function

    ''' <summary>
    ''' A form whose notice is due whatever the day: InstalledVersion is read as MostrarAviso does
    ''' on a notice day, and the form is shown.
    ''' </summary>
    Function AvisoAbierto(formulario As frmAviso) As frmAviso
        Assert.True(Llamar(formulario, "HayVersionNueva"))
        Campo(formulario, "cerrarAviso", False)
        formulario.Show()
        Return formulario
    End Function
End Module
