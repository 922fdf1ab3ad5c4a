' Drives a serial display of two rows by twenty characters from a Windows Forms main form. It
' fills the form's tabs and combo boxes, sizes the layout to the screen work area, and turns
' clicks into byte commands sent through m_SP. The constructor only builds the name-to-code
' tables, so ini must run once afterwards to fill the controls, restore the saved port settings
' and lay out the form. Command methods look up a combo box's text by setting the shared
' m_sFindKey and calling Array.Find, build a short byte array, send it, and report the outcome in
' txtStatus. Most _A methods wrap their data in an EOT SOH ... ETB frame and call
' TransferCommandAndReply, while the _B methods send ESC or US sequences or single control bytes
' through TransferCommand.
Imports Microsoft.VisualBasic.FileIO
Imports System.IO.Ports
Imports System.Threading
Imports System.Runtime.InteropServices


Public Class DSPModel

    ''' <summary>
    ''' Win32 call into user32. With SPI_GETWORKAREA it writes the desktop work area, the screen
    ''' minus the taskbar, into the RECT passed by reference. It returns zero on failure, which
    ''' adjustSize checks before using the rectangle.
    ''' </summary>
    Private Declare Function SystemParametersInfo Lib "user32" _
    Alias "SystemParametersInfoA" (ByVal uiAction As Integer, _
    ByVal uiParam As Integer, ByRef pvParam As RECT, _
    ByVal fWinIni As Integer) As Integer

    Private Const SPI_GETWORKAREA = 48 ' Get the work area

    ''' <summary>
    ''' One button per byte value 0 to 255, plus 16 column header labels and 16 row header labels
    ''' for the Send by ASCII grid. They stay Nothing until iniSendByAscii creates them, and
    ''' adjustSendByAscii assumes they exist.
    ''' </summary>
    Protected btnAscii(0 To 255) As Button
    Protected labAsciiX(0 To 15) As Label
    Protected labAsciiY(0 To 15) As Label

    ''' <summary>
    ''' Control bytes used to build commands. The framed _A commands start with EOT, SOH and end
    ''' with ETB. ACK is the byte some replies are checked against, and ESC and US lead the _B
    ''' sequences.
    ''' </summary>
    Public Const EOT As Byte = &H4I 'D:4
    Public Const SOH As Byte = &H1I '1
    Public Const ETB As Byte = &H17I '23

    Public Const ESC As Byte = &H1BI '27
    Public Const US As Byte = &H1FI '31
    Public Const STX As Byte = &H2I
    Public Const ETX As Byte = &H3I
    Public Const NAK As Byte = &H15I ' 21
    Public Const GS As Byte = &H1DI ' 29
    Public Const ACK As Byte = &H6I ' 6
    Public Const EOF_DSP As Byte = &H1AI '26
    Public Const CAN As Byte = &H18I ' 24

    ''' <summary>
    ''' The form every method reads and writes. Its controls are reached directly by name, so this
    ''' class depends on frmMain keeping those control names.
    ''' </summary>
    Protected m_MainForm As DSP840U_Utility.frmMain
    ''' <summary>
    ''' Forty positions in all, the product of the two rows and twenty columns below. It bounds
    ''' message length, cursor and clear positions, and the span GetFillLastValue proposes.
    ''' m_iDSPCol also serves as a pixel margin in the layout code.
    ''' </summary>
    Protected Const m_iDSPMax As Integer = 40
    Protected Const m_iDSPRow As Integer = 2
    Protected Const m_iDSPCol As Integer = 20

    ''' <summary>
    ''' Search key read by SearchDataFormCmdData. Being Shared, it is one value for every instance,
    ''' so each lookup sets it immediately before its Array.Find call; moving that assignment away
    ''' from the Find would search with a stale key.
    ''' </summary>
    Public Shared m_sFindKey As String
    ''' <summary>
    ''' Titles and enable flags share indexes with the TabControl pages: 0 Setting, 1 Main, 2 Adv.,
    ''' 3 Send by ASCII. ini, adjustSize and adjustSendByAscii skip the work for any page whose flag
    ''' is False.
    ''' </summary>
    Protected m_saTabPage(0 To 3) As String

    Protected m_baTabPageEnable(0 To 3) As Boolean
    ''' <summary>
    ''' Serial port wrapper through which every command, reply and port setting change passes.
    ''' </summary>
    Protected m_SP As DSPClass.RS232
    ''' <summary>
    ''' Name-to-code tables built in the constructor by iniCmdDataStruct. Each CmdName is both the
    ''' text shown in a combo box and the key a command looks up, so the strings must match exactly,
    ''' trailing spaces included. CmdHex is the byte placed into the command.
    ''' </summary>
    Protected m_staParityItems() As COMMANDDATA
    Protected m_staIntationalConde() As COMMANDDATA
    Protected m_staBaudRate() As COMMANDDATA
    Protected m_staLayerItem() As COMMANDDATA
    Protected m_staModeItem() As COMMANDDATA
    Protected m_staRebootModeShowMsg() As COMMANDDATA
    Protected m_staBRANOVIKPeripheralDevice() As COMMANDDATA
    Protected m_staOperationMode() As COMMANDDATA
    Protected m_staOperationNational() As COMMANDDATA
    Protected m_staEPSONPeripheralDevice() As COMMANDDATA
    ''' <summary>
    ''' Handed to the UpdateFirmware form when the user confirms an update.
    ''' </summary>
    Protected m_Password As String = "BRANOVIK"
    ''' <summary>
    ''' Filled by SystemParametersInfo in adjustSize. Its Right and Bottom edges decide the form
    ''' size.
    ''' </summary>
    Protected m_SrceenWorkArea As RECT
    ''' <summary>
    ''' Point size derived in adjustSize from the form height and reused at 0.7 times by
    ''' adjustSendByAscii, so adjustSize must set it before that call.
    ''' </summary>
    Protected m_Fontsize As Integer

    ''' <summary>
    ''' Only records the form, sets its caption, creates the port wrapper and builds the lookup
    ''' tables. No combo box is filled until ini runs, so ini must be called after construction.
    ''' </summary>
    Public Sub New(ByRef frmMain As frmMain, ByVal Title As String)
        m_MainForm = frmMain
        m_MainForm.Text = Title

        'Serial Port Control
        m_SP = New DSPClass.RS232

        ' The four page titles, in tab order.
        m_saTabPage = New String() {"Setting", "Main(BRANOVIK)", "Adv.(EPSON)", "Send by ASCII"}
        ' Clearing a flag before ini makes iniTabPage remove that page and makes ini skip its
        ' setup.
        m_baTabPageEnable = New Boolean() {True, True, True, True}

        ' Each call pairs names with codes by position, so the two arrays must be the same length:
        ' the third name gets the third byte. If the lengths differ, the table is left unset.
        iniCmdDataStruct(m_staParityItems, New String() {"N,8,1", "O,7,1", "E,7,1"}, New Byte() {&H4EI, &H4FI, &H45I})
        iniCmdDataStruct(m_staIntationalConde, New String() {"0- U.S.A", "1- France", "2- Germany", "3- U.K.", "4- Denmark I", "5- Sweden", "6- Italy", "7- Spain", "8- Japan", "9- Norway", "A- Denmark II", "B- East Europe", "C- Russian", _
                    "D- Hebrew", "E- Greek"}, New Byte() {&H30I, &H31I, &H32I, &H33I, &H34I, &H35I, &H36I, &H37I, &H38I, &H39I, &H3AI, &H3BI, &H3CI, &H3DI, &H3EI})

        ' The codes here do not follow the order of the names; a rate's byte is whatever shares
        ' its index, so reordering one array without the other sends the wrong code.
        iniCmdDataStruct(m_staBaudRate, New String() {"38400", "19200", "9600", "4800", "2400", "1200", "600"}, New Byte() {&H36I, &H30I, &H31I, &H32I, &H33I, &H34I, &H35I})
        iniCmdDataStruct(m_staLayerItem, New String() {"Layer 1", "Layer 2", "Layer 3", "Layer 1 + 2", "Layer 1 + 3", "Layer 2 + 3", "Layer 1 + 2 + 3 "}, New Byte() {&H31I, &H32I, &H33I, &H34I, &H35I, &H36I, &H37I})
        iniCmdDataStruct(m_staModeItem, New String() {"Mode 1 (Horizontal Scroll)", "Mode 2 (Vertical Scroll)", "Mode 3 (Blinking)", "Mode 1 + 2 ", "Mode 1 + 3 ", "Mode 2 + 3 ", "Mode 1 + 2 + 3 "}, New Byte() {&H31I, &H32I, &H33I, &H34I, &H35I, &H36I, &H37I})
        iniCmdDataStruct(m_staRebootModeShowMsg, New String() {"Stay", "Running"}, New Byte() {&H30I, &H31I})

        iniCmdDataStruct(m_staBRANOVIKPeripheralDevice, New String() {"Printer ON", "Printer Off"}, New Byte() {&H47I, &H53I})
        iniCmdDataStruct(m_staOperationMode, New String() {"over-write", "vertical-scroll", "horizontal-scroll"}, New Byte() {&H1I, &H2I, &H3I})
        ' Same fifteen names as m_staIntationalConde without the prefix, but paired with 0 to &HE
        ' instead of &H30 to &H3E. SetInternationalCharacterSet_B uses this table, and
        ' SetInterNationalCodeTable_A uses the other one.
        iniCmdDataStruct(m_staOperationNational, New String() {"U.S.A", "France", "Germany", "U.K.", "Denmark I", "Sweden", "Italy", "Spain", "Japan", "Norway", "Denmark II", "East Europe", "Russian", _
                    "Hebrew", "Greek"}, New Byte() {0I, &H1I, &H2I, &H3I, &H4I, &H5I, &H6I, &H7I, &H8I, &H9I, &HAI, &HBI, &HCI, &HDI, &HEI})
        iniCmdDataStruct(m_staEPSONPeripheralDevice, New String() {"aux-device", "display", "both"}, New Byte() {&H1I, &H2I, &H3})

        ' Stays empty until adjustSize fills it.
        m_SrceenWorkArea = New RECT

    End Sub
    ''' <summary>
    ''' Fills every enabled page, then restores the saved port settings and sizes the form. The
    ''' order matters: ReadUserInfo can only select a stored value once the combo boxes hold their
    ''' items. adjustSize ends in adjustSendByAscii, which needs the grid that iniSendByAscii has
    ''' created.
    ''' </summary>
    Public Overridable Sub ini()

        ' Titles the pages first. A disabled page is removed here, so the indexes of the pages
        ' after it shift down by one.
        iniTabPage(m_MainForm.MainFunctionTabPage, m_saTabPage, m_baTabPageEnable)
        If m_baTabPageEnable(0) Then
            'setting initialization
            COMPortRefresh()
            iniComboBox(m_MainForm.cobBaudRateSetting, m_staBaudRate)
            iniComboBox(m_MainForm.cobTransportSetting, m_staParityItems)
        End If

        If m_baTabPageEnable(1) Then
            iniComboBox(m_MainForm.cobSelBaudRAte, m_staBaudRate)
            iniComboBox(m_MainForm.cobSelTransport, m_staParityItems)
            iniComboBox(m_MainForm.cobSelNationCode, m_staIntationalConde)
            iniNumericUpDown(m_MainForm.nudSaveViewMsgToLayer, 1, 3)
            ' Cursor position and clear range run 1 to 40. The _A commands add them to &H30, which
            ' gives bytes &H31 to &H58.
            iniNumericUpDown(m_MainForm.nudCursorPostion, 1, m_iDSPMax)
            iniNumericUpDown(m_MainForm.nudDisplayRangeForm, 1, m_iDSPMax)
            iniNumericUpDown(m_MainForm.nudDisplayRangeTo, 1, m_iDSPMax)
            iniComboBox(m_MainForm.cobDisplayLayerMsg, m_staLayerItem)
            iniComboBox(m_MainForm.cobDisplayMode, m_staModeItem, 0)
            iniComboBox(m_MainForm.cobRebootShowMsg, m_staRebootModeShowMsg)
            iniComboBox(m_MainForm.cobPerpheralDevice, m_staBRANOVIKPeripheralDevice)
            iniTextReg(m_MainForm.txtBRANOVIKMsg)
        End If

        If m_baTabPageEnable(2) Then
            iniComboBox(m_MainForm.cobSelDisplayMode, m_staOperationMode)
            ' Starts at index 1 of the table, so the box opens on the second name, France.
            iniComboBox(m_MainForm.cobSelNationCharSet, m_staOperationNational, 1)
            ' Kept to 0 to 255 because SetExpand_B and SetBlinkSpeed_B pass these values to
            ' Convert.ToByte, which throws outside that range.
            iniNumericUpDown(m_MainForm.nudExpand, 0, 255)
            iniNumericUpDown(m_MainForm.nudBlink, 0, 255)
            ' Row 1 to 2 and column 1 to 20, the plain numbers CursorMoveSpecifiedPosition_B sends
            ' as bytes.
            iniNumericUpDown(m_MainForm.nudRow, 1, m_iDSPRow)
            iniNumericUpDown(m_MainForm.nudCol, 1, m_iDSPCol)
            iniComboBox(m_MainForm.cobPeripheralDevice, m_staEPSONPeripheralDevice)
            iniTextReg(m_MainForm.txtEPSONMsg)
        End If
        If m_baTabPageEnable(3) Then
            iniComboBox(m_MainForm.cobSelAscii, New String() {"Decimal", "Hexadecimal", "Decimal+Symbol", "Hexadecimal+Symbol"})
            ' Creates the 256 buttons and their headers in decimal view. This has to happen before
            ' adjustSize, which resizes them.
            iniSendByAscii("Decimal")
        End If

        ' Replaces the first-item default that iniComboBox chose for the Main page baud box.
        m_MainForm.cobSelBaudRAte.Text = "19200"

        ReadUserInfo()

        adjustSize()

    End Sub

    ''' <summary>
    ''' Reads the three port settings that RegistUserInfo stored under the application title, using
    ''' the optional arguments when nothing is stored. It then selects each value in its Setting
    ''' page box.
    ''' </summary>
    Protected Sub ReadUserInfo(Optional ByVal comport As String = "COM1", Optional ByVal BaudRate As String = "19200", Optional ByVal Parity As String = "N,8,1")
        Dim sSetting As String = ""
        ' GetSetting reads the per-user Visual Basic program settings area of the registry and
        ' returns the default when the key is absent.
        sSetting = GetSetting(My.Application.Info.Title, "Settings", "LocalCOMPort", comport)
        checkItemExits(m_MainForm.cobComportSetting, sSetting)
        sSetting = GetSetting(My.Application.Info.Title, "Settings", "LocalBaudRate", BaudRate)
        checkItemExits(m_MainForm.cobBaudRateSetting, sSetting)
        sSetting = GetSetting(My.Application.Info.Title, "Settings", "LocalParity", Parity)
        checkItemExits(m_MainForm.cobTransportSetting, sSetting)
    End Sub


    ''' <summary>
    ''' Selects sysValue only when it is one of the box's items; otherwise the first item is chosen,
    ''' so a stored port that is no longer listed falls back to the first listed port. The box needs
    ''' at least one item, since Items(0) is read.
    ''' </summary>
    Protected Sub checkItemExits(ByVal cob As ComboBox, ByVal sysValue As String)

        Dim collection As ComboBox.ObjectCollection = cob.Items


        If collection.Contains(sysValue) = False Then
            cob.Text = cob.Items(0).ToString
        Else
            cob.Text = sysValue
        End If


    End Sub
    ''' <summary>
    ''' Writes the current Setting page selections under the same keys that ReadUserInfo reads, so
    ''' the next start restores them.
    ''' </summary>
    Public Sub RegistUserInfo()
        SaveSetting(My.Application.Info.Title, "Settings", "LocalCOMPort", m_MainForm.cobComportSetting.Text)
        SaveSetting(My.Application.Info.Title, "Settings", "LocalBaudRate", m_MainForm.cobBaudRateSetting.Text)
        SaveSetting(My.Application.Info.Title, "Settings", "LocalParity", m_MainForm.cobTransportSetting.Text)
    End Sub

    ''' <summary>
    ''' Builds or relabels the 16 by 16 grid of code buttons. Controls are created and placed only
    ''' on the first call, while they are Nothing. Later calls only change Text, and the final
    ''' positions come from adjustSendByAscii.
    ''' </summary>
    Public Sub iniSendByAscii(ByVal viewStatus As String)
        Dim btn As Integer
        Dim cellTop As Integer
        Dim btnarray(0 To 255) As String
        Dim cellLeft As Integer
        Dim headerTop As Integer

        Dim height, width As Integer
        Dim sFont As Font
        Dim xTextArray(0 To 15), yTextArray(0 To 15) As String
        ' Cell size is the tab control size divided by 19 and by 20, rounded when stored as
        ' Integer: a 950 by 600 tab gives 50 by 30 cells.
        width = m_MainForm.MainFunctionTabPage.Width / 19 'get 19 series
        height = m_MainForm.MainFunctionTabPage.Height / 20 'get 20 areanummber
        Dim fontsize As Integer 'to get fontssize
        ' Font size is a seventieth of the tab height: a height of 600 gives 8.57, stored as 9.
        fontsize = m_MainForm.MainFunctionTabPage.Height / 70
        sFont = New Font("PMingLiU", fontsize, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cellLeft = 0
        headerTop = 0
        Dim row, column As Integer
        cellLeft = 5
        headerTop = 30

        'X is top
        Select Case viewStatus

            ' Row headers are 0 to 15 and column headers are 0, 16, ... 240, so a button's code is
            ' its column header plus its row header: 65 sits under 64, in row 1. Str puts a
            ' leading space before each positive number.
            Case "Decimal"
                For btn = 0 To 15
                    yTextArray(btn) = btn
                Next btn

                For btn = 0 To 15
                    xTextArray(btn) = btn * 16
                Next btn

                For btn = 0 To 255
                    btnarray(btn) = Str(btn)
                Next btn
            ' Headers are single hex digits, and each button reads as column digit then row digit:
            ' 41 is column 4, row 1.
            Case "Hexadecimal"
                For btn = 0 To 15
                    xTextArray(btn) = Hex(btn)
                    yTextArray(btn) = Hex(btn)
                Next btn

                For btn = 0 To 255
                    btnarray(btn) = Hex(btn)
                Next btn

            ' Codes 32 to 127 show their character instead of a number. The control codes below 32
            ' and the codes from 128 up show numbers.
            Case "Decimal+Symbol"

                For btn = 0 To 15
                    yTextArray(btn) = btn
                Next btn

                For btn = 0 To 15
                    xTextArray(btn) = btn * 16
                Next btn

                For btn = 0 To 31
                    btnarray(btn) = Str(btn)
                Next btn

                For btn = 32 To 127
                    btnarray(btn) = Chr(btn)
                Next btn

                ' A single & in a button's text marks a mnemonic and is not drawn, so code 38 is
                ' written as && to show one ampersand. Code 127 gets blank text. The button still
                ' sends its code, because ButtonASCII_Click uses TabIndex, not Text.
                btnarray(38) = "&&"
                btnarray(127) = ""
                For btn = 128 To 255
                    btnarray(btn) = Str(btn)
                Next btn

            Case "Hexadecimal+Symbol"
                For btn = 0 To 15
                    xTextArray(btn) = Hex(btn)
                    yTextArray(btn) = Hex(btn)
                Next btn

                For btn = 0 To 31
                    btnarray(btn) = Hex(btn)
                Next btn

                For btn = 32 To 127
                    btnarray(btn) = Chr(btn)
                Next btn

                btnarray(38) = "&&"
                btnarray(127) = ""

                For btn = 128 To 255
                    btnarray(btn) = Hex(btn)
                Next btn

        End Select

        ' The first row label goes one cell below the header row.
        cellTop = headerTop + height 'get top average

        'top
        For btn = 0 To 15
            ' Row header labels stack down the left edge one cell apart, starting one cell below
            ' headerTop. cellTop only advances while they are being created.
            If labAsciiY(btn) Is Nothing Then
                labAsciiY(btn) = New Label
                m_MainForm.Send_by_ASCII_TabPage.Controls.Add(labAsciiY(btn))
                labAsciiY(btn).Font = sFont
                labAsciiY(btn).TextAlign = ContentAlignment.MiddleCenter

                labAsciiY(btn).Width = width
                labAsciiY(btn).Height = height
                labAsciiY(btn).Top = cellTop
                cellTop = cellTop + height
                labAsciiY(btn).Left = cellLeft
            End If
            labAsciiY(btn).Text = yTextArray(btn)
        Next btn


        ' Buttons fill the grid column by column. At every multiple of 16 the left edge moves one
        ' cell right, the top resets to the header row, and that column gets its label; each
        ' button then sits one cell lower than the last. Code 17 therefore lands in column 1, row
        ' 1, one cell right of code 1.
        For btn = 0 To 255
            row = btn Mod 16
            If (row = 0 Or row = 16) Then
                ' btn is a multiple of 16 here, so the division is exact: 48 gives column 3.
                column = btn / 16

                If labAsciiX(column) Is Nothing Then
                    labAsciiX(column) = New Label
                    m_MainForm.Send_by_ASCII_TabPage.Controls.Add(labAsciiX(column))
                    labAsciiX(column).TextAlign = ContentAlignment.MiddleCenter
                    cellLeft = cellLeft + width
                    cellTop = headerTop
                    labAsciiX(column).Font = sFont

                    labAsciiX(column).Width = width
                    labAsciiX(column).Height = height
                    labAsciiX(column).Top = cellTop
                    labAsciiX(column).Left = cellLeft

                End If
                labAsciiX(column).Text = xTextArray(column)

            End If

            If btnAscii(btn) Is Nothing Then
                btnAscii(btn) = New Button()
                m_MainForm.Send_by_ASCII_TabPage.Controls.Add(btnAscii(btn))
                ' The handler is attached once, at creation, so repeated calls do not add
                ' duplicate handlers.
                AddHandler btnAscii(btn).Click, AddressOf ButtonASCII_Click
                btnAscii(btn).Font = sFont
                btnAscii(btn).UseVisualStyleBackColor = True
                btnAscii(btn).TextAlign = ContentAlignment.MiddleCenter

                btnAscii(btn).Width = width
                btnAscii(btn).Height = height
                cellTop = cellTop + height
                btnAscii(btn).Top = cellTop
                btnAscii(btn).Left = cellLeft
                ' TabIndex holds the byte value that ButtonASCII_Click sends, so it must equal
                ' btn.
                btnAscii(btn).TabIndex = btn
            End If
            btnAscii(btn).Text = btnarray(btn)

        Next btn

    End Sub

    ''' <summary>
    ''' Sends the single byte stored in the clicked button's TabIndex. The status shows the button's
    ''' caption followed by the result text from DSPERR.ErrorMessage.
    ''' </summary>
    Private Sub ButtonASCII_Click(sender As Object, e As EventArgs)
        Dim sdata(0) As Byte
        Dim i As Integer
        Dim chr As String
        Dim btn As Button

        btn = sender
        chr = btn.Text
        i = btn.TabIndex
        sdata(0) = i
        m_MainForm.txtStatus.Text = "Send By ASCII:" & chr & " " & DSPClass.DSPERR.ErrorMessage(m_SP.TransferCommand(sdata))
    End Sub

    ''' <summary>
    ''' Parses a string of hex digits two at a time into bytes and sends them as one block. The byte
    ''' count follows the length: four digits give two bytes, and five give three, the last from a
    ''' single digit ('41424' sends &amp;H41, &amp;H42, &amp;H4). One or two digits give one byte,
    ''' and an empty string sends nothing.
    ''' </summary>
    Public Sub SendBytesHexMsg(ByVal sBytes As String)
        Dim iStrLength As Integer = sBytes.Length
        Dim iTimes As Integer = 0
        Dim sTmpHexStr As String
        Dim iWidth As Integer
        Dim iStart As Integer
        Dim iMod As Integer
        Dim iByteSize As Integer
        Dim bByte As Byte
        Dim bArray() As Byte
        Dim sStatusMsg As String = ""
        Dim sFaultMsg As String = ""

        If (iStrLength > 2) Then
            iMod = iStrLength Mod 2
            iByteSize = iStrLength \ 2 - 1
            If iMod <> 0 Then
                iByteSize += 1
            End If
        ElseIf iStrLength > 0 And iStrLength <= 2 Then
            iByteSize = 0
        Else
            Exit Sub
        End If

        ReDim bArray(0 To iByteSize)
        iTimes = 0

        ' iStrLength counts the digits not yet read, so the last piece takes whatever remains, one
        ' or two digits.
        While (iTimes <= iByteSize)

            iStart = iTimes * 2

            If (2 < iStrLength) Then
                iWidth = 2
            Else
                iWidth = iStrLength
            End If
            If iWidth <= 0 Or iWidth > iStrLength Then
                Exit While
            End If

            iStrLength -= iWidth
            ' The &H prefix lets the implicit String-to-Integer conversion below read the pair as
            ' hexadecimal. A pair with a non-hex digit, such as 'G1', throws and is listed as
            ' illegal, while its slot in bArray keeps zero and is still sent.
            sTmpHexStr = "&H" & sBytes.Substring(iStart, iWidth)
            Dim iTmp As Integer

            Try
                iTmp = sTmpHexStr
                If iTmp < &H20 And iTmp > &HFF Then
                    iTmp = &H20
                End If
                ' At most two hex digits are read, so the value is at most 255 and fits in a Byte.
                bByte = CType(iTmp, Byte)
                bArray(iTimes) = bByte


                sStatusMsg &= "(" & sTmpHexStr & ")"

            Catch ex As Exception
                If sFaultMsg.Length > 0 Then sFaultMsg &= ","
                sFaultMsg &= sTmpHexStr
            End Try

            iTimes += 1
        End While

        ' The status line lists each accepted pair, then the send result. Rejected pairs are
        ' appended after that.
        m_MainForm.txtStatus.Text = "Send ASCII:" & sStatusMsg & " is " & DSPClass.DSPERR.ErrorMessage(m_SP.TransferCommand(bArray))
        If sFaultMsg.Length > 0 Then m_MainForm.txtStatus.Text &= ",but [" & sFaultMsg & "] is illegal!"
    End Sub

    ''' <summary>
    ''' Update Firmware
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Sub UpdateFirmware()
        ' Asks for confirmation first. Only a Yes creates the update form, and the instance is not
        ' kept once this method returns.
        Dim sMsg As String = "Before updating the firmware, please make sure the device baudrate is set to 19200."
        Dim iMsg As MsgBoxResult


        iMsg = MsgBox(sMsg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, m_MainForm.Text)
        If (iMsg = MsgBoxResult.Yes) Then
            Dim frmUpdate As New UpdateFirmware(m_MainForm, m_Password)
        End If


    End Sub

    ''' <summary>
    ''' initialization textbox
    ''' </summary>
    ''' <param name="txt"></param>
    ''' <remarks></remarks>
    Protected Sub iniTextReg(ByVal txt As TextBox)
        ' Limits typing to the forty display positions.
        txt.MaxLength = m_iDSPMax
    End Sub

    ''' <summary>
    ''' Initialization ComboBox
    ''' </summary>
    ''' <param name="cob"></param>
    ''' <param name="items"></param>
    ''' <remarks></remarks>
    Protected Sub iniComboBox(ByVal cob As ComboBox, ByRef items() As COMMANDDATA, Optional ByVal iAssignStart As Integer = 0)
        ' Lists every CmdName and preselects items(iAssignStart). Both branches pick that entry
        ' when the table starts at index 0, as every table built by iniCmdDataStruct does, so
        ' iAssignStart must be a valid index.
        Dim iLBound As Integer
        Dim iUBound As Integer
        Dim itmp As Integer
        iLBound = LBound(items, 1)
        iUBound = UBound(items, 1)
        cob.Items.Clear()
        For itmp = iLBound To iUBound
            cob.Items.Add(items(itmp).CmdName)
        Next
        If (iAssignStart <> iLBound) Then
            cob.Text = items(iAssignStart).CmdName
        Else
            cob.Text = items(iLBound).CmdName
        End If

    End Sub

    ''' <summary>
    ''' Lists plain strings and selects the first one. The array needs at least one element: with an
    ''' empty array nothing is added and reading items(iLBound) raises an IndexOutOfRangeException.
    ''' </summary>
    Protected Overridable Sub iniComboBox(ByVal cob As ComboBox, ByRef items() As String)
        Dim iLBound As Integer
        Dim iUBound As Integer
        Dim itmp As Integer

        iLBound = LBound(items, 1)
        iUBound = UBound(items, 1)
        cob.Items.Clear()
        For itmp = iLBound To iUBound
            cob.Items.Add(items(itmp))
        Next

        cob.Text = items(iLBound)

    End Sub
    ''' <summary>
    ''' initialization TabPage
    ''' </summary>
    ''' <param name="tabctl"></param>
    ''' <param name="items"></param>
    ''' <param name="PageEnable"></param>
    ''' <remarks></remarks>
    Protected Sub iniTabPage(ByVal tabctl As TabControl, ByRef items() As String, ByVal PageEnable() As Boolean)
        ' Walks the pages in index order and titles each enabled one. At the first disabled page
        ' it removes that page and stops, so the pages after it keep their designer titles and
        ' move down one index.
        Dim iStart As Integer
        Dim iEnd As Integer
        Dim i As Integer
        iStart = LBound(items, 1)
        iEnd = UBound(items, 1)
        For i = iStart To iEnd
            If PageEnable(i) = False Then
                tabctl.TabPages.RemoveAt(i)
                Exit Sub
            End If
            tabctl.TabPages(i).Text = items(i)
        Next
    End Sub

    ''' <summary>
    ''' Minimum is set before Maximum. NumericUpDown raises Maximum when a new Minimum exceeds it,
    ''' so the range ends as given whenever Min is not above Max.
    ''' </summary>
    Protected Sub iniNumericUpDown(ByVal nud As NumericUpDown, ByVal Min As Integer, ByVal Max As Integer)
        nud.Minimum = Min
        nud.Maximum = Max
    End Sub
    ''' <summary>
    ''' Initialization structture data
    ''' </summary>
    ''' <param name="sdata"></param>
    ''' <param name="CmdName"></param>
    ''' <param name="CmdHex"></param>
    ''' <remarks></remarks>
    Protected Sub iniCmdDataStruct(ByRef sdata() As COMMANDDATA, ByRef CmdName() As String, ByRef CmdHex() As Byte)
        ' Replaces sdata with a new array sized to the name list. If the lengths differ, the
        ' method returns early and sdata is left as it was.
        Dim len As Integer
        Dim iStart As Integer
        If CmdName.Length <> CmdHex.Length Then
            Exit Sub
        End If

        len = CmdName.Length - 1

        ReDim sdata(0 To len)
        For iStart = 0 To len
            sdata(iStart).CmdName = CmdName(iStart)
            sdata(iStart).CmdHex = CmdHex(iStart)
        Next

    End Sub

    '!@COMPortRefresh() 重新抓取 COM Port 資訊
    Public Sub COMPortRefresh()
        ' Refills the port list from m_SP.GetPortName and selects its first entry, dropping the
        ' previous selection.
        iniComboBox(m_MainForm.cobComportSetting, m_SP.GetPortName)
    End Sub

    '!@ChangeCOMPort() 更改 COMPort 設定
    '!@param newComPort String 新的 ComPort
    Public Sub ChangeCOMPort(ByVal newComPort As String)
        m_SP.setPortName(newComPort)
    End Sub

    '!@ChangeBaudRate() 更改 Baud Rate 設定
    '!@param newBaudRate String 新的 Baud Rate
    Public Sub ChangeBaudRate(ByVal newBaudRate As String)
        ' Val reads the leading number, so '19200' gives 19200, and text with no leading digits
        ' gives 0.
        m_SP.setBaudRate(Val(newBaudRate))
    End Sub

    '!@ChangeSetting() 更改 Transport 設定
    '!@param newSetting String 新的 Setting
    Public Sub ChangeSetting(ByVal newSetting As String)
        m_SP.ChangeSetting(newSetting)
    End Sub

    '!@SearchDataFormCmdData() 搜尋COMMANDDATA內是否有與設定檔一樣的項目
    '!@Return Boolean 搜到與否的回傳值
    Public Shared Function SearchDataFormCmdData(ByVal sdata As COMMANDDATA) As Boolean
        ' Predicate for Array.Find: it matches the entry whose CmdName equals m_sFindKey, compared
        ' case-sensitively, and Array.Find returns the first such entry.
        If String.Compare(sdata.CmdName, m_sFindKey) = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Sends EOT SOH 'B', then the baud code, the parity code and ETB. A reply counts only if it is
    ''' ERR_SUCCESS and its first byte is ACK. On success the Setting page boxes are set to the same
    ''' values, so the local selections match what was sent.
    ''' </summary>
    Public Overridable Sub SetBaudRateANDParity_A(ByVal sBaudRate As String, ByVal sParity As String)
        '數量
        Dim cmd(0 To 5) As Byte
        Dim sdataRtn As COMMANDDATA
        Dim RtnData(0 To 0) As Byte
        Dim reply As Integer
        Dim HandleName As String = "Set BaudRate AND Parity "
        cmd(0) = EOT

        cmd(1) = SOH

        cmd(2) = &H42S 'B

        ' Example lookups: '9600' finds the third baud entry and puts &H31 in cmd(3), and 'N,8,1'
        ' puts &H4E in cmd(4).
        m_sFindKey = sBaudRate
        sdataRtn = Array.Find(Of COMMANDDATA)(m_staBaudRate, AddressOf SearchDataFormCmdData)

        cmd(3) = sdataRtn.CmdHex

        m_sFindKey = sParity
        sdataRtn = Array.Find(Of COMMANDDATA)(m_staParityItems, AddressOf SearchDataFormCmdData)

        cmd(4) = sdataRtn.CmdHex

        cmd(5) = ETB

        reply = m_SP.TransferCommandAndReply(cmd, RtnData, 0, 5, 0)

        ' Both conditions are required, so a success code followed by any first byte other than
        ' ACK is still reported as a failure.
        If RtnData(0) = ACK And reply = DSPClass.DSPERR.ERR_SUCCESS Then
            m_MainForm.cobBaudRateSetting.Text = sBaudRate
            m_MainForm.cobTransportSetting.Text = sParity
            SetTxtStatus(HandleName, "SUCCESS")
        Else
            SetTxtStatus(HandleName, "FAILURE")
        End If

    End Sub

    ''' <summary>
    ''' Frames the code of the chosen nation name between EOT SOH 'I' and ETB; 'C- Russian' sends
    ''' &amp;H3C. ACK is passed to TransferCommandAndReply here, and only the returned code decides
    ''' success.
    ''' </summary>
    Public Overridable Sub SetInterNationalCodeTable_A(ByVal National As String)
        Dim cmd(0 To 4) As Byte
        Dim sdataRtn As COMMANDDATA
        Dim RtnData(0 To 0) As Byte
        Dim reply As Integer
        Dim HandleName As String = "Set InterNation Code Table "

        cmd(0) = EOT

        cmd(1) = SOH

        cmd(2) = &H49S 'I

        m_sFindKey = National
        sdataRtn = Array.Find(Of COMMANDDATA)(m_staIntationalConde, AddressOf SearchDataFormCmdData)

        cmd(3) = sdataRtn.CmdHex

        cmd(4) = ETB

        reply = m_SP.TransferCommandAndReply(cmd, RtnData, 0, 50, ACK)

        If reply = DSPClass.DSPERR.ERR_SUCCESS Then
            SetTxtStatus(HandleName, "SUCCESS")
        Else
            SetTxtStatus(HandleName, "FAILURE")
        End If

    End Sub

    Public Overridable Sub SaveMsgToLayer_A(ByVal iLayer As Integer)
        Dim cmd(0 To 4) As Byte
        Dim RtnData(0 To 0) As Byte
        Dim reply As Integer
        Dim HandleName As String = "Save Msg To Layer "

        cmd(0) = EOT

        cmd(1) = SOH

        cmd(2) = &H53S 'S

        ' The layer is sent as its digit character: 2 becomes '2', byte 50 (&H32). The layer box
        ' allows only 1 to 3, which keeps the value to one digit.
        cmd(3) = Asc(CStr(iLayer))

        cmd(4) = ETB

        reply = m_SP.TransferCommandAndReply(cmd, RtnData, 0, 50, ACK)

        If reply = DSPClass.DSPERR.ERR_SUCCESS Then
            SetTxtStatus(HandleName, "SUCCESS")
        Else
            SetTxtStatus(HandleName, "FAILURE")
        End If

    End Sub

    Public Overridable Sub SetCursorPosition_A(ByVal iPosition As Integer)
        Dim cmd(0 To 4) As Byte
        Dim RtnData(0 To 0) As Byte
        Dim reply As Integer
        Dim HandleName As String = "Set Cursor Position "

        cmd(0) = EOT

        cmd(1) = SOH

        cmd(2) = &H50S 'P

        ' The position is offset from &H30: 1 sends &H31, 12 sends &H3C and 40 sends &H58. The sum
        ' is narrowed to Byte, so positions above 207 would overflow.
        cmd(3) = &H30S + iPosition

        cmd(4) = ETB

        reply = m_SP.TransferCommandAndReply(cmd, RtnData, 0, 50, ACK)

        If reply = DSPClass.DSPERR.ERR_SUCCESS Then
            SetTxtStatus(HandleName, "SUCCESS")
        Else
            SetTxtStatus(HandleName, "FAILURE")
        End If

    End Sub


    Public Overridable Sub ClearSpecificDisplayArea_A(ByVal iForm As Integer, ByVal iTo As Integer)
        Dim cmd(0 To 5) As Byte
        Dim RtnData(0 To 0) As Byte
        Dim reply As Integer
        Dim HandleName As String = "Clear Specific Display Area "

        cmd(0) = EOT

        cmd(1) = SOH

        cmd(2) = &H43S 'C
        ' Both ends use the same &H30 offset: clearing 3 to 10 sends &H33 and then &H3A.
        cmd(3) = &H30S + iForm
        cmd(4) = &H30S + iTo
        cmd(5) = ETB
        reply = m_SP.TransferCommandAndReply(cmd, RtnData, 0, 50, ACK)

        If reply = DSPClass.DSPERR.ERR_SUCCESS Then
            SetTxtStatus(HandleName, "SUCCESS")
        Else
            SetTxtStatus(HandleName, "FAILURE")
        End If

    End Sub

    ''' <summary>
    ''' Sends the layer and mode codes looked up from their combo names: 'Layer 1 + 2' gives
    ''' &amp;H34 and 'Mode 3 (Blinking)' gives &amp;H33.
    ''' </summary>
    Public Overridable Sub DEMOSaveMsg_A(ByVal sLayer As String, ByVal sMode As String)

        Dim cmd(0 To 5) As Byte
        Dim RtnData(0 To 0) As Byte
        Dim reply As Integer
        Dim HandleName As String = "DEMO Save Msg "
        Dim sdataRtn As COMMANDDATA

        cmd(0) = EOT

        cmd(1) = SOH

        cmd(2) = &H44S 'D

        m_sFindKey = sLayer
        sdataRtn = Array.Find(Of COMMANDDATA)(m_staLayerItem, AddressOf SearchDataFormCmdData)

        cmd(3) = sdataRtn.CmdHex

        m_sFindKey = sMode
        sdataRtn = Array.Find(Of COMMANDDATA)(m_staModeItem, AddressOf SearchDataFormCmdData)

        cmd(4) = sdataRtn.CmdHex


        cmd(5) = ETB

        reply = m_SP.TransferCommandAndReply(cmd, RtnData, 0, 50, ACK)

        If reply = DSPClass.DSPERR.ERR_SUCCESS Then
            SetTxtStatus(HandleName, "SUCCESS")
        Else
            SetTxtStatus(HandleName, "FAILURE")
        End If

    End Sub


    ''' <summary>
    ''' Sends the text itself, with no frame, encoded by Encoding.Default, the system ANSI code
    ''' page. On success the same text is copied into both message boxes, so the Main and Adv. pages
    ''' show the same message.
    ''' </summary>
    Public Overridable Sub SendMsg_A(ByVal txtMsg As TextBox)
        Dim reply As Integer
        Dim sMsg As String = ""
        Dim HandleName As String = "Send Msg "
        sMsg = txtMsg.Text


        reply = m_SP.TransferCommand(System.Text.Encoding.Default.GetBytes(sMsg))
        If reply = DSPClass.DSPERR.ERR_SUCCESS Then
            m_MainForm.txtBRANOVIKMsg.Text = sMsg
            m_MainForm.txtEPSONMsg.Text = sMsg
            SetTxtStatus(HandleName, "SUCCESS")
        Else
            SetTxtStatus(HandleName, "FAILURE")
        End If


    End Sub

    ''' <summary>
    ''' Requests the displayed text and expects a reply that starts with SOH and ends with ETB.
    ''' </summary>
    Public Overridable Sub GetMsg_A(ByVal txtmsg As TextBox)
        Dim cmd() As Byte = New Byte(0 To 3) {EOT, SOH, &H54S, ETB}
        Dim HandleName As String = "Get Display View Msg "
        Dim sMsg As String = ""
        Dim sData(0 To 0) As Byte
        Dim reply As Integer

        reply = m_SP.TransferCommandAndReply(cmd, sData, 0, 5, 0)

        ' The reply counts only when it starts with 1 (SOH) and its last byte is ETB. Both are
        ' dropped before the text is shown.
        If sData(0) = SOH And sData(UBound(sData)) = ETB And reply = DSPClass.DSPERR.ERR_SUCCESS Then
            'Converts the byte array to a string array
            Dim sStr() As String = Array.ConvertAll(Of Byte, String)(sData, AddressOf ByteToString)
            'Joins the string array into one message
            sMsg = StringAryToString(sStr)

            ' SOH and ETB differ, so a reply that passes the check has at least two bytes and
            ' Length - 2 is never negative. A reply of just SOH and ETB shows an empty string.
            txtmsg.Text = sMsg.Substring(1, sMsg.Length - 2)

            SetTxtStatus(HandleName, "SUCCESS")
        Else
            SetTxtStatus(HandleName, "FAILURE")
        End If

    End Sub

    ''' <summary>
    ''' Clears the box before asking, so a failed query leaves it empty. On success every reply byte
    ''' is shown as a character, with no framing removed.
    ''' </summary>
    Public Overridable Sub QueryFirmwareVersion_A(ByVal txtVersion As TextBox)
        Dim cmd() As Byte = New Byte(0 To 3) {EOT, SOH, &H56S, ETB}
        Dim HandleName As String = "Get FirmwareVersion "
        Dim sMsg As String = ""
        Dim sData(0 To 0) As Byte
        Dim reply As Integer

        txtVersion.Text = ""

        reply = m_SP.TransferCommandAndReply(cmd, sData, 0, 2, 0)

        If reply = DSPClass.DSPERR.ERR_SUCCESS Then
            'Converts the byte array to a string array
            Dim sStr() As String = Array.ConvertAll(Of Byte, String)(sData, AddressOf ByteToString)
            'Joins the string array into the version text
            txtVersion.Text = StringAryToString(sStr)


            SetTxtStatus(HandleName, "SUCCESS")

        Else
            SetTxtStatus(HandleName, "FAILURE")
        End If

    End Sub

    ''' <summary>
    ''' Looks up 'Stay' or 'Running' and frames its code, after &amp;H4F, between EOT SOH and ETB.
    ''' </summary>
    Public Overridable Sub SetShowMsgModeReboot_A(ByVal MsgStatus As String)
        Dim cmd(0 To 4) As Byte
        Dim sdataRtn As COMMANDDATA
        Dim RtnData(0 To 0) As Byte
        Dim reply As Integer
        Dim HandleName As String = "Set Msg Mode Reboot "

        cmd(0) = EOT
        cmd(1) = SOH
        cmd(2) = &H4FS
        m_sFindKey = MsgStatus
        sdataRtn = Array.Find(Of COMMANDDATA)(m_staRebootModeShowMsg, AddressOf SearchDataFormCmdData)

        cmd(3) = sdataRtn.CmdHex

        cmd(4) = ETB

        reply = m_SP.TransferCommandAndReply(cmd, RtnData, 0, 50, ACK)

        If reply = DSPClass.DSPERR.ERR_SUCCESS Then
            SetTxtStatus(HandleName, "SUCCESS")
        Else
            SetTxtStatus(HandleName, "FAILURE")
        End If
    End Sub

    ''' <summary>
    ''' Sends forty identical bytes, one for each display position, raw and without a frame.
    ''' </summary>
    Public Overridable Sub FullLightTube_A()
        Dim cmd(0 To m_iDSPMax - 1) As Byte
        Dim i As Integer

        For i = 0 To cmd.GetUpperBound(0)
            cmd(i) = &HDB
        Next i

        m_MainForm.txtStatus.Text = "Full Light the Tube " & DSPClass.DSPERR.ErrorMessage(m_SP.TransferCommand(cmd))
    End Sub


    ''' <summary>
    ''' Two-byte ESC sequence whose second byte is the table code for the chosen state.
    ''' </summary>
    Public Overridable Sub SetPrinter_A(ByVal DeviceStatus As String)

        Dim cmd(0 To 1) As Byte
        Dim sdataRtn As COMMANDDATA
        cmd(0) = ESC
        m_sFindKey = DeviceStatus
        sdataRtn = Array.Find(Of COMMANDDATA)(m_staBRANOVIKPeripheralDevice, AddressOf SearchDataFormCmdData)
        cmd(1) = sdataRtn.CmdHex

        m_MainForm.txtStatus.Text = "Set BRANOVIK PeriPheral Device " & DSPClass.DSPERR.ErrorMessage(m_SP.TransferCommand(cmd))
    End Sub

    ''' <summary>
    ''' The two group switch commands differ only in their last byte: &amp;H31 here and &amp;H30 in
    ''' SwitchGroupA_B.
    ''' </summary>
    Public Overridable Sub SwitchGroupB_A()
        Dim cmd() As Byte = New Byte(0 To 2) {ESC, &H5A, &H31S}
        m_MainForm.txtStatus.Text = "Switch Group B " & DSPClass.DSPERR.ErrorMessage(m_SP.TransferCommand(cmd))
    End Sub

    Public Overridable Sub SwitchGroupA_B()
        Dim cmd() As Byte = New Byte(0 To 2) {ESC, &H5A, &H30S}
        m_MainForm.txtStatus.Text = "Switch Group A (B) " & DSPClass.DSPERR.ErrorMessage(m_SP.TransferCommand(cmd))
    End Sub

    ''' <summary>
    ''' The HandleName strings end in a space, so the status reads, for example, 'Send Msg SUCCESS'.
    ''' </summary>
    Public Sub SetTxtStatus(ByVal HandleName As String, ByVal HandleResult As String)
        m_MainForm.txtStatus.Text = HandleName & HandleResult
    End Sub

    ' Function to convert a byte to a string
    Public Shared Function ByteToString(ByVal bc As Byte) As String
        ' Chr maps bytes 128 and above through the current ANSI code page, so reply text depends
        ' on the system locale.
        Return Chr(bc)
    End Function

    'Sets a string from an array of characters
    Protected Function StringAryToString(ByRef schar() As String) As String
        ' Concatenates the pieces in order, which gives the same result as joining the array with
        ' no separator.
        Dim sole As String
        Dim s As String = ""
        For Each sole In schar
            s &= sole
        Next
        Return s
    End Function

    ''' <summary>
    ''' ESC &amp;H3D followed by the table code, so 'display' sends 2.
    ''' </summary>
    Public Overridable Sub SetPeriPheralDevice_B(ByVal PeripheralDevice As String)
        Dim cmd() As Byte = New Byte(0 To 2) {ESC, &H3D, 0}
        Dim sdataRtn As COMMANDDATA

        m_sFindKey = PeripheralDevice
        sdataRtn = Array.Find(Of COMMANDDATA)(m_staEPSONPeripheralDevice, AddressOf SearchDataFormCmdData)
        cmd(2) = sdataRtn.CmdHex
        m_MainForm.txtStatus.Text = "Set EPSON PeriPheral Device (B) " & DSPClass.DSPERR.ErrorMessage(m_SP.TransferCommand(cmd))
    End Sub

    Public Overridable Sub InitDisplay_B()
        Dim cmd() As Byte = New Byte(0 To 1) {ESC, &H40S}

        m_MainForm.txtStatus.Text = "Inittialization Display (B) " & DSPClass.DSPERR.ErrorMessage(m_SP.TransferCommand(cmd))
    End Sub

    ''' <summary>
    ''' Uses the 0 to &amp;HE table, so 'Greek' sends &amp;HE after ESC &amp;H52.
    ''' </summary>
    Public Overridable Sub SetInternationalCharacterSet_B(ByVal international As String)
        Dim cmd() As Byte = New Byte(0 To 2) {ESC, &H52, 0}
        Dim sdataRtn As COMMANDDATA

        m_sFindKey = international
        sdataRtn = Array.Find(Of COMMANDDATA)(m_staOperationNational, AddressOf SearchDataFormCmdData)
        cmd(2) = sdataRtn.CmdHex
        m_MainForm.txtStatus.Text = "Set  International Character Set (B) " & DSPClass.DSPERR.ErrorMessage(m_SP.TransferCommand(cmd))
    End Sub

    ''' <summary>
    ''' US followed by the mode code, so 'horizontal-scroll' sends 3.
    ''' </summary>
    Public Overridable Sub SetDisplayMode_B(ByVal dispMode As String)
        Dim cmd() As Byte = New Byte(0 To 1) {US, 0}
        Dim sdataRtn As COMMANDDATA
        m_sFindKey = dispMode
        sdataRtn = Array.Find(Of COMMANDDATA)(m_staOperationMode, AddressOf SearchDataFormCmdData)
        cmd(1) = sdataRtn.CmdHex
        m_MainForm.txtStatus.Text = "Set Operation Display Mode (B) " & DSPClass.DSPERR.ErrorMessage(m_SP.TransferCommand(cmd))
    End Sub

    ''' <summary>
    ''' The button caption holds the toggle state. 'Display Cursor' sends &amp;H31 and changes the
    ''' caption to 'Hide Cursor', and 'Hide Cursor' does the reverse with &amp;H30. Any other
    ''' caption leaves the parameter byte at 0 and the caption unchanged.
    ''' </summary>
    Public Overridable Sub SetCursorMode_B(ByVal btn As Button)
        Dim cmd() As Byte = New Byte(0 To 2) {US, &H43S, 0}

        m_MainForm.txtStatus.Text = btn.Text & " (B) "

        Select Case btn.Text
            Case "Display Cursor"
                cmd(2) = &H31S
                btn.Text = "Hide Cursor"
            Case "Hide Cursor"
                cmd(2) = &H30S
                btn.Text = "Display Cursor"
        End Select
        m_MainForm.txtStatus.Text = DSPClass.DSPERR.ErrorMessage(m_SP.TransferCommand(cmd))
    End Sub

    ''' <summary>
    ''' Convert.ToByte throws OverflowException outside 0 to 255, and nudBlink is limited to that
    ''' range.
    ''' </summary>
    Public Overridable Sub SetBlinkSpeed_B(ByVal blinkspeed As Integer)
        Dim cmd() As Byte = New Byte(0 To 2) {US, &H45S, 0}
        cmd(2) = Convert.ToByte(blinkspeed)
        m_MainForm.txtStatus.Text = "Set Blink Speed (B) " & DSPClass.DSPERR.ErrorMessage(m_SP.TransferCommand(cmd))
    End Sub

    ''' <summary>
    ''' Follows the same rule as SetBlinkSpeed_B: the value from nudExpand is sent after ESC
    ''' &amp;H74.
    ''' </summary>
    Public Overridable Sub SetExpand_B(ByVal Expand As Integer)
        Dim cmd() As Byte = New Byte(0 To 2) {ESC, &H74S, 0}
        cmd(2) = Convert.ToByte(Expand)
        m_MainForm.txtStatus.Text = "Set Codepage (B) " & DSPClass.DSPERR.ErrorMessage(m_SP.TransferCommand(cmd))
    End Sub

    ''' <summary>
    ''' Same caption toggle as SetCursorMode_B: 'Reverse Color' sends &amp;H31 and becomes 'Color
    ''' Reverse'. The status shows the caption as it was before the click.
    ''' </summary>
    Public Overridable Sub ReverseCharacter_B(ByVal btn As Button)
        Dim cmd() As Byte = New Byte(0 To 2) {US, &H72, 0}
        Dim sText As String = btn.Text

        Select Case sText
            Case "Reverse Color"
                cmd(2) = &H31S
                btn.Text = "Color Reverse"
            Case "Color Reverse"
                cmd(2) = &H30S
                btn.Text = "Reverse Color"
        End Select
        m_MainForm.txtStatus.Text = sText & " (B) " & DSPClass.DSPERR.ErrorMessage(m_SP.TransferCommand(cmd))
    End Sub

    Public Overridable Sub SelfTest_B()
        Dim cmd() As Byte = New Byte(0 To 1) {US, &H40S}

        m_MainForm.txtStatus.Text = "SelfTest (B) " & DSPClass.DSPERR.ErrorMessage(m_SP.TransferCommand(cmd))
    End Sub

    ''' <summary>
    ''' This sends US &amp;HA, while CursorMoveDown_B sends &amp;HA alone. In the same way,
    ''' CursorMoveMostRight_B and CurosrMoveMostLeft_B both use &amp;HD, one with US and one
    ''' without.
    ''' </summary>
    Public Overridable Sub CursorMoveUp_B()
        Dim cmd() As Byte = New Byte(0 To 1) {US, &HAS}

        m_MainForm.txtStatus.Text = "Move Cursor Up (B) " & DSPClass.DSPERR.ErrorMessage(m_SP.TransferCommand(cmd))
    End Sub

    Public Overridable Sub CursorMoveMostRight_B()
        Dim cmd() As Byte = New Byte(0 To 1) {US, &HDS}

        m_MainForm.txtStatus.Text = "Move the cursor to the right end of line (B) " & DSPClass.DSPERR.ErrorMessage(m_SP.TransferCommand(cmd))
    End Sub

    Public Overridable Sub CursorMoveBottomRightEnd_B()
        Dim cmd() As Byte = New Byte(0 To 1) {US, &H42S}

        m_MainForm.txtStatus.Text = "Move the cursor to the right bottom of screen (B) " & DSPClass.DSPERR.ErrorMessage(m_SP.TransferCommand(cmd))
    End Sub

    ''' <summary>
    ''' The column goes before the row: row 2, column 5 sends US &amp;H24 5 2. Both are plain
    ''' numbers, not digit characters as in the _A commands.
    ''' </summary>
    Public Overridable Sub CursorMoveSpecifiedPosition_B(ByVal row As Integer, ByVal col As Integer)
        Dim cmd() As Byte = New Byte(0 To 3) {US, &H24S, 0, 0}

        cmd(2) = Convert.ToByte(col)
        cmd(3) = Convert.ToByte(row)
        m_MainForm.txtStatus.Text = "Cursor Specified Position (B) " & DSPClass.DSPERR.ErrorMessage(m_SP.TransferCommand(cmd))
    End Sub

    ''' <summary>
    ''' The single-byte commands from here down to ClearCursorLine_B carry no prefix.
    ''' </summary>
    Public Overridable Sub CursorMoveLeft_B()
        Dim cmd() As Byte = New Byte(0 To 0) {&H8S}

        m_MainForm.txtStatus.Text = "Move Cursor Left (B) " & DSPClass.DSPERR.ErrorMessage(m_SP.TransferCommand(cmd))
    End Sub

    Public Overridable Sub CursorMoveRight_B()
        Dim cmd() As Byte = New Byte(0 To 0) {&H9S}

        m_MainForm.txtStatus.Text = "Move Cursor Right (B) " & DSPClass.DSPERR.ErrorMessage(m_SP.TransferCommand(cmd))
    End Sub

    Public Overridable Sub CursorMoveDown_B()
        Dim cmd() As Byte = New Byte(0 To 0) {&HAS}

        m_MainForm.txtStatus.Text = "Move Cursor Down(B) " & DSPClass.DSPERR.ErrorMessage(m_SP.TransferCommand(cmd))
    End Sub

    Public Overridable Sub CurosrMoveHome_B()
        Dim cmd() As Byte = New Byte(0 To 0) {&HBS}

        m_MainForm.txtStatus.Text = "Move Cursor Home (B) " & DSPClass.DSPERR.ErrorMessage(m_SP.TransferCommand(cmd))
    End Sub

    Public Overridable Sub CurosrMoveMostLeft_B()
        Dim cmd() As Byte = New Byte(0 To 0) {&HDS}

        m_MainForm.txtStatus.Text = "Move the cursor to the left end of line (B) " & DSPClass.DSPERR.ErrorMessage(m_SP.TransferCommand(cmd))
    End Sub

    Public Overridable Sub ClearScreen_B()
        Dim cmd() As Byte = New Byte(0 To 0) {&HCS}

        m_MainForm.txtStatus.Text = "Clear Screen (B) " & DSPClass.DSPERR.ErrorMessage(m_SP.TransferCommand(cmd))
    End Sub

    Public Overridable Sub ClearCursorLine_B()
        Dim cmd() As Byte = New Byte(0 To 0) {CAN}

        m_MainForm.txtStatus.Text = "Clear Cursor Line (B) " & DSPClass.DSPERR.ErrorMessage(m_SP.TransferCommand(cmd))
    End Sub

    'Produce the send msg protocol to DSP
    Public Sub BreakFillScreen()
        ' Reads txtInputAscii as one number or, when ckBlock is checked, as several numbers
        ' separated by txtBlockSymbol, in the radix chosen in cobSelAscii, and sends the bytes as
        ' one block. Any value outside 0 to 255 ends the method silently, with nothing sent and no
        ' status change.
        Dim sChr As String
        Dim bCmd() As Byte

        Dim sSplitStr As String = ""
        Dim iStartPosition As Integer = 0
        Dim iEndPosition As Integer = 0
        Dim iDifference As Integer = 0
        Dim itmp As Integer = 0
        Dim bAscii As Byte = 0
        Dim dAscii As Double = 0
        '檢查內容是否為值可以空白入力?
        sChr = m_MainForm.txtInputAscii.Text
        ' Empty input sends nothing.
        If sChr.Length = 0 Then Exit Sub

        ' Starts with one slot, and block mode adds one more before each further piece.
        ReDim bCmd(0)
        Select Case m_MainForm.cobSelAscii.Text

            Case "Decimal+Symbol", "Decimal"
                If (m_MainForm.ckBlock).Checked Then
                    sSplitStr = m_MainForm.txtBlockSymbol.Text
                    ' Walks the separators: '65,66,67' with ',' yields the pieces at 0 to 2, 3 to
                    ' 5 and 6 to 9, stops when the end reaches the length, and sends 65, 66, 67. A
                    ' trailing separator adds an empty last piece, which Val reads as 0.
                    Do
                        iStartPosition = iEndPosition
                        iEndPosition = sChr.IndexOf(sSplitStr, iEndPosition)
                        If iEndPosition = -1 Then
                            iEndPosition = sChr.Length
                        End If

                        iDifference = iEndPosition - iStartPosition

                        ' Val stops at the first character it cannot read and gives 0 when it
                        ' reads none, so 'x' sends 0. Math.Round rounds halves to even, so 2.5
                        ' becomes 2.
                        dAscii = System.Math.Round(Val(sChr.Substring(iStartPosition, iDifference)))
                        If (dAscii > 255 Or dAscii < 0) Then
                            Exit Sub
                        End If
                        bAscii = dAscii
                        bCmd(itmp) = bAscii
                        itmp += 1

                        If (iEndPosition = sChr.Length) Then
                            Exit Do
                        End If
                        iEndPosition += 1
                        ReDim Preserve bCmd(itmp)
                    Loop
                Else

                    ' Without ckBlock the whole text is one value, so '300' is out of range and
                    ' nothing is sent.
                    dAscii = System.Math.Round(Val(sChr))
                    If (dAscii > 255 Or dAscii < 0) Then
                        Exit Sub
                    End If
                    bAscii = dAscii
                    bCmd(itmp) = bAscii

                End If

            Case "Hexadecimal+Symbol", "Hexadecimal"


                If (m_MainForm.ckBlock).Checked Then
                    sSplitStr = m_MainForm.txtBlockSymbol.Text

                    Do
                        iStartPosition = iEndPosition
                        iEndPosition = sChr.IndexOf(sSplitStr, iEndPosition)
                        If iEndPosition = -1 Then
                            iEndPosition = sChr.Length
                        End If

                        iDifference = iEndPosition - iStartPosition

                        ' The &H prefix makes Val read the piece as hexadecimal: '41' gives 65 and
                        ' 'FF' gives 255.
                        dAscii = System.Math.Round(Val("&H" & sChr.Substring(iStartPosition, iDifference)))
                        If (dAscii > 255 Or dAscii < 0) Then
                            Exit Sub
                        End If
                        bAscii = dAscii
                        bCmd(itmp) = bAscii
                        itmp += 1

                        If (iEndPosition = sChr.Length) Then
                            Exit Do
                        End If
                        iEndPosition += 1
                        ReDim Preserve bCmd(itmp)
                    Loop
                Else

                    dAscii = System.Math.Round(Val("&H" & sChr))
                    If (dAscii > 255 Or dAscii < 0) Then
                        Exit Sub
                    End If
                    bAscii = dAscii
                    bCmd(itmp) = bAscii

                End If

        End Select

        ' Reached only when every piece was in range.
        m_MainForm.txtStatus.Text = "Break Fill Screen " & DSPClass.DSPERR.ErrorMessage(m_SP.TransferCommand(bCmd))

    End Sub

    ''' <summary>
    ''' Sends every code from start to final inclusive, both read in the radix chosen in
    ''' cobSelAscii. Decimal "65" to "67" sends 65, 66, 67. A start above the final is refused as out
    ''' of range.
    ''' </summary>
    Public Sub FillScreen(ByVal start As String, ByVal final As String)
        Dim bCmd() As Byte
        Dim msgFrom As Double
        Dim i As Integer = 0
        Dim msgTo As Double
        Dim beCount As Integer = 0

        ' If the radix name matches none of the cases, both ends stay 0 and a single zero byte is
        ' sent.
        Select Case m_MainForm.cobSelAscii.Text

            Case "Hexadecimal+Symbol", "Hexadecimal"
                msgFrom = Val("&H" & start)
                msgTo = Val("&H" & final)
            Case "Decimal+Symbol", "Decimal"
                msgFrom = Val(start)
                msgTo = Val(final)
        End Select

        If msgFrom > 255 Or msgTo > 255 Or msgFrom < 0 Or msgTo < 0 Or msgFrom > msgTo Then
            ' Both ends are checked against 0 to 255, and against each other, before the array is
            ' sized, so every element fits in a Byte and the size is not negative.
            MsgBox("超出範圍", MsgBoxStyle.Exclamation, m_MainForm.Text)
            Exit Sub
        End If

        ' The upper index is the span, so 65 to 67 gives three slots. beCount fills them from 0
        ' while i runs through the codes.
        ReDim bCmd(msgTo - msgFrom)

        For i = msgFrom To msgTo
            bCmd(beCount) = i
            beCount += 1
        Next i


        m_MainForm.txtStatus.Text = "Fill ASCII Code " & DSPClass.DSPERR.ErrorMessage(m_SP.TransferCommand(bCmd))
    End Sub

    ''' <summary>
    ''' Proposes an end value 39 codes after start, so the fill covers forty codes, in start's radix
    ''' and capped at 255. Empty input is taken as 33 in decimal or 21 in hex, the same code.
    ''' Decimal '33' gives 72, returned by Str as ' 72' with a leading space; hex 'F0' gives 279,
    ''' capped to 255 and returned as 'FF'.
    ''' </summary>
    Public Function GetFillLastValue(ByVal start As String) As String
        Dim ifrom As Integer
        Dim fillLastText As String = ""

        Select Case m_MainForm.cobSelAscii.Text

            Case "Decimal+Symbol", "Decimal"
                If (start.Length <= 0) Then start = "33"
                ifrom = Val(start) + m_iDSPMax - 1
                If (ifrom > &HFF) Then
                    ifrom = &HFF
                End If
                fillLastText = Str(ifrom)

            Case "Hexadecimal+Symbol", "Hexadecimal"
                If (start.Length <= 0) Then start = "21"
                ifrom = Val("&H" & start) + m_iDSPMax - 1
                If (ifrom > &HFF) Then
                    ifrom = &HFF
                End If
                fillLastText = Hex(ifrom)
        End Select

        Return fillLastText
    End Function

    ''' <summary>
    ''' Hides the range fill, block input and clear controls of the Send by ASCII page, leaving the
    ''' code grid visible.
    ''' </summary>
    Public Sub HideTestTool()
        m_MainForm.startValue.Visible = False
        m_MainForm.txtStart.Visible = False
        m_MainForm.labFinal.Visible = False
        m_MainForm.txtFinal.Visible = False
        m_MainForm.btnFill.Visible = False
        m_MainForm.labinascii.Visible = False
        m_MainForm.txtInputAscii.Visible = False
        m_MainForm.btnSendBlockAscii.Visible = False
        m_MainForm.ckBlock.Visible = False
        m_MainForm.txtBlockSymbol.Visible = False
        m_MainForm.btncleardsp.Visible = False
    End Sub


    ''' <summary>
    ''' Fits the form to the screen work area, then lays out every enabled page in units of tmpLen,
    ''' an eighth of the tab width, and len, a twenty-second of its height, with gpWidth as the gap.
    ''' When it returns early, adjustSendByAscii is skipped as well and the grid keeps the layout
    ''' from iniSendByAscii.
    ''' </summary>
    Public Sub adjustSize()
        Dim gpWidth As Integer = 3
        Dim sListY0 As Integer = 0
        Dim sListY1 As Integer = 0
        Dim len As Integer
        Dim sFont As Font
        Dim widh, heig As Integer
        Dim tmpLen As Integer

        'get monitor size
        len = SystemParametersInfo(SPI_GETWORKAREA, 0, m_SrceenWorkArea, 0)

        ' A zero return means the RECT was not filled, so the form keeps its designer size. A work
        ' area at least 1000 in both directions keeps it as well.
        If len <= 0 Then
            Exit Sub
        End If
        'determinate screen size
        If (m_SrceenWorkArea.Right >= 1000 And m_SrceenWorkArea.Bottom >= 1000) Then
            'If screen size larger than 1000:1000 do not change the default form area. 
            Exit Sub
        ElseIf (m_SrceenWorkArea.Right >= 1000 And m_SrceenWorkArea.Bottom < 1000) Then
            'If screen size of Bottom smaller than 1000 zoom 0.9 times the default form area.
            heig = m_SrceenWorkArea.Bottom * 0.9
            ' Short screen: a 1366 by 728 work area gives a height of 655 and a width of 705, so
            ' the form is 50 wider than tall unless that would exceed the screen width.
            widh = heig + 50
            If (widh > m_SrceenWorkArea.Right) Then
                widh = heig
            End If

        ElseIf (m_SrceenWorkArea.Right < 1000 And m_SrceenWorkArea.Bottom >= 1000) Then
            ' If screen size of right smaller than 1000 zoom 0.9 times the default form area.
            widh = m_SrceenWorkArea.Right * 0.9
            ' Narrow screen, the mirror case: the height is 50 more than the width unless that
            ' would pass the bottom edge.
            heig = widh + 50
            If (heig > m_SrceenWorkArea.Bottom) Then
                heig = widh
            End If

        Else
            ' If screen size of Right & Bottom smaller than 1000 zoom 0.95 times the default form area.
            heig = m_SrceenWorkArea.Bottom * 0.95
            ' Both edges under 1000 give a square form: 800 by 600 yields 570 by 570.
            widh = heig
        End If

        m_MainForm.Width = widh
        m_MainForm.Height = heig

        'get fontsize
        m_Fontsize = heig / 60
        ' m_Fontsize was just set to a sixtieth of the form height: 655 gives 10.9, stored as 11.
        sFont = New Font("PMingLiU", m_Fontsize, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

        ' tmpLen and len are taken from the tab control before its Size is set below, so they
        ' reflect the designer size. All the layout that follows uses these units.
        tmpLen = m_MainForm.MainFunctionTabPage.Width / 8
        len = m_MainForm.MainFunctionTabPage.Height / 22
        m_MainForm.MainFunctionTabPage.ItemSize = New System.Drawing.Size(tmpLen, len)

        ' m_iDSPCol serves here as a 20-pixel margin, as it does for the group boxes below.
        m_MainForm.MainFunctionTabPage.Location = New System.Drawing.Point(m_iDSPCol, 10)
        m_MainForm.MainFunctionTabPage.Size = New Size(widh * 0.9, heig * 0.85)
        m_MainForm.MainFunctionTabPage.Font = sFont

        ' The status label, status text and Exit button form a bottom bar gpWidth below the tab
        ' control, each placed after the right edge of the one before.
        sListY1 = m_MainForm.MainFunctionTabPage.Location.X
        sListY0 = m_MainForm.MainFunctionTabPage.Location.Y + m_MainForm.MainFunctionTabPage.Height + gpWidth

        m_MainForm.labStatus.Size = New System.Drawing.Size(tmpLen, len)
        m_MainForm.labStatus.Location = New System.Drawing.Point(sListY1, sListY0)
        sListY1 = m_MainForm.labStatus.Location.X + m_MainForm.labStatus.Width + gpWidth
        m_MainForm.txtStatus.Size = New System.Drawing.Size(tmpLen * 6.5, len)
        m_MainForm.txtStatus.Location = New System.Drawing.Point(sListY1, sListY0)
        sListY1 = m_MainForm.txtStatus.Location.X + m_MainForm.txtStatus.Width + gpWidth
        m_MainForm.btnExit.Size = New System.Drawing.Size(tmpLen, len)
        m_MainForm.btnExit.Location = New System.Drawing.Point(sListY1, sListY0)

        ' Setting page: the port group takes 80% of the form width and six rows. Labels sit at x
        ' 10 and boxes tmpLen*3 further right, each row len + gpWidth below the one above.
        m_MainForm.RS232SettingGroup.Size = New Size(widh * 0.8, len * 6)
        m_MainForm.RS232SettingGroup.Location = New System.Drawing.Point(m_iDSPCol, m_iDSPCol)
        sListY1 = 10
        sListY0 = m_iDSPCol
        m_MainForm.labCComport.Size = New System.Drawing.Size(tmpLen * 2, len)
        m_MainForm.labCComport.Location = New System.Drawing.Point(sListY1, sListY0)

        sListY1 = m_MainForm.labCComport.Location.X + tmpLen * 3
        m_MainForm.cobComportSetting.Size = New System.Drawing.Size(tmpLen * 2, len)
        m_MainForm.cobComportSetting.Location = New System.Drawing.Point(sListY1, sListY0)

        sListY0 = sListY0 + len + gpWidth

        sListY1 = 10

        m_MainForm.labBaudRate.Size = New System.Drawing.Size(tmpLen * 2, len)
        m_MainForm.labBaudRate.Location = New System.Drawing.Point(sListY1, sListY0)


        sListY1 = m_MainForm.cobComportSetting.Location.X
        m_MainForm.cobBaudRateSetting.Size = New System.Drawing.Size(tmpLen * 2, len)
        m_MainForm.cobBaudRateSetting.Location = New System.Drawing.Point(sListY1, sListY0)

        sListY1 = 10

        sListY0 = sListY0 + len + gpWidth

        m_MainForm.labTransportSetting.Size = New System.Drawing.Size(tmpLen * 2, len)
        m_MainForm.labTransportSetting.Location = New System.Drawing.Point(sListY1, sListY0)

        sListY1 = m_MainForm.cobComportSetting.Location.X
        m_MainForm.cobTransportSetting.Size = New System.Drawing.Size(tmpLen * 2, len)
        m_MainForm.cobTransportSetting.Location = New System.Drawing.Point(sListY1, sListY0)

        sListY0 = sListY0 + len + gpWidth
        m_MainForm.btnRefresh.Size = New System.Drawing.Size(tmpLen * 2, len)
        m_MainForm.btnRefresh.Location = New System.Drawing.Point(sListY1, sListY0)
        'MiscellGroup

        sListY0 = m_MainForm.RS232SettingGroup.Height + m_iDSPCol + gpWidth
        ' The miscellaneous group goes below the port group, and its buttons share the Refresh
        ' button's x.
        sListY1 = m_iDSPCol
        m_MainForm.MiscellGroup.Size = New System.Drawing.Size(m_MainForm.RS232SettingGroup.Width, len * 4)
        m_MainForm.MiscellGroup.Location = New System.Drawing.Point(sListY1, sListY0)

        sListY1 = m_MainForm.btnRefresh.Location.X
        sListY0 = m_iDSPCol

        m_MainForm.btnFirmwareUpdate.Size = New System.Drawing.Size(tmpLen * 2, len)
        m_MainForm.btnFirmwareUpdate.Location = New System.Drawing.Point(sListY1, sListY0)
        sListY0 = sListY0 + len + gpWidth

        m_MainForm.btnFullLightTube.Size = New System.Drawing.Size(tmpLen * 2, len)
        m_MainForm.btnFullLightTube.Location = New System.Drawing.Point(sListY1, sListY0)

        ' The Main page panels are stacked from the top, each starting one pixel below the bottom
        ' of the previous panel. Panel 1 must be laid out first, because later rows copy its size,
        ' align their boxes to txtFirmwareVersion's x and align their buttons to
        ' btnSetFirmwareVersion's x.
        If (m_baTabPageEnable(1)) Then
            m_MainForm.plFirmwareVersion.Size = New System.Drawing.Size(m_MainForm.MainFunctionTabPage.Width, len + gpWidth * 2)
            m_MainForm.plFirmwareVersion.Location = New System.Drawing.Point(1, 1)

            sListY1 = gpWidth
            sListY0 = gpWidth

            m_MainForm.labFirmwareVersion.Size = New System.Drawing.Size(tmpLen * 2, len)
            m_MainForm.labFirmwareVersion.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY1 = sListY1 + m_MainForm.labFirmwareVersion.Width + tmpLen + gpWidth
            m_MainForm.txtFirmwareVersion.Size = New System.Drawing.Size(tmpLen * 3, len)
            m_MainForm.txtFirmwareVersion.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY1 = sListY1 + m_MainForm.txtFirmwareVersion.Width + tmpLen * 0.5
            m_MainForm.btnSetFirmwareVersion.Size = New System.Drawing.Size(tmpLen, len)
            m_MainForm.btnSetFirmwareVersion.Location = New System.Drawing.Point(sListY1, sListY0)


            ' 2 
            sListY1 = gpWidth
            sListY0 = m_MainForm.plFirmwareVersion.Location.Y + m_MainForm.plFirmwareVersion.Height + 1
            m_MainForm.plChangeBaudRateANDParity.Size = New System.Drawing.Size(m_MainForm.MainFunctionTabPage.Width, len * 2 + gpWidth * 3)
            m_MainForm.plChangeBaudRateANDParity.Location = New System.Drawing.Point(1, sListY0)

            m_MainForm.labDSPTransportSetting.Size = New System.Drawing.Size(tmpLen * 2, len)
            m_MainForm.labDSPTransportSetting.Location = New System.Drawing.Point(gpWidth, gpWidth)
            ' The parity and baud boxes reuse the version box's x, and the parity box also reuses
            ' its y, so they line up with panel 1's column.
            sListY1 = m_MainForm.txtFirmwareVersion.Location.X + gpWidth
            sListY0 = m_MainForm.txtFirmwareVersion.Location.Y
            m_MainForm.cobSelTransport.Size = New System.Drawing.Size(tmpLen * 3, len)
            m_MainForm.cobSelTransport.Location = New System.Drawing.Point(sListY1, sListY0)
            sListY0 = m_MainForm.cobSelTransport.Location.Y + len + gpWidth
            m_MainForm.cobSelBaudRAte.Size = New System.Drawing.Size(tmpLen * 3, len)
            m_MainForm.cobSelBaudRAte.Location = New System.Drawing.Point(sListY1, sListY0)
            sListY1 = m_MainForm.btnSetFirmwareVersion.Location.X
            m_MainForm.btnSetBaudRateTransport.Size = New System.Drawing.Size(tmpLen, len)
            m_MainForm.btnSetBaudRateTransport.Location = New System.Drawing.Point(sListY1, sListY0)

            ' 3 
            sListY1 = gpWidth
            sListY0 = m_MainForm.plChangeBaudRateANDParity.Location.Y + m_MainForm.plChangeBaudRateANDParity.Height + 1

            m_MainForm.plNationCode.Size = m_MainForm.plFirmwareVersion.Size
            m_MainForm.plNationCode.Location = New System.Drawing.Point(sListY1, sListY0)

            m_MainForm.labgigaNationCode.Size = m_MainForm.plFirmwareVersion.Size
            m_MainForm.labgigaNationCode.Location = New System.Drawing.Point(1, 1)

            sListY1 = m_MainForm.txtFirmwareVersion.Location.X + gpWidth
            sListY0 = gpWidth

            m_MainForm.cobSelNationCode.Size = m_MainForm.txtFirmwareVersion.Size
            m_MainForm.cobSelNationCode.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY1 = m_MainForm.btnSetFirmwareVersion.Location.X
            m_MainForm.btnSetNationCode.Size = m_MainForm.btnSetFirmwareVersion.Size
            m_MainForm.btnSetNationCode.Location = New System.Drawing.Point(sListY1, sListY0)

            ' 4 
            sListY1 = gpWidth
            sListY0 = m_MainForm.plNationCode.Location.Y + m_MainForm.plNationCode.Height + 1
            m_MainForm.plsaveviewMsg.Size = m_MainForm.plFirmwareVersion.Size
            m_MainForm.plsaveviewMsg.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY1 = gpWidth
            sListY0 = gpWidth

            m_MainForm.labSaveMessagetoLayer.Size = New System.Drawing.Size(tmpLen * 3, len)
            m_MainForm.labSaveMessagetoLayer.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY1 = m_MainForm.labSaveMessagetoLayer.Location.X + m_MainForm.labSaveMessagetoLayer.Width + tmpLen * 0.25

            m_MainForm.nudSaveViewMsgToLayer.Size = New System.Drawing.Size(tmpLen * 2, len)
            m_MainForm.nudSaveViewMsgToLayer.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY1 = m_MainForm.btnSetFirmwareVersion.Location.X

            m_MainForm.btnSetMsgToLayer.Size = New System.Drawing.Size(tmpLen, len)
            m_MainForm.btnSetMsgToLayer.Location = New System.Drawing.Point(sListY1, sListY0)

            ' 5
            sListY1 = gpWidth
            sListY0 = m_MainForm.plsaveviewMsg.Location.Y + m_MainForm.plsaveviewMsg.Height + 1
            m_MainForm.plsetcursorposition.Size = m_MainForm.plFirmwareVersion.Size
            m_MainForm.plsetcursorposition.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY1 = gpWidth
            sListY0 = gpWidth

            m_MainForm.labSetPosition.Size = New System.Drawing.Size(tmpLen * 2, len)
            m_MainForm.labSetPosition.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY1 = m_MainForm.txtFirmwareVersion.Location.X

            m_MainForm.nudCursorPostion.Size = New System.Drawing.Size(tmpLen * 3, len)
            m_MainForm.nudCursorPostion.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY1 = m_MainForm.btnSetFirmwareVersion.Location.X

            m_MainForm.btnSetCursorPostion.Size = New System.Drawing.Size(tmpLen, len)
            m_MainForm.btnSetCursorPostion.Location = New System.Drawing.Point(sListY1, sListY0)


            ' 6 
            sListY0 = m_MainForm.plsetcursorposition.Location.Y + m_MainForm.plsetcursorposition.Height + 1
            m_MainForm.plClearDisRang.Size = m_MainForm.plFirmwareVersion.Size
            m_MainForm.plClearDisRang.Location = New System.Drawing.Point(1, sListY0)

            sListY1 = gpWidth
            sListY0 = gpWidth

            m_MainForm.labClearDisplayRang.Size = New System.Drawing.Size(tmpLen, len)
            m_MainForm.labClearDisplayRang.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY1 = m_MainForm.txtFirmwareVersion.Location.X

            m_MainForm.labForm.Size = New System.Drawing.Size(tmpLen * 0.5, len)
            m_MainForm.labForm.Location = New System.Drawing.Point(sListY1, sListY0)
            sListY1 = m_MainForm.labForm.Location.X + m_MainForm.labForm.Width + gpWidth


            m_MainForm.nudDisplayRangeForm.Size = New System.Drawing.Size(tmpLen, len)
            m_MainForm.nudDisplayRangeForm.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY1 = m_MainForm.nudDisplayRangeForm.Location.X + m_MainForm.nudDisplayRangeForm.Width + gpWidth

            m_MainForm.labTo.Size = New System.Drawing.Size(tmpLen * 0.5, len)
            m_MainForm.labTo.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY1 = m_MainForm.labTo.Location.X + m_MainForm.labTo.Width + gpWidth
            m_MainForm.nudDisplayRangeTo.Size = New System.Drawing.Size(tmpLen, len)
            m_MainForm.nudDisplayRangeTo.Location = New System.Drawing.Point(sListY1, sListY0)


            sListY1 = m_MainForm.btnSetFirmwareVersion.Location.X
            m_MainForm.btnDisplayRangeFormTo.Size = New System.Drawing.Size(tmpLen, len)
            m_MainForm.btnDisplayRangeFormTo.Location = New System.Drawing.Point(sListY1, sListY0)

            ' 7 
            sListY0 = m_MainForm.plClearDisRang.Location.Y + m_MainForm.plClearDisRang.Height + 1
            ' The demo panel is three rows tall, for its heading, layer and mode rows.
            m_MainForm.plDSPDemoMsgLyMe.Size = New System.Drawing.Size(m_MainForm.plFirmwareVersion.Width, m_MainForm.plFirmwareVersion.Height * 3)
            m_MainForm.plDSPDemoMsgLyMe.Location = New System.Drawing.Point(1, sListY0)

            sListY1 = gpWidth
            sListY0 = gpWidth

            m_MainForm.labDisplaySaveDemo.Size = New System.Drawing.Size(tmpLen, len)
            m_MainForm.labDisplaySaveDemo.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY0 = m_MainForm.labDisplaySaveDemo.Height + gpWidth

            m_MainForm.labLayer.Size = New System.Drawing.Size(tmpLen, len)
            sListY1 = sListY1 + (m_MainForm.labDisplaySaveDemo.Width - m_MainForm.labLayer.Width - gpWidth)
            m_MainForm.labLayer.Location = New System.Drawing.Point(sListY1, sListY0)


            sListY1 = m_MainForm.txtFirmwareVersion.Location.X + gpWidth
            m_MainForm.cobDisplayLayerMsg.Size = m_MainForm.txtFirmwareVersion.Size
            m_MainForm.cobDisplayLayerMsg.Location = New System.Drawing.Point(sListY1, sListY0)
            sListY0 = m_MainForm.labLayer.Location.Y + m_MainForm.labLayer.Height * 1.5
            sListY1 = m_MainForm.labLayer.Location.X
            m_MainForm.labMode.Size = m_MainForm.labLayer.Size
            m_MainForm.labMode.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY1 = m_MainForm.cobDisplayLayerMsg.Location.X
            m_MainForm.cobDisplayMode.Size = m_MainForm.txtFirmwareVersion.Size
            m_MainForm.cobDisplayMode.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY1 = m_MainForm.btnSetFirmwareVersion.Location.X
            m_MainForm.btnSetDisplayLayerAndMode.Size = m_MainForm.btnSetFirmwareVersion.Size
            m_MainForm.btnSetDisplayLayerAndMode.Location = New System.Drawing.Point(sListY1, sListY0)

            ' 8
            sListY1 = gpWidth
            sListY0 = m_MainForm.plDSPDemoMsgLyMe.Location.Y + m_MainForm.plDSPDemoMsgLyMe.Height + 1
            m_MainForm.plShowSaveMsgRebootMsg.Size = m_MainForm.plFirmwareVersion.Size
            m_MainForm.plShowSaveMsgRebootMsg.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY1 = gpWidth
            sListY0 = gpWidth
            m_MainForm.labShowSaveMessageRebootMode.Size = New System.Drawing.Size(tmpLen * 3, len)
            m_MainForm.labShowSaveMessageRebootMode.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY1 = m_MainForm.labShowSaveMessageRebootMode.Location.X + m_MainForm.labShowSaveMessageRebootMode.Width + tmpLen * 0.2

            m_MainForm.cobRebootShowMsg.Size = New System.Drawing.Size(tmpLen * 2, len)
            m_MainForm.cobRebootShowMsg.Location = New System.Drawing.Point(sListY1, sListY0)


            sListY1 = m_MainForm.btnSetFirmwareVersion.Location.X

            m_MainForm.btnSetRebootShowMsg.Size = New System.Drawing.Size(tmpLen, len)
            m_MainForm.btnSetRebootShowMsg.Location = New System.Drawing.Point(sListY1, sListY0)

            ' 9 
            sListY1 = gpWidth
            sListY0 = m_MainForm.plShowSaveMsgRebootMsg.Location.Y + m_MainForm.plShowSaveMsgRebootMsg.Height + 1
            m_MainForm.plPeripheralDevice.Size = m_MainForm.plFirmwareVersion.Size
            m_MainForm.plPeripheralDevice.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY1 = gpWidth
            sListY0 = gpWidth

            m_MainForm.labgigaPeripheralDevice.Size = New System.Drawing.Size(tmpLen * 2, len)
            m_MainForm.labgigaPeripheralDevice.Location = New System.Drawing.Point(sListY1, sListY0)
            sListY1 = m_MainForm.txtFirmwareVersion.Location.X
            m_MainForm.cobPerpheralDevice.Size = m_MainForm.txtFirmwareVersion.Size
            m_MainForm.cobPerpheralDevice.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY1 = m_MainForm.btnSetFirmwareVersion.Location.X

            m_MainForm.btnSetPerpheralDevice.Size = New System.Drawing.Size(tmpLen, len)
            m_MainForm.btnSetPerpheralDevice.Location = New System.Drawing.Point(sListY1, sListY0)

            ' 10 
            sListY0 = m_MainForm.plPeripheralDevice.Location.Y + m_MainForm.plPeripheralDevice.Height + 1
            ' The message panel copies the two-row height of the baud and parity panel, so the
            ' double-height message box fits.
            m_MainForm.plGetSendMsg.Size = m_MainForm.plChangeBaudRateANDParity.Size
            m_MainForm.plGetSendMsg.Location = New System.Drawing.Point(1, sListY0)

            sListY1 = m_MainForm.labFirmwareVersion.Location.X
            sListY0 = gpWidth

            m_MainForm.labGetSendMsg.Size = m_MainForm.labFirmwareVersion.Size
            m_MainForm.labGetSendMsg.Location = New System.Drawing.Point(sListY1, sListY0)
            sListY1 = m_MainForm.txtFirmwareVersion.Location.X

            m_MainForm.txtBRANOVIKMsg.Size = New System.Drawing.Size(m_MainForm.txtFirmwareVersion.Width, m_MainForm.txtFirmwareVersion.Height * 2)
            m_MainForm.txtBRANOVIKMsg.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY1 = m_MainForm.btnSetFirmwareVersion.Location.X

            m_MainForm.btnGetMsg.Size = m_MainForm.btnSetFirmwareVersion.Size

            m_MainForm.btnGetMsg.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY0 = m_MainForm.btnGetMsg.Location.Y + m_MainForm.btnGetMsg.Height + gpWidth

            m_MainForm.btnSendMsg.Size = m_MainForm.btnSetFirmwareVersion.Size
            m_MainForm.btnSendMsg.Location = New System.Drawing.Point(sListY1, sListY0)
            ' 11 
            sListY1 = gpWidth
            sListY0 = m_MainForm.plGetSendMsg.Location.Y + m_MainForm.plGetSendMsg.Height + 1
            m_MainForm.plSwitchGroupBCommand.Size = m_MainForm.plFirmwareVersion.Size
            m_MainForm.plSwitchGroupBCommand.Location = New System.Drawing.Point(1, sListY0)

            sListY1 = m_MainForm.txtFirmwareVersion.Location.X + tmpLen + tmpLen * 0.5

            m_MainForm.btnSwitchtoGroupB.Size = New System.Drawing.Size(tmpLen * 3, len)
            m_MainForm.btnSwitchtoGroupB.Location = New System.Drawing.Point(sListY1, 3)
        End If

        ' Adv. page: the operation group holds option rows whose label, box and button columns are
        ' set by its first row. A divider follows, then a row of buttons, each placed after the
        ' one before.
        If (m_baTabPageEnable(2)) Then
            m_MainForm.gpOperation.Size = New System.Drawing.Size(widh * 0.8, len * 7.5)
            m_MainForm.gpOperation.Location = New System.Drawing.Point(m_iDSPCol, 10)

            sListY1 = 10
            sListY0 = 15
            m_MainForm.labDispMode.Size = New System.Drawing.Size(tmpLen, len)
            m_MainForm.labDispMode.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY1 = m_MainForm.labDispMode.Location.X + m_MainForm.labDispMode.Width + tmpLen * 1.5
            m_MainForm.cobSelDisplayMode.Size = New System.Drawing.Size(tmpLen * 2, len)
            m_MainForm.cobSelDisplayMode.Location = New System.Drawing.Point(sListY1, sListY0)
            sListY1 = m_MainForm.cobSelDisplayMode.Location.X + m_MainForm.cobSelDisplayMode.Width + tmpLen * 0.5

            m_MainForm.btnSetDisplayMode.Size = New System.Drawing.Size(tmpLen, len)
            m_MainForm.btnSetDisplayMode.Location = New System.Drawing.Point(sListY1, sListY0)


            'next row
            sListY1 = 10
            sListY0 = m_MainForm.btnSetDisplayMode.Location.Y + m_MainForm.btnSetDisplayMode.Height

            m_MainForm.labNationCodeSet.Size = New System.Drawing.Size(tmpLen * 1.5, len)
            m_MainForm.labNationCodeSet.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY1 = m_MainForm.cobSelDisplayMode.Location.X
            m_MainForm.cobSelNationCharSet.Size = New System.Drawing.Size(tmpLen * 2, len)
            m_MainForm.cobSelNationCharSet.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY1 = m_MainForm.btnSetDisplayMode.Location.X
            m_MainForm.btnSetNationCharSet.Size = New System.Drawing.Size(tmpLen, len)
            m_MainForm.btnSetNationCharSet.Location = New System.Drawing.Point(sListY1, sListY0)

            'next row
            sListY1 = 10
            sListY0 = m_MainForm.btnSetNationCharSet.Location.Y + m_MainForm.btnSetNationCharSet.Height

            m_MainForm.labCodePage.Size = New System.Drawing.Size(tmpLen * 1.5, len)
            m_MainForm.labCodePage.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY1 = m_MainForm.cobSelDisplayMode.Location.X
            m_MainForm.nudExpand.Size = New System.Drawing.Size(tmpLen * 2, len)
            m_MainForm.nudExpand.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY1 = m_MainForm.btnSetDisplayMode.Location.X
            m_MainForm.btnSetExpand.Size = New System.Drawing.Size(tmpLen, len)
            m_MainForm.btnSetExpand.Location = New System.Drawing.Point(sListY1, sListY0)

            'next row
            sListY1 = 10
            sListY0 = m_MainForm.btnSetExpand.Location.Y + m_MainForm.btnSetExpand.Height

            m_MainForm.labBlinkDisplay.Size = New System.Drawing.Size(tmpLen * 1.5, len)
            m_MainForm.labBlinkDisplay.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY1 = m_MainForm.cobSelDisplayMode.Location.X
            m_MainForm.nudBlink.Size = New System.Drawing.Size(tmpLen * 2, len)
            m_MainForm.nudBlink.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY1 = m_MainForm.btnSetDisplayMode.Location.X
            m_MainForm.btnSetBlink.Size = New System.Drawing.Size(tmpLen, len)
            m_MainForm.btnSetBlink.Location = New System.Drawing.Point(sListY1, sListY0)

            'next row
            sListY1 = 10
            sListY0 = m_MainForm.btnSetBlink.Location.Y + m_MainForm.btnSetBlink.Height + gpWidth * 2
            m_MainForm.pbxLine.Size = New System.Drawing.Size(m_MainForm.gpOperation.Width - m_iDSPCol, 1)
            m_MainForm.pbxLine.Location = New System.Drawing.Point(sListY1, sListY0)

            'next row
            sListY1 = 10
            sListY0 = m_MainForm.pbxLine.Location.Y + m_MainForm.pbxLine.Height + gpWidth

            m_MainForm.btnIni.Size = New System.Drawing.Size(tmpLen, len * 2)
            m_MainForm.btnIni.Location = New System.Drawing.Point(sListY1, sListY0)

            m_MainForm.btnIni.Font = sFont

            sListY1 = sListY1 + m_MainForm.btnIni.Width
            m_MainForm.btnClearScreen.Size = New System.Drawing.Size(tmpLen, len * 2)
            m_MainForm.btnClearScreen.Location = New System.Drawing.Point(sListY1, sListY0)
            m_MainForm.btnClearScreen.Font = sFont

            sListY1 = sListY1 + m_MainForm.btnClearScreen.Width
            m_MainForm.btnClearCursorLine.Size = New System.Drawing.Size(tmpLen * 1.5, len * 2)
            m_MainForm.btnClearCursorLine.Location = New System.Drawing.Point(sListY1, sListY0)
            m_MainForm.btnClearCursorLine.Font = sFont

            sListY1 = sListY1 + m_MainForm.btnClearCursorLine.Width
            m_MainForm.btnReverseColor.Size = New System.Drawing.Size(tmpLen, len * 2)
            m_MainForm.btnReverseColor.Location = New System.Drawing.Point(sListY1, sListY0)
            m_MainForm.btnReverseColor.Font = sFont

            sListY1 = sListY1 + m_MainForm.btnReverseColor.Width
            m_MainForm.btnDisplayCursor.Size = New System.Drawing.Size(tmpLen, len * 2)
            m_MainForm.btnDisplayCursor.Location = New System.Drawing.Point(sListY1, sListY0)
            m_MainForm.btnDisplayCursor.Font = sFont

            sListY1 = sListY1 + m_MainForm.btnDisplayCursor.Width
            m_MainForm.btnSelfTest.Size = New System.Drawing.Size(tmpLen, len * 2)
            m_MainForm.btnSelfTest.Location = New System.Drawing.Point(sListY1, sListY0)
            m_MainForm.btnSelfTest.Font = sFont

            'next group
            sListY1 = m_MainForm.gpOperation.Location.X
            sListY0 = m_MainForm.gpOperation.Location.Y + m_MainForm.gpOperation.Height + gpWidth
            ' The three cursor groups sit side by side below the operation group, at one third,
            ' 1.2 times that and 0.8 times that width, and share one height.
            m_MainForm.gpCursorJp.Size = New System.Drawing.Size((m_MainForm.gpOperation.Width / 3), len * 5)
            m_MainForm.gpCursorJp.Location = New System.Drawing.Point(sListY1, sListY0)
            sListY1 = 10
            sListY0 = m_iDSPCol
            m_MainForm.btnSetCursorHome.Size = New System.Drawing.Size(tmpLen, len * 2)
            m_MainForm.btnSetCursorHome.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY1 = sListY1 + m_MainForm.btnSetCursorHome.Width + gpWidth
            m_MainForm.btnSetCursorScreenLeft.Size = New System.Drawing.Size(tmpLen, len * 2)
            m_MainForm.btnSetCursorScreenLeft.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY0 = sListY0 + m_MainForm.btnSetCursorScreenLeft.Height + gpWidth
            sListY1 = m_MainForm.btnSetCursorHome.Location.X
            m_MainForm.btnSetCursorScreenButton.Size = New System.Drawing.Size(tmpLen, len * 1.7)
            m_MainForm.btnSetCursorScreenButton.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY1 = m_MainForm.btnSetCursorScreenLeft.Location.X
            m_MainForm.btnSetCursorScreenRight.Size = New System.Drawing.Size(tmpLen, len * 1.7)
            m_MainForm.btnSetCursorScreenRight.Location = New System.Drawing.Point(sListY1, sListY0)

            'next group
            sListY0 = m_MainForm.gpCursorJp.Location.Y
            sListY1 = m_MainForm.gpCursorJp.Location.X + m_MainForm.gpCursorJp.Width + gpWidth
            m_MainForm.gpCursorMove.Size = New System.Drawing.Size(m_MainForm.gpCursorJp.Width * 1.2, m_MainForm.gpCursorJp.Height)
            m_MainForm.gpCursorMove.Location = New System.Drawing.Point(sListY1, sListY0)
            sListY1 = 10
            sListY0 = m_iDSPCol

            m_MainForm.btnSetCursorMoveUp.Size = New System.Drawing.Size(tmpLen * 1.3, len * 2)
            m_MainForm.btnSetCursorMoveUp.Location = New System.Drawing.Point(sListY1, sListY0)
            m_MainForm.btnSetCursorMoveUp.Font = sFont

            sListY1 = sListY1 + m_MainForm.btnSetCursorMoveUp.Width + gpWidth
            m_MainForm.btnSetCursorMoveLeft.Size = New System.Drawing.Size(tmpLen * 1.2, len * 2)
            m_MainForm.btnSetCursorMoveLeft.Location = New System.Drawing.Point(sListY1, sListY0)
            m_MainForm.btnSetCursorMoveLeft.Font = sFont

            sListY0 = sListY0 + m_MainForm.btnSetCursorMoveUp.Height
            sListY1 = m_MainForm.btnSetCursorHome.Location.X

            m_MainForm.btnSetCursorMoveDown.Size = New System.Drawing.Size(tmpLen * 1.3, len * 2)
            m_MainForm.btnSetCursorMoveDown.Location = New System.Drawing.Point(sListY1, sListY0)
            m_MainForm.btnSetCursorMoveDown.Font = sFont

            sListY1 = m_MainForm.btnSetCursorMoveLeft.Location.X
            m_MainForm.btnSetCursorMoveRight.Size = New System.Drawing.Size(tmpLen * 1.2, len * 2)
            m_MainForm.btnSetCursorMoveRight.Location = New System.Drawing.Point(sListY1, sListY0)
            m_MainForm.btnSetCursorMoveRight.Font = sFont

            'next row 
            sListY0 = m_MainForm.gpCursorJp.Location.Y
            sListY1 = m_MainForm.gpCursorMove.Location.X + m_MainForm.gpCursorMove.Width + gpWidth

            m_MainForm.gpCursorPosition.Size = New System.Drawing.Size(m_MainForm.gpCursorJp.Width * 0.8, m_MainForm.gpCursorJp.Height)
            m_MainForm.gpCursorPosition.Location = New System.Drawing.Point(sListY1, sListY0)
            sListY1 = 5
            sListY0 = m_iDSPCol
            m_MainForm.labRow.Size = New System.Drawing.Size(tmpLen, len)
            m_MainForm.labRow.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY1 = sListY1 + m_MainForm.labRow.Width + gpWidth
            m_MainForm.nudRow.Size = New System.Drawing.Size(tmpLen, len)
            m_MainForm.nudRow.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY0 = sListY0 + m_MainForm.labRow.Height + gpWidth
            sListY1 = m_MainForm.labRow.Location.X

            m_MainForm.labCol.Size = New System.Drawing.Size(tmpLen, len)
            m_MainForm.labCol.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY1 = m_MainForm.nudRow.Location.X
            m_MainForm.nudCol.Size = New System.Drawing.Size(tmpLen, len)
            m_MainForm.nudCol.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY0 = sListY0 + m_MainForm.nudRow.Height + gpWidth
            m_MainForm.btnSetCursorPosition.Size = New System.Drawing.Size(tmpLen, len)
            m_MainForm.btnSetCursorPosition.Location = New System.Drawing.Point(sListY1, sListY0)

            'next group
            sListY1 = m_MainForm.gpOperation.Location.X
            ' The message and peripheral groups stack beneath the cursor groups at the operation
            ' group's full width, and the group switch button goes under them.
            sListY0 = m_MainForm.gpCursorMove.Location.Y + m_MainForm.gpCursorMove.Height + gpWidth
            m_MainForm.gpDeliverMsg.Size = New System.Drawing.Size(m_MainForm.gpOperation.Width, len * 3)
            m_MainForm.gpDeliverMsg.Location = New System.Drawing.Point(sListY1, sListY0)
            sListY1 = 10
            sListY0 = m_iDSPCol
            m_MainForm.cbASCII.Size = New System.Drawing.Size(tmpLen, len)
            m_MainForm.cbASCII.Location = New System.Drawing.Point(sListY1, sListY0)
            sListY0 = sListY0 + m_MainForm.cbASCII.Height + gpWidth
            m_MainForm.labinMsg.Size = New System.Drawing.Size(tmpLen, len)
            m_MainForm.labinMsg.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY1 = sListY1 + (m_MainForm.labinMsg.Width + tmpLen * 0.5)
            m_MainForm.txtEPSONMsg.Size = New System.Drawing.Size(tmpLen * 3, len * 1)
            m_MainForm.txtEPSONMsg.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY1 = sListY1 + (m_MainForm.txtEPSONMsg.Width + tmpLen * 0.5)
            m_MainForm.btnMsgSend.Size = New System.Drawing.Size(tmpLen, len * 1)
            m_MainForm.btnMsgSend.Location = New System.Drawing.Point(sListY1, sListY0)

            'next group
            sListY1 = m_MainForm.gpOperation.Location.X
            sListY0 = m_MainForm.gpDeliverMsg.Location.Y + m_MainForm.gpDeliverMsg.Height + gpWidth
            m_MainForm.gpPeripheral.Size = New System.Drawing.Size(m_MainForm.gpOperation.Width, len * 2.5)
            m_MainForm.gpPeripheral.Location = New System.Drawing.Point(sListY1, sListY0)
            sListY1 = 10
            sListY0 = m_iDSPCol
            m_MainForm.labdevice.Size = New System.Drawing.Size(tmpLen, len)
            m_MainForm.labdevice.Location = New System.Drawing.Point(sListY1, sListY0)
            sListY1 = sListY1 + m_MainForm.labdevice.Width + tmpLen

            m_MainForm.cobPeripheralDevice.Size = New System.Drawing.Size(tmpLen * 3, len)
            m_MainForm.cobPeripheralDevice.Location = New System.Drawing.Point(sListY1, sListY0)

            sListY1 = m_MainForm.gpOperation.Location.X + tmpLen * 4
            sListY0 = m_MainForm.gpPeripheral.Location.Y + m_MainForm.gpPeripheral.Height + gpWidth

            m_MainForm.btnSwitchGroupA.Size = New System.Drawing.Size(tmpLen * 3, len)
            m_MainForm.btnSwitchGroupA.Location = New System.Drawing.Point(sListY1, sListY0)
        End If

        ' Called last because it needs m_Fontsize, set above, and the tab size, already fixed.
        adjustSendByAscii()

    End Sub

    ''' <summary>
    ''' Resizes the ASCII grid that iniSendByAscii created, using a font seven tenths of m_Fontsize:
    ''' 11 gives 7.7 points. It does nothing when page 3 is off; otherwise every label and button
    ''' must already exist, since they are read without a check for Nothing.
    ''' </summary>
    Protected Sub adjustSendByAscii()
        Dim cellLeft As Integer
        Dim headerTop As Integer
        Dim row, column As Integer
        Dim gpWidth As Integer = 3
        Dim cellTop As Integer
        Dim sFont As Font
        Dim width, height, code As Integer
        cellLeft = 0
        headerTop = 0

        If Not (m_baTabPageEnable(3)) Then
            Exit Sub
        End If

        ' The view selector row uses the same units as adjustSize: an eighth of the tab width and
        ' a twenty-second of its height.
        width = m_MainForm.MainFunctionTabPage.Width / 8
        height = m_MainForm.MainFunctionTabPage.Height / 22
        'get fontsize
        sFont = New Font("PMingLiU", m_Fontsize * 0.7, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

        cellLeft = 10
        headerTop = 10
        m_MainForm.labChrView.Size = New System.Drawing.Size(width, height)
        m_MainForm.labChrView.Location = New System.Drawing.Point(cellLeft, headerTop)

        cellLeft = m_MainForm.labChrView.Location.X + m_MainForm.labChrView.Width + gpWidth
        m_MainForm.cobSelAscii.Size = New System.Drawing.Size(width * 3, height)
        m_MainForm.cobSelAscii.Location = New System.Drawing.Point(cellLeft, headerTop)
        ' Cells here are one eighteenth of the tab width, while iniSendByAscii uses one nineteenth,
        ' so the first layout is replaced by this one.
        width = m_MainForm.MainFunctionTabPage.Width / 18
        height = m_MainForm.MainFunctionTabPage.Height / 20

        cellLeft = 10
        ' The grid header row starts right under cobSelAscii, and the row labels start one cell
        ' lower.
        headerTop = m_MainForm.cobSelAscii.Location.Y + m_MainForm.cobSelAscii.Height
        cellTop = headerTop + height

        For row = 0 To 15

            ' Row labels go down the left edge at x 10, and the button columns start one cell to
            ' their right.
            labAsciiY(row).Font = sFont
            labAsciiY(row).Width = width
            labAsciiY(row).Height = height
            labAsciiY(row).Top = cellTop
            cellTop = cellTop + height
            labAsciiY(row).Left = cellLeft
        Next row

        ' Placement follows the same column-major rule as iniSendByAscii: a new column every 16
        ' codes, with the top reset to the header row.
        For code = 0 To 255
            row = code Mod 16
            If (row = 0 Or row = 16) Then
                column = code / 16
                cellLeft = cellLeft + width
                cellTop = headerTop
                labAsciiX(column).Font = sFont
                labAsciiX(column).Width = width
                labAsciiX(column).Height = height
                labAsciiX(column).Top = cellTop
                labAsciiX(column).Left = cellLeft
            End If

            btnAscii(code).Font = sFont
            btnAscii(code).Width = width
            btnAscii(code).Height = height
            cellTop = cellTop + height
            btnAscii(code).Top = cellTop
            btnAscii(code).Left = cellLeft
        Next code

    End Sub
End Class
