Public Class Form1
    Public valor_muestra As String = " NO IDENTIFICADA"
    Public abrir As New Archivos

    Dim NXT As New Brick

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CBPuerto.Items.AddRange(System.IO.Ports.SerialPort.GetPortNames())
    End Sub

    ''' <summary>
    ''' A port that cannot be opened, or a robot that does not answer within the port's
    ''' ReadTimeout, is said in the console.
    ''' </summary>
    Private Sub BTConectar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTConectar.Click
        Try
            If SerialPort1.IsOpen Then SerialPort1.Close()
            SerialPort1.PortName = CBPuerto.Text
            SerialPort1.Open()
            TBConsola.AppendText("Conectado en " & SerialPort1.PortName & vbNewLine)
            TBConsola.AppendText("Firmware: " & NXT.firmware(SerialPort1) & vbNewLine)
            TBConsola.AppendText("Bateria: " & NXT.bateria(SerialPort1) & " mV" & vbNewLine)
        Catch ex As Exception
            TBConsola.AppendText(ex.Message & " Verificar energia del Robot" & vbNewLine)
        End Try
    End Sub

    Private Sub BTNombre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNombre.Click
        NXT.ponerNombre(TBNombre.Text, SerialPort1)
    End Sub

    ''' <summary>
    ''' The screens open inside this window, at their own Location, one at a time.
    ''' </summary>
    Private Sub Mostrar(ByVal pantalla As Form, ByVal otra As Form)
        otra.Hide()
        pantalla.TopLevel = False
        Me.Controls.Add(pantalla)
        pantalla.Show()
        pantalla.BringToFront()
    End Sub

    Private Sub BTControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTControl.Click
        Mostrar(FrmControl, FrmTemp)
    End Sub

    Private Sub BTTemperatura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTTemperatura.Click
        FrmTemp.LBMuestras.Text = valor_muestra
        Mostrar(FrmTemp, FrmControl)
    End Sub
End Class
