Imports System.IO.Ports

''' <summary>
''' DSPClass's rules: RS232's settings string, its reads with and without an end byte, and DSPERR.
''' </summary>
Public Class DSPClassTests
    ''' <summary>
    ''' xUnit runs this constructor before each test, so each test begins with the echo line
    ''' drained.
    ''' </summary>
    Public Sub New()
        StartLines()
        ' Echoes of what the program sent and did not read wait on the line: take them first.
        Dim waiting(0) As Byte
        ' The result of Receive is discarded: on an empty line it returns ERR_RECEIVE_FAIL, as the
        ' last Receive test shows, and that outcome is acceptable here.
        Call New DSPClass.RS232(EchoPort, 19200, Parity.None, 8, StopBits.One).Receive(waiting)
    End Sub

    ''' <summary>
    ''' The setting string is parity letter, data bits and stop bits. In these cases X reads as
    ''' Space and 9 reads as OnePointFive.
    ''' </summary>
    <Theory>
    <InlineData("E,7,2", Parity.Even, 7, StopBits.Two)>
    <InlineData("M,8,1", Parity.Mark, 8, StopBits.One)>
    <InlineData("X,8,9", Parity.Space, 8, StopBits.OnePointFive)>
    Public Sub ChangeSettingReadsParityDataBitsAndStopBits(ByVal setting As String, ByVal parity As Parity, ByVal dataBits As Integer, ByVal stopBits As StopBits)
        Dim line As New DSPClass.RS232(EchoPort, 19200, Parity.None, 8, StopBits.One)
        line.ChangeSetting(setting)
        ' SerialPortOf reads the private m_rs232 field, so the test checks the settings actually
        ' applied to the port rather than the string.
        Dim port As SerialPort = SerialPortOf(line)
        Assert.Equal({CInt(parity), dataBits, CInt(stopBits)}, {CInt(port.Parity), port.DataBits, CInt(port.StopBits)})
    End Sub

    <Fact>
    Public Sub ReceiveWithoutAnEndByteTakesWhatArrives()
        Dim line As New DSPClass.RS232(EchoPort, 19200, Parity.None, 8, StopBits.One)
        Dim reply(0) As Byte
        Dim offset As Integer = 0
        ' The echo line returns exactly the bytes sent, so the one-byte reply array comes back
        ' grown to three.
        Assert.Equal(DSPClass.DSPERR.SUCCESS, line.TransferCommandAndReply(New Byte() {&H41, &H42, &H43}, reply, offset))
        Assert.Equal(New Byte() {&H41, &H42, &H43}, reply)
        ' offset comes back as the index of the last byte.
        Assert.Equal(2, offset)
    End Sub

    <Fact>
    Public Sub ReceiveWithAnEndByteNeedsIt()
        Dim line As New DSPClass.RS232(EchoPort, 19200, Parity.None, 8, StopBits.One)
        Dim reply(0) As Byte
        ' With end byte 06, the first reply contains it and succeeds. The second echo lacks it, so
        ' the read fails even though bytes did arrive.
        Assert.Equal(DSPClass.DSPERR.SUCCESS, line.TransferCommandAndReply(New Byte() {&H41, &H6, &H42}, reply, 0, 5, &H6))
        Assert.Equal(DSPClass.DSPERR.ERR_RECEIVE_FAIL, line.TransferCommandAndReply(New Byte() {&H41, &H42}, reply, 0, 5, &H6))
    End Sub

    <Fact>
    Public Sub ReceiveWithNoAnswerFails()
        Dim line As New DSPClass.RS232(EchoPort, 19200, Parity.None, 8, StopBits.One)
        Dim reply(0) As Byte
        ' Nothing was sent, so nothing is echoed and Receive reports a failure.
        Assert.Equal(DSPClass.DSPERR.ERR_RECEIVE_FAIL, line.Receive(reply))
    End Sub

    <Theory>
    <InlineData(0L, "SUCCESS")>
    <InlineData(-3L, "ERR_TIMEOUT")>
    <InlineData(5L, "ERR_UNKNOWN")>
    <InlineData(4294967296L, "ERR_UNKNOWN")>
    Public Sub ErrorMessageNamesTheCode(ByVal code As Long, ByVal name As String)
        ' Unmapped codes such as 5, and values beyond Int32 such as 2^32, both name ERR_UNKNOWN.
        Assert.Equal(name, DSPClass.DSPERR.ErrorMessage(code))
    End Sub
End Class
