' Окно коэффициентов через MainForm программы и заглушку плотномера на паре псевдотерминалов
Public Class KoeffTests
    Implements IDisposable

    Private ReadOnly Forms As Плотномер804.My.MyProject.MyForms = Плотномер804.My.MyProject.Forms
    ''' <summary>
    ''' Each test instance gets its own path prefix, so socat's two link names, this prefix plus "a"
    ''' and plus "b", don't collide between tests.
    ''' </summary>
    Private ReadOnly Pty As String = "/tmp/test804-" & Guid.NewGuid().ToString("N")
    Private ReadOnly Line As Process = Start("socat", "pty,raw,echo=0,link=" & Pty & "a pty,raw,echo=0,link=" & Pty & "b")
    Private Device As Process
    Private Window As Плотномер804.Koeff

    Private Shared Function Start(ByVal file As String, ByVal args As String) As Process
        Return Process.Start(New ProcessStartInfo(file, args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
    End Function

    ' устройство на одном конце линии ({0} в его аргументах), порт программы - на другом
    Private Function OpenKoeff(ByVal address As Byte, ByVal file As String, ByVal args As String) As Плотномер804.Koeff
        ' socat creates the links asynchronously, so the device must not start until the "b" end
        ' exists.
        Do Until IO.File.Exists(Pty & "b")
            Threading.Thread.Sleep(50)
        Loop
        Device = Start(file, String.Format(args, Pty & "b"))
        ' The stub prints a line once its port is open, and the shell script echoes an empty line,
        ' so the program doesn't send a request before anyone listens.
        Device.StandardOutput.ReadLine()
        ' With address 2 the stub, which answers only address 1, stays silent.
        Forms.MainForm.Plotnost(0) = address
        Forms.MainForm.comPortDens.PortName = Pty & "a"
        Forms.MainForm.comPortDens.Open()
        Window = Forms.Koeff
        Window.Show()
        Return Window
    End Function

    <Fact>
    Sub ShowsTheEightCoefficientsAndCloses()
        Dim values() As Single = {1.5, -2.25, 3.125, -0.5, 1000.75, 0.25, -7, 12.5}
        ' Each Single spans two registers, so consecutive starts differ by two: 127 covers
        ' 127-128, 129 covers 129-130.
        Dim registers() As Integer = {127, 129, 131, 133, 135, 423, 425, 427}
        Dim k = OpenKoeff(1, "mono", "Device804.exe {0} " & String.Join(" ", registers.Select(Function(r, i) r & "=" & values(i).ToString(CultureInfo.InvariantCulture))))
        For i = 0 To 7
            Assert.Equal(values(i), CSng(k.DataGridView1.Rows(i).Cells(1).Value))
        Next
        k.Button1.PerformClick()
        Assert.True(k.IsDisposed)
    End Sub

    ' нет ответа или ответы короче кадра (22 и 14 байт)
    <Theory>
    <InlineData(2, "mono", "Device804.exe {0} 127=1.5 423=2.5")>
    <InlineData(1, "sh", "-c ""exec 3<>{0}; echo; head -c8 <&3; head -c22 /dev/zero >&3; head -c8 <&3; head -c14 /dev/zero >&3; exec sleep 99""")>
    Sub NoOrShortAnswerLeavesValuesEmpty(ByVal address As Integer, ByVal file As String, ByVal args As String)
        ' The shell device reads each 8-byte request, answers with 22 and then 14 zero bytes, and
        ' sleeps so the line stays open.
        Dim k = OpenKoeff(address, file, args)
        For i = 0 To 7
            Assert.Null(k.DataGridView1.Rows(i).Cells(1).Value)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Window?.Dispose()
        Forms.MainForm.comPortDens.Close()
        ' Device is Nothing if OpenKoeff never ran.
        Device?.Kill()
        Line.Kill()
    End Sub
End Class
