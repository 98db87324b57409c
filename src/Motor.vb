''' <summary>
''' The wheels are on ports A and B and the arm on port C. Every request starts with a byte
''' count in the first byte and a zero second byte, like the ones in Archivos.
''' </summary>
Public Class Motor

    Public Enum puerto
        puertoA = 0
        puertoB = 1
        puertoC = 2
    End Enum

    Public Enum modo
        motoron_brake_regulated = &H7
    End Enum

    Public Enum regulacion
        regulation_mode_motor_speed = &H1
    End Enum

    Public Enum runstate
        motor_run_state_running = &H20
    End Enum

    ''' <summary>
    ''' Power and turn ratio go out as the low byte of their value, so 256 gives 0 and -15 gives
    ''' 241, the signed byte of -15.
    ''' </summary>
    Public Sub setoutputstate(ByRef puertocom As System.IO.Ports.SerialPort, ByVal port As puerto, ByVal power As Integer, ByVal mode As modo, _
                              ByVal regulation As regulacion, ByVal turnratio As Integer, ByVal run_state As runstate, ByVal rotacion As Integer)
        Dim datos(13) As Byte
        Try
            datos(0) = 12       'Tamaño del mensaje al robot
            datos(1) = 0
            datos(2) = &H80     'sin respuesta
            datos(3) = &H4      'setoutputstate
            datos(4) = port
            datos(5) = power And &HFF
            datos(6) = mode
            datos(7) = regulation
            datos(8) = turnratio And &HFF
            datos(9) = run_state
            datos(10) = rotacion And &HFF       'limite de rotacion en 4 bytes, 0 = sin limite
            datos(11) = (rotacion >> 8) And &HFF
            datos(12) = (rotacion >> 16) And &HFF
            datos(13) = (rotacion >> 24) And &HFF

            puertocom.Write(datos, 0, 14)

        Catch err As Exception
            MsgBox(err.Message + " Verificar energia del Robot")
        End Try
    End Sub

End Class
