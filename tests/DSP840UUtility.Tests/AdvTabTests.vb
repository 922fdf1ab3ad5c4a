''' <summary>
''' The Adv.(EPSON) tab: B commands, which the display does not answer.
''' </summary>
Public Class AdvTabTests
    ''' <summary>
    ''' Every test class gets the same running main window from MainForm, so control values set by
    ''' one test carry into later tests unless a test resets them.
    ''' </summary>
    Private ReadOnly f As frmMain = MainForm()

    Public Sub New()
        ' xUnit makes a new instance for each test, so this constructor puts every test on the
        ' Adv.(EPSON) tab before it clicks anything.
        Ui(Sub() f.MainFunctionTabPage.SelectedTab = f.Adv_EPSON_TabPage)
    End Sub

    <Fact>
    Public Sub DisplayMode()
        Ui(Sub() f.cobSelDisplayMode.Text = "vertical-scroll")
        ' Sent waits for one new line in the display's log and returns it as hex. The
        ' vertical-scroll choice logs the pair 1F 02.
        Assert.Equal("1F 02", Sent(Sub() f.btnSetDisplayMode.PerformClick()))
        Assert.Equal("Set Operation Display Mode (B) SUCCESS", Status())
    End Sub

    <Fact>
    Public Sub InternationalCharacterSet()
        ' The Greek selection is sent as 1B 52 followed by a single parameter byte.
        Ui(Sub() f.cobSelNationCharSet.Text = "Greek")
        Assert.Equal("1B 52 0E", Sent(Sub() f.btnSetNationCharSet.PerformClick()))
    End Sub

    <Fact>
    Public Sub CodePageAndBlink()
        ' Each numeric value goes out as one raw byte: 5 becomes 05 after 1B 74, and 200 becomes
        ' C8 after 1F 45.
        Ui(Sub()
               f.nudExpand.Value = 5
               f.nudBlink.Value = 200
           End Sub)
        Assert.Equal("1B 74 05", Sent(Sub() f.btnSetExpand.PerformClick()))
        Assert.Equal("1F 45 C8", Sent(Sub() f.btnSetBlink.PerformClick()))
        Assert.Equal("Set Blink Speed (B) SUCCESS", Status())
    End Sub

    <Fact>
    Public Sub OperationButtonsAndTheCaptionsThatFlip()
        Assert.Equal("1B 40", Sent(Sub() f.btnIni.PerformClick()))
        Assert.Equal("0C", Sent(Sub() f.btnClearScreen.PerformClick()))
        Assert.Equal("18", Sent(Sub() f.btnClearCursorLine.PerformClick()))
        Assert.Equal("1F 40", Sent(Sub() f.btnSelfTest.PerformClick()))
        ' btnReverseColor toggles. The first click sends 31 and changes the caption to "Color
        ' Reverse", and the second sends 30 and restores it. The test assumes the button starts in
        ' the off state, and it leaves the button that way for later tests.
        Assert.Equal("1F 72 31", Sent(Sub() f.btnReverseColor.PerformClick()))
        Assert.Equal("Color Reverse", Ui(Function() f.btnReverseColor.Text))
        Assert.Equal("1F 72 30", Sent(Sub() f.btnReverseColor.PerformClick()))
        Assert.Equal("Reverse Color", Ui(Function() f.btnReverseColor.Text))
        ' btnDisplayCursor follows the same toggle pattern as btnReverseColor, with 31 and then 30
        ' after 1F 43.
        Assert.Equal("1F 43 31", Sent(Sub() f.btnDisplayCursor.PerformClick()))
        Assert.Equal("Hide Cursor", Ui(Function() f.btnDisplayCursor.Text))
        Assert.Equal("1F 43 30", Sent(Sub() f.btnDisplayCursor.PerformClick()))
        Assert.Equal("Display Cursor", Ui(Function() f.btnDisplayCursor.Text))
    End Sub

    <Fact>
    Public Sub CursorButtons()
        Dim expected As New Dictionary(Of Button, String) From {
            {f.btnSetCursorHome, "0B"}, {f.btnSetCursorScreenLeft, "0D"}, {f.btnSetCursorScreenRight, "1F 0D"},
            {f.btnSetCursorScreenButton, "1F 42"}, {f.btnSetCursorMoveUp, "1F 0A"}, {f.btnSetCursorMoveDown, "0A"},
            {f.btnSetCursorMoveLeft, "08"}, {f.btnSetCursorMoveRight, "09"}}
        ' Each cursor button must log exactly one line, because Sent waits for one line by
        ' default.
        For Each pair As KeyValuePair(Of Button, String) In expected
            Assert.Equal(pair.Value, Sent(Sub() pair.Key.PerformClick()))
        Next
        Ui(Sub()
               f.nudRow.Value = 2
               f.nudCol.Value = 17
           End Sub)
        ' The column comes before the row: column 17 becomes 11 and row 2 becomes 02.
        Assert.Equal("1F 24 11 02", Sent(Sub() f.btnSetCursorPosition.PerformClick()))
    End Sub

    <Fact>
    Public Sub SendMessageAsTextOrAsHexPairs()
        Ui(Sub()
               f.cbASCII.Checked = False
               f.txtEPSONMsg.Text = "WORLD"
           End Sub)
        ' With cbASCII unchecked, the text is sent as its characters, one byte each.
        Assert.Equal("57 4F 52 4C 44", Sent(Sub() f.btnMsgSend.PerformClick()))
        Ui(Sub()
               ' With cbASCII checked, the text is read as hex pairs, and the status shows each
               ' byte as (&Hxx).
               f.cbASCII.Checked = True
               f.txtEPSONMsg.Text = "414243"
           End Sub)
        Assert.Equal("41 42 43", Sent(Sub() f.btnMsgSend.PerformClick()))
        Assert.Equal("Send ASCII:(&H41)(&H42)(&H43) is SUCCESS", Status())
        ' Unchecking cbASCII again leaves the shared window in text mode for later tests.
        Ui(Sub() f.cbASCII.Checked = False)
    End Sub

    <Fact>
    Public Sub HexPairsNameAnIllegalPairAndTakeAnOddLastDigit()
        Ui(Sub()
               f.cbASCII.Checked = True
               ' "41ZZ4" splits into 41, ZZ and a lone 4. ZZ is not hex, so a 00 byte is sent, the
               ' status leaves it out and names it as illegal. The odd last digit is read as 04
               ' and shown as &H4.
               f.txtEPSONMsg.Text = "41ZZ4"
           End Sub)
        ' The illegal pair's byte stays 0 and is still sent.
        Assert.Equal("41 00 04", Sent(Sub() f.btnMsgSend.PerformClick()))
        Assert.Equal("Send ASCII:(&H41)(&H4) is SUCCESS,but [&HZZ] is illegal!", Status())
        Ui(Sub() f.cbASCII.Checked = False)
    End Sub

    <Fact>
    Public Sub PeripheralDeviceIsSentWhenTheSelectionChanges()
        ' The test picks an index that differs from the current one so that a selection change
        ' fires. With three entries, (i+1) Mod 3 cycles 0→1→2→0, and the parameter byte is the
        ' index plus one: a current index of 2 gives index 0 and "1B 3D 01".
        Dim nextIndex As Integer = (Ui(Function() f.cobPeripheralDevice.SelectedIndex) + 1) Mod 3
        Assert.Equal("1B 3D 0" & (nextIndex + 1), Sent(Sub() f.cobPeripheralDevice.SelectedIndex = nextIndex))
        Assert.Equal("Set EPSON PeriPheral Device (B) SUCCESS", Status())
    End Sub

    <Fact>
    Public Sub SwitchToGroupA()
        ' Group A sends 30 after 1B 5A, where the Main tab's Group B button sends 31.
        Assert.Equal("1B 5A 30", Sent(Sub() f.btnSwitchGroupA.PerformClick()))
        Assert.Equal("Switch Group A (B) SUCCESS", Status())
    End Sub
End Class
