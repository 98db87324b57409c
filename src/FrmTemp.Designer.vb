<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTemp
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTemp))
        Me.GBParametrosInicio = New System.Windows.Forms.GroupBox()
        Me.PASO = New System.Windows.Forms.NumericUpDown()
        Me.Tiempo_Muestreo = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Check_TIEMPOREAL = New System.Windows.Forms.CheckBox()
        Me.LBiniciar = New System.Windows.Forms.Label()
        Me.BTIniciar = New System.Windows.Forms.Button()
        Me.GBAcciones = New System.Windows.Forms.GroupBox()
        Me.LBGuardar = New System.Windows.Forms.Label()
        Me.LBRecuperar = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BTGuardar = New System.Windows.Forms.Button()
        Me.BTRecuperar = New System.Windows.Forms.Button()
        Me.BTVer = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.BTTiempoReal_Guardar = New System.Windows.Forms.Button()
        Me.BTTiempoReal_Iniciar = New System.Windows.Forms.Button()
        Me.BTTiempoReal_Parar = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.LBMuestra = New System.Windows.Forms.Label()
        Me.LBMuestras = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LBTiempo_Final = New System.Windows.Forms.Label()
        Me.LBTiempo_Inicio = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GBParametrosInicio.SuspendLayout()
        CType(Me.PASO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tiempo_Muestreo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBAcciones.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GBParametrosInicio
        '
        Me.GBParametrosInicio.BackColor = System.Drawing.Color.Transparent
        Me.GBParametrosInicio.Controls.Add(Me.Label11)
        Me.GBParametrosInicio.Controls.Add(Me.Label7)
        Me.GBParametrosInicio.Controls.Add(Me.PASO)
        Me.GBParametrosInicio.Controls.Add(Me.Tiempo_Muestreo)
        Me.GBParametrosInicio.Controls.Add(Me.Label3)
        Me.GBParametrosInicio.Controls.Add(Me.Label2)
        Me.GBParametrosInicio.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBParametrosInicio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GBParametrosInicio.Location = New System.Drawing.Point(429, 59)
        Me.GBParametrosInicio.Name = "GBParametrosInicio"
        Me.GBParametrosInicio.Size = New System.Drawing.Size(211, 94)
        Me.GBParametrosInicio.TabIndex = 8
        Me.GBParametrosInicio.TabStop = False
        Me.GBParametrosInicio.Text = "Parametros de Inicio  Tiempo Real"
        '
        'PASO
        '
        Me.PASO.Location = New System.Drawing.Point(141, 63)
        Me.PASO.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.PASO.Name = "PASO"
        Me.PASO.Size = New System.Drawing.Size(43, 22)
        Me.PASO.TabIndex = 15
        Me.PASO.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Tiempo_Muestreo
        '
        Me.Tiempo_Muestreo.Location = New System.Drawing.Point(141, 36)
        Me.Tiempo_Muestreo.Maximum = New Decimal(New Integer() {450, 0, 0, 0})
        Me.Tiempo_Muestreo.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Tiempo_Muestreo.Name = "Tiempo_Muestreo"
        Me.Tiempo_Muestreo.Size = New System.Drawing.Size(43, 22)
        Me.Tiempo_Muestreo.TabIndex = 14
        Me.Tiempo_Muestreo.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(12, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 14)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "PASO:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 14)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "TIEMPO DE MUESTREO:"
        '
        'Check_TIEMPOREAL
        '
        Me.Check_TIEMPOREAL.AutoSize = True
        Me.Check_TIEMPOREAL.Checked = True
        Me.Check_TIEMPOREAL.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check_TIEMPOREAL.Location = New System.Drawing.Point(95, 3)
        Me.Check_TIEMPOREAL.Name = "Check_TIEMPOREAL"
        Me.Check_TIEMPOREAL.Size = New System.Drawing.Size(15, 14)
        Me.Check_TIEMPOREAL.TabIndex = 14
        Me.Check_TIEMPOREAL.UseVisualStyleBackColor = True
        '
        'LBiniciar
        '
        Me.LBiniciar.AutoSize = True
        Me.LBiniciar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LBiniciar.Location = New System.Drawing.Point(16, 76)
        Me.LBiniciar.Name = "LBiniciar"
        Me.LBiniciar.Size = New System.Drawing.Size(56, 16)
        Me.LBiniciar.TabIndex = 8
        Me.LBiniciar.Text = "INICIAR"
        '
        'BTIniciar
        '
        Me.BTIniciar.Image = CType(resources.GetObject("BTIniciar.Image"), System.Drawing.Image)
        Me.BTIniciar.Location = New System.Drawing.Point(17, 20)
        Me.BTIniciar.Name = "BTIniciar"
        Me.BTIniciar.Size = New System.Drawing.Size(55, 55)
        Me.BTIniciar.TabIndex = 7
        Me.BTIniciar.UseVisualStyleBackColor = True
        '
        'GBAcciones
        '
        Me.GBAcciones.Controls.Add(Me.LBGuardar)
        Me.GBAcciones.Controls.Add(Me.LBRecuperar)
        Me.GBAcciones.Controls.Add(Me.Label1)
        Me.GBAcciones.Controls.Add(Me.BTGuardar)
        Me.GBAcciones.Controls.Add(Me.LBiniciar)
        Me.GBAcciones.Controls.Add(Me.BTRecuperar)
        Me.GBAcciones.Controls.Add(Me.BTIniciar)
        Me.GBAcciones.Controls.Add(Me.BTVer)
        Me.GBAcciones.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBAcciones.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GBAcciones.Location = New System.Drawing.Point(404, 326)
        Me.GBAcciones.Name = "GBAcciones"
        Me.GBAcciones.Size = New System.Drawing.Size(274, 94)
        Me.GBAcciones.TabIndex = 7
        Me.GBAcciones.TabStop = False
        Me.GBAcciones.Text = "Datos en NXT"
        '
        'LBGuardar
        '
        Me.LBGuardar.AutoSize = True
        Me.LBGuardar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LBGuardar.Location = New System.Drawing.Point(194, 77)
        Me.LBGuardar.Name = "LBGuardar"
        Me.LBGuardar.Size = New System.Drawing.Size(72, 16)
        Me.LBGuardar.TabIndex = 10
        Me.LBGuardar.Text = "GUARDAR"
        '
        'LBRecuperar
        '
        Me.LBRecuperar.AutoSize = True
        Me.LBRecuperar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LBRecuperar.Location = New System.Drawing.Point(81, 77)
        Me.LBRecuperar.Name = "LBRecuperar"
        Me.LBRecuperar.Size = New System.Drawing.Size(51, 16)
        Me.LBRecuperar.TabIndex = 9
        Me.LBRecuperar.Text = "BAJAR"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(149, 77)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 16)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "VER"
        '
        'BTGuardar
        '
        Me.BTGuardar.Image = CType(resources.GetObject("BTGuardar.Image"), System.Drawing.Image)
        Me.BTGuardar.Location = New System.Drawing.Point(200, 21)
        Me.BTGuardar.Name = "BTGuardar"
        Me.BTGuardar.Size = New System.Drawing.Size(55, 55)
        Me.BTGuardar.TabIndex = 2
        Me.BTGuardar.UseVisualStyleBackColor = True
        '
        'BTRecuperar
        '
        Me.BTRecuperar.Image = CType(resources.GetObject("BTRecuperar.Image"), System.Drawing.Image)
        Me.BTRecuperar.Location = New System.Drawing.Point(78, 21)
        Me.BTRecuperar.Name = "BTRecuperar"
        Me.BTRecuperar.Size = New System.Drawing.Size(55, 55)
        Me.BTRecuperar.TabIndex = 1
        Me.BTRecuperar.UseVisualStyleBackColor = True
        '
        'BTVer
        '
        Me.BTVer.Image = CType(resources.GetObject("BTVer.Image"), System.Drawing.Image)
        Me.BTVer.Location = New System.Drawing.Point(139, 21)
        Me.BTVer.Name = "BTVer"
        Me.BTVer.Size = New System.Drawing.Size(55, 55)
        Me.BTVer.TabIndex = 0
        Me.BTVer.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Check_TIEMPOREAL)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.BTTiempoReal_Guardar)
        Me.GroupBox1.Controls.Add(Me.BTTiempoReal_Iniciar)
        Me.GroupBox1.Controls.Add(Me.BTTiempoReal_Parar)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(189, 326)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(209, 94)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Tiempo Real"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(129, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 16)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "GUARDAR"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(13, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 16)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "INICIAR"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(75, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 16)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "PARAR"
        '
        'BTTiempoReal_Guardar
        '
        Me.BTTiempoReal_Guardar.Image = CType(resources.GetObject("BTTiempoReal_Guardar.Image"), System.Drawing.Image)
        Me.BTTiempoReal_Guardar.Location = New System.Drawing.Point(136, 19)
        Me.BTTiempoReal_Guardar.Name = "BTTiempoReal_Guardar"
        Me.BTTiempoReal_Guardar.Size = New System.Drawing.Size(55, 55)
        Me.BTTiempoReal_Guardar.TabIndex = 2
        Me.BTTiempoReal_Guardar.UseVisualStyleBackColor = True
        '
        'BTTiempoReal_Iniciar
        '
        Me.BTTiempoReal_Iniciar.Image = CType(resources.GetObject("BTTiempoReal_Iniciar.Image"), System.Drawing.Image)
        Me.BTTiempoReal_Iniciar.Location = New System.Drawing.Point(11, 19)
        Me.BTTiempoReal_Iniciar.Name = "BTTiempoReal_Iniciar"
        Me.BTTiempoReal_Iniciar.Size = New System.Drawing.Size(55, 55)
        Me.BTTiempoReal_Iniciar.TabIndex = 1
        Me.BTTiempoReal_Iniciar.UseVisualStyleBackColor = True
        '
        'BTTiempoReal_Parar
        '
        Me.BTTiempoReal_Parar.Image = CType(resources.GetObject("BTTiempoReal_Parar.Image"), System.Drawing.Image)
        Me.BTTiempoReal_Parar.Location = New System.Drawing.Point(73, 19)
        Me.BTTiempoReal_Parar.Name = "BTTiempoReal_Parar"
        Me.BTTiempoReal_Parar.Size = New System.Drawing.Size(55, 55)
        Me.BTTiempoReal_Parar.TabIndex = 0
        Me.BTTiempoReal_Parar.UseVisualStyleBackColor = True
        '
        'LBMuestra
        '
        Me.LBMuestra.AutoSize = True
        Me.LBMuestra.Location = New System.Drawing.Point(289, 99)
        Me.LBMuestra.Name = "LBMuestra"
        Me.LBMuestra.Size = New System.Drawing.Size(0, 13)
        Me.LBMuestra.TabIndex = 11
        '
        'LBMuestras
        '
        Me.LBMuestras.AutoSize = True
        Me.LBMuestras.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBMuestras.ForeColor = System.Drawing.Color.Blue
        Me.LBMuestras.Location = New System.Drawing.Point(73, 41)
        Me.LBMuestras.Name = "LBMuestras"
        Me.LBMuestras.Size = New System.Drawing.Size(101, 14)
        Me.LBMuestras.TabIndex = 12
        Me.LBMuestras.Text = " NO IDENTIFICADA"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.LBTiempo_Final)
        Me.GroupBox2.Controls.Add(Me.LBTiempo_Inicio)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.LBMuestras)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(208, 74)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(180, 59)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        '
        'LBTiempo_Final
        '
        Me.LBTiempo_Final.AutoSize = True
        Me.LBTiempo_Final.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBTiempo_Final.ForeColor = System.Drawing.Color.Black
        Me.LBTiempo_Final.Location = New System.Drawing.Point(77, 26)
        Me.LBTiempo_Final.Name = "LBTiempo_Final"
        Me.LBTiempo_Final.Size = New System.Drawing.Size(81, 14)
        Me.LBTiempo_Final.TabIndex = 15
        Me.LBTiempo_Final.Text = "NO ASIGNADO"
        '
        'LBTiempo_Inicio
        '
        Me.LBTiempo_Inicio.AutoSize = True
        Me.LBTiempo_Inicio.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBTiempo_Inicio.ForeColor = System.Drawing.Color.Black
        Me.LBTiempo_Inicio.Location = New System.Drawing.Point(77, 12)
        Me.LBTiempo_Inicio.Name = "LBTiempo_Inicio"
        Me.LBTiempo_Inicio.Size = New System.Drawing.Size(81, 14)
        Me.LBTiempo_Inicio.TabIndex = 14
        Me.LBTiempo_Inicio.Text = "NO ASIGNADO"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(13, 41)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 14)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "NOMBRE:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(14, 14)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 14)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "INICIO:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(14, 28)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 14)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "FINAL:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(186, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(14, 16)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "s"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(186, 67)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(14, 16)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "s"
        '
        'FrmTemp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(688, 443)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.LBMuestra)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GBParametrosInicio)
        Me.Controls.Add(Me.GBAcciones)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Location = New System.Drawing.Point(241, 51)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTemp"
        Me.Text = "FrmTemp"
        Me.GBParametrosInicio.ResumeLayout(False)
        Me.GBParametrosInicio.PerformLayout()
        CType(Me.PASO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tiempo_Muestreo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBAcciones.ResumeLayout(False)
        Me.GBAcciones.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GBParametrosInicio As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LBiniciar As System.Windows.Forms.Label
    Friend WithEvents BTIniciar As System.Windows.Forms.Button
    Friend WithEvents GBAcciones As System.Windows.Forms.GroupBox
    Friend WithEvents LBGuardar As System.Windows.Forms.Label
    Friend WithEvents LBRecuperar As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BTGuardar As System.Windows.Forms.Button
    Friend WithEvents BTRecuperar As System.Windows.Forms.Button
    Friend WithEvents BTVer As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents BTTiempoReal_Guardar As System.Windows.Forms.Button
    Friend WithEvents BTTiempoReal_Iniciar As System.Windows.Forms.Button
    Friend WithEvents BTTiempoReal_Parar As System.Windows.Forms.Button
    Friend WithEvents Check_TIEMPOREAL As System.Windows.Forms.CheckBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents LBMuestra As System.Windows.Forms.Label
    Friend WithEvents LBMuestras As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LBTiempo_Final As System.Windows.Forms.Label
    Friend WithEvents LBTiempo_Inicio As System.Windows.Forms.Label
    Friend WithEvents Tiempo_Muestreo As System.Windows.Forms.NumericUpDown
    Friend WithEvents PASO As System.Windows.Forms.NumericUpDown
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
End Class
