''' <summary>
''' Checks Form1, the program's main window, over the same serial line: the constructor calls
''' Iniciar, which starts the program once and then empties both ends' input buffers and Mensajes
''' before each test. Tests that need the brick to answer start the click with Hacer, read each
''' request with Telegrama, send the reply with Enviar, and only then wait with Esperar, since the
''' handler waits on those replies; tests needing no reply run wholly inside EnUI.
''' </summary>
Public Class Form1Pruebas
    Sub New()
        Iniciar()
    End Sub

    <Fact>
    Sub Arranca_con_Form1_como_ventana_principal()
        EnUI(Sub()
                 Assert.Same(Principal, Aplicacion.ApplicationContext.MainForm)
                 Assert.True(Principal.Visible)
                 ' Iniciar opened SerialPort1 on NXT_PC before any test ran.
                 Assert.True(Principal.SerialPort1.IsOpen)
             End Sub)
    End Sub

    <Fact>
    Sub Conectar_muestra_firmware_y_bateria()
        Dim clic = Hacer(Sub()
                             Principal.CBPuerto.Text = Environment.GetEnvironmentVariable("NXT_PC")
                             Principal.BTConectar.PerformClick()
                         End Sub)
        Assert.Equal(Bytes(3, 0, 1, &H88, 0), Telegrama())
        ' Reply 2 to &H88 with status 0, protocol 124 and 1, then firmware minor 28 and major 1,
        ' shown as 1.28; CStr keeps the culture's decimal separator in the expected text.
        Enviar(Bytes(7, 0, 2, &H88, 0, 124, 1, 28, 1))
        Assert.Equal(Bytes(2, 0, 0, &HB), Telegrama())
        ' The millivolts come low byte first: &H20 × 256 + &H1C = 8192 + 28 = 8220.
        Enviar(Bytes(5, 0, 2, &HB, 0, &H1C, &H20))
        Esperar(clic)
        EnUI(Sub()
                 Assert.Contains("Conectado en " & Environment.GetEnvironmentVariable("NXT_PC"), Principal.TBConsola.Text)
                 Assert.Contains("Firmware: " & CStr(1.28), Principal.TBConsola.Text)
                 Assert.Contains("Bateria: 8220 mV", Principal.TBConsola.Text)
             End Sub)
    End Sub

    <Fact>
    Sub Conectar_sin_puerto_o_sin_respuesta_lo_dice_en_la_consola()
        EnUI(Sub()
                 Principal.TBConsola.Clear()
                 Principal.CBPuerto.Text = ""
                 ' An empty port name fails at Open, so the message appears before the click
                 ' returns and no telegram goes out.
                 Principal.BTConectar.PerformClick()
                 Assert.EndsWith(" Verificar energia del Robot" & vbNewLine, Principal.TBConsola.Text)
                 Assert.True(Principal.Visible)
             End Sub)
        ' The robot reads the firmware request and never answers: the ReadTimeout ends the wait.
        Dim clic = Hacer(Sub()
                             Principal.TBConsola.Clear()
                             Principal.CBPuerto.Text = Environment.GetEnvironmentVariable("NXT_PC")
                             Principal.BTConectar.PerformClick()
                         End Sub)
        Assert.Equal(Bytes(3, 0, 1, &H88, 0), Telegrama())
        Esperar(clic)
        EnUI(Sub()
                 Assert.DoesNotContain("Firmware", Principal.TBConsola.Text)
                 Assert.EndsWith(" Verificar energia del Robot" & vbNewLine, Principal.TBConsola.Text)
                 ' The port stays open after a timeout, and the error goes to the console, not to
                 ' a message box.
                 Assert.True(Principal.SerialPort1.IsOpen)
             End Sub)
        Assert.Empty(Mensajes)
    End Sub

    <Fact>
    Sub Renombrar_el_ladrillo_sin_pedir_respuesta()
        Dim clic = Hacer(Sub()
                             Principal.TBNombre.Text = "ROBOT1"
                             Principal.BTNombre.PerformClick()
                         End Sub)
        ' Opcode &H98 as a system command with no reply (&H81), then the name and a zero: 2 + 6 +
        ' 1 = 9 bytes.
        Assert.Equal(Bytes(9, 0, &H81, &H98).Concat(Ascii("ROBOT1")).Concat({CByte(0)}), Telegrama())
        Esperar(clic)
    End Sub

    <Fact>
    Sub Las_pantallas_se_abren_dentro_de_Form1_una_a_la_vez()
        EnUI(Sub()
                 Principal.valor_muestra = "MUESTRA 2"
                 ' valor_muestra is copied to the label before the screen shows, and both screens
                 ' sit at (241, 51) inside Form1, showing one hiding the other.
                 Principal.BTTemperatura.PerformClick()
                 Assert.Same(Principal, PantallaTemp.Parent)
                 Assert.False(PantallaTemp.TopLevel)
                 Assert.Equal(New Point(241, 51), PantallaTemp.Location)
                 Assert.Equal("MUESTRA 2", PantallaTemp.LBMuestras.Text)
                 Assert.True(PantallaTemp.Visible)
                 Assert.False(PantallaControl.Visible)
                 Principal.BTControl.PerformClick()
                 Assert.Same(Principal, PantallaControl.Parent)
                 Assert.Equal(New Point(241, 51), PantallaControl.Location)
                 Assert.True(PantallaControl.Visible)
                 Assert.False(PantallaTemp.Visible)
             End Sub)
    End Sub
End Class
