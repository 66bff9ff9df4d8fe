' Заглушка плотномера 804: ведомое устройство Modbus RTU с адресом 1 на последовательном порту.
' Вызов: Device804 ПОРТ РЕГИСТР=ЗНАЧЕНИЕ ...; значение Single занимает два регистра с указанного,
' его четыре байта идут в порядке BitConverter. Отвечает на функцию 03, незаданные регистры - нули.
Module Device804

    Function Crc(ByVal frame As IEnumerable(Of Byte)) As Integer
        Crc = &HFFFF
        For Each b As Byte In frame
            Crc = Crc Xor b
            For j = 1 To 8
                Crc = If((Crc And 1) = 1, (Crc >> 1) Xor &HA001, Crc >> 1)
            Next
        Next
    End Function

    Sub Main(ByVal args() As String)
        ' байты регистров: регистр r - байты 2r и 2r+1
        Dim bytes As New Dictionary(Of Integer, Byte)
        For Each a In args.Skip(1)
            Dim p() As String = a.Split("="c)
            Dim value() As Byte = BitConverter.GetBytes(Single.Parse(p(1), CultureInfo.InvariantCulture))
            For k = 0 To 3
                bytes(CInt(p(0)) * 2 + k) = value(k)
            Next
        Next
        Dim port As New SerialPort(args(0))
        port.Open()
        Console.WriteLine("Плотномер 804 (заглушка) на " & args(0))
        Dim frame As New List(Of Byte)
        Do
            ' кадр запроса кончается паузой в приёме
            frame.Clear()
            port.ReadTimeout = SerialPort.InfiniteTimeout
            Try
                Do
                    frame.Add(CByte(port.ReadByte()))
                    port.ReadTimeout = 50
                Loop
            Catch ex As TimeoutException
            End Try
            ' чужой адрес, другая функция или неверная CRC - без ответа
            If frame.Count <> 8 OrElse frame(0) <> 1 OrElse frame(1) <> 3 OrElse
                Crc(frame.Take(6)) <> frame(6) + frame(7) * 256 Then Continue Do
            Dim start As Integer = frame(2) * 256 + frame(3), count As Integer = frame(4) * 256 + frame(5)
            Dim reply As New List(Of Byte) From {1, 3, CByte(count * 2)}
            For i = start * 2 To (start + count) * 2 - 1
                reply.Add(If(bytes.ContainsKey(i), bytes(i), CByte(0)))
            Next
            Dim c As Integer = Crc(reply)
            reply.Add(CByte(c And &HFF))
            reply.Add(CByte(c >> 8))
            port.Write(reply.ToArray(), 0, reply.Count)
        Loop
    End Sub
End Module
