''' <summary>
''' Drives a robot from a Windows form and reads sensors through the serial port that Form1 owns.
''' The drive, diagonal and arm buttons send speeds to motor ports A, B and C while pressed, and
''' shared MouseUp handlers send zero when they are released. Two buttons poll an I2C device on
''' sensor port 2: one reads a ten-character ID byte by byte and matches it against a stored list,
''' and the other sends command 30 and waits for the bus. A toggle button starts a one-second timer
''' that reads a distance from port 4 until it is toggled off. Every handler overwrites the shared
''' speed field before sending it, so no speed carries over from one press to the next.
''' </summary>
Public Class FrmControl
    ''' <summary>
    ''' Port 2 is set up for this object in FrmControl_Load, and port 4 is set up again on each
    ''' sonar tick.
    ''' </summary>
    Dim I2CPuerto As New I2C
    Dim Inbox As New Mailbox
    Dim Archivos_Control As New Archivos

    Dim motores As New Motor
    ''' <summary>
    ''' Speed shared by every handler; each one assigns it before use, so its earlier value never
    ''' matters.
    ''' </summary>
    Dim velocidad As Int16
    ''' <summary>
    ''' Turn ratio and rotation are passed unchanged to every motor command in this form.
    ''' </summary>
    Dim turnratio As Int16 = 30
    Dim rotacion As Int16 = 0

    ''' <summary>
    ''' Toggled by Button9 and read by the timer on its next tick, so the sonar starts or stops up
    ''' to one second after a click.
    ''' </summary>
    Dim status_sonar As Boolean = False ' 0= desactivado ; 1 =activado

    Private Sub BTStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTStop.Click

        velocidad = 0
        ' Both drive ports get speed 0 with the same mode, regulation and run state as a move, so
        ' this stop is the same command the MouseUp handler sends.
        motores.setoutputstate(Form1.SerialPort1, Motor.puerto.puertoA, velocidad, Motor.modo.motoron_brake_regulated, Motor.regulacion.regulation_mode_motor_speed, _
                     turnratio, Motor.runstate.motor_run_state_running, rotacion)
        motores.setoutputstate(Form1.SerialPort1, Motor.puerto.puertoB, velocidad, Motor.modo.motoron_brake_regulated, Motor.regulacion.regulation_mode_motor_speed, _
                     turnratio, Motor.runstate.motor_run_state_running, rotacion)
    End Sub

    Private Sub BTUp_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BTUp.MouseDown, Button2.MouseDown
        ' The slider value is read on each press, so moving the slider takes effect only on the
        ' next press.
        velocidad = TBVelocidad.Value
        motores.setoutputstate(Form1.SerialPort1, Motor.puerto.puertoA, velocidad, Motor.modo.motoron_brake_regulated, Motor.regulacion.regulation_mode_motor_speed, _
                        turnratio, Motor.runstate.motor_run_state_running, rotacion)
        motores.setoutputstate(Form1.SerialPort1, Motor.puerto.puertoB, velocidad, Motor.modo.motoron_brake_regulated, Motor.regulacion.regulation_mode_motor_speed, _
                     turnratio, Motor.runstate.motor_run_state_running, rotacion)
    End Sub

    Private Sub BTDown_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BTDown.MouseDown, Button5.MouseDown
        velocidad = TBVelocidad.Value
        ' Backward handlers send 256 minus the slider value where forward ones send the value
        ' itself; with the slider at 25, each port gets 231.
        motores.setoutputstate(Form1.SerialPort1, Motor.puerto.puertoA, 256 - velocidad, Motor.modo.motoron_brake_regulated, Motor.regulacion.regulation_mode_motor_speed, _
                     turnratio, Motor.runstate.motor_run_state_running, rotacion)
        motores.setoutputstate(Form1.SerialPort1, Motor.puerto.puertoB, 256 - velocidad, Motor.modo.motoron_brake_regulated, Motor.regulacion.regulation_mode_motor_speed, _
                     turnratio, Motor.runstate.motor_run_state_running, rotacion)
    End Sub

    Private Sub BTRight_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BTRight.MouseDown, Button4.MouseDown
        velocidad = TBVelocidad.Value
        ' Port A gets the forward value and port B the backward form, so the two sides turn
        ' opposite ways; BTLeft mirrors this.
        motores.setoutputstate(Form1.SerialPort1, Motor.puerto.puertoA, velocidad, Motor.modo.motoron_brake_regulated, Motor.regulacion.regulation_mode_motor_speed, _
                                turnratio, Motor.runstate.motor_run_state_running, rotacion)
        motores.setoutputstate(Form1.SerialPort1, Motor.puerto.puertoB, 256 - velocidad, Motor.modo.motoron_brake_regulated, Motor.regulacion.regulation_mode_motor_speed, _
                                turnratio, Motor.runstate.motor_run_state_running, rotacion)

    End Sub

    Private Sub BTLeft_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BTLeft.MouseDown
        velocidad = TBVelocidad.Value
        motores.setoutputstate(Form1.SerialPort1, Motor.puerto.puertoA, 256 - velocidad, Motor.modo.motoron_brake_regulated, Motor.regulacion.regulation_mode_motor_speed, _
                                turnratio, Motor.runstate.motor_run_state_running, rotacion)
        motores.setoutputstate(Form1.SerialPort1, Motor.puerto.puertoB, velocidad, Motor.modo.motoron_brake_regulated, Motor.regulacion.regulation_mode_motor_speed, _
                        turnratio, Motor.runstate.motor_run_state_running, rotacion)

    End Sub

    Private Sub BTRightUp_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BTRightUp.MouseDown, Button3.MouseDown
        velocidad = TBVelocidad.Value
        motores.setoutputstate(Form1.SerialPort1, Motor.puerto.puertoA, velocidad, Motor.modo.motoron_brake_regulated, Motor.regulacion.regulation_mode_motor_speed, _
                     turnratio, Motor.runstate.motor_run_state_running, rotacion)
        ' The inner side runs 25 below the outer one; with the slider at 60, port A gets 60 and
        ' port B 35.
        motores.setoutputstate(Form1.SerialPort1, Motor.puerto.puertoB, velocidad - 25, Motor.modo.motoron_brake_regulated, Motor.regulacion.regulation_mode_motor_speed, _
                     turnratio, Motor.runstate.motor_run_state_running, rotacion)
    End Sub

    Private Sub BTLeftUp_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BTLeftUp.MouseDown, Button1.MouseDown
        velocidad = TBVelocidad.Value
        motores.setoutputstate(Form1.SerialPort1, Motor.puerto.puertoA, velocidad - 25, Motor.modo.motoron_brake_regulated, Motor.regulacion.regulation_mode_motor_speed, _
                     turnratio, Motor.runstate.motor_run_state_running, rotacion)
        motores.setoutputstate(Form1.SerialPort1, Motor.puerto.puertoB, velocidad, Motor.modo.motoron_brake_regulated, Motor.regulacion.regulation_mode_motor_speed, _
                    turnratio, Motor.runstate.motor_run_state_running, rotacion)
    End Sub

    Private Sub BTRightDown_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BTRightDown.MouseDown, Button6.MouseDown
        velocidad = TBVelocidad.Value
        motores.setoutputstate(Form1.SerialPort1, Motor.puerto.puertoA, 256 - velocidad, Motor.modo.motoron_brake_regulated, Motor.regulacion.regulation_mode_motor_speed, _
                     turnratio, Motor.runstate.motor_run_state_running, rotacion)
        ' For the backward diagonals, adding 25 to the backward value gives the slower side; with
        ' the slider at 60, port A gets 196 and port B 221.
        motores.setoutputstate(Form1.SerialPort1, Motor.puerto.puertoB, 256 - velocidad + 25, Motor.modo.motoron_brake_regulated, Motor.regulacion.regulation_mode_motor_speed, _
                     turnratio, Motor.runstate.motor_run_state_running, rotacion)
    End Sub

    Private Sub BLeftDown_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BLeftDown.MouseDown
        velocidad = TBVelocidad.Value
        motores.setoutputstate(Form1.SerialPort1, Motor.puerto.puertoA, 256 - velocidad + 25, Motor.modo.motoron_brake_regulated, Motor.regulacion.regulation_mode_motor_speed, _
                     turnratio, Motor.runstate.motor_run_state_running, rotacion)
        motores.setoutputstate(Form1.SerialPort1, Motor.puerto.puertoB, 256 - velocidad, Motor.modo.motoron_brake_regulated, Motor.regulacion.regulation_mode_motor_speed, _
                     turnratio, Motor.runstate.motor_run_state_running, rotacion)
    End Sub

    ''' <summary>
    ''' One handler releases every drive button, both the named ones and their Button1 to Button6
    ''' aliases, so motors run only while a button is held.
    ''' </summary>
    Private Sub BTUp_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BTUp.MouseUp, BTRight.MouseUp, _
        BTLeft.MouseUp, BTDown.MouseUp, BTRightUp.MouseUp, BTLeftUp.MouseUp, BTRightDown.MouseUp, BLeftDown.MouseUp, Button1.MouseUp, Button2.MouseUp, _
        Button3.MouseUp, Button4.MouseUp, Button5.MouseUp, Button6.MouseUp

        velocidad = 0
        motores.setoutputstate(Form1.SerialPort1, Motor.puerto.puertoA, velocidad, Motor.modo.motoron_brake_regulated, Motor.regulacion.regulation_mode_motor_speed, _
                     turnratio, Motor.runstate.motor_run_state_running, rotacion)
        motores.setoutputstate(Form1.SerialPort1, Motor.puerto.puertoB, velocidad, Motor.modo.motoron_brake_regulated, Motor.regulacion.regulation_mode_motor_speed, _
                    turnratio, Motor.runstate.motor_run_state_running, rotacion)

    End Sub

    Private Sub BTBrazoUp_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BTBrazoUp.MouseDown
        ' The arm speed is fixed at 5 and ignores the slider; down sends 251 through the same
        ' 256-minus form.
        velocidad = 5
        motores.setoutputstate(Form1.SerialPort1, Motor.puerto.puertoC, velocidad, Motor.modo.motoron_brake_regulated, Motor.regulacion.regulation_mode_motor_speed, _
                                turnratio, Motor.runstate.motor_run_state_running, rotacion)
    End Sub

    Private Sub BTBrazoDown_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BTBrazoDown.MouseDown
        velocidad = 5
        motores.setoutputstate(Form1.SerialPort1, Motor.puerto.puertoC, 256 - velocidad, Motor.modo.motoron_brake_regulated, Motor.regulacion.regulation_mode_motor_speed, _
                                turnratio, Motor.runstate.motor_run_state_running, rotacion)
    End Sub

    ''' <summary>
    ''' Releasing either arm button sends 0 to port C only, leaving the drive motors as they are.
    ''' </summary>
    Private Sub BTBrazoUp_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BTBrazoUp.MouseUp, BTBrazoDown.MouseUp
        velocidad = 0
        motores.setoutputstate(Form1.SerialPort1, Motor.puerto.puertoC, velocidad, Motor.modo.motoron_brake_regulated, Motor.regulacion.regulation_mode_motor_speed, _
                                turnratio, Motor.runstate.motor_run_state_running, rotacion)
    End Sub

    Private Sub FrmControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Port 2 must be configured before Button7 or Button8 write to it, and loading the form
        ' does that once.
        I2CPuerto.Tipo_Sensor(Form1.SerialPort1, I2C.PuertosNXT.Puerto2, I2C.TipoSensor.LowSpeed_9V, I2C.ModoSensor.RawMode)
        LBoxID.Visible = False
        ' The numeric control starts at 25, but the drive handlers read TBVelocidad, not this
        ' control.
        NUDVelocidad.Value = 25
        ' These three IDs are compared in order with the string Button8 reads, so the list
        ' position decides which sample is reported.
        LBoxID.Items.Add("0F00B321F8") 'muestra1
        LBoxID.Items.Add("0E00B93B52") 'muestra2
        LBoxID.Items.Add("0F00AED9E9") 'muestra3
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Try

            Dim j As Byte = 1
            Dim ID As String = Nothing
            Dim k As Byte = Nothing
            Dim status_bus As Byte = Nothing

            ' Both I2C buttons are disabled so neither handler can start while the other is
            ' polling the shared port.
            Button8.Enabled = False
            Button7.Enabled = False

            ' Each pass writes the index j and appends one character, so the ID is always ten
            ' characters long, one per index from 1 to 10.
            For j = 1 To 10 'lee la tarjeta en el puerto 2
                k = 0
                Do
                    ' While the read returns 1, the write is repeated with no limit, so a bus that
                    ' keeps answering 1 holds the UI thread here.
                    I2CPuerto.I2C_Escribir(Form1.SerialPort1, I2C.PuertosNXT.Puerto2, j, 1) ' direccion con (bc)
                    status_bus = I2CPuerto.I2C_Leer(Form1.SerialPort1, I2C.PuertosNXT.Puerto2)
                Loop While (status_bus = 1)
                ' k is set to 0 for each byte, so each byte gets its own 10 attempts.
                Do While (status_bus = 0)
                    ' After 10 failed tries the loop ends with status still 0, and Chr(0) is
                    ' appended for that position, so the ID then matches none of the list entries.
                    If (k = 10) Then Exit Do 'intentando 10 veces 
                    I2CPuerto.I2C_Escribir(Form1.SerialPort1, I2C.PuertosNXT.Puerto2, j, 1) ' direccion con (bc)
                    status_bus = I2CPuerto.I2C_Leer(Form1.SerialPort1, I2C.PuertosNXT.Puerto2) 'leyendo status
                    k = k + 1
                    If status_bus = 0 Then
                        ' This message is written once for each failed retry, so one silent byte
                        ' can add up to ten lines to the console.
                        Form1.TBConsola.AppendText("Puerto 2 no responde. Verificar si modulo esta encendido" & vbNewLine)
                    End If
                Loop   ' trabajando con el caso de que no responde el puerto
                ' ID starts as Nothing, which VB string concatenation treats as an empty string,
                ' so the first byte starts the string.
                ID = ID + Chr(status_bus)
            Next
            'muestra 1 es "0F00B321F8" verificando la primera muestra es igual a la respuesta 

            Dim d As Byte = 0
            ' Every entry is checked even after a match; because the entries differ, at most one
            ' case runs.
            For d = 0 To LBoxID.Items.Count - 1

                If (ID = LBoxID.Items.Item(d)) Then
                    Select Case d
                        Case 0
                            Form1.valor_muestra = "MUESTRA 1"
                            ' Only the first sample also plays a sound file through the same
                            ' serial port; the other two cases only set the label and log.
                            Archivos_Control.Archivo_de_Sonido(Form1.SerialPort1, "muestra1.rso")
                            Form1.TBConsola.AppendText("Muestra 1 encontrada" & vbNewLine)

                        Case 1
                            Form1.valor_muestra = "MUESTRA 2"
                            Form1.TBConsola.AppendText("Muestra 2 encontrada" & vbNewLine)
                        Case 2
                            Form1.valor_muestra = "MUESTRA 3"
                            Form1.TBConsola.AppendText("Muestra 3 encontrada" & vbNewLine)

                    End Select

                End If

            Next

            Button7.Enabled = True
            Button8.Enabled = True
            ' This hides the indicator that Button7 shows and leaves visible after a normal run.
            Form1.PictureBox4.Visible = False
            Form1.TBConsola.AppendText(ID & vbNewLine)

        Catch ex As Exception
            ' On any exception the full exception text is shown and both buttons are enabled
            ' again, so the form is never left locked.
            MsgBox(ex.ToString)
            Button7.Enabled = True
            Button8.Enabled = True
        End Try

    End Sub
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Try
            Dim status_bus As Byte = Nothing
            Button7.Enabled = False
            Button8.Enabled = False
            Form1.PictureBox4.Visible = True
            ' Sends 30 to port 2 and polls until the status read is no longer 1, with no retry
            ' limit.
            I2CPuerto.I2C_Escribir(Form1.SerialPort1, I2C.PuertosNXT.Puerto2, 30, 1) ' direccion con (bc)
            status_bus = I2CPuerto.I2C_Leer(Form1.SerialPort1, I2C.PuertosNXT.Puerto2)
            Do While (status_bus = 1)
                I2CPuerto.I2C_Escribir(Form1.SerialPort1, I2C.PuertosNXT.Puerto2, 30, 1) ' direccion con (bc)
                status_bus = I2CPuerto.I2C_Leer(Form1.SerialPort1, I2C.PuertosNXT.Puerto2)
            Loop
    
            ' On the normal path PictureBox4 stays visible; only the catch block or a later
            ' Button8 run hides it.
            Button7.Enabled = True
            Button8.Enabled = True
        Catch ex As Exception
            MsgBox(ex.ToString)
            Button7.Enabled = True
            Button8.Enabled = True
            Form1.PictureBox4.Visible = False
        End Try
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' Each click resets the interval and enables the timer, even when the click turns the
        ' sonar off; the next tick then disables it.
        Timer_Distancia.Interval = 1000
        Timer_Distancia.Enabled = True

        status_sonar = Not (status_sonar)
    End Sub

    Private Sub Timer_Distancia_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Distancia.Tick
        Try
            Dim dato As Byte

            ' When off, the tick stops the timer, shows the image for turning the sonar on, and
            ' clears the reading.
            If status_sonar = False Then
                Timer_Distancia.Enabled = False
                Button9.Image = Image.FromFile(IO.Path.Combine(Application.StartupPath, "SONAR_ON.png"))
                LBDistancia.Text = Nothing

            Else


                Button9.Image = Image.FromFile(IO.Path.Combine(Application.StartupPath, "SONAROFF.png"))
                ' The sensor type is set on every tick before the measurement, so port 4 is always
                ' configured before it is read.
                I2CPuerto.Tipo_Sensor(Form1.SerialPort1, I2C.PuertosNXT.Puerto4, I2C.TipoSensor.LowSpeed_9V, I2C.ModoSensor.RawMode)

                ' The sonar command goes to port 4 and one byte is read back, so the shown
                ' distance runs from 0 to 255.
                I2CPuerto.sonar(Form1.SerialPort1, I2C.PuertosNXT.Puerto4, 2, &H42, 1)
                dato = I2CPuerto.I2C_Leer(Form1.SerialPort1, I2C.PuertosNXT.Puerto4)
                LBDistancia.Text = dato.ToString & "cm"
            End If

        Catch ex As Exception
            ' Any failure in a tick is shown in a message box, but the timer stays enabled, so the
            ' next tick tries again and can show it again.
            MsgBox(ex.Message & " Verificar energia del Robot")

        End Try


    End Sub

    ''' <summary>
    ''' Button2 drives forward through the MouseDown and MouseUp handlers above, so its click does
    ''' nothing further.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

    End Sub
End Class
