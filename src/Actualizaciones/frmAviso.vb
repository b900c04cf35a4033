' Decides in its constructors whether an update notice is due and, when it is, shows a borderless
' window that grows upward into place, waits briefly and then shrinks away. Both constructors fill
' shared AppGlobals state: connection, paths, helpers, colours and language code. They then read
' the available version into AvailableVersion. MostrarAviso puts the installed version into InstalledVersion and
' allows the notice only on Monday, Wednesday or Friday when EsVersionSuperior(InstalledVersion, AvailableVersion) is
' True; otherwise cerrarAviso makes Shown close the form at once. Load fills the labels from
' InstalledVersion and AvailableVersion and starts the tmrAbrir, tmrEspera, tmrCerrar chain, while Actualizar records
' the notice state and launches the updater.
Imports App.Core
Imports Utilidades
Imports System.IO


Namespace Actualizaciones
Public Class frmAviso

    ''' <summary>
    ''' Single shared instance handed out by Instance; tmrCerrar and Shown set it back to Nothing
    ''' before closing so the next Instance call builds a fresh form.
    ''' </summary>
    Private Shared m_Frm As frmAviso

    ''' <summary>
    ''' Set by the constructors when MostrarAviso returns False, because a constructor cannot close
    ''' the form; read in frmAviso_Shown.
    ''' </summary>
    Dim cerrarAviso As Boolean = False
    ''' <summary>
    ''' Full height and resting Top, captured in Load before the form is collapsed; they are the
    ''' targets of the opening animation.
    ''' </summary>
    Dim Alto_Total As Integer
    Dim Top_Normal As Integer

    ''' <summary>
    ''' The order here matters: Connection must exist before DiscoInstalacion, ApplicationPath
    ''' before ObtenerVersionDisponibleBD, and AvailableVersion before MostrarAviso compares against it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Both arguments are passed ByRef, so the first row of Ruta_Datos_SCAT ends up in
        ' AppGlobals.DataPath and Processor before ApplicationPath is built from them.
        RecuperarDiscoProcesador(AppGlobals.DataPath, AppGlobals.Processor)
        AppGlobals.Database = ConexionBD.AbrirConexion()
        AppGlobals.Connection = AppGlobals.Database._conexion
        AppGlobals.ApplicationPath = AppGlobals.DataPath & AppGlobals.Processor
        ' DiscoInstalacion reads AppGlobals.Connection and Database._conexion, so it has to follow
        ' the two assignments above.
        AppGlobals.LanguageCode = DiscoInstalacion()
        AppGlobals.Resizer = New Utilidades.Redimensionar(AppGlobals.Connection, AppGlobals.DataPath, AppGlobals.Processor)
        AppGlobals.Colorizer = New Utilidades.Colorear(AppGlobals.Connection, AppGlobals.DataPath, AppGlobals.Processor, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & "" & Me.GetType().ToString())
        AppGlobals.Helpers = New Utilidades.Utilidades1(AppGlobals.Database, AppGlobals.DataPath, AppGlobals.Processor, AppGlobals.LanguageCode, Application.StartupPath)
        AppGlobals.Colorizer.ColorearFormulario(Me)
        Me.Top = 0
        Me.Left = 0
        ' This constructor has no caller-supplied geometry, so it records the designed size and
        ' the (0,0) location.
        AppGlobals.WindowLocation = Me.Location
        AppGlobals.WindowSize = Me.Size
        AppGlobals.TranslationLanguage = ""
        ' TranslationLanguage was just set to "", and Traducir only translates a non-empty language, so
        ' this call leaves the designer texts as they are.
        Traducir(AppGlobals.TranslationLanguage)
        AppGlobals.AvailableVersion = ObtenerVersionDisponibleBD()
        AppGlobals.UpdaterPath = Application.StartupPath & "" & AppGlobals.GetLanguageName()
        If MostrarAviso() = False Then
            cerrarAviso = True
        End If
    End Sub

    ''' <summary>
    ''' Variant for a caller that already has a connection, resizer, position and size; it shares
    ''' them instead of opening its own.
    ''' </summary>
    Public Sub New(conexion As OleDb.OleDbConnection, disco As String, proc As String, _tam As Redimensionar, _posicion As Point,
                   _tamaño As Size, _idioma As String)
        InitializeComponent()
        AppGlobals.Connection = conexion
        AppGlobals.Database = New ConexionBD(AppGlobals.Connection)
        AppGlobals.ApplicationPath = AppGlobals.DataPath & AppGlobals.Processor
        AppGlobals.Resizer = _tam
        AppGlobals.Colorizer = New Utilidades.Colorear(conexion, disco, proc, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & "" & Me.Name)
        AppGlobals.DataPath = disco
        AppGlobals.Processor = proc
        ' Recomputed because DataPath and Processor were only replaced on the two lines above;
        ' this is the value later queries use.
        AppGlobals.ApplicationPath = AppGlobals.DataPath & AppGlobals.Processor
        AppGlobals.LanguageCode = DiscoInstalacion()
        AppGlobals.WindowSize = _tamaño
        AppGlobals.Helpers = New Utilidades.Utilidades1(AppGlobals.Database, AppGlobals.DataPath, AppGlobals.Processor, AppGlobals.LanguageCode, Application.StartupPath)
        AppGlobals.Colorizer.ColorearFormulario(Me)
        ' Scales the form from its designed size to the caller's size before it is positioned.
        AppGlobals.Resizer.CambiarTamaño(Me, Me.Width, Me.Height, AppGlobals.WindowSize.Width, AppGlobals.WindowSize.Height, False)
        AppGlobals.WindowLocation = _posicion
        Me.Top = AppGlobals.WindowLocation.Y
        Me.Left = AppGlobals.WindowLocation.X
        Traducir(_idioma)
        AppGlobals.AvailableVersion = ObtenerVersionDisponibleBD()
        AppGlobals.UpdaterPath = Application.StartupPath & "" & AppGlobals.GetLanguageName()
        If MostrarAviso() = False Then
            cerrarAviso = True
        End If
    End Sub

    ''' <summary>
    ''' Builds the form only while m_Frm is Nothing; otherwise the arguments are ignored and the
    ''' existing form is activated and returned.
    ''' </summary>
    Public Shared ReadOnly Property Instance(conexion As OleDb.OleDbConnection, disco As String, proc As String, _tam As Redimensionar, _posicion As Point,
                                             _tamaño As Size, _idioma As String) As frmAviso
        Get
            If m_Frm Is Nothing Then
                m_Frm = New frmAviso(conexion, disco, proc, _tam, _posicion, _tamaño, _idioma)
            Else
                m_Frm.Activate()
            End If
            Return m_Frm
        End Get
    End Property

    ''' <summary>
    ''' Both outputs are cleared first, so they stay empty when Ruta_Datos_SCAT has no rows; only
    ''' the first row is used.
    ''' </summary>
    Private Sub RecuperarDiscoProcesador(ByRef BD_CYROREX_Datos As String, ByRef ProcesadorDato As String)
        BD_CYROREX_Datos = ""
        ProcesadorDato = ""
        Dim connectionString As String = Configuration.ConfigurationManager.ConnectionStrings("Datos").ConnectionString
        Dim sconL As New OleDb.OleDbConnection(connectionString)
        sconL.Open()
        Dim bdCon As New ConexionBD(sconL)
        Dim DT As DataTableReader = bdCon.ConsultaBD_DataTableReader("Select * From Ruta_Datos_SCAT")

        If DT.Read = True Then
            BD_CYROREX_Datos = DT("Ruta_Datos")
            ProcesadorDato = DT("Procesador")
        End If

        sconL.Close()
    End Sub

    ''' <summary>
    ''' An empty language leaves the form untranslated; otherwise a new Idiomas is stored globally
    ''' and translates this form's texts.
    ''' </summary>
    Private Sub Traducir(idioma As String)
        If idioma <> "" Then
            AppGlobals.Languages = New Idiomas()
            AppGlobals.Languages.TraducirFormulario(AppGlobals.Connection, Me)
        End If
    End Sub

    ''' <summary>
    ''' Takes the Version of the first Versiones row for this ApplicationPath; NULL gives "", and
    ''' any value without a dot goes through Obtener_Nombre to get a dotted form.
    ''' </summary>
    Private Function ObtenerVersionDisponibleBD() As String
        ObtenerVersionDisponibleBD = ""

        Dim DT As DataTableReader = AppGlobals.Database.ConsultaBD_DataTableReader("Select * From Versiones where Disco='" & TextoSQL(AppGlobals.ApplicationPath) & "'")
        If DT.Read = True Then
            ObtenerVersionDisponibleBD = IIf(IsDBNull(DT("Version")), "", DT("Version"))
            If ObtenerVersionDisponibleBD.Contains(".") = False Then
                ObtenerVersionDisponibleBD = Obtener_Nombre(ObtenerVersionDisponibleBD)
            End If
        End If
    End Function

    ''' <summary>
    ''' Uses the data source file name up to its first dot, or the connection's Database name when
    ''' the connection string contains "sde" or "scb" in any case; the result is upper-cased.
    ''' </summary>
    Private Function DiscoInstalacion() As String
        Dim DiscoCarga As String = Split(System.IO.Path.GetFileName(AppGlobals.Connection.DataSource), ".")(0)
        If (LCase(AppGlobals.Database._conexion.ConnectionString).Contains("sde") Or LCase(AppGlobals.Database._conexion.ConnectionString).Contains("scb")) Then
            DiscoCarga = AppGlobals.Connection.Database
        End If
        Return UCase(DiscoCarga)
    End Function

    Private Function HayConexion() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' The day is checked first, so HayVersionNueva, and with it the assignment of InstalledVersion, runs
    ''' only on notice days.
    ''' </summary>
    Private Function MostrarAviso() As Boolean
        Dim mostrar As Boolean = False
        If EsDiaAviso() Then
            If HayVersionNueva() Then
                mostrar = True
            End If
        End If
        Return mostrar
    End Function

    Private Function ObtenerContador() As Long
        Dim contador As Integer = 0
        Dim DT As DataTableReader = AppGlobals.Database.ConsultaBD_DataTableReader("" & TextoSQL(AppGlobals.ApplicationPath) & "'")
        If DT.Read = True Then
            contador = IIf(IsDBNull(DT("")), 0, DT(""))
        End If
        Return contador
    End Function

    ''' <summary>
    ''' Week of month is Fix(day / 7 + 1): day 6 gives 1, day 7 gives 2, day 14 gives 3 and day 28
    ''' gives 5. True when today and the install date fall in the same such week.
    ''' </summary>
    Private Function EsSemanaInstalacion() As Boolean
        Dim es As Boolean = False
        Dim fechaInstalacion As DateTime = AppGlobals.Helpers.obtenerF_Instalacion()
        Dim diaInstalacion As Integer = fechaInstalacion.Day
        Dim semanaInstalacion As Integer = CInt(Fix(diaInstalacion / 7 + 1))
        Dim diaHoy As Integer = DateTime.Now.Day
        Dim semanaHoy As Integer = CInt(Fix(diaHoy / 7 + 1))
        If semanaHoy = semanaInstalacion Then
            es = True
        End If
        Return es
    End Function

    Private Function EsDiaAviso() As Boolean
        Dim es As Boolean = False
        If DateTime.Now.DayOfWeek = DayOfWeek.Monday Or DateTime.Now.DayOfWeek = DayOfWeek.Wednesday Or DateTime.Now.DayOfWeek = DayOfWeek.Friday Then
            es = True
        End If
        Return es
    End Function

    ''' <summary>
    ''' Any exception, such as a version string with too few dot fields reaching EsVersionSuperior,
    ''' is swallowed and yields False, so no notice is shown.
    ''' </summary>
    Private Function HayVersionNueva() As Boolean
        Dim hay As Boolean = False
        Try
            AppGlobals.InstalledVersion = ObtenerVersionInstalada()
            If AppGlobals.InstalledVersion.Contains(".") = False Then
                AppGlobals.InstalledVersion = Obtener_Nombre(AppGlobals.InstalledVersion)
            End If
            ' The first argument is the one that must compare higher, so this is True only when
            ' InstalledVersion beats AvailableVersion.
            If EsVersionSuperior(AppGlobals.InstalledVersion, AppGlobals.AvailableVersion) Then
                hay = True
            End If
        Catch ex As Exception

        End Try
        Return hay
    End Function

    ''' <summary>
    ''' Reads the idioma column of the first active Aviso_Plus row; no row or NULL gives "". The
    ''' reader is closed before returning.
    ''' </summary>
    Private Function ObtenerVersionInstalada() As String
        Dim version As String = ""
        Dim sentencia As String = "Select * From Aviso_Plus where Activo=True"
        Dim DT As DataTableReader = AppGlobals.Database.ConsultaBD_DataTableReader(sentencia)
        If DT.Read = True Then
            If IsDBNull(DT("idioma")) = False Then
                version = DT("idioma")
            End If
        End If
        DT.Close()
        Return version
    End Function

    ''' <summary>
    ''' True when the Versiones row for ApplicationPath joined with InstalledVersion has Version &gt;= 1, and
    ''' in that case deletes the file at UpdaterPath if it exists.
    ''' </summary>
    Private Function HayVersionDescargada() As Boolean
        HayVersionDescargada = False
        Dim DT As DataTableReader = AppGlobals.Database.ConsultaBD_DataTableReader("Select * From Versiones Where Disco='" & TextoSQL(AppGlobals.ApplicationPath) & "" & TextoSQL(AppGlobals.InstalledVersion) & "'")

        If DT.Read = True Then
            If DT("Version") >= 1 Then
                HayVersionDescargada = True
                If File.Exists(AppGlobals.UpdaterPath) Then
                    File.Delete(AppGlobals.UpdaterPath)
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Builds a dotted name from fixed positions: "123456789012" (12 chars) gives "1234.567.9012".
    ''' At 16 chars the tail is 4 chars when LanguageCode contains "DVD" and 8 otherwise
    ''' ("1234567890123456" gives "1234.567.90123456"). Longer strings keep 4; any other length
    ''' returns "".
    ''' </summary>
    Private Function Obtener_Nombre(version As String) As String

        Obtener_Nombre = ""

        If version.Length = 12 Then
            Obtener_Nombre = version.Substring(0, 4) & "." & version.Substring(4, 3) & "." & version.Substring(version.Length - 4, 4)
        ElseIf version.Length = 16 Then
            If AppGlobals.LanguageCode.Contains("DVD") Then
                Obtener_Nombre = version.Substring(0, 4) & "." & version.Substring(4, 3) & "." & version.Substring(version.Length - 4, 4)
            Else
                Obtener_Nombre = version.Substring(0, 4) & "." & version.Substring(4, 3) & "." & version.Substring(version.Length - 8, 8)
            End If

        ElseIf version.Length > 16 Then
            Obtener_Nombre = version.Substring(0, 4) & "." & version.Substring(4, 3) & "." & version.Substring(version.Length - 4, 4)
        End If
    End Function

    ''' <summary>
    ''' License types 1 to 5 pass; type 2 also requires the current time to be before the expiry
    ''' date. Every other type returns False.
    ''' </summary>
    Public Function ComprobacionLicenciaYMantenimiento() As Boolean
        ComprobacionLicenciaYMantenimiento = False
        Dim tipoLic As Integer = AppGlobals.Helpers.ObtenerTipoLic

        If tipoLic = 1 Or tipoLic = 2 Or tipoLic = 3 Or tipoLic = 4 Or tipoLic = 5 Then
            If tipoLic = 2 Then
                'Si es portatil
                If DateTime.Now < AppGlobals.Helpers.ObtenerFechaCaducidad Then
                    ComprobacionLicenciaYMantenimiento = True
                End If
            Else
                ComprobacionLicenciaYMantenimiento = True
            End If
        End If
    End Function

    ''' <summary>
    ''' Compares up to three dot fields left to right with Val and stops at the first field that
    ''' differs. For example, "4.2.6-D41729" against "4.2.5" reaches Val("6-D41729") = 6 &gt; 5 and
    ''' returns True. Equal versions return False, and a missing third field throws only when the
    ''' first two fields are equal.
    ''' </summary>
    Private Function EsVersionSuperior(versionA As String, versionB As String) As Boolean
        Dim superior As Boolean = False
        If Val(Split(versionA, ".")(0)) > Val(Split(versionB, ".")(0)) Then
            superior = True
        ElseIf Val(Split(versionA, ".")(0)) = Val(Split(versionB, ".")(0)) Then
            If Val(Split(versionA, ".")(1)) > Val(Split(versionB, ".")(1)) Then
                superior = True
            ElseIf Val(Split(versionA, ".")(1)) = Val(Split(versionB, ".")(1)) Then
                If Val(Split(versionA, ".")(2)) > Val(Split(versionB, ".")(2)) Then
                    superior = True
                End If
            End If
        End If
        Return superior
    End Function

    ''' <summary>
    ''' Starts the shrinking animation; tmrEspera ticks come through here as well.
    ''' </summary>
    Private Sub cmdSalir_Click(sender As System.Object, e As System.EventArgs) Handles cmdSalir.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        tmrCerrar.Enabled = True
    End Sub

    ''' <summary>
    ''' Collapses the form to height 0 and lowers its Top by the full height, keeping the bottom
    ''' edge in place. With Top 100 and height 257 it starts at Top 357; after 86 ticks of 3 px
    ''' every 12 ms it passes 257 and is snapped back.
    ''' </summary>
    Private Sub frmAviso_Load(sender As Object, e As EventArgs) Handles Me.Load
        Top_Normal = Me.Top
        Alto_Total = Me.Height
        Me.Height = 0
        Me.Top = Me.Top + Alto_Total

        Panel2.BackColor = AppGlobals.Colorizer.ObtenercolorFondoBoton
        ' Replace only has an effect when the text, after Traducir, contains the placeholder; the
        ' designer texts do not.
        lblAviso.Text = lblAviso.Text.Replace("$CLIENTE$", AppGlobals.LanguageCode)
        lblTipoPrograma.Text = lblTipoPrograma.Text.Replace("$CLIENTE$", AppGlobals.GetLanguageTag())
        ' $actual$ receives AvailableVersion, the version read from Versiones, and $instalada$ receives
        ' InstalledVersion, the version read from Aviso_Plus.
        lblInfoVersiones.Text = lblInfoVersiones.Text.Replace("$actual$", AppGlobals.AvailableVersion).Replace("$instalada$", AppGlobals.InstalledVersion)

        ' Swaps in the TPV image and message at the positions of the normal ones, instead of
        ' showing both.
        If AppGlobals.LanguageCode.Contains("DVD") Then

            picTPV.Location = PictureBox1.Location
            PictureBox1.Visible = False
            picTPV.Visible = True
            lblAvisoTPV.Location = lblAviso.Location
            lblAviso.Visible = False
            lblAvisoTPV.Visible = True

            lblAvisoTPV.Text = lblAvisoTPV.Text.Replace("$CLIENTE$", AppGlobals.GetLanguageTag())
            lblTipoPrograma.Text = lblTipoPrograma.Text.Replace("$CLIENTE$", "")

        End If
        frNoActualiza.BackColor = Color.YellowGreen
        tmrAbrir.Enabled = True
    End Sub

    ''' <summary>
    ''' Once the full height is reached, exact values are restored to undo the 3 px overshoot, and
    ''' tmrEspera takes over; its first tick 400 ms later starts closing.
    ''' </summary>
    Private Sub tmrAbrir_Tick(sender As System.Object, e As System.EventArgs) Handles tmrAbrir.Tick
        Me.Height = Me.Height + 3
        Me.Top = Me.Top - 3
        If Me.Height >= Alto_Total Then
            tmrAbrir.Enabled = False
            Me.Height = Alto_Total
            Me.Top = Top_Normal
            tmrEspera.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Fills a gradient from ObtenercolorHijo to white, offset 10 px right and down and sized like
    ''' the panel, so the last 10 px on each side are clipped.
    ''' </summary>
    Private Sub frAvisoRenovacion_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles frAvisoRenovacion.Paint
        Dim lt As Integer = 10
        Dim xt As Integer = 10
        Dim ancho As Integer = sender.width
        Dim alto As Integer = sender.height
        Dim brForma As New Drawing2D.LinearGradientBrush(New Point(xt, lt), New Point(xt, lt + alto), AppGlobals.Colorizer.ObtenercolorHijo, Color.White)
        e.Graphics.FillRectangle(brForma, xt, lt, ancho, alto)
        brForma.Dispose()
        lt = lt + (alto + 10)

    End Sub

    ''' <summary>
    ''' Shared by the three message labels; it resets their colours on every paint so the panel
    ''' gradient shows behind black text.
    ''' </summary>
    Private Sub lblAviso_Paint(sender As Object, e As PaintEventArgs) Handles lblAviso.Paint, lblAvisoTPV.Paint, lblInfoVersiones.Paint
        sender.backcolor = Color.Transparent
        sender.forecolor = Color.Black
    End Sub

    ''' <summary>
    ''' Same gradient technique as frAvisoRenovacion_Paint but with ObtenercolorNieto and a 5 px
    ''' offset.
    ''' </summary>
    Private Sub Panel2_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint
        Dim lt As Integer = 5
        Dim xt As Integer = 5
        Dim ancho As Integer = sender.width
        Dim alto As Integer = sender.height
        Dim brForma As New Drawing2D.LinearGradientBrush(New Point(xt, lt), New Point(xt, lt + alto), AppGlobals.Colorizer.ObtenercolorNieto, Color.White)
        e.Graphics.FillRectangle(brForma, xt, lt, ancho, alto)
        brForma.Dispose()
        lt = lt + (alto + 10)

    End Sub

    ''' <summary>
    ''' Shrinks by 5 px every 10 ms while moving Top down by 5, keeping the bottom edge fixed; from
    ''' 257 it reaches -3 after 52 ticks.
    ''' </summary>
    Private Sub tmrCerrar_Tick(sender As System.Object, e As System.EventArgs) Handles tmrCerrar.Tick
        ' The height asked for is checked, since Mono keeps a form at least 2 px high.
        Dim alto As Integer = Me.Height - 5
        Me.Height = alto
        Me.Top = Me.Top + 5
        If alto <= 0 Then
            tmrCerrar.Enabled = False
            m_Frm = Nothing
            Me.Close()
        End If
    End Sub

    Private Sub tmrEspera_Tick(sender As System.Object, e As System.EventArgs) Handles tmrEspera.Tick
        cmdSalir_Click(sender, Nothing)
    End Sub

    ''' <summary>
    ''' Records the notice state first, then starts the updater exe with LanguageCode, the
    ''' Configuracion environment, disco_DB and the installer folder as its arguments, separated by
    ''' spaces. A failed start is ignored and the form closes anyway.
    ''' </summary>
    Private Sub cmdActualizar_Click(sender As Object, e As EventArgs) Handles cmdActualizar.Click

        ComprobarDB_FenmeNixLocal()
        tmrEspera.Enabled = True
        ' Strips the updater file name from GetLanguageName() to leave only its folder.
        Dim ruta_instalador As String = AppGlobals.GetLanguageName().Replace("\ActualizadorCYROREX.exe", "")
        Dim disco_DB As String = RegistroDiscoVersiones(AppGlobals.LanguageCode)
        Dim aplicacion_ejecutar As String = "\ActualizadorCYROREX.exe"
        Dim argumentos As String = AppGlobals.LanguageCode & " " & EntornoPrograma() & " " & disco_DB & " " & ruta_instalador

        Try
            Diagnostics.Process.Start(aplicacion_ejecutar, argumentos)

        Catch ex As Exception

        End Try
        Me.Close()

    End Sub

    ''' <summary>
    ''' Takes the entorno column of the first Configuracion row; no row or NULL gives "".
    ''' </summary>
    Private Function EntornoPrograma() As String
        Dim entornoCarga As String = ""

        Dim sentencia As String = "Select * From Configuracion"
        Dim dT As DataTableReader = AppGlobals.Database.ConsultaBD_DataTableReader(sentencia)
        If dT.Read = True Then
            entornoCarga = IIf(IsDBNull(dT("entorno")), "", dT("entorno"))
        End If

        Return entornoCarga
    End Function

    Private Function RegistroDiscoVersiones(disco As String) As String
        Dim RegistroBaseDatos As String = ""
        If UCase(AppGlobals.LanguageCode).Contains("DVD") Or UCase(AppGlobals.LanguageCode).Contains("") Then
            RegistroBaseDatos = ""
        End If
        Return RegistroBaseDatos
    End Function

    ''' <summary>
    ''' If the first active Avisos_Importanes row's idioma equals InstalledVersion, the Avisos_Plus row for
    ''' that version is set Abierto=FALSE, otherwise TRUE; both updates also pass a BD_Control
    ''' update for ApplicationPath. With no active row, InstalledVersion is written into Versiones for
    ''' ApplicationPath.
    ''' </summary>
    Private Sub ComprobarDB_FenmeNixLocal()
        Dim DT As DataTableReader = AppGlobals.Database.ConsultaBD_DataTableReader("Select * From Avisos_Importanes where Activo=true")

        If DT.Read = True Then
            If DT("idioma") = AppGlobals.InstalledVersion Then
                AppGlobals.Database.Update_BD_Local("Avisos_Plus", "Abierto=FALSE where Version='" & TextoSQL(AppGlobals.InstalledVersion) & "'", "", True, "UPDATE BD_Control where Disco='" & TextoSQL(AppGlobals.ApplicationPath) & "'", True, "", "", "", 0)
            Else
                AppGlobals.Database.Update_BD_Local("Avisos_Plus", "Abierto=TRUE where Version='" & TextoSQL(AppGlobals.InstalledVersion) & "'", "", True, "UPDATE BD_Control where Disco='" & TextoSQL(AppGlobals.ApplicationPath) & "'", True, "", "", "", 0)
            End If
        Else
            AppGlobals.Database.GrabacionBD("Update Versiones SET Version='" & TextoSQL(AppGlobals.InstalledVersion) & "' Where Disco='" & TextoSQL(AppGlobals.ApplicationPath) & "'")
        End If
    End Sub

    Private Sub frCabecera_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles frCabecera.Paint

    End Sub

    ''' <summary>
    ''' Shown runs after the first display, so a notice that is not due flashes briefly and closes;
    ''' m_Frm is cleared so Instance can build a new form later.
    ''' </summary>
    Private Sub frmAviso_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If cerrarAviso Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            m_Frm = Nothing
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Lays frNoActualiza over the renewal panel with the same bounds.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        frNoActualiza.Location = frAvisoRenovacion.Location
        frNoActualiza.Size = frAvisoRenovacion.Size
        frNoActualiza.Visible = True
    End Sub

    ''' <summary>
    ''' Doubles single quotes so the value fits inside a quoted SQL literal, for example O'Neil
    ''' becomes O''Neil; Nothing becomes "".
    ''' </summary>
    Private Shared Function TextoSQL(valor As String) As String
        If valor Is Nothing Then Return ""
        Return valor.Replace("'", "''")
    End Function

End Class
End Namespace
