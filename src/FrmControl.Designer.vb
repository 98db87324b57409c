<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmControl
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmControl))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.TBVelocidad = New System.Windows.Forms.TrackBar
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.NUDVelocidad = New System.Windows.Forms.NumericUpDown
        Me.BTBrazoUp = New System.Windows.Forms.Button
        Me.BTBrazoDown = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.LBoxID = New System.Windows.Forms.ListBox
        Me.Timer_Distancia = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.BTLeftUp = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.BTUp = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.BTRightUp = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.BTLeft = New System.Windows.Forms.Button
        Me.BTStop = New System.Windows.Forms.Button
        Me.BTRight = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.BLeftDown = New System.Windows.Forms.Button
        Me.BTDown = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.BTRightDown = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button9 = New System.Windows.Forms.Button
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.LBDistancia = New System.Windows.Forms.Label
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TBVelocidad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDVelocidad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.RoyalBlue
        Me.GroupBox2.Controls.Add(Me.PictureBox6)
        Me.GroupBox2.Controls.Add(Me.TBVelocidad)
        Me.GroupBox2.Controls.Add(Me.PictureBox3)
        Me.GroupBox2.Location = New System.Drawing.Point(252, 62)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(122, 76)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Velocidad"
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(0, 68)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(121, 8)
        Me.PictureBox6.TabIndex = 31
        Me.PictureBox6.TabStop = False
        '
        'TBVelocidad
        '
        Me.TBVelocidad.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.TBVelocidad.Location = New System.Drawing.Point(10, 36)
        Me.TBVelocidad.Maximum = 100
        Me.TBVelocidad.Name = "TBVelocidad"
        Me.TBVelocidad.Size = New System.Drawing.Size(104, 45)
        Me.TBVelocidad.TabIndex = 30
        Me.TBVelocidad.TickFrequency = 10
        Me.TBVelocidad.Value = 25
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(-3, 0)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(125, 89)
        Me.PictureBox3.TabIndex = 1
        Me.PictureBox3.TabStop = False
        '
        'NUDVelocidad
        '
        Me.NUDVelocidad.Location = New System.Drawing.Point(12, 131)
        Me.NUDVelocidad.Name = "NUDVelocidad"
        Me.NUDVelocidad.Size = New System.Drawing.Size(85, 20)
        Me.NUDVelocidad.TabIndex = 0
        Me.NUDVelocidad.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'BTBrazoUp
        '
        Me.BTBrazoUp.Image = CType(resources.GetObject("BTBrazoUp.Image"), System.Drawing.Image)
        Me.BTBrazoUp.Location = New System.Drawing.Point(32, 40)
        Me.BTBrazoUp.Name = "BTBrazoUp"
        Me.BTBrazoUp.Size = New System.Drawing.Size(55, 55)
        Me.BTBrazoUp.TabIndex = 13
        Me.BTBrazoUp.UseVisualStyleBackColor = True
        '
        'BTBrazoDown
        '
        Me.BTBrazoDown.Image = CType(resources.GetObject("BTBrazoDown.Image"), System.Drawing.Image)
        Me.BTBrazoDown.Location = New System.Drawing.Point(32, 96)
        Me.BTBrazoDown.Name = "BTBrazoDown"
        Me.BTBrazoDown.Size = New System.Drawing.Size(55, 55)
        Me.BTBrazoDown.TabIndex = 14
        Me.BTBrazoDown.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.RoyalBlue
        Me.GroupBox3.Controls.Add(Me.BTBrazoDown)
        Me.GroupBox3.Controls.Add(Me.BTBrazoUp)
        Me.GroupBox3.Controls.Add(Me.PictureBox2)
        Me.GroupBox3.Location = New System.Drawing.Point(254, 187)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(120, 193)
        Me.GroupBox3.TabIndex = 15
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Brazo"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(-4, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(124, 193)
        Me.PictureBox2.TabIndex = 15
        Me.PictureBox2.TabStop = False
        '
        'Button8
        '
        Me.Button8.Image = CType(resources.GetObject("Button8.Image"), System.Drawing.Image)
        Me.Button8.Location = New System.Drawing.Point(594, 308)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(55, 55)
        Me.Button8.TabIndex = 17
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Image = CType(resources.GetObject("Button7.Image"), System.Drawing.Image)
        Me.Button7.Location = New System.Drawing.Point(594, 199)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(55, 55)
        Me.Button7.TabIndex = 19
        Me.Button7.UseVisualStyleBackColor = True
        '
        'LBoxID
        '
        Me.LBoxID.FormattingEnabled = True
        Me.LBoxID.Location = New System.Drawing.Point(133, 194)
        Me.LBoxID.Name = "LBoxID"
        Me.LBoxID.Size = New System.Drawing.Size(94, 186)
        Me.LBoxID.TabIndex = 22
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.RoyalBlue
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, -3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(200, 193)
        Me.PictureBox1.TabIndex = 16
        Me.PictureBox1.TabStop = False
        '
        'BTLeftUp
        '
        Me.BTLeftUp.BackColor = System.Drawing.Color.Gainsboro
        Me.BTLeftUp.Location = New System.Drawing.Point(20, 17)
        Me.BTLeftUp.Name = "BTLeftUp"
        Me.BTLeftUp.Size = New System.Drawing.Size(55, 55)
        Me.BTLeftUp.TabIndex = 0
        Me.BTLeftUp.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(21, 17)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(55, 55)
        Me.Button1.TabIndex = 0
        Me.Button1.UseVisualStyleBackColor = False
        '
        'BTUp
        '
        Me.BTUp.BackColor = System.Drawing.Color.Gainsboro
        Me.BTUp.Image = CType(resources.GetObject("BTUp.Image"), System.Drawing.Image)
        Me.BTUp.Location = New System.Drawing.Point(73, 17)
        Me.BTUp.Name = "BTUp"
        Me.BTUp.Size = New System.Drawing.Size(55, 55)
        Me.BTUp.TabIndex = 1
        Me.BTUp.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.White
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(73, 17)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(55, 55)
        Me.Button2.TabIndex = 1
        Me.Button2.UseVisualStyleBackColor = False
        '
        'BTRightUp
        '
        Me.BTRightUp.BackColor = System.Drawing.Color.Gainsboro
        Me.BTRightUp.Image = CType(resources.GetObject("BTRightUp.Image"), System.Drawing.Image)
        Me.BTRightUp.Location = New System.Drawing.Point(126, 17)
        Me.BTRightUp.Name = "BTRightUp"
        Me.BTRightUp.Size = New System.Drawing.Size(55, 55)
        Me.BTRightUp.TabIndex = 2
        Me.BTRightUp.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.White
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(126, 17)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(55, 55)
        Me.Button3.TabIndex = 2
        Me.Button3.UseVisualStyleBackColor = False
        '
        'BTLeft
        '
        Me.BTLeft.BackColor = System.Drawing.Color.White
        Me.BTLeft.Image = CType(resources.GetObject("BTLeft.Image"), System.Drawing.Image)
        Me.BTLeft.Location = New System.Drawing.Point(21, 70)
        Me.BTLeft.Name = "BTLeft"
        Me.BTLeft.Size = New System.Drawing.Size(55, 55)
        Me.BTLeft.TabIndex = 3
        Me.BTLeft.UseVisualStyleBackColor = False
        '
        'BTStop
        '
        Me.BTStop.Image = CType(resources.GetObject("BTStop.Image"), System.Drawing.Image)
        Me.BTStop.Location = New System.Drawing.Point(73, 70)
        Me.BTStop.Name = "BTStop"
        Me.BTStop.Size = New System.Drawing.Size(55, 55)
        Me.BTStop.TabIndex = 4
        Me.BTStop.UseVisualStyleBackColor = True
        '
        'BTRight
        '
        Me.BTRight.BackColor = System.Drawing.Color.Gainsboro
        Me.BTRight.Image = CType(resources.GetObject("BTRight.Image"), System.Drawing.Image)
        Me.BTRight.Location = New System.Drawing.Point(126, 69)
        Me.BTRight.Name = "BTRight"
        Me.BTRight.Size = New System.Drawing.Size(55, 55)
        Me.BTRight.TabIndex = 5
        Me.BTRight.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.White
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(126, 70)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(55, 55)
        Me.Button4.TabIndex = 5
        Me.Button4.UseVisualStyleBackColor = False
        '
        'BLeftDown
        '
        Me.BLeftDown.BackColor = System.Drawing.Color.White
        Me.BLeftDown.Image = CType(resources.GetObject("BLeftDown.Image"), System.Drawing.Image)
        Me.BLeftDown.Location = New System.Drawing.Point(21, 123)
        Me.BLeftDown.Name = "BLeftDown"
        Me.BLeftDown.Size = New System.Drawing.Size(55, 55)
        Me.BLeftDown.TabIndex = 6
        Me.BLeftDown.UseVisualStyleBackColor = False
        '
        'BTDown
        '
        Me.BTDown.BackColor = System.Drawing.Color.Gainsboro
        Me.BTDown.Image = CType(resources.GetObject("BTDown.Image"), System.Drawing.Image)
        Me.BTDown.Location = New System.Drawing.Point(73, 121)
        Me.BTDown.Name = "BTDown"
        Me.BTDown.Size = New System.Drawing.Size(55, 55)
        Me.BTDown.TabIndex = 7
        Me.BTDown.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.White
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.Location = New System.Drawing.Point(73, 123)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(55, 55)
        Me.Button5.TabIndex = 7
        Me.Button5.UseVisualStyleBackColor = False
        '
        'BTRightDown
        '
        Me.BTRightDown.BackColor = System.Drawing.Color.Gainsboro
        Me.BTRightDown.Location = New System.Drawing.Point(126, 121)
        Me.BTRightDown.Name = "BTRightDown"
        Me.BTRightDown.Size = New System.Drawing.Size(55, 55)
        Me.BTRightDown.TabIndex = 8
        Me.BTRightDown.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.White
        Me.Button6.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.Button6.Location = New System.Drawing.Point(126, 123)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(55, 55)
        Me.Button6.TabIndex = 8
        Me.Button6.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.RoyalBlue
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Controls.Add(Me.BTRightDown)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Controls.Add(Me.BTDown)
        Me.GroupBox1.Controls.Add(Me.BLeftDown)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.BTRight)
        Me.GroupBox1.Controls.Add(Me.BTStop)
        Me.GroupBox1.Controls.Add(Me.BTLeft)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.BTRightUp)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.BTUp)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.BTLeftUp)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(380, 187)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 193)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        '
        'Button9
        '
        Me.Button9.Image = CType(resources.GetObject("Button9.Image"), System.Drawing.Image)
        Me.Button9.Location = New System.Drawing.Point(401, 73)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(55, 55)
        Me.Button9.TabIndex = 20
        Me.Button9.UseVisualStyleBackColor = True
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(380, 58)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(275, 82)
        Me.PictureBox4.TabIndex = 27
        Me.PictureBox4.TabStop = False
        '
        'LBDistancia
        '
        Me.LBDistancia.AutoSize = True
        Me.LBDistancia.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBDistancia.Location = New System.Drawing.Point(513, 91)
        Me.LBDistancia.Name = "LBDistancia"
        Me.LBDistancia.Size = New System.Drawing.Size(46, 22)
        Me.LBDistancia.TabIndex = 28
        Me.LBDistancia.Text = "------"
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(585, 185)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(75, 194)
        Me.PictureBox5.TabIndex = 29
        Me.PictureBox5.TabStop = False
        '
        'FrmControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ClientSize = New System.Drawing.Size(688, 443)
        Me.Controls.Add(Me.NUDVelocidad)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.LBDistancia)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LBoxID)
        Me.Controls.Add(Me.PictureBox4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Location = New System.Drawing.Point(241, 51)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmControl"
        Me.Opacity = 0.5
        Me.Text = "FrmControl"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TBVelocidad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDVelocidad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents NUDVelocidad As System.Windows.Forms.NumericUpDown
    Friend WithEvents BTBrazoUp As System.Windows.Forms.Button
    Friend WithEvents BTBrazoDown As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents LBoxID As System.Windows.Forms.ListBox
    Friend WithEvents Timer_Distancia As System.Windows.Forms.Timer
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents BTLeftUp As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents BTUp As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents BTRightUp As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents BTLeft As System.Windows.Forms.Button
    Friend WithEvents BTStop As System.Windows.Forms.Button
    Friend WithEvents BTRight As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents BLeftDown As System.Windows.Forms.Button
    Friend WithEvents BTDown As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents BTRightDown As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents LBDistancia As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents TBVelocidad As System.Windows.Forms.TrackBar
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
End Class
