''' <summary>
''' Stand-in for the customer pole display at the far end of the serial line; it is not the
''' display. socat runs it (EXEC) behind a pseudo-terminal that the utility opens as its COM port.
''' It reads what the utility sends on standard input, writes each command it receives as one hex
''' line on standard error, and answers on standard output from what it received:
''' group A frames 04 01 &lt;letter&gt; ... 17 get 06, T gets 01 &lt;the message it shows&gt; 17 and
''' V its version text; other bytes get no answer, and printable text becomes the message it shows.
''' The firmware loader answers '>' to 1B "Load", to 'x' and to "XA" CR, 15 43 to the code line
''' (the starts of the checksum and CRC block protocols), 06 to each XModem block whose checksum or
''' CRC-16 it finds right and 15 to any other, 15 to the first 04 and 06 '>' to the second, where
''' it writes the image it received to the file named by its first argument; "R" CR leaves it.
''' </summary>
Module DisplayStandIn
    Private Const VersionText As String = "STAND-IN DISPLAY V1.0"
    Private m_Chunks As New BlockingCollection(Of Byte())
    Private m_Out As Stream
    Private m_Message As String = ""
    Private m_InLoader As Boolean = False
    Private m_EotCount As Integer
    Private m_Image As New List(Of Byte)
    Private m_ImagePath As String = "received-firmware.bin"

    Sub Main(ByVal args As String())
        Dim input As Stream = Console.OpenStandardInput()
        Dim received As New List(Of Byte)
        Dim chunk() As Byte = Nothing

        If args.Length > 0 Then m_ImagePath = args(0)
        m_Out = Console.OpenStandardOutput()
        Dim reader As New Threading.Thread(Sub() ReadInput(input))
        reader.IsBackground = True
        reader.Start()
        ' A command ends where its frame ends, or where the line stays quiet for 150 ms.
        Do
            If m_Chunks.TryTake(chunk, If(received.Count = 0, -1, 150)) Then
                received.AddRange(chunk)
                If chunk.Length > 0 AndAlso Not IsComplete(received) Then Continue Do
            End If
            If received.Count > 0 Then Handle(received.ToArray())
            received.Clear()
        Loop Until chunk IsNot Nothing AndAlso chunk.Length = 0
    End Sub

    Private Sub ReadInput(ByVal input As Stream)
        Dim data(4095) As Byte
        Dim count As Integer
        Do
            count = input.Read(data, 0, data.Length)
            Dim chunk(count - 1) As Byte
            Array.Copy(data, chunk, count)
            m_Chunks.Add(chunk)
        Loop While count > 0
    End Sub

    Private Function IsComplete(ByVal received As List(Of Byte)) As Boolean
        If m_InLoader Then Return received(0) <> 1 OrElse received.Count >= 133
        Return received(0) <> 4 OrElse IsGroupAFrame(received)
    End Function

    Private Function IsGroupAFrame(ByVal command As IList(Of Byte)) As Boolean
        Return command.Count >= 4 AndAlso command(0) = 4 AndAlso command(1) = 1 AndAlso command(command.Count - 1) = &H17
    End Function

    Private Sub Answer(ByVal data() As Byte)
        m_Out.Write(data, 0, data.Length)
        m_Out.Flush()
    End Sub

    Private Sub Handle(ByVal command() As Byte)
        Console.Error.WriteLine(BitConverter.ToString(command).Replace("-", " "))
        If m_InLoader Then
            HandleLoader(command)
        ElseIf IsGroupAFrame(command) Then
            Select Case ChrW(command(2))
                Case "T"c
                    Dim text() As Byte = Encoding.ASCII.GetBytes(m_Message)
                    Dim reply(text.Length + 1) As Byte
                    reply(0) = 1
                    text.CopyTo(reply, 1)
                    reply(reply.Length - 1) = &H17
                    Answer(reply)
                Case "V"c
                    Answer(Encoding.ASCII.GetBytes(VersionText))
                Case "B"c, "I"c, "S"c, "P"c, "C"c, "D"c, "O"c
                    Answer(New Byte() {6})
            End Select
        ElseIf Encoding.ASCII.GetString(command) = Chr(&H1B) & "Load" Then
            m_InLoader = True
            m_EotCount = 0
            m_Image.Clear()
            Answer(New Byte() {&H3E})
        ElseIf Array.TrueForAll(command, Function(b) b >= &H20 AndAlso b < &H7F) Then
            m_Message = Encoding.ASCII.GetString(command)
        End If
    End Sub

    Private Sub HandleLoader(ByVal command() As Byte)
        Dim text As String = Encoding.ASCII.GetString(command)
        If text = "x" OrElse text = "XA" & vbCr Then
            Answer(New Byte() {&H3E})
        ElseIf text = "PX" & vbCrLf OrElse text = "ZX" & vbCrLf Then
            Answer(New Byte() {&H15, &H43})
        ElseIf command(0) = 1 Then
            Answer(New Byte() {If(IsGoodBlock(command), CByte(6), CByte(&H15))})
        ElseIf text = Chr(4) Then
            m_EotCount += 1
            If m_EotCount = 1 Then
                Answer(New Byte() {&H15})
            Else
                File.WriteAllBytes(m_ImagePath, m_Image.ToArray())
                Answer(New Byte() {6, &H3E})
            End If
        ElseIf text = "R" & vbCr Then
            m_InLoader = False
        End If
    End Sub

    ''' <summary>
    ''' 01, the block number and its complement, 128 data bytes, then either their sum modulo 256
    ''' (132 bytes in all) or their XModem CRC-16, high byte first (133 bytes).
    ''' </summary>
    Private Function IsGoodBlock(ByVal block() As Byte) As Boolean
        Dim sum As Integer = 0
        Dim crc As Integer = 0
        If (block.Length <> 132 AndAlso block.Length <> 133) OrElse CInt(block(1)) + block(2) <> 255 Then Return False
        For index As Integer = 3 To 130
            sum = (sum + block(index)) And &HFF
            crc = crc Xor (CInt(block(index)) << 8)
            For bit As Integer = 1 To 8
                crc = If((crc And &H8000) <> 0, (crc << 1) Xor &H1021, crc << 1) And &HFFFF
            Next
        Next
        If block.Length = 132 AndAlso sum <> block(131) Then Return False
        If block.Length = 133 AndAlso crc <> (CInt(block(131)) << 8 Or block(132)) Then Return False
        Dim data(127) As Byte
        Array.Copy(block, 3, data, 0, 128)
        m_Image.AddRange(data)
        Return True
    End Function
End Module
