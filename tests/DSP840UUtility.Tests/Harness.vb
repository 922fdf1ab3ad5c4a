<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Joins the tests to the program the way a user runs it: the display stand-in behind socat on
''' DisplayPort, a line that echoes what it receives on EchoPort, a display stand-in on LostPort
''' that leaves the line when it cannot store a firmware image, and the program started through its
''' own entry point on a thread of its own, driven through Invoke.
''' </summary>
Public Module Harness
    Public Const DisplayPort As String = "/dev/ttyUSB0"
    Public Const EchoPort As String = "/dev/ttyUSB1"
    Public Const LostPort As String = "/dev/ttyUSB2"
    Public ReadOnly ImagePath As String = Path.Combine(Path.GetTempPath(), "dsp-standin-image.bin")
    Private ReadOnly m_Log As New List(Of String)
    Private m_Lines As List(Of Process)
    Private m_Form As frmMain

    Public Sub StartLines()
        If m_Lines IsNot Nothing Then Return
        Dim root As String = GetType(Harness).Assembly.Location
        Do Until Directory.Exists(Path.Combine(root, "stubs"))
            root = Path.GetDirectoryName(root.TrimEnd("/"c))
        Loop
        Dim standIn As String = Path.Combine(root, "stubs", "bin", "DisplayStandIn.exe")
        m_Lines = New List(Of Process) From {StartLine(DisplayPort, "EXEC:mono " & standIn & " " & ImagePath), StartLine(EchoPort, "EXEC:cat"), StartLine(LostPort, "EXEC:mono " & standIn & " " & Path.GetTempPath())}
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub()
                                                           m_Lines.ForEach(Sub(line) If Not line.HasExited Then line.Kill())
                                                           File.Delete(DisplayPort)
                                                           File.Delete(EchoPort)
                                                       End Sub
        Wait(Function() File.Exists(DisplayPort) AndAlso File.Exists(EchoPort) AndAlso File.Exists(LostPort))
    End Sub

    Private Function StartLine(ByVal port As String, ByVal farEnd As String) As Process
        Dim info As New ProcessStartInfo("socat", "pty,raw,echo=0,link=" & port & " """ & farEnd & """")
        info.UseShellExecute = False
        info.RedirectStandardError = True
        Dim line As Process = Process.Start(info)
        AddHandler line.ErrorDataReceived, Sub(sender, e)
                                               If e.Data Is Nothing Then Return
                                               SyncLock m_Log
                                                   m_Log.Add(e.Data)
                                               End SyncLock
                                           End Sub
        line.BeginErrorReadLine()
        Return line
    End Function

    Public Sub Wait(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 10)
        Dim limit As DateTime = DateTime.Now.AddSeconds(seconds)
        Do Until condition()
            If DateTime.Now > limit Then Throw New TimeoutException("Display stand-in log: " & String.Join(" | ", m_Log))
            Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' The running main window; when there is none, the program is started as a user starts it.
    ''' The first start picks the display stand-in's port at 19200 N,8,1, later ones keep the saved
    ''' settings.
    ''' </summary>
    Public Function MainForm() As frmMain
        StartLines()
        If m_Form IsNot Nothing AndAlso Not m_Form.IsDisposed Then Return m_Form
        Dim first As Boolean = m_Form Is Nothing
        Dim program As New Thread(Sub() GetType(frmMain).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}}))
        program.IsBackground = True
        program.SetApartmentState(ApartmentState.STA)
        program.Start()
        ' bRunFun is set last in Load.
        Dim loaded As Reflection.FieldInfo = GetType(frmMain).GetField("bRunFun", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim started As Func(Of frmMain, Boolean) = Function(f) f IsNot m_Form AndAlso CBool(loaded.GetValue(f))
        Wait(Function() Application.OpenForms.OfType(Of frmMain)().Any(started))
        m_Form = Application.OpenForms.OfType(Of frmMain)().First(started)
        If first Then UseDisplay()
        Return m_Form
    End Function

    ''' <summary>
    ''' Points the Setting tab at the display stand-in: its port, at 19200 and N,8,1.
    ''' </summary>
    Public Sub UseDisplay()
        Ui(Sub()
               m_Form.cobComportSetting.Text = DisplayPort
               m_Form.cobBaudRateSetting.Text = "19200"
               m_Form.cobTransportSetting.Text = "N,8,1"
           End Sub)
    End Sub

    ''' <summary>
    ''' The model that frmMain_Load made, and the serial port behind an RS232.
    ''' </summary>
    Public Function Model() As DSPModel
        Return CType(GetType(frmMain).GetField("Display", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(MainForm()), DSPModel)
    End Function

    Public Function SerialPortOf(ByVal line As DSPClass.RS232) As IO.Ports.SerialPort
        Return CType(GetType(DSPClass.RS232).GetField("m_rs232", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(line), IO.Ports.SerialPort)
    End Function

    Public Sub Ui(ByVal action As Action)
        MainForm().Invoke(action)
    End Sub

    Public Function Ui(Of T)(ByVal getter As Func(Of T)) As T
        Return CType(MainForm().Invoke(getter), T)
    End Function

    ''' <summary>
    ''' Runs a user's action on the window and returns the commands that the display stand-in
    ''' logged for it, one hex line each, joined by " | ".
    ''' </summary>
    Public Function Sent(ByVal action As Action, Optional ByVal lines As Integer = 1) As String
        Dim before As Integer = LogCount()
        Ui(action)
        Wait(Function() LogCount() >= before + lines, 5)
        SyncLock m_Log
            Return String.Join(" | ", m_Log.Skip(before))
        End SyncLock
    End Function

    Private Function LogCount() As Integer
        SyncLock m_Log
            Return m_Log.Count
        End SyncLock
    End Function

    Public Function Status() As String
        Return Ui(Function() MainForm().txtStatus.Text)
    End Function

    ''' <summary>
    ''' Waits for the program's message box, answers it with the button named and returns its text.
    ''' </summary>
    Public Function AnswerBox(ByVal answer As String, Optional ByVal seconds As Integer = 30) As String
        Dim box As Form = Nothing
        Wait(Function()
                 box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.Visible)
                 Return box IsNot Nothing
             End Function, seconds)
        Dim text As String = CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
        box.Invoke(Sub() box.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = answer).PerformClick())
        Wait(Function() box.IsDisposed OrElse Not box.Visible)
        Return text
    End Function
End Module
