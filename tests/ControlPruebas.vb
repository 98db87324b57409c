''' <summary>
''' Drives the FrmControl screen of the running program while the test plays the brick at the far
''' end of the serial line, checking each telegram the buttons send. Each test starts a click or
''' mouse press on the UI thread with Hacer, reads the program's telegrams with Telegrama or answers
''' an LSWRITE/LSREAD pair with ResponderI2C while that action is still running, and waits with
''' Esperar only afterwards, since the reads in I2C_Leer wait on the port for those answers. The
''' constructor shows the control screen between two calls to Iniciar, so whatever that sends is
''' discarded and Mensajes starts empty.
''' </summary>
Public Class ControlPruebas
    Sub New()
        Iniciar()
        EnUI(Sub() Principal.BTControl.PerformClick())
        Iniciar()
    End Sub

    ''' <summary>The SETOUTPUTSTATE telegram for one motor at one power, as the buttons send it.</summary>
    Function Salida(ByVal puerto As Integer, ByVal potencia As Integer) As Byte()
        ' Byte 5 is the power's low byte; the rest is fixed: mode 7, speed regulation 1, turn
        ' ratio 30, run state &H20 and a zero rotation limit, so the motor runs with no limit.
        Return Bytes(12, 0, &H80, &H4, puerto, potencia, &H7, &H1, 30, &H20, 0, 0, 0, 0)
    End Function

    ''' <summary>Presses and releases a drive button, whose release stops A and B; gives their powers while held.</summary>
    Function Conducir(ByVal boton As Button) As Integer()
        Dim pulsar = Hacer(Sub() Raton(boton, "OnMouseDown"))
        ' The press sends A's telegram before B's; both are kept and compared only after the
        ' release, because their power is what the caller checks.
        Dim a As Byte() = Telegrama(), b As Byte() = Telegrama()
        Esperar(pulsar)
        Dim soltar = Hacer(Sub() Raton(boton, "OnMouseUp"))
        Assert.Equal(Salida(0, 0), Telegrama())
        Assert.Equal(Salida(1, 0), Telegrama())
        Esperar(soltar)
        ' Index 5 of a telegram, counting its two length bytes, is the power, so rebuilding Salida
        ' with that power checks every other byte.
        Assert.Equal(Salida(0, a(5)), a)
        Assert.Equal(Salida(1, b(5)), b)
        Return {a(5), b(5)}
    End Function

    <Fact>
    Sub Conducir_mientras_se_mantiene_el_boton_y_Stop()
        Dim c As FrmControl = Nothing
        EnUI(Sub()
                 c = PantallaControl
                 c.TBVelocidad.Value = 60
             End Sub)
        Assert.Equal({60, 60}, Conducir(c.BTUp))
        ' Stop is a plain click, not a press and release, and still sends A then B at power 0.
        Dim parar = Hacer(Sub() c.BTStop.PerformClick())
        Assert.Equal(Salida(0, 0), Telegrama())
        Assert.Equal(Salida(1, 0), Telegrama())
        Esperar(parar)
        Assert.Empty(Mensajes)
    End Sub

    <Fact>
    Sub Cada_direccion_reparte_la_velocidad_entre_A_y_B()
        Dim c As FrmControl = Nothing
        EnUI(Sub()
                 c = PantallaControl
                 c.TBVelocidad.Value = 60
             End Sub)
        ' Reverse is 256 minus the speed (196 is -60); the diagonals take 25 off one wheel.
        Assert.Equal({60, 60}, Conducir(c.Button2))
        Assert.Equal({196, 196}, Conducir(c.BTDown))
        Assert.Equal({196, 196}, Conducir(c.Button5))
        Assert.Equal({60, 196}, Conducir(c.BTRight))
        Assert.Equal({60, 196}, Conducir(c.Button4))
        Assert.Equal({196, 60}, Conducir(c.BTLeft))
        Assert.Equal({60, 35}, Conducir(c.BTRightUp))
        Assert.Equal({60, 35}, Conducir(c.Button3))
        Assert.Equal({35, 60}, Conducir(c.BTLeftUp))
        Assert.Equal({35, 60}, Conducir(c.Button1))
        ' 221 is 256 minus 35, the reverse wheel that lost 25: 60 - 25 = 35.
        Assert.Equal({196, 221}, Conducir(c.BTRightDown))
        Assert.Equal({196, 221}, Conducir(c.Button6))
        Assert.Equal({221, 196}, Conducir(c.BLeftDown))
    End Sub

    <Fact>
    Sub A_poca_velocidad_la_potencia_sale_como_su_byte_bajo()
        Dim c As FrmControl = Nothing
        EnUI(Sub()
                 c = PantallaControl
                 c.TBVelocidad.Value = 0
             End Sub)
        ' Reverse at speed 0 is 256 - 0 = 256, whose low byte is 0, so both wheels get 0.
        Assert.Equal({0, 0}, Conducir(c.BTDown))
        EnUI(Sub() c.TBVelocidad.Value = 10)
        ' At speed 10, B's 10 minus 25 falls below zero and goes out as a wrapped byte.
        Assert.Equal({10, 241}, Conducir(c.BTRightUp))
        Assert.Empty(Mensajes)
    End Sub

    <Fact>
    Sub El_brazo_usa_el_motor_C_a_potencia_5()
        Dim c As FrmControl = Nothing
        EnUI(Sub() c = PantallaControl)
        ' The arm uses port C (2) at power 5 up and 251 (256 - 5) down, one telegram on each press
        ' and one at power 0 on each release.
        Dim subir = Hacer(Sub() Raton(c.BTBrazoUp, "OnMouseDown"))
        Assert.Equal(Salida(2, 5), Telegrama())
        Esperar(subir)
        Dim soltar = Hacer(Sub() Raton(c.BTBrazoUp, "OnMouseUp"))
        Assert.Equal(Salida(2, 0), Telegrama())
        Esperar(soltar)
        Dim bajar = Hacer(Sub() Raton(c.BTBrazoDown, "OnMouseDown"))
        Assert.Equal(Salida(2, 251), Telegrama())
        Esperar(bajar)
        soltar = Hacer(Sub() Raton(c.BTBrazoDown, "OnMouseUp"))
        Assert.Equal(Salida(2, 0), Telegrama())
        Esperar(soltar)
    End Sub

    ''' <summary>Button8's ten reads of the port 2 module, answered with the tag's characters.</summary>
    Sub LeerTag(ByVal tag As String)
        ' The tag needs at least ten characters; request j (1 to 10) asks for character j, and
        ' each LSWRITE reads back one byte.
        For j As Integer = 1 To 10
            Assert.Equal(Bytes(6, 0, &H80, &HF, 1, 1, 1, j), ResponderI2C(Asc(tag(j - 1))))
        Next
    End Sub

    <Fact>
    Sub Leer_el_tag_identifica_la_muestra()
        Dim iniciar = Hacer(Sub() PantallaControl.Button7.PerformClick())
        ' Button7 asks the port 2 module for request 30; answering 30 shows PictureBox4.
        Assert.Equal(Bytes(6, 0, &H80, &HF, 1, 1, 1, 30), ResponderI2C(30))
        Esperar(iniciar)
        EnUI(Sub() Assert.True(Principal.PictureBox4.Visible))
        Dim leer = Hacer(Sub() PantallaControl.Button8.PerformClick())
        LeerTag("0F00B321F8")
        ' A known tag plays a sound: opcode 2 without reply, loop byte 0, then "muestra1.rso" and
        ' its zero, so 1 + 1 + 1 + 12 + 1 = 16 bytes.
        Assert.Equal(Bytes(16, 0, &H80, 2, 0).Concat(Ascii("muestra1.rso")).Concat({CByte(0)}), Telegrama())
        Esperar(leer)
        EnUI(Sub()
                 ' Tag 0F00B321F8 is MUESTRA 1; BTTemperatura then carries valor_muestra onto
                 ' FrmTemp's label.
                 Assert.Equal("MUESTRA 1", Principal.valor_muestra)
                 Assert.EndsWith("Muestra 1 encontrada" & vbNewLine & "0F00B321F8" & vbNewLine, Principal.TBConsola.Text)
                 Assert.False(Principal.PictureBox4.Visible)
                 Principal.BTTemperatura.PerformClick()
                 Assert.Equal("MUESTRA 1", PantallaTemp.LBMuestras.Text)
             End Sub)
    End Sub

    <Fact>
    Sub Un_tag_desconocido_deja_la_muestra_como_estaba()
        EnUI(Sub() Principal.valor_muestra = "MUESTRA 3")
        Dim leer = Hacer(Sub() PantallaControl.Button8.PerformClick())
        ' A busy module (1) is asked again for the same character.
        Assert.Equal(Bytes(6, 0, &H80, &HF, 1, 1, 1, 1), ResponderI2C(1))
        LeerTag("0F00B321F9")
        Esperar(leer)
        EnUI(Sub()
                 Assert.Equal("MUESTRA 3", Principal.valor_muestra)
                 Assert.EndsWith("0F00B321F9" & vbNewLine, Principal.TBConsola.Text)
             End Sub)
        ' Nothing is left unread, so an unknown tag sends no sound telegram.
        Assert.Equal(0, Ladrillo.BytesToRead)
    End Sub

    <Fact>
    Sub Un_modulo_que_no_responde_se_intenta_10_veces_por_caracter()
        Dim leer = Hacer(Sub()
                             Principal.TBConsola.Clear()
                             PantallaControl.Button8.PerformClick()
                         End Sub)
        ' Each character takes its read and 10 retries.
        For i As Integer = 1 To 110
            ' Answering 0 every time makes every character fail; 10 characters × (1 read + 10
            ' retries) = 110 exchanges.
            ResponderI2C(0)
        Next
        Esperar(leer)
        EnUI(Sub()
                 Dim lineas As String() = Principal.TBConsola.Lines
                 ' One line per retry: 10 characters × 10 retries = 100 lines, after which Button8
                 ' is enabled again.
                 Assert.Equal(100, lineas.Count(Function(l) l = "Puerto 2 no responde. Verificar si modulo esta encendido"))
                 Assert.True(PantallaControl.Button8.Enabled)
             End Sub)
        Assert.Equal(0, Ladrillo.BytesToRead)
    End Sub

    <Fact>
    Sub Un_error_del_puerto_al_leer_el_tag_devuelve_los_botones()
        ' The module never answers: each read ends at the port's ReadTimeout with a message.
        Dim c As FrmControl = Nothing
        EnUI(Sub() c = PantallaControl)
        For Each boton As Button In {c.Button7, c.Button8}
            Dim leer = Hacer(Sub() boton.PerformClick())
            ' The LSWRITE and LSREAD are read but never answered, so the program's read runs into
            ' its ReadTimeout.
            Telegrama()
            Telegrama()
            Esperar(leer)
            EnUI(Sub()
                     Assert.True(PantallaControl.Button7.Enabled And PantallaControl.Button8.Enabled)
                     Assert.False(Principal.PictureBox4.Visible)
                 End Sub)
        Next
        ' One message box for each of the two buttons.
        Assert.Equal(2, Mensajes.Count)
    End Sub

    <Fact>
    Sub El_sonar_lee_cada_segundo_hasta_que_se_apaga()
        Dim imagen As Image = Nothing
        EnUI(Sub()
                 imagen = PantallaControl.Button9.Image
                 PantallaControl.Button9.PerformClick()
             End Sub)
        ' Button9 first sets port 4 to a low-speed 9V sensor in raw mode.
        Assert.Equal(Bytes(5, 0, &H80, &H5, 3, &HB, 0), Telegrama())
        ' The sonar request is address 2, register &H42, one byte back; answering 37 should show
        ' "37cm".
        Assert.Equal(Bytes(7, 0, &H80, &HF, 3, 2, 1, 2, &H42), ResponderI2C(37))
        ' HastaQue reads the label up to 100 times, 100 ms apart.
        HastaQue(Function() PantallaControl.LBDistancia.Text = "37cm")
        EnUI(Sub()
                 ' Each click swaps the button's image, on and off.
                 Assert.NotSame(imagen, PantallaControl.Button9.Image)
                 imagen = PantallaControl.Button9.Image
                 PantallaControl.Button9.PerformClick()
             End Sub)
        HastaQue(Function() Not PantallaControl.Timer_Distancia.Enabled)
        EnUI(Sub()
                 Assert.Equal("", PantallaControl.LBDistancia.Text)
                 Assert.NotSame(imagen, PantallaControl.Button9.Image)
             End Sub)
        Assert.Empty(Mensajes)
    End Sub
End Class
