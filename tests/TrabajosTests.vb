' One test for each thing the program does, through the program's own code.
Public Class TrabajosTests
    ''' <summary>
    ''' The button background that Panel2 of a shown notice must carry.
    ''' </summary>
    Private ReadOnly colorFondoBoton As Integer = ColorTranslator.FromHtml("#2E75B6").ToArgb()

    <Fact>
    Public Sub Inicio_LeeRutaVersionYColores()
        NuevaBase()
        Dim f As New frmAviso()
        ' The constructor loads the data path, language code, available version and the form's
        ' background from the fresh database.
        Assert.Equal("SERVIDOR01", AppGlobals.ApplicationPath)
        Assert.Equal("PRUEBAS", AppGlobals.LanguageCode)
        Assert.Equal("4.2.5", AppGlobals.AvailableVersion)
        Assert.Equal(ColorTranslator.FromHtml("#1F4E79").ToArgb(), f.BackColor.ToArgb())
        ' cerrarAviso is set exactly when MostrarAviso says no notice is due.
        Assert.Equal(Not CBool(Llamar(f, "MostrarAviso")), CBool(GetType(frmAviso).GetField("cerrarAviso", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
    End Sub

    <Fact>
    Public Sub AvisoNoDebido_SeCierraAlMostrarse()
        NuevaBase("UPDATE Aviso_Plus SET idioma='4.2.4'")
        Dim f As New frmAviso()
        ' An idioma of 4.2.4 leaves the notice not due, so showing the form disposes it; Esperar
        ' pumps messages until then.
        f.Show()
        Assert.True(Esperar(Function() f.IsDisposed))
    End Sub

    <Fact>
    Public Sub AvisoDebido_RellenaTextosCreceYSeRecoge()
        Dim conexion = NuevaBase()
        ' AvisoAbierto forces the notice due and shows it, at 667×257 in the top-left corner.
        Dim f = AvisoAbierto(frmAviso.Instance(conexion, "SERVIDOR", "01", New Redimensionar(conexion, "SERVIDOR", "01"), New Point(0, 0), New Size(667, 257), "es"))
        Assert.Equal("Versión del programa instalado: 4.2.6. Versión disponible: 4.2.5", f.lblInfoVersiones.Text)
        Assert.Contains("PRUEBAS", f.lblAviso.Text)
        Assert.Equal(colorFondoBoton, f.Panel2.BackColor.ToArgb())
        ' The height reaches 257 pixels, and afterwards the form disposes itself unaided.
        Assert.True(Esperar(Function() f.Height = 257))
        Assert.True(Esperar(Function() f.IsDisposed))
        ' A point-of-sale install: the data file's name holds "dvd", and LanguageCode is upper-cased.
        IO.File.Copy("pruebas.db", "tiendadvd.db", True)
        Dim tpv As New OleDb.OleDbConnection("Data Source=tiendadvd.db")
        tpv.Open()
        f = AvisoAbierto(frmAviso.Instance(tpv, "SERVIDOR", "01", New Redimensionar(tpv, "SERVIDOR", "01"), Point.Empty, New Size(667, 257), ""))
        ' A data file whose name holds dvd shows picTPV in place of PictureBox1.
        Assert.True(f.picTPV.Visible)
        Assert.False(f.PictureBox1.Visible)
        f.Close()
    End Sub

    <Fact>
    Public Sub Cerrar_RecogeYCierra()
        NuevaBase()
        Dim f = AvisoAbierto(New frmAviso())
        f.cmdSalir.PerformClick()
        ' cmdSalir answers OK, and the form then disposes itself.
        Assert.Equal(DialogResult.OK, f.DialogResult)
        Assert.True(Esperar(Function() f.IsDisposed))
    End Sub

    <Fact>
    Public Sub VerNoActualiza_CubreElPanelDeRenovacion()
        NuevaBase()
        Dim f = AvisoAbierto(New frmAviso())
        f.Button1.PerformClick()
        Assert.True(f.frNoActualiza.Visible)
        ' Button1 lays frNoActualiza exactly over frAvisoRenovacion.
        Assert.Equal(f.frAvisoRenovacion.Bounds, f.frNoActualiza.Bounds)
        f.Close()
    End Sub

    <Fact>
    Public Sub ActualizarAhora_RegistraElAvisoYCierra()
        Dim conexion = NuevaBase()
        ' The updater stands where the code names it, "\ActualizadorCYROREX.exe", which Mono reads
        ' as the root folder; this one writes down its arguments.
        IO.File.WriteAllText("/ActualizadorCYROREX.exe", "#!/bin/sh" & vbLf & "echo ""$@"" > actualizador.txt" & vbLf)
        ' Shell waits for chmod, so the script can run before the click.
        Shell("chmod +x /ActualizadorCYROREX.exe", AppWinStyle.Hide, True)
        ' Removing an earlier run's output keeps a stale file from passing the wait below.
        IO.File.Delete("actualizador.txt")
        Dim f = AvisoAbierto(New frmAviso())
        f.cmdActualizar.PerformClick()
        ' The updater's arguments start with the language code PRUEBAS, then PRODUCCION.
        Dim arrancado = Esperar(Function() IO.File.Exists("actualizador.txt") AndAlso IO.File.ReadAllText("actualizador.txt").StartsWith("PRUEBAS PRODUCCION"))
        ' The script goes before the asserts, so a failure leaves nothing in the root folder.
        IO.File.Delete("/ActualizadorCYROREX.exe")
        Assert.True(arrancado)
        ' The click closes the 4.2.6 notice, and BD_Control names Avisos_Plus as the table
        ' changed.
        Assert.Equal(False, Consulta(conexion, "Select Abierto From Avisos_Plus Where Version='4.2.6'"))
        Assert.Equal("Avisos_Plus", Consulta(conexion, "Select Tabla From BD_Control Where Disco='SERVIDOR01'"))
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub Instancia_CompartidaEscaladaSituadaYTraducida()
        Dim conexion = NuevaBase("UPDATE Aviso_Plus SET idioma='4.2.4'")
        Dim redimensionar As New Redimensionar(conexion, "SERVIDOR", "01")
        Dim f = frmAviso.Instance(conexion, "SERVIDOR", "01", redimensionar, New Point(30, 40), New Size(1334, 514), "es")
        ' Instance keeps the connection it is given in AppGlobals.Connection.
        Assert.Same(conexion, AppGlobals.Connection)
        ' 1334×514 is twice 667×257, and the form takes that size and the point (30, 40).
        Assert.Equal(New Size(1334, 514), f.Size)
        Assert.Equal(New Point(30, 40), f.Location)
        ' Before showing, the label still holds the placeholder $instalada$.
        Assert.StartsWith("Versión del programa instalado: $instalada$", f.lblInfoVersiones.Text)
        ' While the first form lives, Instance returns it whatever arguments come.
        Assert.Same(f, frmAviso.Instance(conexion, "OTRO", "02", redimensionar, Point.Empty, Size.Empty, ""))
        f.Show()
        Assert.True(Esperar(Function() f.IsDisposed))
        Dim nuevo = frmAviso.Instance(conexion, "SERVIDOR", "01", redimensionar, Point.Empty, New Size(667, 257), "")
        ' Once that form is disposed, Instance builds a new one.
        Assert.NotSame(f, nuevo)
        nuevo.Show()
        Assert.True(Esperar(Function() nuevo.IsDisposed))
    End Sub

    <Fact>
    Public Sub Licencia_ElServicioRehusaYLaComprobacionFalla()
        NuevaBase()
        ' The licence service gives type 0 and an expiry of DateTime.MinValue, so the check
        ' returns False.
        Assert.False(New frmAviso().ComprobacionLicenciaYMantenimiento())
    End Sub

    <Fact>
    Public Sub Internet_RespondeSegunLaPeticion()
        Dim servidor As New Net.HttpListener()
        servidor.Prefixes.Add(ResourceStringReader.ReadString(3924))
        servidor.Start()
        ' A single BeginGetContext answers one request only.
        servidor.BeginGetContext(Sub(r) servidor.EndGetContext(r).Response.Close(), Nothing)
        Assert.True(AppGlobals.IsInternetAvailable())
        servidor.Close()
        ' With the listener closed nothing answers, and the check is False.
        Assert.False(AppGlobals.IsInternetAvailable())
    End Sub

    <Fact>
    Public Sub Idioma_NombreYEtiquetaSegunElCodigo()
        AppGlobals.LanguageCode = "K1"
        ' K1 gives N1 and T1, while K1X, which only begins with K1, gets no name.
        Assert.Equal("N1", AppGlobals.GetLanguageName())
        Assert.Equal("T1", AppGlobals.GetLanguageTag())
        AppGlobals.LanguageCode = "K1X"
        Assert.Equal("", AppGlobals.GetLanguageName())
        AppGlobals.LanguageCode = "XY"
        ' An unknown code XY is named P- plus the code in lower case, and tagged with the code
        ' itself.
        Assert.Equal("P-xy", AppGlobals.GetLanguageName())
        Assert.Equal("XY", AppGlobals.GetLanguageTag())
    End Sub
End Class
