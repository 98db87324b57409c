' Stand-in for the LEGO NXT brick, which these machines lack: it sits at the far end of a serial
' line, reads the telegrams that Temperatura2 sends, prints one decoded line for each, and
' answers the ones that ask for a reply. What it answers comes from stubs/ladrillo.ini.
' Use: mono LadrilloNXT.exe PUERTO [ladrillo.ini]
Module Ladrillo
    Dim puerto As SerialPort
    Dim ajustes As New Dictionary(Of String, String)
    Dim carpeta As String
    Dim nombre As String
    Dim turno_temperatura As Integer
    Dim respuesta_i2c(3) As Byte
    Dim programa As String = ""
    Dim fin_programa As Date
    Dim abierto As Byte()

    Sub Main(ByVal args() As String)
        Dim ini As String = If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ladrillo.ini"))
        LeerAjustes(ini)
        nombre = ajustes("nombre")
        puerto = New SerialPort(args(0))
        puerto.Open()
        Console.WriteLine("Ladrillo NXT de prueba en " & args(0))
        Do
            Dim largo As Integer = puerto.ReadByte() + 256 * puerto.ReadByte()
            Dim t(largo - 1) As Byte
            For i As Integer = 0 To largo - 1
                t(i) = puerto.ReadByte()
            Next
            LeerAjustes(ini)
            Dim datos As Byte() = Atender(t)
            If (t(0) And &H80) = 0 Then
                Dim r(datos.Length + 3) As Byte
                Array.Copy(Numero(datos.Length + 2, 2), r, 2)
                r(2) = 2
                r(3) = t(1)
                Array.Copy(datos, 0, r, 4, datos.Length)
                puerto.Write(r, 0, r.Length)
            End If
        Loop
    End Sub

    Sub LeerAjustes(ByVal ini As String)
        For Each linea As String In File.ReadAllLines(ini)
            If linea.Contains("=") And Not linea.StartsWith("#") Then
                ajustes(linea.Split("="c)(0).Trim()) = linea.Substring(linea.IndexOf("=") + 1).Trim()
            End If
        Next
        carpeta = Path.Combine(Path.GetDirectoryName(Path.GetFullPath(ini)), ajustes("archivos"))
    End Sub

    Function Texto(ByVal t As Byte(), ByVal desde As Integer) As String
        Dim s As String = ""
        Do While desde < t.Length AndAlso t(desde) <> 0
            s = s & Chr(t(desde))
            desde = desde + 1
        Loop
        Return s
    End Function

    Function Numero(ByVal valor As Integer, ByVal bytes As Integer) As Byte()
        Dim r(bytes - 1) As Byte
        For i As Integer = 0 To bytes - 1
            r(i) = (valor >> (8 * i)) And &HFF
        Next
        Return r
    End Function

    Function ConSigno(ByVal b As Byte) As Integer
        Return If(b > 127, b - 256, b)
    End Function

    ''' <summary>
    ''' Carries out one telegram and gives the reply's status byte and data.
    ''' </summary>
    Function Atender(ByVal t As Byte()) As Byte()
        Dim sistema As Boolean = (t(0) And 1) = 1
        Select Case If(sistema, &H100, 0) + t(1)
            Case &H0
                programa = Texto(t, 2)
                fin_programa = Now.AddSeconds(Val(ajustes("segundos_programa")))
                Console.WriteLine("STARTPROGRAM " & programa)
            Case &H2
                Console.WriteLine("PLAYSOUNDFILE " & Texto(t, 3))
            Case &H4
                Console.WriteLine(String.Format("SETOUTPUTSTATE motor {0} potencia {1} modo {2} regulacion {3} giro {4} estado &H{5:X2} limite {6}", _
                    Chr(Asc("A") + t(2)), ConSigno(t(3)), t(4), t(5), ConSigno(t(6)), t(7), BitConverter.ToUInt32(t, 8)))
            Case &H5
                Console.WriteLine(String.Format("SETINPUTMODE puerto {0} tipo &H{1:X2} modo &H{2:X2}", t(2) + 1, t(3), t(4)))
            Case &HB
                Console.WriteLine("GETBATTERYLEVEL")
                Dim r(2) As Byte
                Array.Copy(Numero(Val(ajustes("bateria")), 2), 0, r, 1, 2)
                Return r
            Case &HF
                Dim pedido(t(3) - 1) As Byte
                Array.Copy(t, 5, pedido, 0, t(3))
                Console.WriteLine(String.Format("LSWRITE puerto {0} pedido {1} leer {2}", t(2) + 1, BitConverter.ToString(pedido), t(4)))
                respuesta_i2c(t(2)) = ResponderI2C(t(2), pedido)
            Case &H10
                Console.WriteLine(String.Format("LSREAD puerto {0}: {1}", t(2) + 1, respuesta_i2c(t(2))))
                ' The data always holds one byte, whatever count the LSWRITE asked to read back
                ' (t(4)); a real brick returns as many data bytes as were asked for.
                Dim r(17) As Byte
                r(1) = 1
                r(2) = respuesta_i2c(t(2))
                Return r
            Case &H11
                Dim corriendo As Boolean = programa <> "" And Now < fin_programa
                Console.WriteLine("GETCURRENTPROGRAMNAME: " & If(corriendo, programa, "ninguno"))
                Dim r(20) As Byte
                If corriendo Then
                    Text.Encoding.ASCII.GetBytes(programa, 0, Math.Min(programa.Length, 19), r, 1)
                Else
                    r(0) = &HEC
                End If
                Return r
            Case &H180
                Dim archivo As String = Texto(t, 2)
                Console.WriteLine("OPEN READ " & archivo)
                If Not File.Exists(Path.Combine(carpeta, archivo)) Then Return {&H87, 0, 0, 0, 0, 0}
                abierto = File.ReadAllBytes(Path.Combine(carpeta, archivo))
                ' The handle is always 1 and the whole file is loaded at once, so only one file
                ' can be open; a real brick hands out a separate handle for each open file.
                Dim r() As Byte = {0, 1, 0, 0, 0, 0}
                Array.Copy(Numero(abierto.Length, 4), 0, r, 2, 4)
                Return r
            Case &H182
                ' The handle in t(2) is only echoed back, and every READ starts again from the
                ' file's first byte; on a real brick a READ goes on from where the last one on
                ' that handle stopped.
                Dim cuantos As Integer = If(abierto Is Nothing, 0, Math.Min(t(3) + 256 * t(4), abierto.Length))
                Console.WriteLine("READ " & cuantos & " bytes")
                Dim r(3 + cuantos) As Byte
                If abierto Is Nothing Then r(0) = &H83
                r(1) = t(2)
                Array.Copy(Numero(cuantos, 2), 0, r, 2, 2)
                If cuantos > 0 Then Array.Copy(abierto, 0, r, 4, cuantos)
                Return r
            Case &H184
                Console.WriteLine("CLOSE")
                abierto = Nothing
                Return {0, t(2)}
            Case &H188
                Console.WriteLine("GET FIRMWARE VERSION")
                Dim version() As String = ajustes("firmware").Split("."c)
                Return {0, 124, 1, CByte(version(1)), CByte(version(0))}
            Case &H198
                nombre = Texto(t, 2)
                Console.WriteLine("SET BRICK NAME " & nombre)
            Case Else
                Console.WriteLine(String.Format("telegrama &H{0:X2} &H{1:X2} sin atender", t(0), t(1)))
                Return {&HBE}
        End Select
        Return {0}
    End Function

    ''' <summary>
    ''' The robot's modules: on port 1 a request 30 gives the next temperature; on port 2 a
    ''' request 30 starts a tag read and 1 to 10 give its characters (0 with no tag); the sonar on
    ''' port 4 answers its distance.
    ''' </summary>
    Function ResponderI2C(ByVal p As Byte, ByVal pedido As Byte()) As Byte
        Dim tag As String = ajustes("tag")
        If p = 0 And pedido(0) = 30 Then
            Dim lista() As String = ajustes("temperaturas").Split(","c)
            turno_temperatura = turno_temperatura + 1
            Return CByte(lista((turno_temperatura - 1) Mod lista.Length))
        ElseIf p = 1 And pedido(0) = 30 Then
            Return If(tag = "", 0, 30)
        ElseIf p = 1 And pedido(0) >= 1 And pedido(0) <= 10 Then
            Return If(tag.Length < pedido(0), 0, Asc(tag(pedido(0) - 1)))
        ElseIf p = 3 And pedido.Length = 2 AndAlso pedido(0) = 2 And pedido(1) = &H42 Then
            Return CByte(ajustes("distancia"))
        End If
        Return 0
    End Function
End Module
