' Plots temperature readings on a 490 by 200 picture box, taken either live from an I2C sensor on
' NXT port 1 or from the file c:\datos.txt. In live mode, Timer1 reads one byte every PASO
' seconds, draws it at once and also keeps it as text in the list box lista. The Paint handler
' redraws those kept values, and the save button writes them out and then clears the capture.
' Check_TIEMPOREAL chooses which source Paint uses and which buttons are enabled. A separate path
' starts ds1820.rxe on the brick, and Timer2 keeps the file buttons disabled while that program is
' still reported as running.
Imports System.IO

Public Class FrmTemp
    Dim I2CPuerto As New I2C

    Dim Archivo_NXT As New Archivos

    ''' <summary>
    ''' The elapsed seconds of the current capture, which are also its x offset.
    ''' </summary>
    Dim segundos_transcurridos As Integer = 0
    ''' <summary>
    ''' Serves only as an in-memory list of strings and is not added to the form's controls. It
    ''' holds the live samples, followed by header lines when saving.
    ''' </summary>
    Dim lista As New ListBox
    Dim pictureBox1 As New PictureBox
    
    Private Sub BTRecuperar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTRecuperar.Click

        Form1.abrir.subir(Form1.SerialPort1)

    End Sub

    Private Sub BTVer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTVer.Click


        ' Hiding and showing the form again forces it and its picture box to repaint, so the chart
        ' is redrawn from the current source.
        Me.Visible = False
        Me.Visible = True

        pictureBox1.BackColor = Color.White
        pictureBox1.Size = New System.Drawing.Size(490, 200)
        pictureBox1.Location = New System.Drawing.Point(190, 140)

        AddHandler pictureBox1.Paint, AddressOf PictureBox1_Paint
        Me.Controls.Add(pictureBox1)

    End Sub

    ''' <summary>
    ''' Redraws the whole chart on every paint: axes, ticks, gridlines and labels, then the points.
    ''' The y scale is one pixel per degree, with value v placed at y = 139 - v, and the x scale is
    ''' one pixel per second or per file record.
    ''' </summary>
    Private Sub PictureBox1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

        Dim g As Graphics = e.Graphics
        Dim p As Pen, p1 As Pen, p2 As Pen, nGrados As Integer, i As Integer, Y2 As Integer, CADENA As String, Y1 As Integer, X2 As Integer, X1 As Integer
        Dim fileStream1 As FileStream, n As Integer, registro As Integer

        Dim f As Font, f0 As Font, textBrush As SolidBrush, f2 As Font

        Dim TextoArchivo As String
        ' The arrays declared with this bound have 1033 elements, but the read takes at most 1032
        ' bytes.
        Dim MaxCaracteres = 1032
        Dim CaracteresArchivo(MaxCaracteres) As Char
        Dim ArregloBinario(MaxCaracteres) As Byte
        Dim ByteGrados As Integer
        Dim ByteSegundos As Integer
        Dim Segundos As Integer = 20
        Dim Grados As Integer = 15
        X1 = 20
        Y2 = 160
        X2 = 480
        Y1 = 140
        g.Clear(Color.White)

        ' Create pen.
        p = New Pen(Color.Blue, 4)
        p1 = New Pen(Color.Blue, 1)
        p2 = New Pen(Color.LightGray, 1)
        f = New Font("Verdana", 7, FontStyle.Regular)
        f0 = New Font("Verdana", 5, FontStyle.Regular)
        textBrush = New SolidBrush(Color.Black)
        f2 = New Font("Verdana", 4, FontStyle.Regular)


        ' Y2 - 20 and Y1 are both 140, so the x axis is horizontal from x 20 to 480. The second
        ' line is the y axis, from (20,160) up to (20,15).
        g.DrawLine(p, X1, Y2 - 20, X2, Y1) 'Dibuja las coordenadas X,Y 
        g.DrawLine(p, X1, Y2, Segundos, Grados)

        For i = Segundos To X2 - 10 Step 5
            g.DrawLine(p1, i, Y2 - 20, i, Y2 - 15)

        Next
        ' Covers y = 150 down to 20 in 5 px steps, and the gridlines below use the same rows.
        For i = Y2 - 10 To Grados + 5 Step -5
            g.DrawLine(p1, Segundos - 5, i, Segundos, i)
        Next

        For i = Y2 - 10 To Grados + 5 Step -5
            g.DrawLine(p2, Segundos, i, X2, i)
        Next
        g.DrawString("T (ºC)", f, textBrush, Segundos + 2, Grados - 10)
        g.DrawString("t(min)", f, textBrush, X2 - 30, Y1 + 10)

        '=========EJE Y=======
        CADENA = "-10"
        ByteGrados = Val(CADENA)
        ' Draws 14 labels at y = 145, 135 … 15, reading -10, 0 … 120. That is 10 px per 10
        ' degrees, matching the point mapping.
        For i = 145 To Grados Step -10
            g.DrawString(CADENA, f0, textBrush, X1 - 20, i)
            ByteGrados = ByteGrados + 10
            CADENA = ByteGrados
        Next

        '===============EJE X
        CADENA = "1"
        ByteSegundos = Val(CADENA)
        ' Draws labels 1 to 7 at x = 78, 138 … 438. At one pixel per second, 60 px is one minute.
        For i = X1 + 58 To X2 Step 60
            g.DrawString(CADENA, f0, textBrush, i, Y2 - 10)
            ByteSegundos = ByteSegundos + 1
            CADENA = ByteSegundos
        Next

        If Check_TIEMPOREAL.Checked = True Then

            Try

                ' 0 s elapsed means no sample has been taken yet, so there is nothing to redraw.
                If segundos_transcurridos = 0 Then
                Else

                    For m = 0 To lista.Items.Count - 1
                        ' Sample m was drawn by Timer1_Tick when the elapsed count was m * PASO,
                        ' so this puts it back at the same x. PASO is disabled during a capture.
                        g.DrawString("*", f2, textBrush, 20 + m * PASO.Value, 139 - Val(lista.Items.Item(m)))

                    Next


                End If
            Catch ex As Exception
                MsgBox(ex.Message & " Verificar energia del Robot")
            End Try


        Else

            Try

                ' Any failure here, such as a missing file or a record that does not parse, is
                ' shown in a message box and stops drawing the remaining points.
                fileStream1 = New FileStream("c:\datos.txt", FileMode.Open, FileAccess.Read)
                n = fileStream1.Read(ArregloBinario, 0, MaxCaracteres)

                fileStream1.Close()

                Array.Copy(ArregloBinario, CaracteresArchivo, ArregloBinario.Length)
                ' Only the n bytes actually read become text, one char per byte.
                TextoArchivo = New String(CaracteresArchivo, 0, n)
                registro = 0

                ' Skips the first 6 chars, then takes a two-digit value at every sixth position:
                ' 7, 13, 19 and so on. Each record goes 1 px right of the last, at Y2 - 21 -
                ' nGrados = 139 - nGrados, the same mapping as live mode.
                For i = 7 To TextoArchivo.Length Step 6
                    nGrados = Integer.Parse(Mid(TextoArchivo, i, 2))

                    g.DrawString("*", f2, textBrush, X1 + registro, Y2 - 21 - nGrados)

                    registro = registro + 1

                Next

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        End If

        ' Every exception in the drawing branches is caught, so these disposals are reached on
        ' every paint.
        p.Dispose()
        p1.Dispose()
        p2.Dispose()
        f.Dispose()
        f0.Dispose()
        f2.Dispose()
        textBrush.Dispose()

    End Sub

    ''' <summary>
    ''' Locks the sampling settings and the mode box for the capture, then shows the plot and starts
    ''' sampling every PASO seconds.
    ''' </summary>
    Private Sub BTTiempoReal_Iniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTTiempoReal_Iniciar.Click

        Tiempo_Muestreo.Enabled = False
        PASO.Enabled = False
        BTTiempoReal_Parar.Enabled = True
        BTTiempoReal_Iniciar.Enabled = False
        Check_TIEMPOREAL.Enabled = False

        LBTiempo_Inicio.Text = TimeOfDay()
        'AQUI DIBUJAMOS 
        pictureBox1.BackColor = Color.White
        pictureBox1.Size = New System.Drawing.Size(490, 200)
        pictureBox1.Location = New System.Drawing.Point(190, 140)

        AddHandler pictureBox1.Paint, AddressOf PictureBox1_Paint
        Me.Controls.Add(pictureBox1)

        Timer1.Interval = 1000 * PASO.Value
        Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' Each tick sets port 1 to low-speed 9V raw mode, sends 30 and &amp;H1 through I2C_Escribir,
    ''' then reads one byte as the temperature.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Try

            ' Marks drawn through CreateGraphics are not kept by the control, so the next paint
            ' erases them unless Paint redraws them from lista.
            Dim myGraphics As System.Drawing.Graphics = pictureBox1.CreateGraphics

            Dim f2 As Font = New Font("Verdana", 4, FontStyle.Regular)
            Dim textBrush As SolidBrush = New SolidBrush(Color.Black)

            I2CPuerto.Tipo_Sensor(Form1.SerialPort1, I2C.PuertosNXT.Puerto1, I2C.TipoSensor.LowSpeed_9V, I2C.ModoSensor.RawMode)

            I2CPuerto.I2C_Escribir(Form1.SerialPort1, I2C.PuertosNXT.Puerto1, 30, &H1)

            Dim LECTURAI2C As Byte
            LECTURAI2C = I2CPuerto.I2C_Leer(Form1.SerialPort1, I2C.PuertosNXT.Puerto1)

            ' Stored as decimal text, and Paint turns it back into a number with Val.
            lista.Items.Add(LECTURAI2C.ToString)
            ' x = 20 + segundos_transcurridos gives one pixel per elapsed second whatever PASO is.
            ' The Tiempo_Muestreo maximum of 450 s lands at x = 470, inside the axis end at 480.
            myGraphics.DrawString("*", f2, textBrush, 20 + segundos_transcurridos, 139 - LECTURAI2C)
            myGraphics.Dispose()
            f2.Dispose()
            textBrush.Dispose()

            ' Incremented after drawing, so the first sample sits at x = 20.
            segundos_transcurridos = segundos_transcurridos + PASO.Value

            ' Capture stops on the first tick where the elapsed seconds reach the limit. With PASO 2
            ' and a limit of 5, samples are taken at 2, 4 and 6 s.
            If segundos_transcurridos >= Tiempo_Muestreo.Value Then
                BTTiempoReal_Parar.Enabled = False
                BTTiempoReal_Guardar.Enabled = True
                Timer1.Enabled = False
                LBTiempo_Final.Text = TimeOfDay()
                Form1.TBConsola.AppendText("Tiempo de muestreo alcanzado" & vbCrLf)
            End If


        Catch ex As Exception
            MsgBox(ex.Message & " Verificar energia del Robot")

        End Try

    End Sub

    ''' <summary>
    ''' Ends the capture the same way as reaching Tiempo_Muestreo in Timer1_Tick, but without the
    ''' console message.
    ''' </summary>
    Private Sub BTTiempoReal_Parar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTTiempoReal_Parar.Click

        BTTiempoReal_Parar.Enabled = False
        BTTiempoReal_Guardar.Enabled = True
        Timer1.Enabled = False
        LBTiempo_Final.Text = TimeOfDay()
    End Sub

    ''' <summary>
    ''' Starts with the longest capture the x axis fits and one sample per second.
    ''' </summary>
    Private Sub FrmTemp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Tiempo_Muestreo.Value = 450
        PASO.Value = 1

    End Sub

    ''' <summary>
    ''' Checked enables only the live capture controls, and unchecked enables only the file and
    ''' autonomous controls. The live save button is disabled in both cases until a capture ends.
    ''' </summary>
    Private Sub Check_TIEMPOREAL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check_TIEMPOREAL.Click

        If Check_TIEMPOREAL.Checked = True Then

            BTGuardar.Enabled = False
            BTRecuperar.Enabled = False
            BTVer.Enabled = False
            BTTiempoReal_Guardar.Enabled = False
            BTTiempoReal_Iniciar.Enabled = True
            BTTiempoReal_Parar.Enabled = False
            BTIniciar.Enabled = False
            LBTiempo_Final.Enabled = True
            LBTiempo_Inicio.Enabled = True
            LBMuestras.Enabled = True
            Label8.Enabled = True
            Label9.Enabled = True
            Label10.Enabled = True
            PASO.Enabled = True
            Tiempo_Muestreo.Enabled = True

        Else

            BTGuardar.Enabled = True
            BTRecuperar.Enabled = True
            BTVer.Enabled = True
            BTTiempoReal_Guardar.Enabled = False
            BTTiempoReal_Iniciar.Enabled = False
            BTTiempoReal_Parar.Enabled = False
            BTIniciar.Enabled = True
            Label8.Enabled = False
            Label9.Enabled = False
            Label10.Enabled = False
            LBTiempo_Final.Enabled = False
            LBTiempo_Inicio.Enabled = False
            LBMuestras.Enabled = False
            PASO.Enabled = False
            Tiempo_Muestreo.Enabled = False

        End If
    End Sub

    Private Sub BTTiempoReal_Guardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTTiempoReal_Guardar.Click
        Check_TIEMPOREAL.Enabled = True
        Dim escritor As StreamWriter
        ' The header lines go after the samples in lista, so the file is the sample values
        ' followed by these five lines.
        lista.Items.Add("MUESTRA: " & LBMuestras.Text)
        lista.Items.Add("Fecha de Captura: " & Today)
        lista.Items.Add("Tiempo de Inicio de Captura: " & LBTiempo_Inicio.Text)
        lista.Items.Add("Tiempo de Final de Captura: " & LBTiempo_Final.Text)
        lista.Items.Add("Paso: " & PASO.Value.ToString())

        Try
            ' The file name uses the current time text with its colons removed. For example,
            ' 10:05:09 becomes 100509.
            Dim tmp As String = TimeOfDay()

            Dim hora As String = Nothing
            For i As Byte = 0 To (Len(tmp) - 1)
                If tmp.Chars(i) = ":" Then


                Else
                    hora = hora + tmp.Chars(i)
                End If

            Next


            Dim NombreArchivoCompleto As String = "c:\DatosNXT\" & hora & "-" & DateString & ".txt" 'Obtenemos solo el nombre
            ' The folder c:\DatosNXT must already exist. Otherwise the constructor throws, and the
            ' error is written to the console.
            escritor = New StreamWriter(NombreArchivoCompleto) 'Creamos el formato para escribir

            For i As Integer = 0 To lista.Items.Count - 1
                escritor.WriteLine(lista.Items.Item(i))

            Next

            LBTiempo_Final.Text = "NO ASIGNADO"
            LBTiempo_Inicio.Text = "NO ASIGNADO"
            LBMuestras.Text = "NO IDENTIFICADA"
            Form1.TBConsola.AppendText("El archivo ha sido guardado" & vbCrLf)

        Catch ex As Exception
            Form1.TBConsola.AppendText("Error" & ex.Message & vbCrLf)
        Finally
            ' escritor stays Nothing when the name or constructor fails, so it is only closed if
            ' it was created.
            If Not escritor Is Nothing Then
                escritor.Close()
            End If
            'vaciamos la lista '
            ' The samples and elapsed time are discarded whether or not the write succeeded.
            lista.Items.Clear()
            segundos_transcurridos = 0

            ' With lista empty and the elapsed count at zero, this repaint leaves only the empty
            ' axes.
            Me.Visible = False
            Me.Visible = True
            BTTiempoReal_Guardar.Enabled = False
            BTTiempoReal_Iniciar.Enabled = True
            Tiempo_Muestreo.Enabled = True
            PASO.Enabled = True

        End Try


    End Sub

    ''' <summary>
    ''' Runs ds1820.rxe on the brick, then asks every 3 s which program is running.
    ''' </summary>
    Private Sub BTIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTIniciar.Click

        Archivo_NXT.Iniciar_Programa(Form1.SerialPort1, "ds1820.rxe")
        Timer2.Interval = 3000
        Timer2.Enabled = True
        BTIniciar.Enabled = False
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick


        Form1.TBConsola.AppendText("Captura autonoma en progreso" & vbCrLf)

        Dim Nombre_Programa_En_NXT As String

        ' While the brick reports ds1820.rxe, the file buttons stay disabled. Any other reply
        ' counts as finished: the buttons come back and polling stops.
        Nombre_Programa_En_NXT = Archivo_NXT.Obtener_Nombre_Programa(Form1.SerialPort1)
        If Nombre_Programa_En_NXT = "ds1820.rxe" Then
            Check_TIEMPOREAL.Enabled = False
            BTRecuperar.Enabled = False
            BTVer.Enabled = False
            BTGuardar.Enabled = False
        Else

            Form1.TBConsola.AppendText("Captura autonoma terminada" & vbCrLf)

            Check_TIEMPOREAL.Enabled = True
            BTRecuperar.Enabled = True
            BTVer.Enabled = True
            BTGuardar.Enabled = True

            Timer2.Enabled = False
            BTIniciar.Enabled = True
        End If

    End Sub

    
End Class
