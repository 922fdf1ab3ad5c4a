''' <summary>
''' Firmware Update: the prompt, the password, the firmware window and the XModem transfer to
''' the display stand-in's loader, and the steps that refuse or fail.
''' </summary>
Public Class FirmwareTests
    Private ReadOnly f As frmMain = MainForm()
    Private ReadOnly m_Image() As Byte = Enumerable.Range(0, 300).Select(Function(i) CByte(i * 7 Mod 256)).ToArray()

    Public Sub New()
        Ui(Sub() f.MainFunctionTabPage.SelectedTab = f.Setting_TabPage)
    End Sub

    Private Function Opened(Of T As Form)() As T
        Wait(Function() Application.OpenForms.OfType(Of T)().Any(Function(x) x.Visible))
        Return Application.OpenForms.OfType(Of T)().First(Function(x) x.Visible)
    End Function

    Private Function OpenPasswordForm() As frmPassword
        f.BeginInvoke(New MethodInvoker(Sub() f.btnFirmwareUpdate.PerformClick()))
        Assert.StartsWith("Before updating the firmware", AnswerBox("Yes"))
        Return Opened(Of frmPassword)()
    End Function

    Private Function OpenFirmwareForm() As frmFirmwareUpdate
        Dim password As frmPassword = OpenPasswordForm()
        password.Invoke(Sub()
                            password.txtPassword.Text = "branovik"
                            password.btnInPasswordOK.PerformClick()
                        End Sub)
        Return Opened(Of frmFirmwareUpdate)()
    End Function

    Private Sub StartSend(ByVal window As frmFirmwareUpdate, ByVal file As String)
        window.BeginInvoke(New MethodInvoker(Sub()
                                                 window.txtFilePath.Text = file
                                                 window.btnSend.PerformClick()
                                             End Sub))
    End Sub

    Private Function Send(ByVal window As frmFirmwareUpdate, ByVal file As String) As String
        StartSend(window, file)
        Return AnswerOk(window)
    End Function

    ''' <summary>
    ''' Answers the firmware window's box with OK and waits until the send has given the buttons
    ''' back, so that the next click does not land on a disabled button.
    ''' </summary>
    Private Function AnswerOk(ByVal window As frmFirmwareUpdate) As String
        Dim text As String = AnswerBox("OK", 60)
        Wait(Function() CBool(window.Invoke(Function() window.btnClose.Enabled)))
        Return text
    End Function

    Private Function WriteImage(ByVal name As String) As String
        Dim file As String = Path.Combine(Path.GetTempPath(), name)
        IO.File.WriteAllBytes(file, m_Image)
        Return file
    End Function

    Private Sub AssertStandInReceivedTheImage()
        ' 300 bytes go out as three 128-byte blocks, the last padded with 1A.
        Assert.Equal(m_Image.Concat(Enumerable.Repeat(CByte(&H1A), 84)), IO.File.ReadAllBytes(ImagePath))
        IO.File.Delete(ImagePath)
    End Sub

    <Fact>
    Public Sub UpdateByChecksumAndByCrc()
        Ui(Sub() f.cobTransportSetting.Text = "E,7,1")
        Dim window As frmFirmwareUpdate = OpenFirmwareForm()
        Assert.Equal("N,8,1", Ui(Function() f.cobTransportSetting.Text))
        Assert.False(Ui(Function() f.Enabled))

        Assert.Equal("DownLoad Firmware Success!!", Send(window, WriteImage("dsp-test.BIN")))
        Assert.Equal({"XModem - Checksum", "Not Encripted - ZX"}, window.Invoke(Function() New String() {window.cobUpdateFirmwareProtocol.Text, window.cobFirmWareCode.Text}))
        AssertStandInReceivedTheImage()

        window.Invoke(Sub() window.cobUpdateFirmwareProtocol.Text = "XModem - CRC")
        StartSend(window, WriteImage("dsp-test.HEX"))
        Assert.Equal("UnKnow file type ! Are you sure update firmware?", AnswerBox("Yes"))
        Assert.Equal("DownLoad Firmware Success!!", AnswerOk(window))
        AssertStandInReceivedTheImage()

        window.Invoke(Sub() window.btnClose.PerformClick())
        Assert.True(Ui(Function() f.Enabled))
        ' The next firmware window starts in the folder last used.
        window = OpenFirmwareForm()
        Assert.Equal(Path.GetTempPath().TrimEnd("/"c), window.Invoke(Function() window.txtFilePath.Text))
        window.Invoke(Sub() window.btnClose.PerformClick())
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefusedAndCancelCloses()
        Dim password As frmPassword = OpenPasswordForm()
        password.BeginInvoke(New MethodInvoker(Sub()
                                                   password.txtPassword.Text = "GIGA"
                                                   password.btnInPasswordOK.PerformClick()
                                               End Sub))
        Assert.Equal("Invalid Password!", AnswerBox("OK"))
        Assert.True(password.Visible)
        password.Invoke(Sub() password.btnPassWordCancel.PerformClick())
        Assert.True(password.IsDisposed)
        Assert.True(Ui(Function() f.Enabled))
    End Sub

    <Fact>
    Public Sub MissingFileIsRefused()
        Dim window As frmFirmwareUpdate = OpenFirmwareForm()
        Assert.Equal("/tmp/no-such-firmware.BIN not exist!", Send(window, "/tmp/no-such-firmware.BIN"))
        window.Invoke(Sub() window.btnClose.PerformClick())
    End Sub

    ''' <summary>
    ''' Sends an image on the port named, closes the firmware window, points the Setting tab back at
    ''' the display stand-in and returns the text of the box that ended the send.
    ''' </summary>
    Private Function SendOn(ByVal port As String) As String
        Ui(Sub() f.cobComportSetting.Text = port)
        Dim window As frmFirmwareUpdate = OpenFirmwareForm()
        Dim text As String = Send(window, WriteImage("dsp-test.BIN"))
        window.Invoke(Sub() window.btnClose.PerformClick())
        UseDisplay()
        Return text
    End Function

    <Fact>
    Public Sub NoAnswerToTheLoadCommandStopsTheUpdate()
        ' The echoing line answers the load command and 'x' with themselves, never with '>'.
        Assert.Equal("FirmWareCode, Unknown Reply!! Load", SendOn(EchoPort))
    End Sub

    <Fact>
    Public Sub NoPromptAfterTheLastBlockFailsTheUpdate()
        ' LostPort's stand-in cannot store the image in a folder and leaves the line at the second 04.
        Assert.Equal("Firmware Update FAILED!! [ Message: ERR_RECEIVE_FAIL ]", SendOn(LostPort))
    End Sub

    <Fact>
    Public Sub CalCrcIsXModemCrc16AndCalBccTheSumModulo256()
        Dim update As UpdateFirmware = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(UpdateFirmware)), UpdateFirmware)
        Dim check() As Byte = Nothing
        update.CalCRC(Text.Encoding.ASCII.GetBytes("123456789"), check)
        Assert.Equal(New Byte() {&H31, &HC3}, check)
        update.CalBCC(New Byte() {&HF0, &H20, &H5}, check)
        Assert.Equal(New Byte() {&H15}, check)
    End Sub
End Class
