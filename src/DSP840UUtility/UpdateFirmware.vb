' Runs a password-gated firmware download to a serial device. The constructor shows a password
' form, and a correct password opens the download form. Its Send button checks the file, puts the
' device into update mode with a fixed command sequence, and then streams the file in 128-byte
' XModem-style blocks. Each block carries either a one-byte checksum or a two-byte CRC, chosen
' through the CalProtocol delegate. The session ends with EOT and an "R" command. Both forms share
' handlers that keep the parent form disabled while either of them is shown.
Imports System.IO
Public Class UpdateFirmware
	Protected m_frmEnterPassword As New frmPassword
	Protected m_frmDownLoadFirmware As New frmFirmwareUpdate
	Private m_frmParent As frmMain
	''' <summary>
	''' Index 0 and 1 of these arrays carry meaning: CheckFirmwareCode and SetFirmwareUpdateMode
	''' pick protocol and code by position and by exact caption text.
	''' </summary>
	Private m_CodeItems() As String
	Private m_ProtocolItems() As String
	Private m_sp As New DSPClass.RS232
	''' <summary>
	''' This is compared against the upper-cased typed text, so only an upper-case value can ever
	''' match.
	''' </summary>
	Private m_Password As String = ""

   Sub New(ByVal frmParent As frmMain, ByVal password As String)
		Dim FirmwareCodeItems() As String = {"Encripted - PX", _
											"Not Encripted - ZX"}
		Dim ProtocolItems() As String = {"XModem - Checksum", _
										"XModem - CRC"}
		Dim MSG As String = "None of the Form can be Operation " & _
							"Update Firmware "
		Dim Title As String = "Updata Firmware"

		If m_frmEnterPassword Is Nothing Then
			MSG &= "--- Enter Password Form"
			MsgBox(MSG, MsgBoxStyle.OkOnly, Title)
			Exit Sub
		End If
		If m_frmDownLoadFirmware Is Nothing Then
			MsgBox(MSG, MsgBoxStyle.OkOnly, Title)
			Exit Sub
		End If

		ReDim m_CodeItems(UBound(FirmwareCodeItems))
		ReDim m_ProtocolItems(UBound(ProtocolItems))

		Array.Copy(FirmwareCodeItems, m_CodeItems, FirmwareCodeItems.Length)
		Array.Copy(ProtocolItems, m_ProtocolItems, ProtocolItems.Length)

		m_frmParent = frmParent
		m_Password = password

		' Both forms share frm_Shown and frm_FormClosed, so the parent is disabled while either
		' form is up and re-enabled when either one closes.
		m_frmDownLoadFirmware.StartPosition = FormStartPosition.CenterScreen

		AddHandler m_frmDownLoadFirmware.FormClosed, AddressOf frm_FormClosed
		AddHandler m_frmDownLoadFirmware.Shown, AddressOf frm_Shown
		AddHandler m_frmDownLoadFirmware.FormClosing, AddressOf frm_closeing

		m_frmEnterPassword.StartPosition = FormStartPosition.CenterScreen
		m_frmEnterPassword.AcceptButton = m_frmEnterPassword.btnInPasswordOK
		' These captions must stay "OK" and "Cancel", because EnterPasswordButton_Click chooses
		' its branch by the button's Text.
		m_frmEnterPassword.btnInPasswordOK.Text = "OK"
		m_frmEnterPassword.btnPassWordCancel.Text = "Cancel"

		AddHandler m_frmEnterPassword.FormClosed, AddressOf frm_FormClosed
		AddHandler m_frmEnterPassword.Shown, AddressOf frm_Shown
		AddHandler m_frmEnterPassword.btnInPasswordOK.Click, AddressOf EnterPasswordButton_Click
		AddHandler m_frmEnterPassword.btnPassWordCancel.Click, AddressOf EnterPasswordButton_Click

		' Nothing else happens here; the update can only proceed through the OK button.
		m_frmEnterPassword.Show()
	End Sub

	Sub showPassword()
		m_frmEnterPassword.Show()
	End Sub

	Protected Sub EnterPasswordButton_Click(ByVal sender As Object, ByVal e As EventArgs)
		Dim Msg1 As String = "Invalid Password!"
		Dim btn As Button = CType(sender, Button)

		Select Case btn.Text
			Case "OK"
               ' The typed text is upper-cased before a case-sensitive comparison, so typing in
               ' any case works as long as m_Password is upper case.
               If (String.Compare(m_Password, UCase(m_frmEnterPassword.txtPassword.Text)) = 0) Then
                    m_frmEnterPassword.Close()
                    StartUpdataFirmware()
                Else
                    'Invalid Password
                    MsgBox(Msg1, MsgBoxStyle.Exclamation, m_frmParent.Text)
                End If
            Case "Cancel"
                m_frmEnterPassword.Close()
        End Select
    End Sub
    Protected Sub StartUpdataFirmware()
        ' The combo items are filled from the arrays in order, so Items(0) and Items(1) in
        ' CheckFirmwareCode line up with m_ProtocolItems and m_CodeItems.
        iniComboBox(m_frmDownLoadFirmware.cobUpdateFirmwareProtocol, m_ProtocolItems)
        iniComboBox(m_frmDownLoadFirmware.cobFirmWareCode, m_CodeItems)
        ' This restores the folder saved by btnSend_Click and falls back to the application
        ' directory the first time.
        m_frmDownLoadFirmware.txtFilePath.Text = GetSetting(My.Application.Info.Title, "Settings", "LocalFirmwareDirectory", My.Application.Info.DirectoryPath.ToString)
        AddHandler m_frmDownLoadFirmware.btnBrowse.Click, AddressOf btnBrowse_Click
        AddHandler m_frmDownLoadFirmware.btnSend.Click, AddressOf btnSend_Click
        AddHandler m_frmDownLoadFirmware.btnClose.Click, AddressOf btnClose_Click

        ' The update runs at 19200, N,8,1, so the Setting tab's baud rate and parity show those.
        m_sp.setPortName(m_frmParent.cobComportSetting.Text)
        m_frmParent.cobBaudRateSetting.Text = "19200"
        m_frmParent.cobTransportSetting.Text = "N,8,1"
        m_frmDownLoadFirmware.Show()
    End Sub
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        m_frmParent.Enabled = True
    End Sub
    Private Sub frm_closeing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
    End Sub
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The parent is disabled each time either form is shown.
        m_frmParent.Enabled = False
        CType(sender, Form).Show()
    End Sub
    Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim fname As String = ""
        Dim path As String = ""

        path = m_frmDownLoadFirmware.txtFilePath.Text
        If ShowOpenFile(m_frmDownLoadFirmware.opdOpenFileSource, "Sending File", path, "*.*|*.*", fname) Then
            ' A cancelled dialog still reaches this point with an empty or stale name, and this
            ' existence check is what discards it.
            If isFileExist(fname) = False Then
                Exit Sub
            Else
                m_frmDownLoadFirmware.txtFilePath.Text = fname
            End If
        End If
    End Sub
	'Description : 顯示【 OPEN 】檔案對話方塊，並傳回選取的檔案名稱
	'Date        : 2006/2/23
	'Parameter   : FileDlg     檔案【 OPEN 】對話方塊
	'              title       檔案【 OPEN 】對話方塊之標題
	'              path        檔案【 OPEN 】對話方塊列出方向檔案之資料夾
	'              filename    檔案【 OPEN 】對話方塊列出之檔案類型
	'              retFilePath 傳回選取之檔案名稱
	'Return      : True        使用者選取檔案
	'              False       使用者並未選取檔案
	Protected Function ShowOpenFile(ByVal FileDlg As OpenFileDialog, ByVal title As String, ByVal path As String, ByVal filename As String, ByRef retFilePath As String) As Boolean
		Try
			FileDlg.Title = title
			FileDlg.InitialDirectory = path
			FileDlg.Filter = filename
			' The dialog result is not checked, so the method returns False only when ShowDialog
			' throws InvalidOperationException.
			FileDlg.ShowDialog()
			retFilePath = FileDlg.FileName
			Return True
		Catch Ex As InvalidOperationException
			Return False
		End Try
	End Function
	'Description : 檢查檔案是存在
	'Date        : 2006/2/23
	'Parameter   : filepath    檔案路徑
	'Return      : True        檔案存在
	'              False       檔案不存在在
	Protected Function isFileExist(ByVal filepath As String) As Boolean
		Return My.Computer.FileSystem.FileExists(filepath)
	End Function
	Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs)
		' Closing the owning form raises FormClosed, which re-enables the parent.
		CType(sender, Button).FindForm().Close()
	End Sub
	Private Sub btnSend_Click(ByVal sender As Object, ByVal e As EventArgs)
		Dim file As String = m_frmDownLoadFirmware.txtFilePath.Text
        Dim fileInfo As New FileInfo(file)
        If isFileExist(file) = False Then
            MsgBox(file & " not exist!", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, m_frmParent.Text)
			Exit Sub
		End If
        ' Besides validating the file, this call also overwrites both combo selections for .BIN
        ' and .DAT files.
        If CheckFirmwareCode(fileInfo.Extension) = False Then
            Exit Sub
        End If
        ' The folder is saved before the update runs, so it is remembered even when the update
        ' fails.
        SaveSetting(My.Application.Info.Title, "Settings", "LocalFirmwareDirectory", fileInfo.DirectoryName)

		' SetFirmwareUpdateMode runs synchronously, so the buttons stay disabled for the whole
		' transfer and come back whatever the outcome.
		m_frmDownLoadFirmware.btnBrowse.Enabled = False
		m_frmDownLoadFirmware.btnClose.Enabled = False
		m_frmDownLoadFirmware.btnSend.Enabled = False

        SetFirmwareUpdateMode()

        m_frmDownLoadFirmware.btnBrowse.Enabled = True
        m_frmDownLoadFirmware.btnClose.Enabled = True
        m_frmDownLoadFirmware.btnSend.Enabled = True
	End Sub
	Protected Function CheckFirmwareCode(ByVal extension As String) As Boolean
		Dim FileType As String = ""
		Dim Confirm As String
		Dim resultType As MsgBoxResult
		Dim result As Boolean = True

		' Upper-casing makes ".bin" and ".Bin" match ".BIN".
		FileType = UCase(extension)

		Dim Style As MsgBoxStyle
		Style = MsgBoxStyle.OkOnly
		Style = Style Or MsgBoxStyle.YesNo
		Style = Style Or MsgBoxStyle.Question
		' OkOnly is zero and adds nothing; DefaultButton2 makes No the default answer.
		Style = Style Or MsgBoxStyle.DefaultButton2

		Select Case FileType
			Case ".BIN"
				' For .BIN the choice is checksum XModem with the not-encrypted ZX code; .DAT uses
				' checksum XModem with PX.
				m_frmDownLoadFirmware.cobUpdateFirmwareProtocol.Text = m_frmDownLoadFirmware.cobUpdateFirmwareProtocol.Items.Item(0)
				m_frmDownLoadFirmware.cobFirmWareCode.Text = m_frmDownLoadFirmware.cobFirmWareCode.Items.Item(1)
			Case ".DAT"
				m_frmDownLoadFirmware.cobUpdateFirmwareProtocol.Text = m_frmDownLoadFirmware.cobUpdateFirmwareProtocol.Items.Item(0)
				m_frmDownLoadFirmware.cobFirmWareCode.Text = m_frmDownLoadFirmware.cobFirmWareCode.Items.Item(0)
			Case Else
                ' For any other extension, the user's own combo choices are kept, and only an
                ' answer of No aborts.
                Confirm = "UnKnow file type ! Are you sure update firmware?"
                resultType = MsgBox(Confirm, Style, m_frmParent.Text)

                If resultType = MsgBoxResult.No Then
                    result = False
                End If

        End Select
        Return result
	End Function
	Sub SetFirmwareUpdateMode()
		Dim FirmWareLoad() As Byte = {DSPModel.ESC, &H4C, &H6F, &H61, &H64}
		Dim FirmWareErase() As Byte = {&H58, &H41, &HD}
		Dim FirmWareCode(3) As Byte
		Dim ErrMsg As String = ""
		Dim Reply(0) As Byte
		Dim result As Integer
		Dim RealCount As Integer

		'select firmware code (the frist code of FirmWareCode)
		'if select PX, FirmWareCode(0) = Asc("P")
		'if select ZX, FirmWareCode(0) = Asc("Z")
		Select Case m_frmDownLoadFirmware.cobFirmWareCode.Text
			' This is an exact text match against the captions, so text typed into the combo that
			' differs from them ends up in Case Else.
			Case m_CodeItems(0)
				FirmWareCode(0) = Asc("P")
			Case m_CodeItems(1)
				FirmWareCode(0) = Asc("Z")
			Case Else
                ErrMsg = "Unknown Firmware Code Item!!"
                MsgBox(ErrMsg, MsgBoxStyle.Exclamation, m_frmParent.Text)
                Exit Sub
        End Select

        'the end of FirmWareCode
        FirmWareCode(1) = Asc("X")
        FirmWareCode(2) = &HD
        FirmWareCode(3) = &HA

        ErrMsg = "FirmWareCode, Unknown Reply!!"
        'Send Load command
        result = m_sp.TransferCommandAndReply(FirmWareLoad, Reply, 0, 50, Asc(">"))
        'Send "x" command
        If result <> 0 Then
            ' The "x" byte is sent only when the Load command's exchange returned a non-zero
            ' result, and it acts as a second attempt.
            result = m_sp.TransferCommandAndReply(New Byte() {Asc("x")}, Reply, 0, 300, Asc(">"))
        End If
        If result <> 0 Then
            MsgBox(ErrMsg & " Load", MsgBoxStyle.Exclamation, m_frmParent.Text)
            ' On failure this sends "R" and CR, the same bytes that EndSendData sends at the end
            ' of a session.
            m_sp.TransferCommand(New Byte() {Asc("R"), &HD})
            Exit Sub
        End If

        Array.Clear(Reply, 0, Reply.Length)
        result = m_sp.TransferCommandAndReply(FirmWareErase, Reply, 0, 300, Asc(">"))
        If result <> 0 Then
            MsgBox(ErrMsg & " Erase", MsgBoxStyle.Exclamation, m_frmParent.Text)
            Exit Sub
        End If

        Array.Clear(Reply, 0, Reply.Length)
        'Send FirmWareCode for fisrt special command.
        'PX\r\n command e.g. 50 58 0d 0a
        '
        'Recieve Reply Code
        'NAK(0x15) for checksum, BeginUpload(0x43) for CRC
        Select Case m_frmDownLoadFirmware.cobUpdateFirmwareProtocol.Text
            Case m_ProtocolItems(0)
                ' A zero result with the NAK byte starts the checksum transfer, and a zero result
                ' with "C" starts the CRC transfer.
                result = m_sp.TransferCommandAndReply(FirmWareCode, Reply, RealCount, 300, DSPModel.NAK)
                If result = 0 Then
                    StartSendFirmwareToDSP(AddressOf CalBCC)
                    Exit Sub
                End If
            Case m_ProtocolItems(1)
                result = m_sp.TransferCommandAndReply(FirmWareCode, Reply, RealCount, 300, Asc("C"))
                If result = 0 Then
                    StartSendFirmwareToDSP(AddressOf CalCRC)
                    Exit Sub
                End If
        End Select
        ' This is reached when the reply fails, or when the protocol text matches neither caption,
        ' in which case no code is sent at all.
        MsgBox(ErrMsg & " BeginUpload", MsgBoxStyle.Exclamation, m_frmParent.Text)
    End Sub
    Protected Sub setProcessValue(ByVal value As Integer)
        m_frmDownLoadFirmware.pbDownLoadProgress.Value = value
    End Sub
    ''' <summary>
    ''' Implementations resize bCRC themselves: CalBCC to one byte and CalCRC to two bytes.
    ''' </summary>
    Delegate Sub CalProtocol(ByRef bData() As Byte, ByRef bCRC() As Byte)
    Protected Sub StartSendFirmwareToDSP(ByVal CalMethod As CalProtocol)
        'send all data
        Dim command(2) As Byte
        Dim commandData(), Reply(), crcData() As Byte
        Dim source As String = m_frmDownLoadFirmware.txtFilePath.Text
        Dim fileSize As Long = FileLen(source)
        ' The block count rounds up. A 1000-byte file gives 7 full blocks plus one of 104 bytes,
        ' so blockCount is 8. An empty file sends no block and goes straight to EndSendData.
        Dim blockCount As Long = fileSize \ 128
        Dim blockNumber As Long
        Dim DataLen As Integer
        Dim fs As New FileStream(source, FileMode.Open, FileAccess.Read)
        Dim br As New BinaryReader(fs)
        Dim Buf(127) As Byte
        Dim result As Integer
        Dim remainder As Long = fileSize Mod 128

        crcData = New Byte(0) {}
        Reply = New Byte(0) {}
        commandData = New Byte(0) {}
        'check file size is integral multiple of 128
        If remainder <> 0 Then
            blockCount += 1
        End If

        'open port. keep open until update done.
        m_sp.KeepPortOpen()

        For blockNumber = 1 To blockCount
            ' Read may return fewer than 128 bytes on the last block; the rest of Buf keeps
            ' whatever the previous pass left there.
            br.Read(Buf, 0, Buf.Length)
            CalMethod(Buf, crcData)
            command(0) = DSPModel.SOH
            ' Block numbers wrap: block 1 gives 1 and 254, and block 256 gives 0 and 255.
            command(1) = blockNumber Mod 256 'command(0) to command(2) total length is 3bytes.
            command(2) = 255 - command(1)
            '( length of command + Buf + crcData - 1 ) for index
            '( command(0 to 2) + Buf(0 to 127) + crcData )
            DataLen = command.Length + Buf.Length + crcData.Length - 1

            ReDim commandData(DataLen)
            DataLen = 0
            command.CopyTo(commandData, DataLen)
            DataLen = command.Length
            Buf.CopyTo(commandData, DataLen)
            DataLen += Buf.Length
            crcData.CopyTo(commandData, DataLen)

            ' Every block must be answered with ACK; any non-zero result aborts the whole transfer
            ' without resending the block.
            result = m_sp.TransferCommandAndReply(commandData, Reply, 0, 500, DSPModel.ACK)

            If result <> 0 Then
                MsgBox("Firmware Update FAILED!! [ Message: " & DSPClass.DSPERR.ErrorMessage(result) & " ]", MsgBoxStyle.Exclamation, m_frmParent.Text)
                ' Closing the BinaryReader also closes the FileStream under it.
                br.Close()
                m_sp.COMClose()
                setProcessValue(0)
                Exit Sub
            End If

            ' The Double result is rounded when it is passed as an Integer, so block 3 of 8 gives
            ' 37.5, which becomes 38.
            setProcessValue(blockNumber / blockCount * 100)
			For index As Integer = 0 To Buf.Length - 1
				' Refilling with EOF_DSP means that a short final block after the first is padded
				' with EOF_DSP rather than with the previous block's bytes.
				Buf(index) = DSPModel.EOF_DSP
			Next
		Next
		br.Close()

		'Send EndSend command
		result = EndSendData()
		' The port is closed before the result is reported, whether or not EndSendData succeeded.
		m_sp.COMClose()
		If result <> 0 Then
			MsgBox("Firmware Update FAILED!! [ Message: " & DSPClass.DSPERR.ErrorMessage(result) & " ]", MsgBoxStyle.Exclamation, m_frmParent.Text)
		Else
			MsgBox("DownLoad Firmware Success!!", MsgBoxStyle.OkOnly, m_frmParent.Text)
		End If
		m_frmDownLoadFirmware.pbDownLoadProgress.Value = 0
	End Sub
	Function EndSendData() As Integer
		Dim reply(0) As Byte
		Dim command(0) As Byte
		Dim GoFirmware(1) As Byte
		Dim result As Integer = -1
		Dim RealCount As Integer = 0
		Dim tries As Integer = 0

		command(0) = DSPModel.EOT
		'### send EndSend Command(0x04)
		'          #### then, recieve  NAK (0x15)
		'#### send EndSend Command(0x04)
		'          #### then, recieve  ACK (0x06)
		' After ten tries with no '>' the update has failed, and the result says so.
		Do
			' The TransferCommand result is overwritten, so the loop depends only on whether
			' Receive gets the '>' byte.
			result = m_sp.TransferCommand(command)
			result = m_sp.Receive(reply, RealCount, 5, Asc(">"))
			tries += 1
		Loop While result <> 0 And tries < 10

		'Firmware R Command , all firmware data had send  complete. 
		'Let DSP run the new firmware. 
		GoFirmware(0) = Asc("R")
		GoFirmware(1) = &HD
		' "R" is sent even when no '>' arrived.
		m_sp.TransferCommand(GoFirmware)
		setProcessValue(0)
		' This returns the last Receive result; its initial -1 is never returned, because the loop
		' always runs at least once.
		Return result
	End Function
	''' <summary>
	''' Computes a CRC-16 with polynomial 0x1021 and a zero start value, feeding each byte into the
	''' high bits, and returns it high byte first.
	''' </summary>
	Sub CalCRC(ByRef bData() As Byte, ByRef bCRC() As Byte)
		Dim Index As Integer
		Dim j, lastIndex As Integer
		Dim t As Long
        Dim tstr As String
		Dim res As Long = 0
		ReDim bCRC(1)
		lastIndex = UBound(bData)
		For Index = 0 To lastIndex
			res = res Xor (bData(Index) * 256&)
			For j = 0 To 7
				' t is non-zero only when bit 15 is set, because Hex gives "8000" or "0".
				t = res And 32768&
				tstr = Hex(t)
                t = Val(Right(tstr, 4))
                tstr = Hex(res)
                tstr = Right(tstr, 6)
                ' The value is cut to 24 bits before the shift; bits above 16 never flow back
                ' down, so only the low 16 bits matter.
                res = Val("&H" & tstr) * 2
                If t Then
                    res = res Xor &H1021
                End If
            Next j
        Next Index
        ' For the single byte 01, eight shifts take 0x100 to 0x11021, so the final four hex digits
        ' are "1021" and the bytes are 10 and 21.
        tstr = Hex(res)
        tstr = Right(tstr, 4)
        If Len(tstr) = 4 Then
            bCRC(0) = CByte("&H" & Left(tstr, 2))
        ElseIf Len(tstr) = 3 Then
            bCRC(0) = CByte("&H" & Left(tstr, 1))
        End If
        bCRC(1) = CByte("&H" & Right(tstr, 2))
    End Sub
	''' <summary>
	''' Sums the bytes modulo 256; for example, bytes FF and 02 give 0x101, which is cut to 01.
	''' </summary>
	Sub CalBCC(ByRef bData() As Byte, ByRef bCRC() As Byte)
		Dim Index As Integer
		Dim tstr As String
		Dim Num As Long = 0
		ReDim bCRC(0)
		Num = bData(0)
		For Index = 1 To UBound(bData)
			Num = Num + bData(Index)
            ' Keeping only the last two hex digits keeps Num between 0 and 255 after each
            ' addition.
            tstr = Right("00" & Trim(Hex(Num)), 2)
            Num = Val("&H" & tstr)
        Next Index
        tstr = Hex(Num)
        tstr = Right(tstr, 4)
        bCRC(0) = CByte("&H" & Right(tstr, 2))
    End Sub
	''' <summary>
	''' The array needs at least one item, because the first one becomes the selected text.
	''' </summary>
	Protected Sub iniComboBox(ByVal cob As ComboBox, ByRef items() As String)
		Dim lowerBound As Integer = LBound(items)
		Dim upperBound As Integer = UBound(items)
		Dim index As Integer

		cob.Items.Clear()
		For index = lowerBound To upperBound
			cob.Items.Add(items(index))
		Next
		cob.Text = items(lowerBound)
	End Sub
End Class
