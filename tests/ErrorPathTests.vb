' The error paths of the hub jobs, with the test answering on the pair in the hub's place.
Public Class ErrorPathTests
    <Fact>
    Public Sub NoReplyIsReported()
        ' Nothing reads or answers on the hub's end, so the scan frame gets no reply at all.
        Using pair As New HubPair(False), form As New MainForm
            HubPair.Open(form)
            form.BtScanDevice.PerformClick()
            Assert.Contains("通信无返回.请检查通信端口和线路是否正确", HubPair.WaitFor(form, "通信无返回"))
        End Using
    End Sub

    <Fact>
    Public Sub ReplyWithAWrongChecksumIsIgnored()
        Using pair As New HubPair(False), form As New MainForm
            HubPair.Open(form)
            form.BtScanDevice.PerformClick()
            pair.Receive(4)
            Dim reply(15) As Byte
            reply(0) = 16
            reply(2) = &HF0
            ' Only the length and the command are set, so the sum is 16 + 240 = 256, which is 0
            ' modulo 256; the right checksum would be &HA5, and Xor 1 makes it &HA4.
            reply(15) = (GetCheckSum(reply, 15) Xor &HA5) Xor 1
            pair.Answer(reply)
            Assert.DoesNotContain("扫描到", HubPair.WaitFor(form, vbCrLf & vbCrLf))
            Assert.EndsWith(vbCrLf & vbCrLf, form.TBMsg.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DifferingWriteEchoFails()
        Using pair As New HubPair(False), form As New MainForm
            HubPair.Open(form)
            form.BtWriteConfig.PerformClick()
            Dim echo() As Byte = pair.Receive(38)
            ' Flipping a data bit and then recomputing the checksum keeps the frame valid, so only
            ' the compare of the echo with the sent data can fail.
            echo(3) = echo(3) Xor 1
            echo(37) = GetCheckSum(echo, 37) Xor &HA5
            pair.Answer(echo)
            Assert.Contains("写配置失败", HubPair.WaitFor(form, "写配置"))
        End Using
    End Sub
End Class
