<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program as a user runs it: My.MyApplication starts it on its own UI thread, with
''' Form1.SerialPort1 open on one end of the serial line (NXT_PC). The test plays the brick on the
''' other end (NXT_BRICK), and closes each message box itself, keeping its text in Mensajes.
''' </summary>
Friend Module Programa
    Public Ladrillo As SerialPort
    Public Aplicacion As Temperatura2.My.MyApplication
    Public Mensajes As New List(Of String)
    Dim Ventana As Form

    ''' <summary>The default instances, read on the UI thread.</summary>
    Public ReadOnly Property Principal As Form1
        Get
            Return Temperatura2.My.MyProject.Forms.Form1
        End Get
    End Property

    Public ReadOnly Property PantallaControl As FrmControl
        Get
            Return Temperatura2.My.MyProject.Forms.FrmControl
        End Get
    End Property

    Public ReadOnly Property PantallaTemp As FrmTemp
        Get
            Return Temperatura2.My.MyProject.Forms.FrmTemp
        End Get
    End Property

    Public Sub Iniciar()
        If Ventana Is Nothing Then
            ' The sonar's images are loaded from Application.StartupPath: here, the test host's folder.
            For Each imagen As String In {"SONAR_ON.png", "SONAROFF.png"}
                File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, imagen), Path.Combine(Application.StartupPath, imagen), True)
            Next
            Directory.CreateDirectory("c:/DatosNXT")
            Ladrillo = New SerialPort(Environment.GetEnvironmentVariable("NXT_BRICK")) With {.ReadTimeout = 6000}
            Ladrillo.Open()
            Dim hilo As New Thread(Sub()
                                       Aplicacion = New Temperatura2.My.MyApplication()
                                       Aplicacion.Run(New String() {})
                                   End Sub)
            hilo.SetApartmentState(ApartmentState.STA)
            hilo.IsBackground = True
            hilo.Start()
            Do While Application.OpenForms.Count = 0 OrElse Not Application.OpenForms(0).IsHandleCreated
                Thread.Sleep(50)
            Loop
            Ventana = Application.OpenForms(0)
            EnUI(Sub()
                     Principal.SerialPort1.PortName = Environment.GetEnvironmentVariable("NXT_PC")
                     Principal.SerialPort1.Open()
                     Dim cierre As New Windows.Forms.Timer With {.Interval = 100, .Enabled = True}
                     AddHandler cierre.Tick, AddressOf CerrarMensajes
                 End Sub)
        End If
        Thread.Sleep(100)
        Ladrillo.DiscardInBuffer()
        EnUI(Sub() Principal.SerialPort1.DiscardInBuffer())
        Mensajes.Clear()
    End Sub

    Sub CerrarMensajes(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                SyncLock Mensajes
                    Mensajes.Add(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
                End SyncLock
                f.Close()
            End If
        Next
    End Sub

    ''' <summary>Starts accion on the UI thread, as a click there would; Esperar waits for it.</summary>
    Public Function Hacer(ByVal accion As Action) As Task
        Dim fin As New TaskCompletionSource(Of Boolean)
        Ventana.BeginInvoke(Sub()
                                Try
                                    accion()
                                    fin.SetResult(True)
                                Catch ex As Exception
                                    fin.SetException(ex)
                                End Try
                            End Sub)
        Return fin.Task
    End Function

    Public Sub Esperar(ByVal tarea As Task)
        Assert.True(tarea.Wait(20000), "the program did not finish")
    End Sub

    Public Sub EnUI(ByVal accion As Action)
        Esperar(Hacer(accion))
    End Sub

    ''' <summary>Waits until condicion, read on the UI thread, holds.</summary>
    Public Sub HastaQue(ByVal condicion As Func(Of Boolean))
        Dim listo As Boolean
        For i As Integer = 1 To 100
            EnUI(Sub() listo = condicion())
            If listo Then Return
            Thread.Sleep(100)
        Next
        Assert.True(listo, "the program did not reach the state")
    End Sub

    ''' <summary>Raises a click, press or release (OnClick, OnMouseDown, OnMouseUp) on a control.</summary>
    Public Sub Raton(ByVal control As Control, ByVal evento As String)
        GetType(Control).GetMethod(evento, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(control, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

    ''' <summary>One whole telegram that the program sent, with its two length bytes.</summary>
    Public Function Telegrama() As Byte()
        Dim largo As Integer = Ladrillo.ReadByte() + 256 * Ladrillo.ReadByte()
        Dim t(largo + 1) As Byte
        t(0) = largo And &HFF
        t(1) = largo >> 8
        For i As Integer = 2 To largo + 1
            t(i) = Ladrillo.ReadByte()
        Next
        Return t
    End Function

    Public Sub Enviar(ByVal ParamArray datos() As Byte)
        Ladrillo.Write(datos, 0, datos.Length)
    End Sub

    Public Function Bytes(ByVal ParamArray datos() As Integer) As Byte()
        Return datos.Select(Function(d) CByte(d)).ToArray()
    End Function

    Public Function Ascii(ByVal texto As String) As Byte()
        Return Text.Encoding.ASCII.GetBytes(texto)
    End Function

    ''' <summary>
    ''' Takes one I2C exchange on the brick's side, LSWRITE then LSREAD, answers valor as the
    ''' first data byte, and gives the LSWRITE telegram.
    ''' </summary>
    Public Function ResponderI2C(ByVal valor As Byte) As Byte()
        Dim escrito As Byte() = Telegrama()
        Dim leer As Byte() = Telegrama()
        Assert.Equal(Bytes(3, 0, 0, &H10, escrito(4)), leer)
        Dim r(21) As Byte
        r(0) = 20
        r(2) = 2
        r(3) = &H10
        r(5) = 1
        r(6) = valor
        Enviar(r)
        Return escrito
    End Function

    ''' <summary>True where a black mark is drawn in the rectangle of the chart.</summary>
    Public Function Marca(ByVal grafico As Bitmap, ByVal x As Integer, ByVal y As Integer) As Boolean
        For i As Integer = x To x + 8
            For j As Integer = y To y + 10
                Dim c As Color = grafico.GetPixel(i, j)
                If c.R < 100 And c.G < 100 And c.B < 100 Then Return True
            Next
        Next
        Return False
    End Function
End Module
