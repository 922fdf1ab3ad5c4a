' Drives one serial port through a wrapped SerialPort whose settings the setters change.
' TransferCommand writes bytes, while TransferCommandAndReply writes and then hands off to
' Receive, which polls the input buffer into a growing byte array. Each call opens the port on
' demand through COMOpen. After the exchange, isPortClose closes the port unless m_KeepWorking
' (set by KeepPortOpen) or m_KeepRead (set by CheckKeepRead when an extra poll still finds data)
' keeps it open. Failures come back as DSPERR codes rather than exceptions.
Imports System
Imports System.Collections
Imports System.IO.Ports

''' <summary>
''' Serial / RS-232 Communication Class
''' </summary>
Public Class RS232
    'For serial communication
    Private m_rs232 As SerialPort
    'Flags
    Private m_KeepRead As Boolean = False
    Private m_KeepWorking As Boolean = False
    ''' <summary>
    ''' True except while CheckKeepRead runs its nested Receive, so that nested call does one poll
    ''' and leaves the loop instead of recursing again.
    ''' </summary>
    Private m_ChecKing As Boolean = True

    ''' <summary>
    ''' Uses the first name from GetPortName's sorted list at 19200 baud, 8N1. With no ports
    ''' present, indexing the empty array raises an exception.
    ''' </summary>
    Public Sub New()
        'First port
        Me.m_rs232 = New SerialPort(GetPortName()(0), 19200, Parity.None, 8, StopBits.One)
    End Sub
    'Instantiation
    Sub New(ByVal sPortName As String, ByVal iBaudRate As Integer, _
            ByVal Paritys As Parity, ByVal iDataBit As Integer, _
            ByVal Stopbit As StopBits)
        Me.m_rs232 = New SerialPort(sPortName, iBaudRate, Paritys, iDataBit, Stopbit)
    End Sub

    'Change Baudrate
    Sub setBaudRate(ByVal newBaudRate As Integer)
        Me.m_rs232.BaudRate = newBaudRate
    End Sub
    'Change Parity
    Sub setParity(ByVal newParity As Parity)
        Me.m_rs232.Parity = newParity
    End Sub
    'Change all settings
    ' i.e. Change All setting(newSetting) 
    Sub ChangeSetting(ByVal newSetting As String)
        Dim parity As String
        Dim data As Integer
        Dim stop1 As Integer
        parity = newSetting.Chars(0)
        data = Val(newSetting.Chars(2))
        stop1 = Val(newSetting.Chars(4))
        Select Case parity
            Case "N"
                Me.setParity(System.IO.Ports.Parity.None)
            Case "O"
                Me.setParity(System.IO.Ports.Parity.Odd)
            Case "E"
                Me.setParity(System.IO.Ports.Parity.Even)
            Case "M"
                Me.setParity(System.IO.Ports.Parity.Mark)
            ' Any letter other than N, O, E or M selects Space parity.
            Case Else
                Me.setParity(System.IO.Ports.Parity.Space)
        End Select
        Me.setDataBit(data)
        Select Case stop1
            Case 0
                Me.setStopBit(System.IO.Ports.StopBits.None)
            Case 1
                Me.setStopBit(System.IO.Ports.StopBits.One)
            Case 2
                Me.setStopBit(System.IO.Ports.StopBits.Two)
            ' A non-digit reads as 0 through Val and so selects None, while digits above 2 select
            ' OnePointFive.
            Case Else
                Me.setStopBit(System.IO.Ports.StopBits.OnePointFive)
        End Select
    End Sub
    'Open port
    Sub KeepPortOpen()
        ' Setting this flag keeps isPortClose from closing the port after each transfer until
        ' COMClose clears it.
        Me.m_KeepWorking = True
        Me.COMOpen()
    End Sub
    'Change data bit
    Sub setDataBit(ByVal newDataBits As Integer)
        Me.m_rs232.DataBits = newDataBits
    End Sub
    'Change stop bit
    Sub setStopBit(ByVal newStopBits As StopBits)
        Me.m_rs232.StopBits = newStopBits
    End Sub
    'Change Portname
    Sub setPortName(ByVal newPortName As String)
        Me.m_rs232.PortName = newPortName
    End Sub
    'Get port name
    Function GetPortName() As String()
        Dim arrComList As New ArrayList()
        Dim strPortName As String
        For Each strPortName In SerialPort.GetPortNames
            arrComList.Add(strPortName)
        Next
        ' ArrayList.Sort compares the names as strings, so COM10 sorts before COM2.
        arrComList.Sort()
        GetPortName = CType(arrComList.ToArray(GetType(String)), String())
    End Function

    'Close port
    Sub COMClose()
        ' Both keep flags are cleared only when the port is actually open.
        If Me.m_rs232.IsOpen Then
            Me.m_KeepWorking = False
            Me.m_KeepRead = False
            Me.m_rs232.Close()
        End If
    End Sub
    'Open port
    Sub COMOpen()
        If Not Me.m_rs232.IsOpen Then
            Me.m_rs232.Open()
        End If
    End Sub

    'Send command. Returns port information
    Function TransferCommand(ByRef bCmd As Byte()) As Integer
        ' Any exception, including a write that exceeds the 100 ms timeout, closes the port and is
        ' reported as ERR_PORT_OPEN_FAILED.
        Try
            'Open port
            Me.COMOpen()
            'Timeout value  
            Me.m_rs232.WriteTimeout = 100
            'Send serial command
            Me.m_rs232.Write(bCmd, 0, bCmd.Length)
            'Close port
            Me.isPortClose()
            Return DSPClass.DSPERR.SUCCESS
        Catch ex As Exception
            If Me.m_rs232.IsOpen Then Me.m_rs232.Close()
            Return DSPClass.DSPERR.ERR_PORT_OPEN_FAILED
        End Try
    End Function

    'Port returns information
    Function TransferCommandAndReply(ByRef bCmd As Byte(), ByRef bReceive As Byte(), _
                                     Optional ByRef offset As Integer = 0, Optional ByVal MaxRead As Integer = 5, _
                                     Optional ByVal EndChar As Byte = 0) As Integer
        ' Leaves the port open after writing and lets Receive decide whether to close it. Receive
        ' catches its own errors, so only open or write failures reach this handler.
        Try
            'Open port
            Me.COMOpen()
            'Timeout value  
            Me.m_rs232.WriteTimeout = 100
            'Send serial command
            Me.m_rs232.Write(bCmd, 0, bCmd.Length)

            'Returns serial information  
            Return Me.Receive(bReceive, offset, MaxRead, EndChar)
        Catch ex As Exception
            If Me.m_rs232.IsOpen Then Me.m_rs232.Close()
            Return DSPClass.DSPERR.ERR_PORT_OPEN_FAILED
        End Try
    End Function

    'Returns port information
    Function Receive(ByRef bReceive As Byte(), Optional ByRef offset As Integer = 0, _
                    Optional ByVal MaxRead As Integer = 5, Optional ByVal EndChar As Byte = 0) As Integer
        'Initialization
        Dim lRcvLen As Long = 0, lPtrLen As Long = 0, PortToRead As Long = 0
        ' offset is both input and output: reading starts there, and offset_old lets the end check
        ' tell whether anything arrived in this call.
        Dim readStart As Integer = 0, offset_old As Integer = offset

        Dim bEndCharFound As Boolean = False
        Dim iReceiveStat As Integer = 0
        ' Kept so that, with no end character, each poll that brings data restores the full count
        ' of allowed empty polls.
        Dim MaxRead_Old As Integer = MaxRead

        'Clear receive buffer
        If offset = 0 Then
            ' Only a fresh read clears the buffer; continuing at a non-zero offset keeps earlier
            ' bytes.
            Array.Clear(bReceive, 0, bReceive.Length)
        End If

        Try
            'Open port
            Me.COMOpen()

            Do
                'Ensure there is a time delay  
                System.Threading.Thread.Sleep(50)
                Me.m_rs232.ReadTimeout = 200
                PortToRead = Me.m_rs232.BytesToRead
                If PortToRead > 0 Then
                    lRcvLen = bReceive.Length - 1
                    ' Index of the last byte this read could fill. For example, a 10-byte buffer
                    ' (upper bound 9) at offset 8 with 5 bytes waiting gives 12, so the array
                    ' grows to 13 elements with its contents kept.
                    lPtrLen = offset + PortToRead - 1
                    If lPtrLen > lRcvLen Then
                        ReDim Preserve bReceive(lPtrLen)
                    End If
                    readStart = offset
                    'read port data
                    offset = offset + Me.m_rs232.Read(bReceive, offset, PortToRead)
                    If EndChar <> 0 Then
                        ' Only the bytes added by this read are scanned. If none were read, offset
                        ' - 1 is below readStart and Findkey returns False.
                        If Findkey(bReceive, EndChar, readStart, offset - 1) Then
                            bEndCharFound = True
                            MaxRead = 0
                        Else
                            ' With an end character, every poll that lacks it, empty or not, uses
                            ' up one of MaxRead's attempts.
                            If MaxRead > 0 Then MaxRead = MaxRead - 1
                        End If
                    Else
                        ' Without an end character, reading continues until MaxRead consecutive
                        ' empty polls. With the default 5, that is roughly 250 ms of silence after
                        ' the last byte.
                        MaxRead = MaxRead_Old
                    End If
                ElseIf PortToRead <= 0 And MaxRead > 0 Then
                    MaxRead = MaxRead - 1
                End If

                If MaxRead = 0 Then
                    ' Success means at least one byte arrived in this call. When an end character
                    ' was requested, it must also have been seen.
                    If offset = offset_old Then
                        iReceiveStat = DSPClass.DSPERR.ERR_RECEIVE_FAIL
                    Else
                        iReceiveStat = DSPClass.DSPERR.SUCCESS
                    End If
                    If EndChar <> 0 AndAlso Not bEndCharFound Then
                        iReceiveStat = DSPClass.DSPERR.ERR_RECEIVE_FAIL
                    End If
                    ' Only the outer call reaches this branch. It polls once more through
                    ' CheckKeepRead, then closes the port unless a keep flag is set.
                    If m_ChecKing Then
                        m_ChecKing = False
                        'If there is data, check whether port needs to be kept open for reading 
                        CheckKeepRead(bReceive, offset)
                        'Close port
                        isPortClose()
                        ' On this path offset changes from the next free index to the index of the
                        ' last byte written; for example, 6 bytes read from 0 leave offset at 5.
                        If offset > 0 Then offset = offset - 1
                        Return iReceiveStat
                    Else
                        ' The nested call from CheckKeepRead leaves here, and the function ends
                        ' without a Return, so it yields 0.
                        Exit Do
                    End If
                End If
            Loop

        Catch ex As Exception
            ' Errors while reading close the port regardless of the keep flags.
            If Me.m_rs232.IsOpen Then Me.m_rs232.Close()
            Return DSPClass.DSPERR.ERR_RECEIVE_FAIL
        End Try

    End Function

    'Find data
    Private Function Findkey(ByRef Source As Byte(), ByVal key As Byte, Optional ByVal start As Integer = 0, Optional ByVal final As Integer = -1) As Boolean
        Dim i As Integer = 0
        ' A negative final means scan to the array's upper bound.
        If final < 0 Then final = UBound(Source)
        If final < start Then Return False
        For i = start To final
            If Source(i) = key Then
                Return True
            End If
        Next
        Return False
    End Function
    'Determine whether to close port  
    Private Sub isPortClose()
        ' The port stays open while either KeepPortOpen or a pending read found by CheckKeepRead
        ' asks for it.
        If Me.m_KeepRead = False AndAlso Me.m_KeepWorking = False Then
            Me.COMClose()
        End If
    End Sub
    'Determine whether need to read again
    Private Sub CheckKeepRead(ByRef bReceive As Byte(), ByRef offset As Integer)
        Dim offset_old As Integer = 0

        Me.m_ChecKing = False
        offset_old = offset
        ' With MaxRead 0 and no end character, the nested Receive polls once after about 50 ms,
        ' appending any waiting bytes and advancing offset.
        Me.Receive(bReceive, offset, 0, 0)
        If offset = offset_old Then
            'No additional data
            Me.m_KeepRead = False
        Else
            'There is additional data
            Me.m_KeepRead = True
        End If
        ' Restored so the next outer Receive runs its end-of-read check again.
        Me.m_ChecKing = True
    End Sub
End Class
