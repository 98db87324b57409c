<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.LBPuerto = New System.Windows.Forms.Label
        Me.CBPuerto = New System.Windows.Forms.ComboBox
        Me.BTConectar = New System.Windows.Forms.Button
        Me.TBNombre = New System.Windows.Forms.TextBox
        Me.BTNombre = New System.Windows.Forms.Button
        Me.BTControl = New System.Windows.Forms.Button
        Me.BTTemperatura = New System.Windows.Forms.Button
        Me.TBConsola = New System.Windows.Forms.TextBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SerialPort1
        '
        Me.SerialPort1.ReadTimeout = 2000
        Me.SerialPort1.WriteTimeout = 2000
        '
        'LBPuerto
        '
        Me.LBPuerto.AutoSize = True
        Me.LBPuerto.Location = New System.Drawing.Point(12, 15)
        Me.LBPuerto.Name = "LBPuerto"
        Me.LBPuerto.Size = New System.Drawing.Size(41, 13)
        Me.LBPuerto.TabIndex = 0
        Me.LBPuerto.Text = "Puerto:"
        '
        'CBPuerto
        '
        Me.CBPuerto.Location = New System.Drawing.Point(55, 12)
        Me.CBPuerto.Name = "CBPuerto"
        Me.CBPuerto.Size = New System.Drawing.Size(80, 21)
        Me.CBPuerto.TabIndex = 1
        '
        'BTConectar
        '
        Me.BTConectar.Location = New System.Drawing.Point(140, 10)
        Me.BTConectar.Name = "BTConectar"
        Me.BTConectar.Size = New System.Drawing.Size(65, 23)
        Me.BTConectar.TabIndex = 2
        Me.BTConectar.Text = "Conectar"
        Me.BTConectar.UseVisualStyleBackColor = True
        '
        'TBNombre
        '
        Me.TBNombre.Location = New System.Drawing.Point(12, 51)
        Me.TBNombre.MaxLength = 15
        Me.TBNombre.Name = "TBNombre"
        Me.TBNombre.Size = New System.Drawing.Size(123, 20)
        Me.TBNombre.TabIndex = 3
        '
        'BTNombre
        '
        Me.BTNombre.Location = New System.Drawing.Point(140, 49)
        Me.BTNombre.Name = "BTNombre"
        Me.BTNombre.Size = New System.Drawing.Size(65, 23)
        Me.BTNombre.TabIndex = 4
        Me.BTNombre.Text = "Nombre"
        Me.BTNombre.UseVisualStyleBackColor = True
        '
        'BTControl
        '
        Me.BTControl.Location = New System.Drawing.Point(12, 88)
        Me.BTControl.Name = "BTControl"
        Me.BTControl.Size = New System.Drawing.Size(93, 30)
        Me.BTControl.TabIndex = 5
        Me.BTControl.Text = "CONTROL"
        Me.BTControl.UseVisualStyleBackColor = True
        '
        'BTTemperatura
        '
        Me.BTTemperatura.Location = New System.Drawing.Point(112, 88)
        Me.BTTemperatura.Name = "BTTemperatura"
        Me.BTTemperatura.Size = New System.Drawing.Size(93, 30)
        Me.BTTemperatura.TabIndex = 6
        Me.BTTemperatura.Text = "TEMPERATURA"
        Me.BTTemperatura.UseVisualStyleBackColor = True
        '
        'TBConsola
        '
        Me.TBConsola.Location = New System.Drawing.Point(12, 134)
        Me.TBConsola.Multiline = True
        Me.TBConsola.Name = "TBConsola"
        Me.TBConsola.ReadOnly = True
        Me.TBConsola.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TBConsola.Size = New System.Drawing.Size(193, 350)
        Me.TBConsola.TabIndex = 7
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.RoyalBlue
        Me.PictureBox4.Location = New System.Drawing.Point(241, 3)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(275, 45)
        Me.PictureBox4.TabIndex = 8
        Me.PictureBox4.TabStop = False
        Me.PictureBox4.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(935, 500)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.TBConsola)
        Me.Controls.Add(Me.BTTemperatura)
        Me.Controls.Add(Me.BTControl)
        Me.Controls.Add(Me.BTNombre)
        Me.Controls.Add(Me.TBNombre)
        Me.Controls.Add(Me.BTConectar)
        Me.Controls.Add(Me.CBPuerto)
        Me.Controls.Add(Me.LBPuerto)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "Temperatura2"
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents LBPuerto As System.Windows.Forms.Label
    Friend WithEvents CBPuerto As System.Windows.Forms.ComboBox
    Friend WithEvents BTConectar As System.Windows.Forms.Button
    Friend WithEvents TBNombre As System.Windows.Forms.TextBox
    Friend WithEvents BTNombre As System.Windows.Forms.Button
    Friend WithEvents BTControl As System.Windows.Forms.Button
    Friend WithEvents BTTemperatura As System.Windows.Forms.Button
    Friend WithEvents TBConsola As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
End Class
