' Runs MainForm against a socat pty pair in a temporary folder named to the program by HUB485_DEV:
' Port is the program's end. The other end is held by the stand-in hub, or by the test itself,
' which then reads the program's frames with Receive and replies with Answer.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class HubPair
    Implements IDisposable
    Public Const HubId As String = "0123456789ABCDEF01234567"
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Public ReadOnly Port As String = Path.Combine(Folder, "ttyUSB0")
    Private ReadOnly Started As New List(Of Process)
    Private HubIn As FileStream
    Private HubOut As FileStream

    Public Sub New(ByVal withHub As Boolean)
        Dim hubEnd As String = Path.Combine(Folder, "hub")
        Directory.CreateDirectory(Folder)
        Environment.SetEnvironmentVariable("HUB485_DEV", Folder)
        Started.Add(Process.Start("socat", String.Format("pty,raw,echo=0,link={0} pty,raw,echo=0,link={1}", Port, hubEnd)))
        Assert.True(Threading.SpinWait.SpinUntil(Function() File.Exists(Port) AndAlso File.Exists(hubEnd), 10000))
        If withHub Then
            Started.Add(Process.Start("mono", String.Format("""{0}"" {1} {2}", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "HubStub.exe"), hubEnd, HubId)))
        Else
            HubIn = New FileStream(hubEnd, FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
            HubOut = New FileStream(hubEnd, FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
        End If
    End Sub

    ' Shows the form and opens the pair's port with its 打开串口 button.
    Public Shared Sub Open(ByVal form As MainForm)
        form.Show()
        form.BtOpenPort.PerformClick()
        Assert.Contains("打开成功", form.TBMsg.Text)
    End Sub

    ' Pumps the form's messages until its message box holds text, for at most ten seconds.
    Public Shared Function WaitFor(ByVal form As MainForm, ByVal text As String) As String
        Dim deadline As Date = Now.AddSeconds(10)
        Do Until form.TBMsg.Text.Contains(text) OrElse Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return form.TBMsg.Text
    End Function

    Public Function Receive(ByVal count As Integer) As Byte()
        Dim frame(count - 1) As Byte
        Dim got As Integer
        Do While got < count
            Dim reading = HubIn.ReadAsync(frame, got, count - got)
            Assert.True(reading.Wait(10000), "no frame reached the hub's end")
            got += reading.Result
        Loop
        Return frame
    End Function

    Public Sub Answer(ByVal reply() As Byte)
        HubOut.Write(reply, 0, reply.Length)
        HubOut.Flush()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        HubIn?.Dispose()
        HubOut?.Dispose()
        For Each running As Process In Started
            running.Kill()
            running.WaitForExit()
        Next
        Environment.SetEnvironmentVariable("HUB485_DEV", Nothing)
        Directory.Delete(Folder, True)
    End Sub
End Class
