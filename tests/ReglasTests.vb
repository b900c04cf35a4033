' The rules the jobs rest on: version comparison, dotted names, the notice decision, the rows
' that Actualizar Ahora writes, and SQL quoting.
Public Class ReglasTests
    <Fact>
    Public Sub EsVersionSuperior_ComparaCampoACampo()
        NuevaBase()
        Dim f As New frmAviso()
        ' Versions compare as numbers field by field from the left, so 4.2.6 beats 4.2.5 on the
        ' third field without the text after the dash being reached, and equal versions give
        ' False.
        Assert.True(Llamar(f, "EsVersionSuperior", "4.2.6-D41729", "4.2.5"))
        Assert.True(Llamar(f, "EsVersionSuperior", "5.0.0", "4.9.9"))
        Assert.False(Llamar(f, "EsVersionSuperior", "4.1.9", "4.2.0"))
        Assert.False(Llamar(f, "EsVersionSuperior", "4.2.5", "4.2.5"))
        ' A version with only two dotted fields throws IndexOutOfRangeException, so every version
        ' compared here needs three.
        Assert.Throws(Of IndexOutOfRangeException)(Function() Llamar(f, "EsVersionSuperior", "4.2", "4.2"))
    End Sub

    <Fact>
    Public Sub Obtener_Nombre_SegunLaLongitud()
        NuevaBase()
        Dim f As New frmAviso()
        ' Characters 1-4 and 5-7 lead and the eighth is dropped; the third part is characters 9-16
        ' for a 16-character text, the last four (9012, 4567) for 12 or 17, and nothing at all for
        ' 5.
        Assert.Equal("1234.567.9012", Llamar(f, "Obtener_Nombre", "123456789012"))
        Assert.Equal("1234.567.90123456", Llamar(f, "Obtener_Nombre", "1234567890123456"))
        Assert.Equal("1234.567.4567", Llamar(f, "Obtener_Nombre", "12345678901234567"))
        Assert.Equal("", Llamar(f, "Obtener_Nombre", "12345"))
    End Sub

    <Fact>
    Public Sub Aviso_SoloEnDiaDeAvisoYConVersionMayor()
        NuevaBase()
        Dim f As New frmAviso()
        ' Notices fall on Monday, Wednesday and Friday, and with the shipped rows MostrarAviso
        ' follows the day alone.
        Dim diaDeAviso = {DayOfWeek.Monday, DayOfWeek.Wednesday, DayOfWeek.Friday}.Contains(DateTime.Now.DayOfWeek)
        Assert.Equal(diaDeAviso, Llamar(f, "EsDiaAviso"))
        Assert.Equal(diaDeAviso, Llamar(f, "MostrarAviso"))
        NuevaBase("UPDATE Aviso_Plus SET idioma='4.2.5'")
        Assert.False(Llamar(New frmAviso(), "HayVersionNueva"))
        ' A two-field idioma raises nothing on this path and finds no newer version.
        NuevaBase("UPDATE Aviso_Plus SET idioma='4.2'", "UPDATE Versiones SET Version='4.2.0'")
        Assert.False(Llamar(New frmAviso(), "HayVersionNueva"))
    End Sub

    <Fact>
    Public Sub ActualizarAhora_FilasSegunElAvisoActivo()
        ' With the Avisos_Plus row closed and Avisos_Importanes at 4.0.0, the check reopens the
        ' 4.2.6 row and stamps BD_Control; once Avisos_Importanes is inactive it writes 4.2.6 into
        ' Versiones.
        Dim conexion = NuevaBase("UPDATE Avisos_Plus SET Abierto=FALSE", "UPDATE Avisos_Importanes SET idioma='4.0.0'")
        Dim f As New frmAviso()
        Llamar(f, "HayVersionNueva")
        Llamar(f, "ComprobarDB_FenmeNixLocal")
        Assert.Equal(True, Consulta(conexion, "Select Abierto From Avisos_Plus Where Version='4.2.6'"))
        Assert.IsType(Of DateTime)(Consulta(conexion, "Select Fecha From BD_Control Where Disco='SERVIDOR01'"))
        AppGlobals.Database.GrabacionBD("UPDATE Avisos_Importanes SET Activo=FALSE")
        Llamar(f, "ComprobarDB_FenmeNixLocal")
        Assert.Equal("4.2.6", Consulta(conexion, "Select Version From Versiones Where Disco='SERVIDOR01'"))
    End Sub

    <Fact>
    Public Sub TextoSQL_DuplicaLasComillas()
        ' The quoted names must survive the constructor's queries.
        NuevaBase("UPDATE Ruta_Datos_SCAT SET Ruta_Datos='O''NEIL'", "UPDATE Versiones SET Disco='O''NEIL01', Version='123456789012'")
        Dim f As New frmAviso()
        Assert.Equal("1234.567.9012", AppGlobals.AvailableVersion)
        ' TextoSQL is shared, so no form is needed; the array passes Nothing as one argument, and
        ' it comes back empty.
        Assert.Equal("", Llamar(Nothing, "TextoSQL", New Object() {Nothing}))
    End Sub
End Class
