Public Class MainForm

    ' адрес плотномера в сети Modbus
    Public Plotnost() As Byte = {1}

    ' открытие порта плотномера: имя порта - первый аргумент командной строки
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If My.Application.CommandLineArgs.Count > 0 Then comPortDens.PortName = My.Application.CommandLineArgs(0)
        comPortDens.Open()
    End Sub

    ' запрос с CRC-16 Modbus и чтение ответа; нет ответа - пустой массив
    Public Function Write_Read(ByVal Message() As Byte, ByVal port As SerialPort) As Byte()
        Dim crc As Integer = &HFFFF
        For Each b As Byte In Message
            crc = crc Xor b
            For j = 1 To 8
                crc = If((crc And 1) = 1, (crc >> 1) Xor &HA001, crc >> 1)
            Next
        Next
        Dim frame() As Byte = Message.Concat({CByte(crc And &HFF), CByte(crc >> 8)}).ToArray()
        port.DiscardInBuffer()
        port.Write(frame, 0, frame.Length)
        ' ответ ждём до таймаута, конец ответа - пауза в приёме
        Dim answer As New List(Of Byte)
        port.ReadTimeout = 1000
        Try
            Do
                answer.Add(CByte(port.ReadByte()))
                port.ReadTimeout = 100
            Loop
        Catch ex As TimeoutException
        End Try
        Return answer.ToArray()
    End Function

    ' окно коэффициентов
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Koeff.Show()
    End Sub
End Class
