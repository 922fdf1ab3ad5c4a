Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Windows 窗體設計工具需要此項
    'NOTE: 以下程序是 Windows Form 設計工具所需的
    '可以使用 Windows Form 設計工具修改它。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
		Me.MainFunctionTabPage = New System.Windows.Forms.TabControl
		Me.Setting_TabPage = New System.Windows.Forms.TabPage
		Me.MiscellGroup = New System.Windows.Forms.GroupBox
		Me.btnFullLightTube = New System.Windows.Forms.Button
		Me.btnFirmwareUpdate = New System.Windows.Forms.Button
		Me.RS232SettingGroup = New System.Windows.Forms.GroupBox
		Me.btnRefresh = New System.Windows.Forms.Button
		Me.cobTransportSetting = New System.Windows.Forms.ComboBox
		Me.cobBaudRateSetting = New System.Windows.Forms.ComboBox
		Me.cobComportSetting = New System.Windows.Forms.ComboBox
		Me.labTransportSetting = New System.Windows.Forms.Label
		Me.labBaudRate = New System.Windows.Forms.Label
		Me.labCComport = New System.Windows.Forms.Label
		Me.Main_BRANOVIK_TabPage = New System.Windows.Forms.TabPage
		Me.plSwitchGroupBCommand = New System.Windows.Forms.Panel
		Me.btnSwitchtoGroupB = New System.Windows.Forms.Button
		Me.plGetSendMsg = New System.Windows.Forms.Panel
		Me.btnSendMsg = New System.Windows.Forms.Button
		Me.btnGetMsg = New System.Windows.Forms.Button
		Me.txtBRANOVIKMsg = New System.Windows.Forms.TextBox
		Me.labGetSendMsg = New System.Windows.Forms.Label
		Me.plPeripheralDevice = New System.Windows.Forms.Panel
		Me.btnSetPerpheralDevice = New System.Windows.Forms.Button
		Me.cobPerpheralDevice = New System.Windows.Forms.ComboBox
		Me.labgigaPeripheralDevice = New System.Windows.Forms.Label
		Me.plShowSaveMsgRebootMsg = New System.Windows.Forms.Panel
		Me.btnSetRebootShowMsg = New System.Windows.Forms.Button
		Me.cobRebootShowMsg = New System.Windows.Forms.ComboBox
		Me.labShowSaveMessageRebootMode = New System.Windows.Forms.Label
		Me.plDSPDemoMsgLyMe = New System.Windows.Forms.Panel
		Me.btnSetDisplayLayerAndMode = New System.Windows.Forms.Button
		Me.cobDisplayMode = New System.Windows.Forms.ComboBox
		Me.cobDisplayLayerMsg = New System.Windows.Forms.ComboBox
		Me.labMode = New System.Windows.Forms.Label
		Me.labLayer = New System.Windows.Forms.Label
		Me.labDisplaySaveDemo = New System.Windows.Forms.Label
		Me.plClearDisRang = New System.Windows.Forms.Panel
		Me.btnDisplayRangeFormTo = New System.Windows.Forms.Button
		Me.labForm = New System.Windows.Forms.Label
		Me.labTo = New System.Windows.Forms.Label
		Me.nudDisplayRangeTo = New System.Windows.Forms.NumericUpDown
		Me.nudDisplayRangeForm = New System.Windows.Forms.NumericUpDown
		Me.labClearDisplayRang = New System.Windows.Forms.Label
		Me.plsetcursorposition = New System.Windows.Forms.Panel
		Me.btnSetCursorPostion = New System.Windows.Forms.Button
		Me.nudCursorPostion = New System.Windows.Forms.NumericUpDown
		Me.labSetPosition = New System.Windows.Forms.Label
		Me.plsaveviewMsg = New System.Windows.Forms.Panel
		Me.btnSetMsgToLayer = New System.Windows.Forms.Button
		Me.nudSaveViewMsgToLayer = New System.Windows.Forms.NumericUpDown
		Me.labSaveMessagetoLayer = New System.Windows.Forms.Label
		Me.plNationCode = New System.Windows.Forms.Panel
		Me.btnSetNationCode = New System.Windows.Forms.Button
		Me.cobSelNationCode = New System.Windows.Forms.ComboBox
		Me.labgigaNationCode = New System.Windows.Forms.Label
		Me.plChangeBaudRateANDParity = New System.Windows.Forms.Panel
		Me.cobSelTransport = New System.Windows.Forms.ComboBox
		Me.btnSetBaudRateTransport = New System.Windows.Forms.Button
		Me.cobSelBaudRAte = New System.Windows.Forms.ComboBox
		Me.labDSPTransportSetting = New System.Windows.Forms.Label
		Me.plFirmwareVersion = New System.Windows.Forms.Panel
		Me.btnSetFirmwareVersion = New System.Windows.Forms.Button
		Me.txtFirmwareVersion = New System.Windows.Forms.TextBox
		Me.labFirmwareVersion = New System.Windows.Forms.Label
		Me.Adv_EPSON_TabPage = New System.Windows.Forms.TabPage
		Me.btnSwitchGroupA = New System.Windows.Forms.Button
		Me.gpPeripheral = New System.Windows.Forms.GroupBox
		Me.cobPeripheralDevice = New System.Windows.Forms.ComboBox
		Me.labdevice = New System.Windows.Forms.Label
		Me.gpCursorMove = New System.Windows.Forms.GroupBox
		Me.btnSetCursorMoveRight = New System.Windows.Forms.Button
		Me.btnSetCursorMoveDown = New System.Windows.Forms.Button
		Me.btnSetCursorMoveLeft = New System.Windows.Forms.Button
		Me.btnSetCursorMoveUp = New System.Windows.Forms.Button
		Me.gpCursorPosition = New System.Windows.Forms.GroupBox
		Me.nudCol = New System.Windows.Forms.NumericUpDown
		Me.nudRow = New System.Windows.Forms.NumericUpDown
		Me.btnSetCursorPosition = New System.Windows.Forms.Button
		Me.labCol = New System.Windows.Forms.Label
		Me.labRow = New System.Windows.Forms.Label
		Me.gpDeliverMsg = New System.Windows.Forms.GroupBox
		Me.btnMsgSend = New System.Windows.Forms.Button
		Me.txtEPSONMsg = New System.Windows.Forms.TextBox
		Me.labinMsg = New System.Windows.Forms.Label
		Me.gpCursorJp = New System.Windows.Forms.GroupBox
		Me.btnSetCursorScreenRight = New System.Windows.Forms.Button
		Me.btnSetCursorScreenLeft = New System.Windows.Forms.Button
		Me.btnSetCursorScreenButton = New System.Windows.Forms.Button
		Me.btnSetCursorHome = New System.Windows.Forms.Button
		Me.gpOperation = New System.Windows.Forms.GroupBox
		Me.labCodePage = New System.Windows.Forms.Label
		Me.nudBlink = New System.Windows.Forms.NumericUpDown
		Me.nudExpand = New System.Windows.Forms.NumericUpDown
		Me.pbxLine = New System.Windows.Forms.PictureBox
		Me.btnDisplayCursor = New System.Windows.Forms.Button
		Me.btnSelfTest = New System.Windows.Forms.Button
		Me.btnClearScreen = New System.Windows.Forms.Button
		Me.btnReverseColor = New System.Windows.Forms.Button
		Me.btnClearCursorLine = New System.Windows.Forms.Button
		Me.btnIni = New System.Windows.Forms.Button
		Me.btnSetBlink = New System.Windows.Forms.Button
		Me.btnSetExpand = New System.Windows.Forms.Button
		Me.btnSetNationCharSet = New System.Windows.Forms.Button
		Me.btnSetDisplayMode = New System.Windows.Forms.Button
		Me.cobSelNationCharSet = New System.Windows.Forms.ComboBox
		Me.cobSelDisplayMode = New System.Windows.Forms.ComboBox
		Me.labBlinkDisplay = New System.Windows.Forms.Label
		Me.labNationCodeSet = New System.Windows.Forms.Label
		Me.labDispMode = New System.Windows.Forms.Label
		Me.Send_by_ASCII_TabPage = New System.Windows.Forms.TabPage
		Me.btncleardsp = New System.Windows.Forms.Button
		Me.txtBlockSymbol = New System.Windows.Forms.TextBox
		Me.ckBlock = New System.Windows.Forms.CheckBox
		Me.btnSendBlockAscii = New System.Windows.Forms.Button
		Me.txtInputAscii = New System.Windows.Forms.TextBox
		Me.labinascii = New System.Windows.Forms.Label
		Me.btnFill = New System.Windows.Forms.Button
		Me.txtFinal = New System.Windows.Forms.TextBox
		Me.labFinal = New System.Windows.Forms.Label
		Me.txtStart = New System.Windows.Forms.TextBox
		Me.startValue = New System.Windows.Forms.Label
		Me.cobSelAscii = New System.Windows.Forms.ComboBox
		Me.labChrView = New System.Windows.Forms.Label
		Me.labStatus = New System.Windows.Forms.Label
		Me.txtStatus = New System.Windows.Forms.TextBox
		Me.btnExit = New System.Windows.Forms.Button
		Me.cbASCII = New System.Windows.Forms.CheckBox
		Me.MainFunctionTabPage.SuspendLayout()
		Me.Setting_TabPage.SuspendLayout()
		Me.MiscellGroup.SuspendLayout()
		Me.RS232SettingGroup.SuspendLayout()
		Me.Main_BRANOVIK_TabPage.SuspendLayout()
		Me.plSwitchGroupBCommand.SuspendLayout()
		Me.plGetSendMsg.SuspendLayout()
		Me.plPeripheralDevice.SuspendLayout()
		Me.plShowSaveMsgRebootMsg.SuspendLayout()
		Me.plDSPDemoMsgLyMe.SuspendLayout()
		Me.plClearDisRang.SuspendLayout()
		CType(Me.nudDisplayRangeTo, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.nudDisplayRangeForm, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.plsetcursorposition.SuspendLayout()
		CType(Me.nudCursorPostion, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.plsaveviewMsg.SuspendLayout()
		CType(Me.nudSaveViewMsgToLayer, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.plNationCode.SuspendLayout()
		Me.plChangeBaudRateANDParity.SuspendLayout()
		Me.plFirmwareVersion.SuspendLayout()
		Me.Adv_EPSON_TabPage.SuspendLayout()
		Me.gpPeripheral.SuspendLayout()
		Me.gpCursorMove.SuspendLayout()
		Me.gpCursorPosition.SuspendLayout()
		CType(Me.nudCol, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.nudRow, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.gpDeliverMsg.SuspendLayout()
		Me.gpCursorJp.SuspendLayout()
		Me.gpOperation.SuspendLayout()
		CType(Me.nudBlink, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.nudExpand, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.pbxLine, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Send_by_ASCII_TabPage.SuspendLayout()
		Me.SuspendLayout()
		'MainFunctionTabPage
		Me.MainFunctionTabPage.Controls.Add(Me.Setting_TabPage)
		Me.MainFunctionTabPage.Controls.Add(Me.Main_BRANOVIK_TabPage)
		Me.MainFunctionTabPage.Controls.Add(Me.Adv_EPSON_TabPage)
		Me.MainFunctionTabPage.Controls.Add(Me.Send_by_ASCII_TabPage)
		Me.MainFunctionTabPage.Font = New System.Drawing.Font("PMingLiU", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.MainFunctionTabPage.ItemSize = New System.Drawing.Size(60, 30)
		Me.MainFunctionTabPage.Location = New System.Drawing.Point(24, 12)
		Me.MainFunctionTabPage.Name = "MainFunctionTabPage"
		Me.MainFunctionTabPage.SelectedIndex = 0
		Me.MainFunctionTabPage.Size = New System.Drawing.Size(681, 635)
		Me.MainFunctionTabPage.TabIndex = 0
		'Setting_TabPage
		Me.Setting_TabPage.Controls.Add(Me.MiscellGroup)
		Me.Setting_TabPage.Controls.Add(Me.RS232SettingGroup)
		Me.Setting_TabPage.Location = New System.Drawing.Point(4, 34)
		Me.Setting_TabPage.Name = "Setting_TabPage"
		Me.Setting_TabPage.Padding = New System.Windows.Forms.Padding(3)
		Me.Setting_TabPage.Size = New System.Drawing.Size(673, 593)
		Me.Setting_TabPage.TabIndex = 0
		Me.Setting_TabPage.Text = "Settings"
		Me.Setting_TabPage.UseVisualStyleBackColor = True
		'MiscellGroup
		Me.MiscellGroup.Controls.Add(Me.btnFullLightTube)
		Me.MiscellGroup.Controls.Add(Me.btnFirmwareUpdate)
		Me.MiscellGroup.Location = New System.Drawing.Point(41, 282)
		Me.MiscellGroup.Name = "MiscellGroup"
		Me.MiscellGroup.Size = New System.Drawing.Size(594, 146)
		Me.MiscellGroup.TabIndex = 1
		Me.MiscellGroup.TabStop = False
		Me.MiscellGroup.Text = "Miscellaneous"
		'btnFullLightTube
		Me.btnFullLightTube.Location = New System.Drawing.Point(200, 81)
		Me.btnFullLightTube.Name = "btnFullLightTube"
		Me.btnFullLightTube.Size = New System.Drawing.Size(207, 43)
		Me.btnFullLightTube.TabIndex = 1
		Me.btnFullLightTube.Text = "Fully Light the Tube"
		Me.btnFullLightTube.UseVisualStyleBackColor = True
		'btnFirmwareUpdate
		Me.btnFirmwareUpdate.Location = New System.Drawing.Point(200, 21)
		Me.btnFirmwareUpdate.Name = "btnFirmwareUpdate"
		Me.btnFirmwareUpdate.Size = New System.Drawing.Size(207, 43)
		Me.btnFirmwareUpdate.TabIndex = 0
		Me.btnFirmwareUpdate.Text = "Firmware Update"
		Me.btnFirmwareUpdate.UseVisualStyleBackColor = True
		'RS232SettingGroup
		Me.RS232SettingGroup.Controls.Add(Me.btnRefresh)
		Me.RS232SettingGroup.Controls.Add(Me.cobTransportSetting)
		Me.RS232SettingGroup.Controls.Add(Me.cobBaudRateSetting)
		Me.RS232SettingGroup.Controls.Add(Me.cobComportSetting)
		Me.RS232SettingGroup.Controls.Add(Me.labTransportSetting)
		Me.RS232SettingGroup.Controls.Add(Me.labBaudRate)
		Me.RS232SettingGroup.Controls.Add(Me.labCComport)
		Me.RS232SettingGroup.Location = New System.Drawing.Point(41, 29)
		Me.RS232SettingGroup.Name = "RS232SettingGroup"
		Me.RS232SettingGroup.Size = New System.Drawing.Size(594, 227)
		Me.RS232SettingGroup.TabIndex = 0
		Me.RS232SettingGroup.TabStop = False
		Me.RS232SettingGroup.Text = "RS232 Settings"
		'btnRefresh
		Me.btnRefresh.Location = New System.Drawing.Point(200, 177)
		Me.btnRefresh.Name = "btnRefresh"
		Me.btnRefresh.Size = New System.Drawing.Size(207, 30)
		Me.btnRefresh.TabIndex = 6
		Me.btnRefresh.Text = "COM Port Refresh"
		Me.btnRefresh.UseVisualStyleBackColor = True
		'cobTransportSetting
		Me.cobTransportSetting.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cobTransportSetting.FormattingEnabled = True
		Me.cobTransportSetting.Location = New System.Drawing.Point(200, 130)
		Me.cobTransportSetting.Name = "cobTransportSetting"
		Me.cobTransportSetting.Size = New System.Drawing.Size(207, 24)
		Me.cobTransportSetting.TabIndex = 5
		'cobBaudRateSetting
		Me.cobBaudRateSetting.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cobBaudRateSetting.FormattingEnabled = True
		Me.cobBaudRateSetting.Location = New System.Drawing.Point(200, 83)
		Me.cobBaudRateSetting.Name = "cobBaudRateSetting"
		Me.cobBaudRateSetting.Size = New System.Drawing.Size(207, 24)
		Me.cobBaudRateSetting.TabIndex = 4
		'cobComportSetting
		Me.cobComportSetting.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cobComportSetting.FormattingEnabled = True
		Me.cobComportSetting.Location = New System.Drawing.Point(200, 39)
		Me.cobComportSetting.Name = "cobComportSetting"
		Me.cobComportSetting.Size = New System.Drawing.Size(207, 24)
		Me.cobComportSetting.TabIndex = 3
		'labTransportSetting
		Me.labTransportSetting.AutoSize = True
		Me.labTransportSetting.Location = New System.Drawing.Point(14, 130)
		Me.labTransportSetting.Name = "labTransportSetting"
		Me.labTransportSetting.Size = New System.Drawing.Size(165, 16)
		Me.labTransportSetting.TabIndex = 2
		Me.labTransportSetting.Text = "Parity, Data bit, Stop bit :"
		'labBaudRate
		Me.labBaudRate.AutoSize = True
		Me.labBaudRate.Location = New System.Drawing.Point(22, 86)
		Me.labBaudRate.Name = "labBaudRate"
		Me.labBaudRate.Size = New System.Drawing.Size(81, 16)
		Me.labBaudRate.TabIndex = 1
		Me.labBaudRate.Text = "Baud Rate :"
		'labCComport
		Me.labCComport.AutoSize = True
		Me.labCComport.Location = New System.Drawing.Point(22, 42)
		Me.labCComport.Name = "labCComport"
		Me.labCComport.Size = New System.Drawing.Size(79, 16)
		Me.labCComport.TabIndex = 0
		Me.labCComport.Text = "COM Port :"
		'Main_BRANOVIK_TabPage
		Me.Main_BRANOVIK_TabPage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Main_BRANOVIK_TabPage.Controls.Add(Me.plSwitchGroupBCommand)
		Me.Main_BRANOVIK_TabPage.Controls.Add(Me.plGetSendMsg)
		Me.Main_BRANOVIK_TabPage.Controls.Add(Me.plPeripheralDevice)
		Me.Main_BRANOVIK_TabPage.Controls.Add(Me.plShowSaveMsgRebootMsg)
		Me.Main_BRANOVIK_TabPage.Controls.Add(Me.plDSPDemoMsgLyMe)
		Me.Main_BRANOVIK_TabPage.Controls.Add(Me.plClearDisRang)
		Me.Main_BRANOVIK_TabPage.Controls.Add(Me.plsetcursorposition)
		Me.Main_BRANOVIK_TabPage.Controls.Add(Me.plsaveviewMsg)
		Me.Main_BRANOVIK_TabPage.Controls.Add(Me.plNationCode)
		Me.Main_BRANOVIK_TabPage.Controls.Add(Me.plChangeBaudRateANDParity)
		Me.Main_BRANOVIK_TabPage.Controls.Add(Me.plFirmwareVersion)
		Me.Main_BRANOVIK_TabPage.Location = New System.Drawing.Point(4, 34)
		Me.Main_BRANOVIK_TabPage.Name = "Main_BRANOVIK_TabPage"
		Me.Main_BRANOVIK_TabPage.Padding = New System.Windows.Forms.Padding(3)
		Me.Main_BRANOVIK_TabPage.Size = New System.Drawing.Size(673, 597)
		Me.Main_BRANOVIK_TabPage.TabIndex = 1
		Me.Main_BRANOVIK_TabPage.Text = "Main(GIGA)"
		Me.Main_BRANOVIK_TabPage.UseVisualStyleBackColor = True
		'plSwitchGroupBCommand
		Me.plSwitchGroupBCommand.BackColor = System.Drawing.Color.Transparent
		Me.plSwitchGroupBCommand.Controls.Add(Me.btnSwitchtoGroupB)
		Me.plSwitchGroupBCommand.Location = New System.Drawing.Point(-5, 543)
		Me.plSwitchGroupBCommand.Name = "plSwitchGroupBCommand"
		Me.plSwitchGroupBCommand.Size = New System.Drawing.Size(675, 48)
		Me.plSwitchGroupBCommand.TabIndex = 10
		'btnSwitchtoGroupB
		Me.btnSwitchtoGroupB.Location = New System.Drawing.Point(410, 9)
		Me.btnSwitchtoGroupB.Name = "btnSwitchtoGroupB"
		Me.btnSwitchtoGroupB.Size = New System.Drawing.Size(222, 33)
		Me.btnSwitchtoGroupB.TabIndex = 10
		Me.btnSwitchtoGroupB.Text = "Switch to GroupB Command"
		Me.btnSwitchtoGroupB.UseVisualStyleBackColor = True
		'plGetSendMsg
		Me.plGetSendMsg.BackColor = System.Drawing.Color.Transparent
		Me.plGetSendMsg.Controls.Add(Me.btnSendMsg)
		Me.plGetSendMsg.Controls.Add(Me.btnGetMsg)
		Me.plGetSendMsg.Controls.Add(Me.txtBRANOVIKMsg)
		Me.plGetSendMsg.Controls.Add(Me.labGetSendMsg)
		Me.plGetSendMsg.Location = New System.Drawing.Point(-1, 454)
		Me.plGetSendMsg.Name = "plGetSendMsg"
		Me.plGetSendMsg.Size = New System.Drawing.Size(672, 92)
		Me.plGetSendMsg.TabIndex = 9
		'btnSendMsg
		Me.btnSendMsg.BackColor = System.Drawing.Color.Transparent
		Me.btnSendMsg.Location = New System.Drawing.Point(526, 47)
		Me.btnSendMsg.Name = "btnSendMsg"
		Me.btnSendMsg.Size = New System.Drawing.Size(103, 30)
		Me.btnSendMsg.TabIndex = 3
		Me.btnSendMsg.Text = "Send"
		Me.btnSendMsg.UseVisualStyleBackColor = False
		'btnGetMsg
		Me.btnGetMsg.BackColor = System.Drawing.Color.Transparent
		Me.btnGetMsg.Location = New System.Drawing.Point(525, 12)
		Me.btnGetMsg.Name = "btnGetMsg"
		Me.btnGetMsg.Size = New System.Drawing.Size(104, 29)
		Me.btnGetMsg.TabIndex = 2
		Me.btnGetMsg.Text = "Get"
		Me.btnGetMsg.UseVisualStyleBackColor = False
		'txtBRANOVIKMsg
		Me.txtBRANOVIKMsg.Location = New System.Drawing.Point(245, 8)
		Me.txtBRANOVIKMsg.Multiline = True
		Me.txtBRANOVIKMsg.Name = "txtBRANOVIKMsg"
		Me.txtBRANOVIKMsg.Size = New System.Drawing.Size(238, 75)
		Me.txtBRANOVIKMsg.TabIndex = 1
		'labGetSendMsg
		Me.labGetSendMsg.AutoSize = True
		Me.labGetSendMsg.Location = New System.Drawing.Point(11, 18)
		Me.labGetSendMsg.Name = "labGetSendMsg"
		Me.labGetSendMsg.Size = New System.Drawing.Size(127, 16)
		Me.labGetSendMsg.TabIndex = 0
		Me.labGetSendMsg.Text = "Get/Send Message:"
		'plPeripheralDevice
		Me.plPeripheralDevice.BackColor = System.Drawing.Color.Transparent
		Me.plPeripheralDevice.Controls.Add(Me.btnSetPerpheralDevice)
		Me.plPeripheralDevice.Controls.Add(Me.cobPerpheralDevice)
		Me.plPeripheralDevice.Controls.Add(Me.labgigaPeripheralDevice)
		Me.plPeripheralDevice.Location = New System.Drawing.Point(0, 414)
		Me.plPeripheralDevice.Name = "plPeripheralDevice"
		Me.plPeripheralDevice.Size = New System.Drawing.Size(673, 42)
		Me.plPeripheralDevice.TabIndex = 8
		'btnSetPerpheralDevice
		Me.btnSetPerpheralDevice.BackColor = System.Drawing.Color.Transparent
		Me.btnSetPerpheralDevice.Location = New System.Drawing.Point(524, 7)
		Me.btnSetPerpheralDevice.Name = "btnSetPerpheralDevice"
		Me.btnSetPerpheralDevice.Size = New System.Drawing.Size(104, 30)
		Me.btnSetPerpheralDevice.TabIndex = 2
		Me.btnSetPerpheralDevice.Text = "Set"
		Me.btnSetPerpheralDevice.UseVisualStyleBackColor = False
		'cobPerpheralDevice
		Me.cobPerpheralDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cobPerpheralDevice.FormattingEnabled = True
		Me.cobPerpheralDevice.Location = New System.Drawing.Point(248, 10)
		Me.cobPerpheralDevice.Name = "cobPerpheralDevice"
		Me.cobPerpheralDevice.Size = New System.Drawing.Size(235, 24)
		Me.cobPerpheralDevice.TabIndex = 1
		'labgigaPeripheralDevice
		Me.labgigaPeripheralDevice.AutoSize = True
		Me.labgigaPeripheralDevice.Location = New System.Drawing.Point(11, 10)
		Me.labgigaPeripheralDevice.Name = "labgigaPeripheralDevice"
		Me.labgigaPeripheralDevice.Size = New System.Drawing.Size(127, 16)
		Me.labgigaPeripheralDevice.TabIndex = 0
		Me.labgigaPeripheralDevice.Text = "Peripheral Device :"
		'plShowSaveMsgRebootMsg
		Me.plShowSaveMsgRebootMsg.BackColor = System.Drawing.Color.Transparent
		Me.plShowSaveMsgRebootMsg.Controls.Add(Me.btnSetRebootShowMsg)
		Me.plShowSaveMsgRebootMsg.Controls.Add(Me.cobRebootShowMsg)
		Me.plShowSaveMsgRebootMsg.Controls.Add(Me.labShowSaveMessageRebootMode)
		Me.plShowSaveMsgRebootMsg.Location = New System.Drawing.Point(-2, 366)
		Me.plShowSaveMsgRebootMsg.Name = "plShowSaveMsgRebootMsg"
		Me.plShowSaveMsgRebootMsg.Size = New System.Drawing.Size(675, 51)
		Me.plShowSaveMsgRebootMsg.TabIndex = 7
		'btnSetRebootShowMsg
		Me.btnSetRebootShowMsg.BackColor = System.Drawing.Color.Transparent
		Me.btnSetRebootShowMsg.Location = New System.Drawing.Point(526, 10)
		Me.btnSetRebootShowMsg.Name = "btnSetRebootShowMsg"
		Me.btnSetRebootShowMsg.Size = New System.Drawing.Size(104, 32)
		Me.btnSetRebootShowMsg.TabIndex = 2
		Me.btnSetRebootShowMsg.Text = "Set"
		Me.btnSetRebootShowMsg.UseVisualStyleBackColor = False
		'cobRebootShowMsg
		Me.cobRebootShowMsg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cobRebootShowMsg.FormattingEnabled = True
		Me.cobRebootShowMsg.Location = New System.Drawing.Point(314, 11)
		Me.cobRebootShowMsg.Name = "cobRebootShowMsg"
		Me.cobRebootShowMsg.Size = New System.Drawing.Size(172, 24)
		Me.cobRebootShowMsg.TabIndex = 1
		'labShowSaveMessageRebootMode
		Me.labShowSaveMessageRebootMode.AutoSize = True
		Me.labShowSaveMessageRebootMode.Location = New System.Drawing.Point(4, 14)
		Me.labShowSaveMessageRebootMode.Name = "labShowSaveMessageRebootMode"
		Me.labShowSaveMessageRebootMode.Size = New System.Drawing.Size(272, 16)
		Me.labShowSaveMessageRebootMode.TabIndex = 0
		Me.labShowSaveMessageRebootMode.Text = "Show Saved Message after Reboot Mode :"
		'plDSPDemoMsgLyMe
		Me.plDSPDemoMsgLyMe.BackColor = System.Drawing.Color.Transparent
		Me.plDSPDemoMsgLyMe.Controls.Add(Me.btnSetDisplayLayerAndMode)
		Me.plDSPDemoMsgLyMe.Controls.Add(Me.cobDisplayMode)
		Me.plDSPDemoMsgLyMe.Controls.Add(Me.cobDisplayLayerMsg)
		Me.plDSPDemoMsgLyMe.Controls.Add(Me.labMode)
		Me.plDSPDemoMsgLyMe.Controls.Add(Me.labLayer)
		Me.plDSPDemoMsgLyMe.Controls.Add(Me.labDisplaySaveDemo)
		Me.plDSPDemoMsgLyMe.Location = New System.Drawing.Point(-1, 286)
		Me.plDSPDemoMsgLyMe.Name = "plDSPDemoMsgLyMe"
		Me.plDSPDemoMsgLyMe.Size = New System.Drawing.Size(673, 81)
		Me.plDSPDemoMsgLyMe.TabIndex = 6
		'btnSetDisplayLayerAndMode
		Me.btnSetDisplayLayerAndMode.BackColor = System.Drawing.Color.Transparent
		Me.btnSetDisplayLayerAndMode.Location = New System.Drawing.Point(525, 32)
		Me.btnSetDisplayLayerAndMode.Name = "btnSetDisplayLayerAndMode"
		Me.btnSetDisplayLayerAndMode.Size = New System.Drawing.Size(103, 31)
		Me.btnSetDisplayLayerAndMode.TabIndex = 5
		Me.btnSetDisplayLayerAndMode.Text = "Set"
		Me.btnSetDisplayLayerAndMode.UseVisualStyleBackColor = False
		'cobDisplayMode
		Me.cobDisplayMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cobDisplayMode.FormattingEnabled = True
		Me.cobDisplayMode.Location = New System.Drawing.Point(249, 50)
		Me.cobDisplayMode.Name = "cobDisplayMode"
		Me.cobDisplayMode.Size = New System.Drawing.Size(236, 24)
		Me.cobDisplayMode.TabIndex = 4
		'cobDisplayLayerMsg
		Me.cobDisplayLayerMsg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cobDisplayLayerMsg.FormattingEnabled = True
		Me.cobDisplayLayerMsg.Location = New System.Drawing.Point(249, 24)
		Me.cobDisplayLayerMsg.Name = "cobDisplayLayerMsg"
		Me.cobDisplayLayerMsg.Size = New System.Drawing.Size(236, 24)
		Me.cobDisplayLayerMsg.TabIndex = 3
		'labMode
		Me.labMode.AutoSize = True
		Me.labMode.Location = New System.Drawing.Point(126, 52)
		Me.labMode.Name = "labMode"
		Me.labMode.Size = New System.Drawing.Size(52, 16)
		Me.labMode.TabIndex = 2
		Me.labMode.Text = "Mode :"
		'labLayer
		Me.labLayer.AutoSize = True
		Me.labLayer.Location = New System.Drawing.Point(125, 25)
		Me.labLayer.Name = "labLayer"
		Me.labLayer.Size = New System.Drawing.Size(52, 16)
		Me.labLayer.TabIndex = 1
		Me.labLayer.Text = "Layer :"
		'labDisplaySaveDemo
		Me.labDisplaySaveDemo.AutoSize = True
		Me.labDisplaySaveDemo.Location = New System.Drawing.Point(8, 4)
		Me.labDisplaySaveDemo.Name = "labDisplaySaveDemo"
		Me.labDisplaySaveDemo.Size = New System.Drawing.Size(167, 16)
		Me.labDisplaySaveDemo.TabIndex = 0
		Me.labDisplaySaveDemo.Text = "Display the Saved Demo "
		'plClearDisRang
		Me.plClearDisRang.BackColor = System.Drawing.Color.Transparent
		Me.plClearDisRang.Controls.Add(Me.btnDisplayRangeFormTo)
		Me.plClearDisRang.Controls.Add(Me.labForm)
		Me.plClearDisRang.Controls.Add(Me.labTo)
		Me.plClearDisRang.Controls.Add(Me.nudDisplayRangeTo)
		Me.plClearDisRang.Controls.Add(Me.nudDisplayRangeForm)
		Me.plClearDisRang.Controls.Add(Me.labClearDisplayRang)
		Me.plClearDisRang.Location = New System.Drawing.Point(-2, 239)
		Me.plClearDisRang.Name = "plClearDisRang"
		Me.plClearDisRang.Size = New System.Drawing.Size(674, 49)
		Me.plClearDisRang.TabIndex = 5
		'btnDisplayRangeFormTo
		Me.btnDisplayRangeFormTo.BackColor = System.Drawing.Color.Transparent
		Me.btnDisplayRangeFormTo.Location = New System.Drawing.Point(527, 10)
		Me.btnDisplayRangeFormTo.Name = "btnDisplayRangeFormTo"
		Me.btnDisplayRangeFormTo.Size = New System.Drawing.Size(102, 31)
		Me.btnDisplayRangeFormTo.TabIndex = 5
		Me.btnDisplayRangeFormTo.Text = "Set"
		Me.btnDisplayRangeFormTo.UseVisualStyleBackColor = False
		'labForm
		Me.labForm.AutoSize = True
		Me.labForm.Location = New System.Drawing.Point(199, 15)
		Me.labForm.Name = "labForm"
		Me.labForm.Size = New System.Drawing.Size(41, 16)
		Me.labForm.TabIndex = 4
		Me.labForm.Text = "Form"
		'labTo
		Me.labTo.AutoSize = True
		Me.labTo.Location = New System.Drawing.Point(354, 16)
		Me.labTo.Name = "labTo"
		Me.labTo.Size = New System.Drawing.Size(25, 16)
		Me.labTo.TabIndex = 3
		Me.labTo.Text = "To"
		'nudDisplayRangeTo
		Me.nudDisplayRangeTo.Location = New System.Drawing.Point(395, 14)
		Me.nudDisplayRangeTo.Name = "nudDisplayRangeTo"
		Me.nudDisplayRangeTo.Size = New System.Drawing.Size(90, 27)
		Me.nudDisplayRangeTo.TabIndex = 2
		'nudDisplayRangeForm
		Me.nudDisplayRangeForm.Location = New System.Drawing.Point(250, 12)
		Me.nudDisplayRangeForm.Name = "nudDisplayRangeForm"
		Me.nudDisplayRangeForm.Size = New System.Drawing.Size(92, 27)
		Me.nudDisplayRangeForm.TabIndex = 1
		'labClearDisplayRang
		Me.labClearDisplayRang.AutoSize = True
		Me.labClearDisplayRang.Location = New System.Drawing.Point(10, 14)
		Me.labClearDisplayRang.Name = "labClearDisplayRang"
		Me.labClearDisplayRang.Size = New System.Drawing.Size(145, 16)
		Me.labClearDisplayRang.TabIndex = 0
		Me.labClearDisplayRang.Text = "Clear Display Range :"
		'plsetcursorposition
		Me.plsetcursorposition.BackColor = System.Drawing.Color.Transparent
		Me.plsetcursorposition.Controls.Add(Me.btnSetCursorPostion)
		Me.plsetcursorposition.Controls.Add(Me.nudCursorPostion)
		Me.plsetcursorposition.Controls.Add(Me.labSetPosition)
		Me.plsetcursorposition.Location = New System.Drawing.Point(-2, 198)
		Me.plsetcursorposition.Name = "plsetcursorposition"
		Me.plsetcursorposition.Size = New System.Drawing.Size(675, 46)
		Me.plsetcursorposition.TabIndex = 4
		'btnSetCursorPostion
		Me.btnSetCursorPostion.BackColor = System.Drawing.Color.Transparent
		Me.btnSetCursorPostion.Location = New System.Drawing.Point(527, 7)
		Me.btnSetCursorPostion.Name = "btnSetCursorPostion"
		Me.btnSetCursorPostion.Size = New System.Drawing.Size(103, 30)
		Me.btnSetCursorPostion.TabIndex = 2
		Me.btnSetCursorPostion.Text = "Set"
		Me.btnSetCursorPostion.UseVisualStyleBackColor = False
		'nudCursorPostion
		Me.nudCursorPostion.Location = New System.Drawing.Point(395, 7)
		Me.nudCursorPostion.Name = "nudCursorPostion"
		Me.nudCursorPostion.Size = New System.Drawing.Size(89, 27)
		Me.nudCursorPostion.TabIndex = 1
		'labSetPosition
		Me.labSetPosition.AutoSize = True
		Me.labSetPosition.Location = New System.Drawing.Point(10, 12)
		Me.labSetPosition.Name = "labSetPosition"
		Me.labSetPosition.Size = New System.Drawing.Size(135, 16)
		Me.labSetPosition.TabIndex = 0
		Me.labSetPosition.Text = "Set Cursor Position :"
		'plsaveviewMsg
		Me.plsaveviewMsg.BackColor = System.Drawing.Color.Transparent
		Me.plsaveviewMsg.Controls.Add(Me.btnSetMsgToLayer)
		Me.plsaveviewMsg.Controls.Add(Me.nudSaveViewMsgToLayer)
		Me.plsaveviewMsg.Controls.Add(Me.labSaveMessagetoLayer)
		Me.plsaveviewMsg.Location = New System.Drawing.Point(-1, 156)
		Me.plsaveviewMsg.Name = "plsaveviewMsg"
		Me.plsaveviewMsg.Size = New System.Drawing.Size(674, 43)
		Me.plsaveviewMsg.TabIndex = 3
		'btnSetMsgToLayer
		Me.btnSetMsgToLayer.BackColor = System.Drawing.Color.Transparent
		Me.btnSetMsgToLayer.Location = New System.Drawing.Point(525, 6)
		Me.btnSetMsgToLayer.Name = "btnSetMsgToLayer"
		Me.btnSetMsgToLayer.Size = New System.Drawing.Size(104, 30)
		Me.btnSetMsgToLayer.TabIndex = 2
		Me.btnSetMsgToLayer.Text = "Set"
		Me.btnSetMsgToLayer.UseVisualStyleBackColor = False
		'nudSaveViewMsgToLayer
		Me.nudSaveViewMsgToLayer.Location = New System.Drawing.Point(393, 8)
		Me.nudSaveViewMsgToLayer.Name = "nudSaveViewMsgToLayer"
		Me.nudSaveViewMsgToLayer.Size = New System.Drawing.Size(90, 27)
		Me.nudSaveViewMsgToLayer.TabIndex = 1
		'labSaveMessagetoLayer
		Me.labSaveMessagetoLayer.AutoSize = True
		Me.labSaveMessagetoLayer.BackColor = System.Drawing.Color.Transparent
		Me.labSaveMessagetoLayer.Location = New System.Drawing.Point(6, 14)
		Me.labSaveMessagetoLayer.Name = "labSaveMessagetoLayer"
		Me.labSaveMessagetoLayer.Size = New System.Drawing.Size(265, 16)
		Me.labSaveMessagetoLayer.TabIndex = 0
		Me.labSaveMessagetoLayer.Text = "Save the Current View Message (Layer) :"
		'plNationCode
		Me.plNationCode.BackColor = System.Drawing.Color.Transparent
		Me.plNationCode.Controls.Add(Me.btnSetNationCode)
		Me.plNationCode.Controls.Add(Me.cobSelNationCode)
		Me.plNationCode.Controls.Add(Me.labgigaNationCode)
		Me.plNationCode.Location = New System.Drawing.Point(-1, 115)
		Me.plNationCode.Name = "plNationCode"
		Me.plNationCode.Size = New System.Drawing.Size(677, 42)
		Me.plNationCode.TabIndex = 2
		'btnSetNationCode
		Me.btnSetNationCode.BackColor = System.Drawing.Color.Transparent
		Me.btnSetNationCode.Location = New System.Drawing.Point(523, 4)
		Me.btnSetNationCode.Name = "btnSetNationCode"
		Me.btnSetNationCode.Size = New System.Drawing.Size(104, 32)
		Me.btnSetNationCode.TabIndex = 2
		Me.btnSetNationCode.Text = "Set"
		Me.btnSetNationCode.UseVisualStyleBackColor = False
		'cobSelNationCode
		Me.cobSelNationCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cobSelNationCode.FormattingEnabled = True
		Me.cobSelNationCode.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.cobSelNationCode.Location = New System.Drawing.Point(249, 9)
		Me.cobSelNationCode.Name = "cobSelNationCode"
		Me.cobSelNationCode.Size = New System.Drawing.Size(235, 24)
		Me.cobSelNationCode.TabIndex = 1
		'labgigaNationCode
		Me.labgigaNationCode.AutoSize = True
		Me.labgigaNationCode.Location = New System.Drawing.Point(7, 10)
		Me.labgigaNationCode.Name = "labgigaNationCode"
		Me.labgigaNationCode.Size = New System.Drawing.Size(132, 16)
		Me.labgigaNationCode.TabIndex = 0
		Me.labgigaNationCode.Text = "International Code :"
		'plChangeBaudRateANDParity
		Me.plChangeBaudRateANDParity.BackColor = System.Drawing.Color.Transparent
		Me.plChangeBaudRateANDParity.Controls.Add(Me.cobSelTransport)
		Me.plChangeBaudRateANDParity.Controls.Add(Me.btnSetBaudRateTransport)
		Me.plChangeBaudRateANDParity.Controls.Add(Me.cobSelBaudRAte)
		Me.plChangeBaudRateANDParity.Controls.Add(Me.labDSPTransportSetting)
		Me.plChangeBaudRateANDParity.Location = New System.Drawing.Point(-1, 48)
		Me.plChangeBaudRateANDParity.Name = "plChangeBaudRateANDParity"
		Me.plChangeBaudRateANDParity.Size = New System.Drawing.Size(673, 68)
		Me.plChangeBaudRateANDParity.TabIndex = 1
		'cobSelTransport
		Me.cobSelTransport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cobSelTransport.FormattingEnabled = True
		Me.cobSelTransport.Location = New System.Drawing.Point(248, 39)
		Me.cobSelTransport.Name = "cobSelTransport"
		Me.cobSelTransport.Size = New System.Drawing.Size(236, 24)
		Me.cobSelTransport.TabIndex = 3
		'btnSetBaudRateTransport
		Me.btnSetBaudRateTransport.BackColor = System.Drawing.Color.Transparent
		Me.btnSetBaudRateTransport.Location = New System.Drawing.Point(523, 27)
		Me.btnSetBaudRateTransport.Name = "btnSetBaudRateTransport"
		Me.btnSetBaudRateTransport.Size = New System.Drawing.Size(104, 31)
		Me.btnSetBaudRateTransport.TabIndex = 2
		Me.btnSetBaudRateTransport.Text = "Set"
		Me.btnSetBaudRateTransport.UseVisualStyleBackColor = False
		'cobSelBaudRAte
		Me.cobSelBaudRAte.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cobSelBaudRAte.FormattingEnabled = True
		Me.cobSelBaudRAte.Location = New System.Drawing.Point(248, 14)
		Me.cobSelBaudRAte.Name = "cobSelBaudRAte"
		Me.cobSelBaudRAte.Size = New System.Drawing.Size(236, 24)
		Me.cobSelBaudRAte.TabIndex = 1
		'labDSPTransportSetting
		Me.labDSPTransportSetting.AutoSize = True
		Me.labDSPTransportSetting.Location = New System.Drawing.Point(8, 14)
		Me.labDSPTransportSetting.Name = "labDSPTransportSetting"
		Me.labDSPTransportSetting.Size = New System.Drawing.Size(188, 32)
		Me.labDSPTransportSetting.TabIndex = 0
		Me.labDSPTransportSetting.Text = "Change the DSP Baud-Rate :" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " Parity,Data bit,Stop " & _
			"bit :"
		'plFirmwareVersion
		Me.plFirmwareVersion.BackColor = System.Drawing.Color.Transparent
		Me.plFirmwareVersion.Controls.Add(Me.btnSetFirmwareVersion)
		Me.plFirmwareVersion.Controls.Add(Me.txtFirmwareVersion)
		Me.plFirmwareVersion.Controls.Add(Me.labFirmwareVersion)
		Me.plFirmwareVersion.Location = New System.Drawing.Point(-1, -1)
		Me.plFirmwareVersion.Name = "plFirmwareVersion"
		Me.plFirmwareVersion.Size = New System.Drawing.Size(673, 53)
		Me.plFirmwareVersion.TabIndex = 0
		'btnSetFirmwareVersion
		Me.btnSetFirmwareVersion.BackColor = System.Drawing.Color.Transparent
		Me.btnSetFirmwareVersion.Location = New System.Drawing.Point(524, 13)
		Me.btnSetFirmwareVersion.Name = "btnSetFirmwareVersion"
		Me.btnSetFirmwareVersion.Size = New System.Drawing.Size(104, 30)
		Me.btnSetFirmwareVersion.TabIndex = 2
		Me.btnSetFirmwareVersion.Text = "GetVersion"
		Me.btnSetFirmwareVersion.UseVisualStyleBackColor = False
		'txtFirmwareVersion
		Me.txtFirmwareVersion.Location = New System.Drawing.Point(248, 13)
		Me.txtFirmwareVersion.Name = "txtFirmwareVersion"
		Me.txtFirmwareVersion.Size = New System.Drawing.Size(236, 27)
		Me.txtFirmwareVersion.TabIndex = 1
		'labFirmwareVersion
		Me.labFirmwareVersion.AutoSize = True
		Me.labFirmwareVersion.Location = New System.Drawing.Point(7, 13)
		Me.labFirmwareVersion.Name = "labFirmwareVersion"
		Me.labFirmwareVersion.Size = New System.Drawing.Size(128, 16)
		Me.labFirmwareVersion.TabIndex = 0
		Me.labFirmwareVersion.Text = "Firmware Version :"
		'Adv_EPSON_TabPage
		Me.Adv_EPSON_TabPage.Controls.Add(Me.btnSwitchGroupA)
		Me.Adv_EPSON_TabPage.Controls.Add(Me.gpPeripheral)
		Me.Adv_EPSON_TabPage.Controls.Add(Me.gpCursorMove)
		Me.Adv_EPSON_TabPage.Controls.Add(Me.gpCursorPosition)
		Me.Adv_EPSON_TabPage.Controls.Add(Me.gpDeliverMsg)
		Me.Adv_EPSON_TabPage.Controls.Add(Me.gpCursorJp)
		Me.Adv_EPSON_TabPage.Controls.Add(Me.gpOperation)
		Me.Adv_EPSON_TabPage.Location = New System.Drawing.Point(4, 34)
		Me.Adv_EPSON_TabPage.Name = "Adv_EPSON_TabPage"
		Me.Adv_EPSON_TabPage.Size = New System.Drawing.Size(673, 597)
		Me.Adv_EPSON_TabPage.TabIndex = 2
		Me.Adv_EPSON_TabPage.Text = "Adv.(EPSON)"
		Me.Adv_EPSON_TabPage.UseVisualStyleBackColor = True
		'btnSwitchGroupA
		Me.btnSwitchGroupA.Location = New System.Drawing.Point(386, 561)
		Me.btnSwitchGroupA.Name = "btnSwitchGroupA"
		Me.btnSwitchGroupA.Size = New System.Drawing.Size(216, 29)
		Me.btnSwitchGroupA.TabIndex = 6
		Me.btnSwitchGroupA.Text = "Switch to Group A Command"
		Me.btnSwitchGroupA.UseVisualStyleBackColor = True
		'gpPeripheral
		Me.gpPeripheral.Controls.Add(Me.cobPeripheralDevice)
		Me.gpPeripheral.Controls.Add(Me.labdevice)
		Me.gpPeripheral.Location = New System.Drawing.Point(32, 502)
		Me.gpPeripheral.Name = "gpPeripheral"
		Me.gpPeripheral.Size = New System.Drawing.Size(608, 54)
		Me.gpPeripheral.TabIndex = 5
		Me.gpPeripheral.TabStop = False
		Me.gpPeripheral.Text = "Peripheral"
		'cobPeripheralDevice
		Me.cobPeripheralDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cobPeripheralDevice.FormattingEnabled = True
		Me.cobPeripheralDevice.Location = New System.Drawing.Point(134, 22)
		Me.cobPeripheralDevice.Name = "cobPeripheralDevice"
		Me.cobPeripheralDevice.Size = New System.Drawing.Size(335, 24)
		Me.cobPeripheralDevice.TabIndex = 1
		'labdevice
		Me.labdevice.AutoSize = True
		Me.labdevice.Location = New System.Drawing.Point(17, 28)
		Me.labdevice.Name = "labdevice"
		Me.labdevice.Size = New System.Drawing.Size(60, 16)
		Me.labdevice.TabIndex = 0
		Me.labdevice.Text = "Device :"
		'gpCursorMove
		Me.gpCursorMove.Controls.Add(Me.btnSetCursorMoveRight)
		Me.gpCursorMove.Controls.Add(Me.btnSetCursorMoveDown)
		Me.gpCursorMove.Controls.Add(Me.btnSetCursorMoveLeft)
		Me.gpCursorMove.Controls.Add(Me.btnSetCursorMoveUp)
		Me.gpCursorMove.Location = New System.Drawing.Point(246, 266)
		Me.gpCursorMove.Name = "gpCursorMove"
		Me.gpCursorMove.Size = New System.Drawing.Size(194, 131)
		Me.gpCursorMove.TabIndex = 4
		Me.gpCursorMove.TabStop = False
		Me.gpCursorMove.Text = "Cursor Move"
		'btnSetCursorMoveRight
		Me.btnSetCursorMoveRight.Font = New System.Drawing.Font("PMingLiU", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.btnSetCursorMoveRight.Image = CType(resources.GetObject("btnSetCursorMoveRight.Image"), System.Drawing.Image)
		Me.btnSetCursorMoveRight.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.btnSetCursorMoveRight.Location = New System.Drawing.Point(99, 72)
		Me.btnSetCursorMoveRight.Name = "btnSetCursorMoveRight"
		Me.btnSetCursorMoveRight.Size = New System.Drawing.Size(88, 43)
		Me.btnSetCursorMoveRight.TabIndex = 3
		Me.btnSetCursorMoveRight.Text = "Move Right"
		Me.btnSetCursorMoveRight.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnSetCursorMoveRight.UseVisualStyleBackColor = True
		'btnSetCursorMoveDown
		Me.btnSetCursorMoveDown.Font = New System.Drawing.Font("PMingLiU", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.btnSetCursorMoveDown.Image = CType(resources.GetObject("btnSetCursorMoveDown.Image"), System.Drawing.Image)
		Me.btnSetCursorMoveDown.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.btnSetCursorMoveDown.Location = New System.Drawing.Point(6, 72)
		Me.btnSetCursorMoveDown.Name = "btnSetCursorMoveDown"
		Me.btnSetCursorMoveDown.Size = New System.Drawing.Size(88, 43)
		Me.btnSetCursorMoveDown.TabIndex = 2
		Me.btnSetCursorMoveDown.Text = "Move Down"
		Me.btnSetCursorMoveDown.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnSetCursorMoveDown.UseVisualStyleBackColor = True
		'btnSetCursorMoveLeft
		Me.btnSetCursorMoveLeft.Font = New System.Drawing.Font("PMingLiU", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.btnSetCursorMoveLeft.Image = CType(resources.GetObject("btnSetCursorMoveLeft.Image"), System.Drawing.Image)
		Me.btnSetCursorMoveLeft.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.btnSetCursorMoveLeft.Location = New System.Drawing.Point(99, 25)
		Me.btnSetCursorMoveLeft.Name = "btnSetCursorMoveLeft"
		Me.btnSetCursorMoveLeft.Size = New System.Drawing.Size(88, 42)
		Me.btnSetCursorMoveLeft.TabIndex = 1
		Me.btnSetCursorMoveLeft.Text = "Move Left"
		Me.btnSetCursorMoveLeft.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnSetCursorMoveLeft.UseVisualStyleBackColor = True
		'btnSetCursorMoveUp
		Me.btnSetCursorMoveUp.Font = New System.Drawing.Font("PMingLiU", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.btnSetCursorMoveUp.Image = CType(resources.GetObject("btnSetCursorMoveUp.Image"), System.Drawing.Image)
		Me.btnSetCursorMoveUp.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.btnSetCursorMoveUp.Location = New System.Drawing.Point(6, 25)
		Me.btnSetCursorMoveUp.Name = "btnSetCursorMoveUp"
		Me.btnSetCursorMoveUp.Size = New System.Drawing.Size(88, 42)
		Me.btnSetCursorMoveUp.TabIndex = 0
		Me.btnSetCursorMoveUp.Text = "Move Up"
		Me.btnSetCursorMoveUp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnSetCursorMoveUp.UseVisualStyleBackColor = True
		'gpCursorPosition
		Me.gpCursorPosition.Controls.Add(Me.nudCol)
		Me.gpCursorPosition.Controls.Add(Me.nudRow)
		Me.gpCursorPosition.Controls.Add(Me.btnSetCursorPosition)
		Me.gpCursorPosition.Controls.Add(Me.labCol)
		Me.gpCursorPosition.Controls.Add(Me.labRow)
		Me.gpCursorPosition.Location = New System.Drawing.Point(457, 266)
		Me.gpCursorPosition.Name = "gpCursorPosition"
		Me.gpCursorPosition.Size = New System.Drawing.Size(183, 131)
		Me.gpCursorPosition.TabIndex = 3
		Me.gpCursorPosition.TabStop = False
		Me.gpCursorPosition.Text = " Cursor Position"
		'nudCol
		Me.nudCol.Location = New System.Drawing.Point(93, 51)
		Me.nudCol.Name = "nudCol"
		Me.nudCol.Size = New System.Drawing.Size(55, 27)
		Me.nudCol.TabIndex = 6
		'nudRow
		Me.nudRow.Location = New System.Drawing.Point(92, 21)
		Me.nudRow.Name = "nudRow"
		Me.nudRow.Size = New System.Drawing.Size(56, 27)
		Me.nudRow.TabIndex = 5
		'btnSetCursorPosition
		Me.btnSetCursorPosition.Location = New System.Drawing.Point(78, 84)
		Me.btnSetCursorPosition.Name = "btnSetCursorPosition"
		Me.btnSetCursorPosition.Size = New System.Drawing.Size(70, 32)
		Me.btnSetCursorPosition.TabIndex = 4
		Me.btnSetCursorPosition.Text = "Set"
		Me.btnSetCursorPosition.UseVisualStyleBackColor = True
		'labCol
		Me.labCol.AutoSize = True
		Me.labCol.Location = New System.Drawing.Point(12, 57)
		Me.labCol.Name = "labCol"
		Me.labCol.Size = New System.Drawing.Size(38, 16)
		Me.labCol.TabIndex = 1
		Me.labCol.Text = "Col :"
		'labRow
		Me.labRow.AutoSize = True
		Me.labRow.Location = New System.Drawing.Point(15, 29)
		Me.labRow.Name = "labRow"
		Me.labRow.Size = New System.Drawing.Size(45, 16)
		Me.labRow.TabIndex = 0
		Me.labRow.Text = "Row :"
		'gpDeliverMsg
		Me.gpDeliverMsg.Controls.Add(Me.cbASCII)
		Me.gpDeliverMsg.Controls.Add(Me.btnMsgSend)
		Me.gpDeliverMsg.Controls.Add(Me.txtEPSONMsg)
		Me.gpDeliverMsg.Controls.Add(Me.labinMsg)
		Me.gpDeliverMsg.Location = New System.Drawing.Point(33, 403)
		Me.gpDeliverMsg.Name = "gpDeliverMsg"
		Me.gpDeliverMsg.Size = New System.Drawing.Size(607, 93)
		Me.gpDeliverMsg.TabIndex = 2
		Me.gpDeliverMsg.TabStop = False
		Me.gpDeliverMsg.Text = "Deliver Message "
		'btnMsgSend
		Me.btnMsgSend.Location = New System.Drawing.Point(501, 49)
		Me.btnMsgSend.Name = "btnMsgSend"
		Me.btnMsgSend.Size = New System.Drawing.Size(70, 33)
		Me.btnMsgSend.TabIndex = 2
		Me.btnMsgSend.Text = "Send"
		Me.btnMsgSend.UseVisualStyleBackColor = True
		'txtEPSONMsg
		Me.txtEPSONMsg.Location = New System.Drawing.Point(130, 48)
		Me.txtEPSONMsg.Multiline = True
		Me.txtEPSONMsg.Name = "txtEPSONMsg"
		Me.txtEPSONMsg.Size = New System.Drawing.Size(337, 36)
		Me.txtEPSONMsg.TabIndex = 1
		'labinMsg
		Me.labinMsg.AutoSize = True
		Me.labinMsg.Location = New System.Drawing.Point(9, 57)
		Me.labinMsg.Name = "labinMsg"
		Me.labinMsg.Size = New System.Drawing.Size(107, 16)
		Me.labinMsg.TabIndex = 0
		Me.labinMsg.Text = "Input Message :"
		'gpCursorJp
		Me.gpCursorJp.Controls.Add(Me.btnSetCursorScreenRight)
		Me.gpCursorJp.Controls.Add(Me.btnSetCursorScreenLeft)
		Me.gpCursorJp.Controls.Add(Me.btnSetCursorScreenButton)
		Me.gpCursorJp.Controls.Add(Me.btnSetCursorHome)
		Me.gpCursorJp.Location = New System.Drawing.Point(33, 266)
		Me.gpCursorJp.Name = "gpCursorJp"
		Me.gpCursorJp.Size = New System.Drawing.Size(202, 131)
		Me.gpCursorJp.TabIndex = 1
		Me.gpCursorJp.TabStop = False
		Me.gpCursorJp.Text = "Cursor Jump"
		'btnSetCursorScreenRight
		Me.btnSetCursorScreenRight.Location = New System.Drawing.Point(105, 74)
		Me.btnSetCursorScreenRight.Name = "btnSetCursorScreenRight"
		Me.btnSetCursorScreenRight.Size = New System.Drawing.Size(78, 44)
		Me.btnSetCursorScreenRight.TabIndex = 3
		Me.btnSetCursorScreenRight.Text = "Screen Right"
		Me.btnSetCursorScreenRight.UseVisualStyleBackColor = True
		'btnSetCursorScreenLeft
		Me.btnSetCursorScreenLeft.Location = New System.Drawing.Point(104, 24)
		Me.btnSetCursorScreenLeft.Name = "btnSetCursorScreenLeft"
		Me.btnSetCursorScreenLeft.Size = New System.Drawing.Size(79, 45)
		Me.btnSetCursorScreenLeft.TabIndex = 2
		Me.btnSetCursorScreenLeft.Text = "Screen Left"
		Me.btnSetCursorScreenLeft.UseVisualStyleBackColor = True
		'btnSetCursorScreenButton
		Me.btnSetCursorScreenButton.Location = New System.Drawing.Point(22, 75)
		Me.btnSetCursorScreenButton.Name = "btnSetCursorScreenButton"
		Me.btnSetCursorScreenButton.Size = New System.Drawing.Size(78, 42)
		Me.btnSetCursorScreenButton.TabIndex = 1
		Me.btnSetCursorScreenButton.Text = "Screen Button"
		Me.btnSetCursorScreenButton.UseVisualStyleBackColor = True
		'btnSetCursorHome
		Me.btnSetCursorHome.Image = CType(resources.GetObject("btnSetCursorHome.Image"), System.Drawing.Image)
		Me.btnSetCursorHome.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.btnSetCursorHome.Location = New System.Drawing.Point(20, 21)
		Me.btnSetCursorHome.Name = "btnSetCursorHome"
		Me.btnSetCursorHome.Size = New System.Drawing.Size(78, 50)
		Me.btnSetCursorHome.TabIndex = 0
		Me.btnSetCursorHome.Text = "Home"
		Me.btnSetCursorHome.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnSetCursorHome.UseVisualStyleBackColor = True
		'gpOperation
		Me.gpOperation.Controls.Add(Me.labCodePage)
		Me.gpOperation.Controls.Add(Me.nudBlink)
		Me.gpOperation.Controls.Add(Me.nudExpand)
		Me.gpOperation.Controls.Add(Me.pbxLine)
		Me.gpOperation.Controls.Add(Me.btnDisplayCursor)
		Me.gpOperation.Controls.Add(Me.btnSelfTest)
		Me.gpOperation.Controls.Add(Me.btnClearScreen)
		Me.gpOperation.Controls.Add(Me.btnReverseColor)
		Me.gpOperation.Controls.Add(Me.btnClearCursorLine)
		Me.gpOperation.Controls.Add(Me.btnIni)
		Me.gpOperation.Controls.Add(Me.btnSetBlink)
		Me.gpOperation.Controls.Add(Me.btnSetExpand)
		Me.gpOperation.Controls.Add(Me.btnSetNationCharSet)
		Me.gpOperation.Controls.Add(Me.btnSetDisplayMode)
		Me.gpOperation.Controls.Add(Me.cobSelNationCharSet)
		Me.gpOperation.Controls.Add(Me.cobSelDisplayMode)
		Me.gpOperation.Controls.Add(Me.labBlinkDisplay)
		Me.gpOperation.Controls.Add(Me.labNationCodeSet)
		Me.gpOperation.Controls.Add(Me.labDispMode)
		Me.gpOperation.Location = New System.Drawing.Point(33, 21)
		Me.gpOperation.Name = "gpOperation"
		Me.gpOperation.Size = New System.Drawing.Size(607, 228)
		Me.gpOperation.TabIndex = 0
		Me.gpOperation.TabStop = False
		Me.gpOperation.Text = "Operation"
		'labCodePage
		Me.labCodePage.AutoSize = True
		Me.labCodePage.Location = New System.Drawing.Point(24, 81)
		Me.labCodePage.Name = "labCodePage"
		Me.labCodePage.Size = New System.Drawing.Size(83, 16)
		Me.labCodePage.TabIndex = 21
		Me.labCodePage.Text = "Code Page :"
		'nudBlink
		Me.nudBlink.Location = New System.Drawing.Point(223, 110)
		Me.nudBlink.Name = "nudBlink"
		Me.nudBlink.Size = New System.Drawing.Size(245, 27)
		Me.nudBlink.TabIndex = 20
		'nudExpand
		Me.nudExpand.Location = New System.Drawing.Point(224, 79)
		Me.nudExpand.Name = "nudExpand"
		Me.nudExpand.Size = New System.Drawing.Size(244, 27)
		Me.nudExpand.TabIndex = 19
		'pbxLine
		Me.pbxLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.pbxLine.Location = New System.Drawing.Point(19, 162)
		Me.pbxLine.Name = "pbxLine"
		Me.pbxLine.Size = New System.Drawing.Size(550, 1)
		Me.pbxLine.TabIndex = 18
		Me.pbxLine.TabStop = False
		'btnDisplayCursor
		Me.btnDisplayCursor.Font = New System.Drawing.Font("PMingLiU", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.btnDisplayCursor.Location = New System.Drawing.Point(394, 180)
		Me.btnDisplayCursor.Name = "btnDisplayCursor"
		Me.btnDisplayCursor.Size = New System.Drawing.Size(92, 30)
		Me.btnDisplayCursor.TabIndex = 17
		Me.btnDisplayCursor.Text = "Display Cursor"
		Me.btnDisplayCursor.UseVisualStyleBackColor = True
		'btnSelfTest
		Me.btnSelfTest.Font = New System.Drawing.Font("PMingLiU", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.btnSelfTest.Location = New System.Drawing.Point(496, 180)
		Me.btnSelfTest.Name = "btnSelfTest"
		Me.btnSelfTest.Size = New System.Drawing.Size(77, 30)
		Me.btnSelfTest.TabIndex = 16
		Me.btnSelfTest.Text = "Self Test"
		Me.btnSelfTest.UseVisualStyleBackColor = True
		'btnClearScreen
		Me.btnClearScreen.Font = New System.Drawing.Font("PMingLiU", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.btnClearScreen.Location = New System.Drawing.Point(98, 180)
		Me.btnClearScreen.Name = "btnClearScreen"
		Me.btnClearScreen.Size = New System.Drawing.Size(86, 31)
		Me.btnClearScreen.TabIndex = 15
		Me.btnClearScreen.Text = "Clear Screen"
		Me.btnClearScreen.UseVisualStyleBackColor = True
		'btnReverseColor
		Me.btnReverseColor.Font = New System.Drawing.Font("PMingLiU", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.btnReverseColor.Location = New System.Drawing.Point(301, 180)
		Me.btnReverseColor.Name = "btnReverseColor"
		Me.btnReverseColor.Size = New System.Drawing.Size(83, 30)
		Me.btnReverseColor.TabIndex = 14
		Me.btnReverseColor.Text = "Reverse Color"
		Me.btnReverseColor.UseVisualStyleBackColor = True
		'btnClearCursorLine
		Me.btnClearCursorLine.Font = New System.Drawing.Font("PMingLiU", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.btnClearCursorLine.Location = New System.Drawing.Point(192, 180)
		Me.btnClearCursorLine.Name = "btnClearCursorLine"
		Me.btnClearCursorLine.Size = New System.Drawing.Size(103, 30)
		Me.btnClearCursorLine.TabIndex = 13
		Me.btnClearCursorLine.Text = "Clear Cursor Line"
		Me.btnClearCursorLine.UseVisualStyleBackColor = True
		'btnIni
		Me.btnIni.Font = New System.Drawing.Font("PMingLiU", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.btnIni.Location = New System.Drawing.Point(17, 180)
		Me.btnIni.Name = "btnIni"
		Me.btnIni.Size = New System.Drawing.Size(75, 30)
		Me.btnIni.TabIndex = 12
		Me.btnIni.Text = "Initialize"
		Me.btnIni.UseVisualStyleBackColor = True
		'btnSetBlink
		Me.btnSetBlink.Location = New System.Drawing.Point(502, 108)
		Me.btnSetBlink.Name = "btnSetBlink"
		Me.btnSetBlink.Size = New System.Drawing.Size(69, 24)
		Me.btnSetBlink.TabIndex = 11
		Me.btnSetBlink.Text = "Set"
		Me.btnSetBlink.UseVisualStyleBackColor = True
		'btnSetExpand
		Me.btnSetExpand.Location = New System.Drawing.Point(501, 77)
		Me.btnSetExpand.Name = "btnSetExpand"
		Me.btnSetExpand.Size = New System.Drawing.Size(70, 24)
		Me.btnSetExpand.TabIndex = 10
		Me.btnSetExpand.Text = "Set"
		Me.btnSetExpand.UseVisualStyleBackColor = True
		'btnSetNationCharSet
		Me.btnSetNationCharSet.Location = New System.Drawing.Point(502, 49)
		Me.btnSetNationCharSet.Name = "btnSetNationCharSet"
		Me.btnSetNationCharSet.Size = New System.Drawing.Size(69, 24)
		Me.btnSetNationCharSet.TabIndex = 9
		Me.btnSetNationCharSet.Text = "Set"
		Me.btnSetNationCharSet.UseVisualStyleBackColor = True
		'btnSetDisplayMode
		Me.btnSetDisplayMode.Location = New System.Drawing.Point(502, 20)
		Me.btnSetDisplayMode.Name = "btnSetDisplayMode"
		Me.btnSetDisplayMode.Size = New System.Drawing.Size(69, 24)
		Me.btnSetDisplayMode.TabIndex = 8
		Me.btnSetDisplayMode.Text = "Set"
		Me.btnSetDisplayMode.UseVisualStyleBackColor = True
		'cobSelNationCharSet
		Me.cobSelNationCharSet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cobSelNationCharSet.FormattingEnabled = True
		Me.cobSelNationCharSet.Location = New System.Drawing.Point(224, 50)
		Me.cobSelNationCharSet.Name = "cobSelNationCharSet"
		Me.cobSelNationCharSet.Size = New System.Drawing.Size(245, 24)
		Me.cobSelNationCharSet.TabIndex = 5
		'cobSelDisplayMode
		Me.cobSelDisplayMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cobSelDisplayMode.FormattingEnabled = True
		Me.cobSelDisplayMode.Location = New System.Drawing.Point(223, 20)
		Me.cobSelDisplayMode.Name = "cobSelDisplayMode"
		Me.cobSelDisplayMode.Size = New System.Drawing.Size(245, 24)
		Me.cobSelDisplayMode.TabIndex = 4
		'labBlinkDisplay
		Me.labBlinkDisplay.AutoSize = True
		Me.labBlinkDisplay.Location = New System.Drawing.Point(22, 112)
		Me.labBlinkDisplay.Name = "labBlinkDisplay"
		Me.labBlinkDisplay.Size = New System.Drawing.Size(102, 16)
		Me.labBlinkDisplay.TabIndex = 3
		Me.labBlinkDisplay.Text = "Blink Display :"
		'labNationCodeSet
		Me.labNationCodeSet.AutoSize = True
		Me.labNationCodeSet.Location = New System.Drawing.Point(22, 53)
		Me.labNationCodeSet.Name = "labNationCodeSet"
		Me.labNationCodeSet.Size = New System.Drawing.Size(180, 16)
		Me.labNationCodeSet.TabIndex = 1
		Me.labNationCodeSet.Text = "International Character set :"
		'labDispMode
		Me.labDispMode.AutoSize = True
		Me.labDispMode.Location = New System.Drawing.Point(24, 23)
		Me.labDispMode.Name = "labDispMode"
		Me.labDispMode.Size = New System.Drawing.Size(108, 16)
		Me.labDispMode.TabIndex = 0
		Me.labDispMode.Text = "Display Mode : "
		'Send_by_ASCII_TabPage
		Me.Send_by_ASCII_TabPage.Controls.Add(Me.btncleardsp)
		Me.Send_by_ASCII_TabPage.Controls.Add(Me.txtBlockSymbol)
		Me.Send_by_ASCII_TabPage.Controls.Add(Me.ckBlock)
		Me.Send_by_ASCII_TabPage.Controls.Add(Me.btnSendBlockAscii)
		Me.Send_by_ASCII_TabPage.Controls.Add(Me.txtInputAscii)
		Me.Send_by_ASCII_TabPage.Controls.Add(Me.labinascii)
		Me.Send_by_ASCII_TabPage.Controls.Add(Me.btnFill)
		Me.Send_by_ASCII_TabPage.Controls.Add(Me.txtFinal)
		Me.Send_by_ASCII_TabPage.Controls.Add(Me.labFinal)
		Me.Send_by_ASCII_TabPage.Controls.Add(Me.txtStart)
		Me.Send_by_ASCII_TabPage.Controls.Add(Me.startValue)
		Me.Send_by_ASCII_TabPage.Controls.Add(Me.cobSelAscii)
		Me.Send_by_ASCII_TabPage.Controls.Add(Me.labChrView)
		Me.Send_by_ASCII_TabPage.Location = New System.Drawing.Point(4, 34)
		Me.Send_by_ASCII_TabPage.Name = "Send_by_ASCII_TabPage"
		Me.Send_by_ASCII_TabPage.Size = New System.Drawing.Size(673, 597)
		Me.Send_by_ASCII_TabPage.TabIndex = 3
		Me.Send_by_ASCII_TabPage.Text = "Send by ASCII"
		Me.Send_by_ASCII_TabPage.UseVisualStyleBackColor = True
		'btncleardsp
		Me.btncleardsp.Font = New System.Drawing.Font("PMingLiU", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.btncleardsp.Location = New System.Drawing.Point(535, 565)
		Me.btncleardsp.Name = "btncleardsp"
		Me.btncleardsp.Size = New System.Drawing.Size(76, 22)
		Me.btncleardsp.TabIndex = 22
		Me.btncleardsp.Text = "Clear DSP"
		Me.btncleardsp.UseVisualStyleBackColor = True
		'txtBlockSymbol
		Me.txtBlockSymbol.Font = New System.Drawing.Font("PMingLiU", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.txtBlockSymbol.Location = New System.Drawing.Point(469, 565)
		Me.txtBlockSymbol.Name = "txtBlockSymbol"
		Me.txtBlockSymbol.Size = New System.Drawing.Size(47, 23)
		Me.txtBlockSymbol.TabIndex = 21
		'ckBlock
		Me.ckBlock.AutoSize = True
		Me.ckBlock.Font = New System.Drawing.Font("PMingLiU", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.ckBlock.Location = New System.Drawing.Point(392, 569)
		Me.ckBlock.Name = "ckBlock"
		Me.ckBlock.Size = New System.Drawing.Size(78, 17)
		Me.ckBlock.TabIndex = 20
		Me.ckBlock.Text = "分隔符號"
		Me.ckBlock.UseVisualStyleBackColor = True
		'btnSendBlockAscii
		Me.btnSendBlockAscii.Font = New System.Drawing.Font("PMingLiU", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.btnSendBlockAscii.Location = New System.Drawing.Point(298, 565)
		Me.btnSendBlockAscii.Name = "btnSendBlockAscii"
		Me.btnSendBlockAscii.Size = New System.Drawing.Size(72, 24)
		Me.btnSendBlockAscii.TabIndex = 19
		Me.btnSendBlockAscii.Text = "Send"
		Me.btnSendBlockAscii.UseVisualStyleBackColor = True
		'txtInputAscii
		Me.txtInputAscii.Font = New System.Drawing.Font("PMingLiU", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.txtInputAscii.Location = New System.Drawing.Point(106, 566)
		Me.txtInputAscii.Name = "txtInputAscii"
		Me.txtInputAscii.Size = New System.Drawing.Size(185, 23)
		Me.txtInputAscii.TabIndex = 18
		'labinascii
		Me.labinascii.AutoSize = True
		Me.labinascii.Font = New System.Drawing.Font("PMingLiU", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.labinascii.Location = New System.Drawing.Point(27, 569)
		Me.labinascii.Name = "labinascii"
		Me.labinascii.Size = New System.Drawing.Size(71, 13)
		Me.labinascii.TabIndex = 17
		Me.labinascii.Text = "輸入 ASCII:"
		'btnFill
		Me.btnFill.Font = New System.Drawing.Font("PMingLiU", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.btnFill.Location = New System.Drawing.Point(565, 9)
		Me.btnFill.Name = "btnFill"
		Me.btnFill.Size = New System.Drawing.Size(64, 26)
		Me.btnFill.TabIndex = 16
		Me.btnFill.Text = "Fill"
		Me.btnFill.UseVisualStyleBackColor = True
		'txtFinal
		Me.txtFinal.Font = New System.Drawing.Font("PMingLiU", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.txtFinal.Location = New System.Drawing.Point(503, 12)
		Me.txtFinal.Name = "txtFinal"
		Me.txtFinal.Size = New System.Drawing.Size(56, 23)
		Me.txtFinal.TabIndex = 15
		'labFinal
		Me.labFinal.AutoSize = True
		Me.labFinal.Font = New System.Drawing.Font("PMingLiU", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.labFinal.Location = New System.Drawing.Point(445, 15)
		Me.labFinal.Name = "labFinal"
		Me.labFinal.Size = New System.Drawing.Size(52, 13)
		Me.labFinal.TabIndex = 14
		Me.labFinal.Text = "終止值 :"
		'txtStart
		Me.txtStart.Font = New System.Drawing.Font("PMingLiU", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.txtStart.Location = New System.Drawing.Point(376, 10)
		Me.txtStart.Name = "txtStart"
		Me.txtStart.Size = New System.Drawing.Size(63, 23)
		Me.txtStart.TabIndex = 13
		'startValue
		Me.startValue.AutoSize = True
		Me.startValue.Font = New System.Drawing.Font("PMingLiU", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.startValue.Location = New System.Drawing.Point(318, 15)
		Me.startValue.Name = "startValue"
		Me.startValue.Size = New System.Drawing.Size(52, 13)
		Me.startValue.TabIndex = 12
		Me.startValue.Text = "起始值 :"
		'cobSelAscii
		Me.cobSelAscii.FormattingEnabled = True
		Me.cobSelAscii.Location = New System.Drawing.Point(137, 9)
		Me.cobSelAscii.Name = "cobSelAscii"
		Me.cobSelAscii.Size = New System.Drawing.Size(174, 24)
		Me.cobSelAscii.TabIndex = 1
		'labChrView
		Me.labChrView.AutoSize = True
		Me.labChrView.Location = New System.Drawing.Point(18, 12)
		Me.labChrView.Name = "labChrView"
		Me.labChrView.Size = New System.Drawing.Size(113, 16)
		Me.labChrView.TabIndex = 0
		Me.labChrView.Text = "Character View :"
		'labStatus
		Me.labStatus.AutoSize = True
		Me.labStatus.Font = New System.Drawing.Font("PMingLiU", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.labStatus.Location = New System.Drawing.Point(21, 660)
		Me.labStatus.Name = "labStatus"
		Me.labStatus.Size = New System.Drawing.Size(39, 13)
		Me.labStatus.TabIndex = 1
		Me.labStatus.Text = "Status:"
		'txtStatus
		Me.txtStatus.BackColor = System.Drawing.SystemColors.Control
		Me.txtStatus.Location = New System.Drawing.Point(73, 656)
		Me.txtStatus.Name = "txtStatus"
		Me.txtStatus.ReadOnly = True
		Me.txtStatus.Size = New System.Drawing.Size(527, 22)
		Me.txtStatus.TabIndex = 2
		'btnExit
		Me.btnExit.BackColor = System.Drawing.SystemColors.Control
		Me.btnExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
		Me.btnExit.Location = New System.Drawing.Point(609, 655)
		Me.btnExit.Name = "btnExit"
		Me.btnExit.Size = New System.Drawing.Size(83, 26)
		Me.btnExit.TabIndex = 3
		Me.btnExit.Text = "Exit"
		Me.btnExit.UseVisualStyleBackColor = False
		'cbASCII
		Me.cbASCII.AutoSize = True
		Me.cbASCII.Location = New System.Drawing.Point(12, 23)
		Me.cbASCII.Name = "cbASCII"
		Me.cbASCII.Size = New System.Drawing.Size(121, 20)
		Me.cbASCII.TabIndex = 3
		Me.cbASCII.Text = "Send by ASCII"
		Me.cbASCII.UseVisualStyleBackColor = True
		'frmMain
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.ClientSize = New System.Drawing.Size(745, 692)
		Me.Controls.Add(Me.btnExit)
		Me.Controls.Add(Me.txtStatus)
		Me.Controls.Add(Me.labStatus)
		Me.Controls.Add(Me.MainFunctionTabPage)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmMain"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = " "
		Me.MainFunctionTabPage.ResumeLayout(False)
		Me.Setting_TabPage.ResumeLayout(False)
		Me.MiscellGroup.ResumeLayout(False)
		Me.RS232SettingGroup.ResumeLayout(False)
		Me.RS232SettingGroup.PerformLayout()
		Me.Main_BRANOVIK_TabPage.ResumeLayout(False)
		Me.plSwitchGroupBCommand.ResumeLayout(False)
		Me.plGetSendMsg.ResumeLayout(False)
		Me.plGetSendMsg.PerformLayout()
		Me.plPeripheralDevice.ResumeLayout(False)
		Me.plPeripheralDevice.PerformLayout()
		Me.plShowSaveMsgRebootMsg.ResumeLayout(False)
		Me.plShowSaveMsgRebootMsg.PerformLayout()
		Me.plDSPDemoMsgLyMe.ResumeLayout(False)
		Me.plDSPDemoMsgLyMe.PerformLayout()
		Me.plClearDisRang.ResumeLayout(False)
		Me.plClearDisRang.PerformLayout()
		CType(Me.nudDisplayRangeTo, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nudDisplayRangeForm, System.ComponentModel.ISupportInitialize).EndInit()
		Me.plsetcursorposition.ResumeLayout(False)
		Me.plsetcursorposition.PerformLayout()
		CType(Me.nudCursorPostion, System.ComponentModel.ISupportInitialize).EndInit()
		Me.plsaveviewMsg.ResumeLayout(False)
		Me.plsaveviewMsg.PerformLayout()
		CType(Me.nudSaveViewMsgToLayer, System.ComponentModel.ISupportInitialize).EndInit()
		Me.plNationCode.ResumeLayout(False)
		Me.plNationCode.PerformLayout()
		Me.plChangeBaudRateANDParity.ResumeLayout(False)
		Me.plChangeBaudRateANDParity.PerformLayout()
		Me.plFirmwareVersion.ResumeLayout(False)
		Me.plFirmwareVersion.PerformLayout()
		Me.Adv_EPSON_TabPage.ResumeLayout(False)
		Me.gpPeripheral.ResumeLayout(False)
		Me.gpPeripheral.PerformLayout()
		Me.gpCursorMove.ResumeLayout(False)
		Me.gpCursorPosition.ResumeLayout(False)
		Me.gpCursorPosition.PerformLayout()
		CType(Me.nudCol, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nudRow, System.ComponentModel.ISupportInitialize).EndInit()
		Me.gpDeliverMsg.ResumeLayout(False)
		Me.gpDeliverMsg.PerformLayout()
		Me.gpCursorJp.ResumeLayout(False)
		Me.gpOperation.ResumeLayout(False)
		Me.gpOperation.PerformLayout()
		CType(Me.nudBlink, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nudExpand, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.pbxLine, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Send_by_ASCII_TabPage.ResumeLayout(False)
		Me.Send_by_ASCII_TabPage.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
End Class
