''' <summary>
''' The sensors on the low-speed (I2C) ports: the tag module on port 2, the sonar on port 4 and
''' the temperature module on port 1.
''' </summary>
Public Class I2C

    Public Enum PuertosNXT
        Puerto1 = 0
        Puerto2 = 1
        Puerto3 = 2
        Puerto4 = 3
    End Enum

    Public Enum TipoSensor
        LowSpeed_9V = &HB
    End Enum

    Public Enum ModoSensor
        RawMode = &H0
    End Enum

    Public Sub Tipo_Sensor(ByRef puertocom As System.IO.Ports.SerialPort, ByVal puerto As PuertosNXT, ByVal tipo As TipoSensor, ByVal modo As ModoSensor)
        Dim datos() As Byte = {5, 0, &H80, &H5, puerto, tipo, modo}
        Try
            puertocom.Write(datos, 0, 7)
        Catch err As Exception
            MsgBox(err.Message + " Verificar energia del Robot")
        End Try
    End Sub

    ''' <summary>
    ''' Sends the one-byte request direccion; bc bytes are to be read back with I2C_Leer. There is
    ''' no Try here, so a serial error reaches the caller.
    ''' </summary>
    Public Sub I2C_Escribir(ByRef puertocom As System.IO.Ports.SerialPort, ByVal puerto As PuertosNXT, ByVal direccion As Byte, ByVal bc As Byte)
        Dim datos() As Byte = {6, 0, &H80, &HF, puerto, 1, bc, direccion}
        puertocom.Write(datos, 0, 8)
    End Sub

    ''' <summary>
    ''' Asks the sensor at address for register; bc bytes are to be read back with I2C_Leer.
    ''' </summary>
    Public Sub sonar(ByRef puertocom As System.IO.Ports.SerialPort, ByVal puerto As PuertosNXT, ByVal address As Byte, ByVal register As Byte, ByVal bc As Byte)
        Dim datos() As Byte = {7, 0, &H80, &HF, puerto, 2, bc, address, register}
        puertocom.Write(datos, 0, 9)
    End Sub

    ''' <summary>
    ''' The whole 22-byte reply is read, so nothing is left in the port; the first data byte,
    ''' after the count of bytes read, is returned.
    ''' </summary>
    Public Function I2C_Leer(ByRef puertocom As System.IO.Ports.SerialPort, ByVal puerto As PuertosNXT) As Byte
        Dim datos() As Byte = {3, 0, 0, &H10, puerto}
        Dim respuesta(21) As Byte
        Dim i As Integer
        puertocom.Write(datos, 0, 5)
        For i = 0 To 21
            respuesta(i) = puertocom.ReadByte
        Next
        I2C_Leer = respuesta(6)
    End Function

End Class
