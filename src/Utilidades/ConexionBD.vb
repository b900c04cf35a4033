' Runs the program's SQL through the connection it is given. AbrirConexion opens the data
' connection named "Datos" in the program's settings.
Namespace Utilidades
Public Class ConexionBD
    Public _conexion As OleDb.OleDbConnection

    Public Sub New(conexion As OleDb.OleDbConnection)
        _conexion = conexion
    End Sub

    Public Shared Function AbrirConexion() As ConexionBD
        Dim conexion As New OleDb.OleDbConnection(Configuration.ConfigurationManager.ConnectionStrings("Datos").ConnectionString)
        conexion.Open()
        Return New ConexionBD(conexion)
    End Function

    ''' <summary>
    ''' Reads every row of the query into memory; the values, when given, fill @p0, @p1 and so on.
    ''' </summary>
    Public Function ConsultaBD_DataTableReader(sentencia As String, ParamArray valores() As Object) As DataTableReader
        Dim tabla As New DataTable()
        Using comando = NuevoComando(sentencia, valores), lector = comando.ExecuteReader()
            tabla.Load(lector)
        End Using
        Return tabla.CreateDataReader()
    End Function

    Public Sub GrabacionBD(sentencia As String, ParamArray valores() As Object)
        Using comando = NuevoComando(sentencia, valores)
            comando.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Runs "UPDATE tabla SET actualizacion". When registrarControl is True, the control sentence
    ''' ("UPDATE BD_Control where ...") also records the table and the time of the change. The
    ''' remaining arguments are not used by this program's calls.
    ''' </summary>
    Public Sub Update_BD_Local(tabla As String, actualizacion As String, valores As String, registrarControl As Boolean,
                               sentenciaControl As String, conFecha As Boolean, servidor As String, usuario As String,
                               clave As String, intentos As Integer)
        GrabacionBD("UPDATE " & tabla & " SET " & actualizacion)
        If registrarControl Then
            GrabacionBD(sentenciaControl.Replace(" where ", " SET Tabla=@p0, Fecha=@p1 where "), tabla, DateTime.Now)
        End If
    End Sub

    Private Function NuevoComando(sentencia As String, valores() As Object) As Common.DbCommand
        Dim nuevo = _conexion.CreateCommand()
        nuevo.CommandText = sentencia
        For i = 0 To valores.Length - 1
            Dim parametro = nuevo.CreateParameter()
            parametro.ParameterName = "@p" & i
            parametro.Value = valores(i)
            nuevo.Parameters.Add(parametro)
        Next
        Return nuevo
    End Function
End Class
End Namespace
