''' <summary>
''' Tests the Setting tab of the main form. Every form access goes through Ui. Choosing port, baud
''' rate and transport in the combos reconfigures the model's serial port. Closing the form saves
''' those choices for the next form instance. The full-light button sends a fixed byte pattern. The
''' constructor selects the Setting tab before each test runs.
''' </summary>
Public Class SettingTabTests
    Public Sub New()
        Ui(Sub() MainForm().MainFunctionTabPage.SelectedTab = MainForm().Setting_TabPage)
    End Sub

    <Fact>
    Public Sub CombosSetThePortThatEverySendUses()
        Dim f As frmMain = MainForm()
        Ui(Sub() f.btnRefresh.PerformClick())
        Assert.Contains(EchoPort, Ui(Function() f.cobComportSetting.Items.Cast(Of String)().ToArray()))
        Ui(Sub()
               f.cobComportSetting.Text = DisplayPort
               f.cobBaudRateSetting.Text = "4800"
               f.cobTransportSetting.Text = "O,7,1"
           End Sub)
        ' Reads the model's non-public m_SP field by reflection, casts it to DSPClass.RS232 and
        ' gets its serial port through SerialPortOf.
        Dim port As IO.Ports.SerialPort = SerialPortOf(CType(GetType(DSPModel).GetField("m_SP", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Model()), DSPClass.RS232))
        Assert.Equal(DisplayPort, port.PortName)
        Assert.Equal(4800, port.BaudRate)
        ' The transport text "O,7,1" is checked as Odd parity and 7 data bits; the last field is
        ' not asserted.
        Assert.Equal(IO.Ports.Parity.Odd, port.Parity)
        Assert.Equal(7, port.DataBits)
        UseDisplay()
    End Sub

    <Fact>
    Public Sub ClosingSavesTheSettingsThatTheNextStartShows()
        Dim f As frmMain = MainForm()
        Ui(Sub()
               f.cobComportSetting.Text = EchoPort
               f.cobBaudRateSetting.Text = "2400"
               f.cobTransportSetting.Text = "E,7,1"
               f.Close()
           End Sub)
        ' Waiting for disposal makes MainForm() return a new form, which the next assertion
        ' requires.
        Wait(Function() f.IsDisposed)
        Dim again As frmMain = MainForm()
        Assert.NotSame(f, again)
        Assert.Equal({EchoPort, "2400", "E,7,1"}, Ui(Function() New String() {again.cobComportSetting.Text, again.cobBaudRateSetting.Text, again.cobTransportSetting.Text}))
        UseDisplay()
    End Sub

    <Fact>
    Public Sub FullyLightTheTube()
        Dim f As frmMain = MainForm()
        ' Expects 40 repetitions of DB joined by single spaces.
        Assert.Equal(String.Join(" ", Enumerable.Repeat("DB", 40)), Sent(Sub() f.btnFullLightTube.PerformClick()))
        Assert.Equal("Full Light the Tube SUCCESS", Status())
    End Sub
End Class
