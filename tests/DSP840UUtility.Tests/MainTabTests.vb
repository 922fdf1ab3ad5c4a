''' <summary>
''' The Main(BRANOVIK) tab: A commands framed 04 01 &lt;letter&gt; ... 17 and answered 06 by the display.
''' </summary>
Public Class MainTabTests
    ''' <summary>
    ''' This is the shared main window. Tests that switch the Setting tab's port or rate call
    ''' UseDisplay or restore the port before they end.
    ''' </summary>
    Private ReadOnly f As frmMain = MainForm()

    Public Sub New()
        Ui(Sub() f.MainFunctionTabPage.SelectedTab = f.Main_BRANOVIK_TabPage)
    End Sub

    <Fact>
    Public Sub FirmwareVersionShowsTheDisplaysAnswer()
        ' A frames carry an ASCII command letter after 04 01; here 56 is 'V', and there are no
        ' parameters.
        Assert.Equal("04 01 56 17", Sent(Sub() f.btnSetFirmwareVersion.PerformClick()))
        ' The text the display answers with is written into txtFirmwareVersion.
        Assert.Equal("STAND-IN DISPLAY V1.0", Ui(Function() f.txtFirmwareVersion.Text))
        Assert.Equal("Get FirmwareVersion SUCCESS", Status())
    End Sub

    <Fact>
    Public Sub BaudRateAndParityReachTheSettingTabAfterTheAck()
        Ui(Sub()
               f.cobSelBaudRAte.Text = "9600"
               f.cobSelTransport.Text = "E,7,1"
           End Sub)
        ' After letter 42 ('B'), the baud choice and the parity choice follow as one parameter
        ' byte each, and the parity choice is 45 ('E').
        Assert.Equal("04 01 42 31 45 17", Sent(Sub() f.btnSetBaudRateTransport.PerformClick()))
        ' Only after the display acknowledges are the new values copied to the Setting tab, so
        ' later commands open the port at 9600 E,7,1.
        Assert.Equal({"9600", "E,7,1"}, Ui(Function() New String() {f.cobBaudRateSetting.Text, f.cobTransportSetting.Text}))
        Assert.Equal("Set BaudRate AND Parity SUCCESS", Status())
        Assert.Equal("04 01 56 17", Sent(Sub() f.btnSetFirmwareVersion.PerformClick()))
        Ui(Sub() f.MainFunctionTabPage.SelectedTab = f.Setting_TabPage)
        ' The 40 DB bytes from btnFullLightTube arrive as one log line.
        Assert.Equal(String.Join(" ", Enumerable.Repeat("DB", 40)), Sent(Sub() f.btnFullLightTube.PerformClick()))
        ' UseDisplay restores 19200 N,8,1 so that later tests reach the display at its usual
        ' settings.
        UseDisplay()
    End Sub

    <Fact>
    Public Sub WithoutAnAckTheSettingTabKeepsItsValues()
        Ui(Sub()
               ' The echo line answers with the command itself rather than 06, so there is no ack
               ' and the Setting tab keeps 19200.
               f.cobComportSetting.Text = EchoPort
               f.cobSelBaudRAte.Text = "4800"
           End Sub)
        ' Ui is used instead of Sent because nothing reaches the display's log on this port.
        Ui(Sub() f.btnSetBaudRateTransport.PerformClick())
        Assert.Equal("19200", Ui(Function() f.cobBaudRateSetting.Text))
        Assert.Equal("Set BaudRate AND Parity FAILURE", Status())
        UseDisplay()
    End Sub

    <Fact>
    Public Sub InternationalCode()
        Ui(Sub() f.cobSelNationCode.Text = "E- Greek")
        ' The "E- Greek" choice sends the parameter 3E after letter 49.
        Assert.Equal("04 01 49 3E 17", Sent(Sub() f.btnSetNationCode.PerformClick()))
        Assert.Equal("Set InterNation Code Table SUCCESS", Status())
    End Sub

    <Fact>
    Public Sub SaveViewMessageToLayer()
        Ui(Sub() f.nudSaveViewMsgToLayer.Value = 2)
        ' The layer number is sent as its ASCII digit: 2 becomes 32.
        Assert.Equal("04 01 53 32 17", Sent(Sub() f.btnSetMsgToLayer.PerformClick()))
        Assert.Equal("Save Msg To Layer SUCCESS", Status())
    End Sub

    <Fact>
    Public Sub CursorPosition()
        Ui(Sub() f.nudCursorPostion.Value = 10)
        ' The position is sent as 30 plus the value: 10 gives 3A.
        Assert.Equal("04 01 50 3A 17", Sent(Sub() f.btnSetCursorPostion.PerformClick()))
        Assert.Equal("Set Cursor Position SUCCESS", Status())
    End Sub

    <Fact>
    Public Sub ClearDisplayRange()
        Ui(Sub()
               f.nudDisplayRangeForm.Value = 3
               f.nudDisplayRangeTo.Value = 12
           End Sub)
        ' The same offset gives 3 → 33 and 12 → 3C.
        Assert.Equal("04 01 43 33 3C 17", Sent(Sub() f.btnDisplayRangeFormTo.PerformClick()))
        Assert.Equal("Clear Specific Display Area SUCCESS", Status())
    End Sub

    <Fact>
    Public Sub DisplaySavedDemoLayerAndMode()
        Ui(Sub()
               f.cobDisplayLayerMsg.Text = "Layer 2 + 3"
               f.cobDisplayMode.Text = "Mode 3 (Blinking)"
           End Sub)
        ' Mode 3 becomes 33 by that offset, and the "Layer 2 + 3" choice sends 36.
        Assert.Equal("04 01 44 36 33 17", Sent(Sub() f.btnSetDisplayLayerAndMode.PerformClick()))
        Assert.Equal("DEMO Save Msg SUCCESS", Status())
    End Sub

    <Fact>
    Public Sub SavedMessageAfterReboot()
        Ui(Sub() f.cobRebootShowMsg.Text = "Running")
        Assert.Equal("04 01 4F 31 17", Sent(Sub() f.btnSetRebootShowMsg.PerformClick()))
        Assert.Equal("Set Msg Mode Reboot SUCCESS", Status())
    End Sub

    <Fact>
    Public Sub PeripheralDevicePrinter()
        Ui(Sub() f.cobPerpheralDevice.Text = "Printer Off")
        ' The peripheral command goes out as 1B 53 rather than in an A frame.
        Assert.Equal("1B 53", Sent(Sub() f.btnSetPerpheralDevice.PerformClick()))
        Assert.Equal("Set BRANOVIK PeriPheral Device SUCCESS", Status())
    End Sub

    <Fact>
    Public Sub SendThenGetMessage()
        Ui(Sub() f.txtBRANOVIKMsg.Text = "HELLO")
        ' The message is sent as raw character bytes, not framed, and it is also copied into the
        ' Adv tab's txtEPSONMsg.
        Assert.Equal("48 45 4C 4C 4F", Sent(Sub() f.btnSendMsg.PerformClick()))
        Assert.Equal("HELLO", Ui(Function() f.txtEPSONMsg.Text))
        ' Clearing the box first shows that "HELLO" afterwards came from the display's answer.
        Ui(Sub() f.txtBRANOVIKMsg.Text = "")
        Assert.Equal("04 01 54 17", Sent(Sub() f.btnGetMsg.PerformClick()))
        Assert.Equal("HELLO", Ui(Function() f.txtBRANOVIKMsg.Text))
        Assert.Equal("Get Display View Msg SUCCESS", Status())
    End Sub

    <Fact>
    Public Sub GetMessageRefusesAnAnswerThatIsNotAFrame()
        ' The echoing line answers with the command itself, which starts with 04, not 01.
        Ui(Sub()
               f.cobComportSetting.Text = EchoPort
               f.txtBRANOVIKMsg.Text = "KEPT"
               f.btnGetMsg.PerformClick()
               f.cobComportSetting.Text = DisplayPort
           End Sub)
        Assert.Equal("KEPT", Ui(Function() f.txtBRANOVIKMsg.Text))
        Assert.Equal("Get Display View Msg FAILURE", Status())
    End Sub

    <Fact>
    Public Sub SwitchToGroupB()
        ' Group B sends 31 after 1B 5A, where Group A sends 30.
        Assert.Equal("1B 5A 31", Sent(Sub() f.btnSwitchtoGroupB.PerformClick()))
        Assert.Equal("Switch Group B SUCCESS", Status())
    End Sub
End Class
