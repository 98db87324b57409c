' Builds byte frames for a robot brick over a serial port, writes them, and reads fixed-size or
' length-prefixed replies one byte at a time. The brick name, firmware version and battery level
' are handled here. In each frame the first two bytes hold the little-endian count of the bytes
' after them. The firmware query has no error handling, so port errors reach the caller. The
' battery overloads differ only in failure handling.
Imports System
Imports System.IO.Ports
Imports Microsoft.VisualBasic
Public Class Brick

    Public Sub ponerNombre(ByVal Nombre As String, ByRef puertocom As SerialPort)
        Dim i As Integer
        Dim datos(64) As Byte
        Try

            ' This uses the same framing and the 60-character limit as Iniciar_Programa; errors
            ' show the full exception text.
            datos(0) = Len(Nombre) + 3
            datos(1) = 0
            datos(2) = &H81    'sin respuesta, como Iniciar_Programa
            datos(3) = &H98
            For i = 1 To Len(Nombre)
                datos(i + 3) = Asc(Mid(Nombre, i, 1))
            Next
            datos(Len(Nombre) + 4) = 0

            puertocom.Write(datos, 0, Len(Nombre) + 5)

        Catch err As Exception
            MsgBox(err.ToString)
        End Try
    End Sub

    Public Function firmware(ByRef puertocom As SerialPort) As Double
        Dim datos(64), returndata(9) As Byte
        Dim i As Integer
        datos(0) = &H3
        datos(1) = &H0
        datos(2) = 1
        datos(3) = &H88
        datos(4) = 0
        puertocom.Write(datos, 0, 5)

        ' Exactly nine reply bytes are consumed; a shorter reply leaves ReadByte waiting on the
        ' port's read timeout.
        For i = 0 To 8
            returndata(i) = puertocom.ReadByte
        Next

        ' Byte 8 is the major version and byte 7 the minor, in hundredths: 1 and 28 give 1.28.
        firmware = returndata(8) + returndata(7) / 100
    End Function

    Public Function bateria(ByRef puertocom As SerialPort) As Integer

        Dim datos(5), respuesta(6) As Byte
        Dim i As Integer
        Try
            datos(0) = &H2
            datos(1) = &H0
            datos(2) = 0
            datos(3) = &HB
            puertocom.Write(datos, 0, 4)
            respuesta(0) = puertocom.ReadByte
            respuesta(1) = puertocom.ReadByte
            ' respuesta(0) is the reply length; respuesta has seven slots, so a length above 5
            ' throws.
            For i = 2 To 1 + respuesta(0)
                respuesta(i) = puertocom.ReadByte
            Next
            ' The level is little-endian across bytes 5 and 6: bytes 64 and 31 give 64 + 31 * 256
            ' = 8000.
            bateria = respuesta(5) + respuesta(6) * &H100
        Catch err As Exception
            MsgBox(err.Message + " Verificar energia del Robot")
        End Try
    End Function
    ''' <summary>
    ''' On any failure this overload reveals cuadro and returns 0 instead of showing a message box,
    ''' so callers can treat 0 as no reading.
    ''' </summary>
    Public Function bateria(ByRef puertocom As SerialPort, ByRef cuadro As PictureBox) As Integer

        Dim datos(5), respuesta(6) As Byte
        Dim i As Integer

        Try
            datos(0) = &H2
            datos(1) = &H0
            datos(2) = 0
            datos(3) = &HB
            puertocom.Write(datos, 0, 4)
            respuesta(0) = puertocom.ReadByte
            respuesta(1) = puertocom.ReadByte
            For i = 2 To 1 + respuesta(0)
                respuesta(i) = puertocom.ReadByte
            Next
            bateria = respuesta(5) + respuesta(6) * &H100
        Catch ex As Exception
            cuadro.Visible = True
            bateria = 0

        End Try
    End Function

End Class
