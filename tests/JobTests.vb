' One test for each job of MainForm, through its own buttons and Sp1.
Public Class JobTests
    <Fact>
    Public Sub StartListsThePortsOrSaysThereAreNone()
        ' The pair points HUB485_DEV at its folder, so the listed ports include its ttyUSB0 link.
        Using pair As New HubPair(False), form As New MainForm
            form.Show()
            Assert.Contains(pair.Port, form.LBSport.Items.Cast(Of String)())
        End Using
        ' The pair's Dispose cleared HUB485_DEV; pointing it at an empty folder makes the port
        ' list come up empty.
        Dim empty As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Environment.SetEnvironmentVariable("HUB485_DEV", empty)
        Using form As New MainForm
            form.Show()
            Assert.Equal("本计算机没串口!", form.TBMsg.Text)
            Assert.False(form.BtScanDevice.Enabled OrElse form.BtWriteConfig.Enabled OrElse form.BtReadConfig.Enabled)
        End Using
        ' Cleared so GetPortNames falls back to /dev; the folder stayed empty, so a plain Delete
        ' removes it.
        Environment.SetEnvironmentVariable("HUB485_DEV", Nothing)
        Directory.Delete(empty)
    End Sub

    <Fact>
    Public Sub OpenThenCloseThePortAndFailOnAGonePort()
        Using pair As New HubPair(False), form As New MainForm
            HubPair.Open(form)
            Assert.Equal(pair.Port & "打开成功", form.TBMsg.Text)
            Assert.True(form.BtScanDevice.Enabled AndAlso form.BtWriteConfig.Enabled AndAlso form.BtReadConfig.Enabled AndAlso form.BtReset.Enabled)
            ' A second click on the same button closes the port that is open.
            form.BtOpenPort.PerformClick()
            Assert.Equal("请选择端口打开" & vbCrLf, form.TBMsg.Text)
            Assert.False(form.Sp1.IsOpen OrElse form.BtScanDevice.Enabled)
            ' With socat's link gone, opening Port as a file fails, so the button reports the
            ' error and the jobs stay disabled.
            File.Delete(pair.Port)
            form.BtOpenPort.PerformClick()
            Assert.EndsWith("打开串口错误,请选择正确的端口打开!" & vbCrLf, form.TBMsg.Text)
            Assert.False(form.BtScanDevice.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ScanShowsTheHubsId()
        Using pair As New HubPair(True), form As New MainForm
            HubPair.Open(form)
            form.BtScanDevice.PerformClick()
            ' HubStub answers with the 12 bytes of HubId, which the form shows as two hex digits
            ' each, separated by spaces.
            Assert.Contains("扫描到 485集线器 ID=" & vbCrLf & "01 23 45 67 89 AB CD EF 01 23 45 67", HubPair.WaitFor(form, "扫描到"))
        End Using
    End Sub

    <Fact>
    Public Sub WriteConfigThenReadItBack()
        Using pair As New HubPair(True), form As New MainForm
            HubPair.Open(form)
            ' Only port 2's data bits, port 5's parity and the timeout change; port 3 stays at its
            ' defaults as a control.
            form.SportConfig2.CBDataBit.SelectedIndex = 1
            form.SportConfig5.CBCheckBit.SelectedIndex = 1
            form.NUDOverTicks.Value = 300
            form.BtWriteConfig.PerformClick()
            Assert.Contains("写配置成功", HubPair.WaitFor(form, "写配置"))
            ' The controls are moved away from the written values, so the checks below pass only
            ' if the read reply restores them.
            form.SportConfig2.CBDataBit.SelectedIndex = 0
            form.SportConfig5.CBCheckBit.SelectedIndex = 0
            form.SportConfig5.CBDataBit.SelectedIndex = 0
            form.NUDOverTicks.Value = 100
            form.BtReadConfig.PerformClick()
            Assert.Contains("读取配置成功", HubPair.WaitFor(form, "读取配置成功"))
            ' Port 5 reads back 9Bits although only its parity was set, because GetConfigData
            ' forces nine bits when a parity is chosen.
            Assert.Equal({"9Bits", "无", "8Bits", "无", "9Bits", "奇校验"},
                         {form.SportConfig2.CBDataBit.Text, form.SportConfig2.CBCheckBit.Text,
                          form.SportConfig3.CBDataBit.Text, form.SportConfig3.CBCheckBit.Text,
                          form.SportConfig5.CBDataBit.Text, form.SportConfig5.CBCheckBit.Text})
            Assert.Equal(300D, form.NUDOverTicks.Value)
        End Using
    End Sub

    <Fact>
    Public Sub ResetSendsItsFrameAndTakesTheOneByteReply()
        Using pair As New HubPair(False), form As New MainForm
            HubPair.Open(form)
            form.BtReset.PerformClick()
            ' 4 + 0 + &HF3 = &HF7, and &HF7 Xor &HA5 = &H52; the reply is the lone byte &HA5, not
            ' a framed answer.
            Assert.Equal(New Byte() {4, 0, &HF3, &H52}, pair.Receive(4))
            pair.Answer(New Byte() {&HA5})
            Assert.Equal("复位 485集线器" & vbCrLf, HubPair.WaitFor(form, vbCrLf))
        End Using
    End Sub

    <Fact>
    Public Sub DataBitsButtonOpensTheDialogModally()
        Using form As New MainForm
            form.Show()
            Dim modal As Boolean
            ' PerformClick blocks while a modal dialog runs, so this timer, ticking in the
            ' dialog's message loop, finds the dialog, notes Modal and closes it.
            Dim closer As New Timer With {.Interval = 100}
            AddHandler closer.Tick, Sub()
                                        For Each dialog As DataBisForm In Application.OpenForms.OfType(Of DataBisForm)().ToList()
                                            ' Stopped first so a later tick cannot click the
                                            ' closing dialog again.
                                            closer.Stop()
                                            modal = dialog.Modal
                                            dialog.BtOK.PerformClick()
                                        Next
                                    End Sub
            closer.Start()
            form.BtDataBits.PerformClick()
            closer.Dispose()
            Assert.True(modal)
            Assert.Empty(Application.OpenForms.OfType(Of DataBisForm)())
        End Using
    End Sub
End Class
