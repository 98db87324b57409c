Imports System
Imports System.IO.Ports
Imports Microsoft.VisualBasic


''' <summary>
''' Every request starts with a byte count in the first byte and a zero second byte. The count
''' leaves out those two bytes, so a count of 12 means 14 bytes are written.
''' </summary>
Public Class Archivos


    Public Sub Iniciar_Programa(ByRef puertocom As SerialPort, ByVal Nombre As String)
        Dim datos(64) As Byte, i As Integer
        Try

            ' The name must fit in datos, so it can be at most 60 characters; a longer name throws
            ' on the index and only the message box appears. For "ab" the count is 5 and 7 bytes
            ' are sent.
            datos(0) = Len(Nombre) + 3
            datos(1) = 0
            datos(2) = &H80
            datos(3) = 0
            For i = 1 To Len(Nombre)
                datos(i + 3) = Asc(Mid(Nombre, i, 1))
            Next

            ' The zero byte ends the name string.
            datos(Len(Nombre) + 4) = 0
            puertocom.Write(datos, 0, Len(Nombre) + 5)

        Catch err As Exception

            MsgBox(err.Message + " Verificar energia del Robot")
        End Try
    End Sub

    Public Sub subir(ByRef puertocom As SerialPort)
        Dim numero, lecturalow, lecturahigh As Byte
        Dim datos(13), entrada(10), leer(1032) As Byte
        Dim i, longitud, bytesarchivo As Integer

        Try
            datos(0) = 12       'Tamaño del mensaje al robot
            datos(1) = 0        'Mensaje ala brick y no espera respuesta, por lo tanto 00
            datos(2) = &H1      'Función nmh open read
            datos(3) = &H80     'Siempre 80
            datos(4) = 100      'ascii de d
            datos(5) = 97       'ascii de a
            datos(6) = 116      'ascii de t
            datos(7) = 111      'ascii de o
            datos(8) = 115      'ascii de s
            datos(9) = 46       'ascii de .
            datos(10) = 116      'ascii de t
            datos(11) = 120      'ascii de x
            datos(12) = 116      'ascii de t
            datos(13) = 0        'final del mensaje fijo 00

            puertocom.Write(datos, 0, 14)
            'ver si esta correcto la apertura recibiendo la respuesta de la brick

            For i = 0 To 7
                entrada(i) = puertocom.ReadByte
            Next
            'ver lo que me devolvio, numero "nmh" de archivos abiertos, lectura y escritura


            numero = entrada(5)     'nmh archivo abierto 
            lecturalow = entrada(6)
            lecturahigh = entrada(7)
            'numero de bytes a leer
            datos(0) = 6            'numero de bytes a leer
            datos(1) = 0            'mensaje al robot sin respuesta
            datos(2) = &H1          'leer del archivo
            datos(3) = &H82         'siempre 82
            datos(4) = numero       'nmh abierto anteriormente
            datos(5) = lecturalow   'lectura consecutiva
            datos(6) = lecturahigh  'lectura consecutiva
            datos(7) = 0            'siempre cero

            puertocom.Write(datos, 0, 8)

            ' calcular cantidad de bytes que me mando, en formato de 2Bytes
            'empieza en 7Byte y se suma al bit high
            longitud = lecturahigh * 256 + lecturalow + 9
            ' ahora se lee el archivo
            'el archivo guarda en bytearrary,leer
            For i = 0 To longitud
                ' This reads longitud+1 bytes into leer, which has 1033 slots, so the file size
                ' the robot reports must stay under 1024. For a 100-byte file longitud is 109 and
                ' 110 bytes are read.
                leer(i) = puertocom.ReadByte
            Next
            ' calculo de bytes escritos:
            bytesarchivo = leer(8) + leer(9) * 256
            'leo de la posicion 8 y9, calculo del espacio en 2bytes = 9byte*256+8byte

            datos(0) = 3        'cantidad de bytes que no cuenta el primero 
            datos(1) = 0        'sin respuesta
            datos(2) = &H1      'close
            datos(3) = &H84     'siempre 84
            datos(4) = numero   'nmh a cerrar

            puertocom.Write(datos, 0, 5)
            'respuesta del robot

            For i = 0 To 5
                ' The close reply is six bytes that are never checked; reading them keeps them out
                ' of the next command's reply.
                entrada(i) = puertocom.ReadByte
            Next


            Dim stream As IO.FileStream

            stream = New IO.FileStream("c:\datos.txt", IO.FileMode.Create, IO.FileAccess.Write)
            ' The file content starts at leer(10), and its length comes from the read reply. Any
            ' existing c:\datos.txt is replaced.
            stream.Write(leer, 10, bytesarchivo)


            If Not stream Is Nothing Then
                stream.Close()
            End If


        Catch err As Exception
            MsgBox(err.Message + " Verificar energia del Robot")
        End Try

    End Sub

    Public Sub Archivo_de_Sonido(ByRef puertocom As SerialPort, ByVal Nombre As String)
        Dim i As Integer
        Dim datos(64) As Byte

        Try
            ' Sound requests carry one more fixed byte than Iniciar_Programa, so the count is the
            ' name length plus 4 and names are limited to 59 characters.
            datos(0) = Len(Nombre) + 4
            datos(1) = 0
            datos(2) = &H80
            datos(3) = 2
            datos(4) = 0
            For i = 1 To Len(Nombre)
                datos(i + 4) = Asc(Mid(Nombre, i, 1))
            Next

            datos(Len(Nombre) + 5) = 0
            puertocom.Write(datos, 0, Len(Nombre) + 6)

        Catch err As Exception

            MsgBox(err.Message + " Verificar energia del Robot")

        End Try
    End Sub

    Public Function Obtener_Nombre_Programa(ByRef puertocom As SerialPort) As String
        Dim datos(64), returndata(25) As Byte
        Dim i, p As Integer
        Dim nombre As String
        nombre = Nothing

        Try
            datos(0) = &H2
            datos(1) = &H0
            datos(2) = 0
            datos(3) = &H11

            puertocom.Write(datos, 0, 4)
            ' The reply is always read as 25 bytes. The name is taken from bytes 5 to 14, so any
            ' padding inside that range ends up in the string.
            For i = 0 To 24
                returndata(i) = puertocom.ReadByte
            Next

            For p = 5 To 14
                nombre = nombre & Chr(returndata(p))
            Next
            Obtener_Nombre_Programa = nombre

        Catch err As Exception

            ' On any exception the function returns Nothing after the message.
            MsgBox(err.Message + " Verificar energia del Robot")
        End Try
    End Function
End Class
