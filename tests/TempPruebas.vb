''' <summary>
''' Tests the temperature screen by driving its controls on the UI thread and scripting each byte
''' exchange the screen takes part in. The constructor writes a sample data file and leaves the
''' screen in real-time mode. Each test then either runs a live capture through Capturar, checking
''' each outgoing request and answering it, or clears the check box to use the autonomous start,
''' download and view buttons. Plots are checked by rendering the screen's PictureBox into a 490x200
''' bitmap through Dibujar or Grafico and probing pixels with Marca. Tests share c:\datos.txt and
''' c:\DatosNXT, so Ver_grafica_datos_txt writes Datos back after corrupting the file.
''' </summary>
Public Class TempPruebas
    ''' <summary>
    ''' A header line and the readings 25.0 and 60.0, the same pair the live capture test feeds in,
    ''' so both that test and the file-view test expect marks at the same pixels.
    ''' </summary>
    Const Datos As String = "TEMP" & vbCrLf & "25.0" & vbCrLf & "60.0" & vbCrLf

    ''' <summary>
    ''' Each test starts on the temperature screen under Tiempo Real, with a c:\datos.txt that
    ''' the chart can plot when the check box is cleared.
    ''' </summary>
    Sub New()
        Iniciar()
        File.WriteAllText("c:/datos.txt", Datos)
        EnUI(Sub()
                 Principal.BTTemperatura.PerformClick()
                 ' The click happens only when the box is clear, so the screen starts in real-time
                 ' mode whatever state an earlier test left; an unconditional click would flip it
                 ' instead.
                 If Not PantallaTemp.Check_TIEMPOREAL.Checked Then Raton(PantallaTemp.Check_TIEMPOREAL, "OnClick")
             End Sub)
    End Sub

    ''' <summary>
    ''' The task is returned unawaited so a caller can keep working while the paint runs, as the
    ''' corrupt-file check needs. Single throws unless the screen holds exactly one PictureBox.
    ''' </summary>
    Function Dibujar(ByVal imagen As Bitmap) As Task
        Return Hacer(Sub() PantallaTemp.Controls.OfType(Of PictureBox).Single().DrawToBitmap(imagen, New Rectangle(0, 0, 490, 200)))
    End Function

    Function Grafico() As Bitmap
        Dim imagen As New Bitmap(490, 200)
        Esperar(Dibujar(imagen))
        Return imagen
    End Function

    ''' <summary>Starts a live capture and answers each tick's reading with the next value.</summary>
    Sub Capturar(ByVal tiempo As Integer, ByVal ParamArray valores() As Byte)
        EnUI(Sub()
                 ' A step of 1 is what the saved file later reports as "Paso: 1".
                 PantallaTemp.PASO.Value = 1
                 PantallaTemp.Tiempo_Muestreo.Value = tiempo
                 PantallaTemp.BTTiempoReal_Iniciar.PerformClick()
             End Sub)
        ' One request is expected per value, in order, so the count of values sets how many ticks
        ' get an answer.
        For Each valor As Byte In valores
            Assert.Equal(Bytes(5, 0, &H80, &H5, 0, &HB, 0), Telegrama())
            Assert.Equal(Bytes(6, 0, &H80, &HF, 0, 1, 1, 30), ResponderI2C(valor))
        Next
    End Sub

    <Fact>
    Sub La_captura_en_vivo_grafica_y_se_detiene_en_el_tiempo_de_muestreo()
        ' A sampling time of 2 with two readings lets the capture end by itself, which the next
        ' line detects through the save button becoming enabled.
        Capturar(2, 25, 60)
        HastaQue(Function() PantallaTemp.BTTiempoReal_Guardar.Enabled)
        EnUI(Sub()
                 Assert.False(PantallaTemp.Timer1.Enabled)
                 Assert.EndsWith("Tiempo de muestreo alcanzado" & vbCrLf, Principal.TBConsola.Text)
             End Sub)
        Dim imagen As Bitmap = Grafico()
        Assert.True(Marca(imagen, 20, 114))
        Assert.True(Marca(imagen, 21, 79))
        Assert.False(Marca(imagen, 20, 49))
        EnUI(Sub() PantallaTemp.BTTiempoReal_Guardar.PerformClick())
    End Sub

    <Fact>
    Sub Guardar_la_captura_parada_nombra_la_muestra()
        ' Recreating the folder empty leaves only the file this test saves, so Single below finds
        ' it.
        If Directory.Exists("c:/DatosNXT") Then Directory.Delete("c:/DatosNXT", True)
        Directory.CreateDirectory("c:/DatosNXT")
        EnUI(Sub()
                 Principal.valor_muestra = "MUESTRA 2"
                 Principal.BTTemperatura.PerformClick()
             End Sub)
        ' A sampling time of 450 with one reading keeps the capture running, so it must be stopped
        ' with Parar before saving.
        Capturar(450, 27)
        EnUI(Sub()
                 PantallaTemp.BTTiempoReal_Parar.PerformClick()
                 Assert.False(PantallaTemp.Timer1.Enabled)
                 PantallaTemp.BTTiempoReal_Guardar.PerformClick()
                 Assert.EndsWith("El archivo ha sido guardado" & vbCrLf, Principal.TBConsola.Text)
                 Assert.Equal("NO IDENTIFICADA", PantallaTemp.LBMuestras.Text)
             End Sub)
        Dim archivo As String = Directory.GetFiles("c:/DatosNXT").Single()
        ' DateString gives the current date in Visual Basic's month-day-year form.
        Assert.EndsWith("-" & DateString & ".txt", archivo)
        Dim lineas As String() = File.ReadAllLines(archivo)
        Assert.Equal("27", lineas(0))
        Assert.Equal("MUESTRA: MUESTRA 2", lineas(1))
        Assert.Equal("Paso: 1", lineas(5))
    End Sub

    <Fact>
    Sub Guardar_sin_la_carpeta_lo_dice_y_vacia_la_captura()
        ' With the folder gone, the save below has nowhere to write.
        If Directory.Exists("c:/DatosNXT") Then Directory.Delete("c:/DatosNXT", True)
        Capturar(1, 25)
        HastaQue(Function() PantallaTemp.BTTiempoReal_Guardar.Enabled)
        EnUI(Sub()
                 Principal.TBConsola.Clear()
                 PantallaTemp.BTTiempoReal_Guardar.PerformClick()
                 Assert.StartsWith("Error", Principal.TBConsola.Text)
                 Assert.DoesNotContain("El archivo ha sido guardado", Principal.TBConsola.Text)
                 Assert.True(PantallaTemp.BTTiempoReal_Iniciar.Enabled)
             End Sub)
        ' The point plotted for 25 at (20,114) must be gone, showing the failed save also emptied
        ' the capture.
        Assert.False(Marca(Grafico(), 20, 114))
    End Sub

    ''' <summary>
    ''' Builds a 25-byte reply, zero-filled except for the set header bytes, with the name's ASCII
    ''' copied from index 5; a name over 20 characters makes CopyTo throw.
    ''' </summary>
    Function NombrePrograma(ByVal nombre As String) As Byte()
        Dim r(24) As Byte
        r(0) = 23
        r(2) = 2
        r(3) = &H11
        Ascii(nombre).CopyTo(r, 5)
        Return r
    End Function

    <Fact>
    Sub La_captura_en_el_NXT_consulta_hasta_que_corre_otro_programa()
        EnUI(Sub()
                 Raton(PantallaTemp.Check_TIEMPOREAL, "OnClick")
                 PantallaTemp.BTIniciar.PerformClick()
             End Sub)
        Assert.Equal(Bytes(13, 0, &H80, 0).Concat(Ascii("ds1820.rxe")).Concat({CByte(0)}), Telegrama())
        Assert.Equal(Bytes(2, 0, 0, &H11), Telegrama())
        Enviar(NombrePrograma("ds1820.rxe"))
        ' While the reply names the program just started, the screen reports progress, disables
        ' Recuperar and keeps asking, as the next request shows.
        HastaQue(Function() Principal.TBConsola.Text.EndsWith("Captura autonoma en progreso" & vbCrLf) And Not PantallaTemp.BTRecuperar.Enabled)
        Assert.Equal(Bytes(2, 0, 0, &H11), Telegrama())
        Enviar(NombrePrograma("otro.rxe"))
        ' A reply naming another program stops the polling timer.
        HastaQue(Function() Not PantallaTemp.Timer2.Enabled)
        EnUI(Sub()
                 Assert.EndsWith("Captura autonoma terminada" & vbCrLf, Principal.TBConsola.Text)
                 Assert.True(PantallaTemp.BTIniciar.Enabled)
                 Assert.True(PantallaTemp.BTRecuperar.Enabled)
             End Sub)
    End Sub

    <Fact>
    Sub Bajar_copia_datos_txt_del_ladrillo()
        Dim contenido As Byte() = Ascii("TEMP" & vbCrLf & "31.0" & vbCrLf)
        ' The click is awaited only at the end, because the scripted replies below must be sent
        ' while the download is still in progress.
        Dim bajar = Hacer(Sub()
                              Raton(PantallaTemp.Check_TIEMPOREAL, "OnClick")
                              PantallaTemp.BTRecuperar.PerformClick()
                          End Sub)
        Assert.Equal(Bytes(12, 0, 1, &H80).Concat(Ascii("datos.txt")).Concat({CByte(0)}), Telegrama())
        Enviar(Bytes(8, 0, 2, &H80, 0, 1, 12, 0, 0, 0))
        Assert.Equal(Bytes(6, 0, 1, &H82, 1, 12, 0, 0), Telegrama())
        Enviar(Bytes(18, 0, 2, &H82, 0, 1, 12, 0).Concat(contenido).ToArray())
        Assert.Equal(Bytes(3, 0, 1, &H84, 1), Telegrama())
        Enviar(Bytes(4, 0, 2, &H84, 0, 1))
        Esperar(bajar)
        Assert.Equal(contenido, File.ReadAllBytes("c:/datos.txt"))
        Assert.Empty(Mensajes)
    End Sub

    <Fact>
    Sub Ver_grafica_datos_txt()
        EnUI(Sub()
                 Raton(PantallaTemp.Check_TIEMPOREAL, "OnClick")
                 PantallaTemp.BTVer.PerformClick()
             End Sub)
        Dim imagen As Bitmap = Grafico()
        Assert.True(Marca(imagen, 20, 114))
        Assert.True(Marca(imagen, 21, 79))
        Assert.False(Marca(imagen, 20, 49))
        Assert.Empty(Mensajes)
        ' A record that is not two digits ends the plot with a message, again on every repaint
        ' until the file is mended.
        File.WriteAllText("c:/datos.txt", "TEMP" & vbCrLf & "xx.0" & vbCrLf)
        ' The paint starts on the broken file; the loop waits up to 100 times 100 ms for the
        ' resulting message.
        Dim dibujo As Task = Dibujar(New Bitmap(490, 200))
        For i As Integer = 1 To 100
            If Mensajes.Count > 0 Then Exit For
            Thread.Sleep(100)
        Next
        ' The file is mended before awaiting the paint, since repaints keep failing until it is.
        File.WriteAllText("c:/datos.txt", Datos)
        Esperar(dibujo)
        Assert.Contains("Input string was not in a correct format.", Mensajes)
    End Sub

    <Fact>
    Sub La_casilla_Tiempo_Real_cambia_de_controles()
        EnUI(Sub()
                 Dim t As FrmTemp = PantallaTemp
                 Raton(t.Check_TIEMPOREAL, "OnClick")
                 ' A cleared box enables the autonomous buttons and disables the real-time
                 ' controls; the second click reverses both.
                 Assert.True(t.BTIniciar.Enabled And t.BTRecuperar.Enabled And t.BTVer.Enabled)
                 Assert.False(t.BTTiempoReal_Iniciar.Enabled Or t.PASO.Enabled Or t.Tiempo_Muestreo.Enabled)
                 Raton(t.Check_TIEMPOREAL, "OnClick")
                 Assert.False(t.BTIniciar.Enabled Or t.BTRecuperar.Enabled Or t.BTVer.Enabled)
                 Assert.True(t.BTTiempoReal_Iniciar.Enabled And t.PASO.Enabled And t.Tiempo_Muestreo.Enabled)
             End Sub)
    End Sub
End Class
