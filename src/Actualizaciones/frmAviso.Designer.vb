Namespace Actualizaciones
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAviso
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAviso))
        Me.frCabecera = New System.Windows.Forms.Panel()
        Me.frNoActualiza = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmdActualizar = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.picTPV = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lblTipoPrograma = New System.Windows.Forms.Label()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.frAvisoRenovacion = New System.Windows.Forms.Panel()
        Me.lblInfoVersiones = New System.Windows.Forms.Label()
        Me.lblAvisoTPV = New System.Windows.Forms.Label()
        Me.lblAviso = New System.Windows.Forms.Label()
        Me.tmrAbrir = New System.Windows.Forms.Timer(Me.components)
        Me.tmrCerrar = New System.Windows.Forms.Timer(Me.components)
        Me.tmrEspera = New System.Windows.Forms.Timer(Me.components)
        Me.frCabecera.SuspendLayout()
        Me.frNoActualiza.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.picTPV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frAvisoRenovacion.SuspendLayout()
        Me.SuspendLayout()
        '
        'frCabecera
        '
        Me.frCabecera.Controls.Add(Me.frNoActualiza)
        Me.frCabecera.Controls.Add(Me.Button1)
        Me.frCabecera.Controls.Add(Me.cmdActualizar)
        Me.frCabecera.Controls.Add(Me.Panel2)
        Me.frCabecera.Controls.Add(Me.Panel3)
        Me.frCabecera.Controls.Add(Me.cmdSalir)
        Me.frCabecera.Controls.Add(Me.frAvisoRenovacion)
        Me.frCabecera.Dock = System.Windows.Forms.DockStyle.Fill
        Me.frCabecera.Location = New System.Drawing.Point(4, 5)
        Me.frCabecera.Name = "frCabecera"
        Me.frCabecera.Size = New System.Drawing.Size(659, 247)
        Me.frCabecera.TabIndex = 0
        '
        'frNoActualiza
        '
        Me.frNoActualiza.BackColor = System.Drawing.Color.YellowGreen
        Me.frNoActualiza.Controls.Add(Me.Label1)
        Me.frNoActualiza.Controls.Add(Me.Label3)
        Me.frNoActualiza.Controls.Add(Me.Label2)
        Me.frNoActualiza.Location = New System.Drawing.Point(9, 8)
        Me.frNoActualiza.Name = "frNoActualiza"
        Me.frNoActualiza.Size = New System.Drawing.Size(330, 96)
        Me.frNoActualiza.TabIndex = 7
        Me.frNoActualiza.Visible = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(57, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(180, 23)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "CIERRE TEMPORAL"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(28, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(244, 31)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Hasta que no actualice, no se podrá " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "grabar información ni imprimir docu" & _
    "mentos."
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(140, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(181, 19)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "SIN ACTUALIZACIÓN"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(347, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(149, 23)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Ver no actualiza"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'cmdActualizar
        '
        Me.cmdActualizar.BackColor = System.Drawing.Color.White
        Me.cmdActualizar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdActualizar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdActualizar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdActualizar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdActualizar.Location = New System.Drawing.Point(505, 8)
        Me.cmdActualizar.Name = "cmdActualizar"
        Me.cmdActualizar.Size = New System.Drawing.Size(138, 23)
        Me.cmdActualizar.TabIndex = 1
        Me.cmdActualizar.Text = "Actualizar Ahora"
        Me.cmdActualizar.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.picTPV)
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Location = New System.Drawing.Point(9, 112)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(72, 75)
        Me.Panel2.TabIndex = 8
        '
        'picTPV
        '
        Me.picTPV.Image = CType(resources.GetObject("picTPV.Image"), System.Drawing.Image)
        Me.picTPV.Location = New System.Drawing.Point(13, 10)
        Me.picTPV.Name = "picTPV"
        Me.picTPV.Size = New System.Drawing.Size(44, 43)
        Me.picTPV.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTPV.TabIndex = 14
        Me.picTPV.TabStop = False
        Me.picTPV.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(13, 10)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(44, 43)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.PictureBox2)
        Me.Panel3.Controls.Add(Me.lblTipoPrograma)
        Me.Panel3.Location = New System.Drawing.Point(87, 157)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(90, 31)
        Me.Panel3.TabIndex = 2
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(3, 2)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(20, 25)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 11
        Me.PictureBox2.TabStop = False
        '
        'lblTipoPrograma
        '
        Me.lblTipoPrograma.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular)
        Me.lblTipoPrograma.Location = New System.Drawing.Point(29, 8)
        Me.lblTipoPrograma.Name = "lblTipoPrograma"
        Me.lblTipoPrograma.Size = New System.Drawing.Size(58, 16)
        Me.lblTipoPrograma.TabIndex = 6
        Me.lblTipoPrograma.Text = "Profesional"
        Me.lblTipoPrograma.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdSalir
        '
        Me.cmdSalir.BackColor = System.Drawing.Color.White
        Me.cmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSalir.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdSalir.Location = New System.Drawing.Point(505, 214)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(138, 24)
        Me.cmdSalir.TabIndex = 0
        Me.cmdSalir.Text = "Cerrar"
        Me.cmdSalir.UseVisualStyleBackColor = False
        '
        'frAvisoRenovacion
        '
        Me.frAvisoRenovacion.Controls.Add(Me.lblInfoVersiones)
        Me.frAvisoRenovacion.Controls.Add(Me.lblAvisoTPV)
        Me.frAvisoRenovacion.Controls.Add(Me.lblAviso)
        Me.frAvisoRenovacion.Location = New System.Drawing.Point(87, 36)
        Me.frAvisoRenovacion.Name = "frAvisoRenovacion"
        Me.frAvisoRenovacion.Size = New System.Drawing.Size(556, 111)
        Me.frAvisoRenovacion.TabIndex = 3
        '
        'lblInfoVersiones
        '
        Me.lblInfoVersiones.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoVersiones.Location = New System.Drawing.Point(28, 88)
        Me.lblInfoVersiones.Name = "lblInfoVersiones"
        Me.lblInfoVersiones.Size = New System.Drawing.Size(488, 17)
        Me.lblInfoVersiones.TabIndex = 8
        Me.lblInfoVersiones.Text = "Versión del programa instalado: VX.X.X. Versión disponible: 4.2.6-D41729"
        Me.lblInfoVersiones.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAvisoTPV
        '
        Me.lblAvisoTPV.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAvisoTPV.Location = New System.Drawing.Point(92, 40)
        Me.lblAvisoTPV.Name = "lblAvisoTPV"
        Me.lblAvisoTPV.Size = New System.Drawing.Size(393, 16)
        Me.lblAvisoTPV.TabIndex = 7
        Me.lblAvisoTPV.Text = "Se recomienda reactivar desde menú especial opción TPV."
        Me.lblAvisoTPV.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAvisoTPV.Visible = False
        '
        'lblAviso
        '
        Me.lblAviso.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAviso.Location = New System.Drawing.Point(57, 13)
        Me.lblAviso.Name = "lblAviso"
        Me.lblAviso.Size = New System.Drawing.Size(457, 42)
        Me.lblAviso.TabIndex = 5
        Me.lblAviso.Text = "Su contrato de mantenimiento finalizó el DD/MM/AAAA. Realice su renovación actuali" & _
    "zando su versión."
        Me.lblAviso.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tmrAbrir
        '
        Me.tmrAbrir.Interval = 12
        '
        'tmrCerrar
        '
        Me.tmrCerrar.Interval = 10
        '
        'tmrEspera
        '
        Me.tmrEspera.Interval = 400
        '
        'frmAviso
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(667, 257)
        Me.Controls.Add(Me.frCabecera)
        Me.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmAviso"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmAviso"
        Me.TopMost = True
        Me.frCabecera.ResumeLayout(False)
        Me.frNoActualiza.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.picTPV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frAvisoRenovacion.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents frCabecera As System.Windows.Forms.Panel
    Friend WithEvents frAvisoRenovacion As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents lblAviso As System.Windows.Forms.Label
    Friend WithEvents tmrAbrir As System.Windows.Forms.Timer
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblTipoPrograma As System.Windows.Forms.Label
    Friend WithEvents tmrCerrar As System.Windows.Forms.Timer
    Friend WithEvents tmrEspera As System.Windows.Forms.Timer
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lblInfoVersiones As System.Windows.Forms.Label
    Friend WithEvents cmdActualizar As System.Windows.Forms.Button
    Friend WithEvents picTPV As System.Windows.Forms.PictureBox
    Friend WithEvents lblAvisoTPV As System.Windows.Forms.Label
    Friend WithEvents frNoActualiza As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
End Namespace
