' Handles every user action on the main form by passing it to one Display object, which the Load
' handler picks once from g_dsp among ten device classes, each given its own title text. Load has
' to run before the other handlers, because most of them call Display with no check. The handlers
' for combo-box change events, and the refresh button, discard any NullReferenceException,
' including one raised while Display is still Nothing. bRunFun turns true only at the end of Load,
' and the peripheral-device handler does nothing until then. Closing the form and the Exit button
' both call RegistUserInfo.
Option Strict Off
Option Explicit On 
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each value of g_dsp from 0 to 9 picks its own class, and some share a title, for example
        ' 5 and 7, or 0 and 2. Any other value matches no case, so Display keeps its earlier value
        ' and the calls just below use that.
        Select Case g_dsp
            Case 0
                Display = New DISK5161(Me, "DSP840 Utility V2.1R0")
            Case 5
                Display = New DISK5165(Me, "DSP851C-14_Utility V1.0R4")
            Case 6
                Display = New DISK5165_1(Me, "DSP840 Utility")
            Case 2
                Display = New DISK5176(Me, "DSP840 Utility V2.1R0")
            Case 3
                Display = New DISK5184(Me, "DSP800 Utility")
            Case 8
                Display = New DISK5188(Me, "DSP800C Utility V2.1R0")
            Case 1
                Display = New DISK5193(Me, "DSP840U Utility  V2.2R0")
            Case 4
                Display = New DISK5201(Me, "DSP840 Utility")
            Case 9
                Display = New DISK5203(Me, "DSP860 Utility V2.0R0")
            Case 7
                Display = New DISK5255(Me, "DSP851C-14_Utility V1.0R4")
        End Select
        ' HideTestTool and ini run on the new object before bRunFun is set, so the gated handler
        ' cannot act on half-set state.
        Display.HideTestTool()
        Display.ini()
        txtStatus.Text = ""
        ' Turns on cobPeripheralDevice_SelectedIndexChanged, which returns at once while this flag
        ' is False.
        bRunFun = True
    End Sub

    Private Sub btnFullLightTube_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFullLightTube.Click
        Display.FullLightTube_A()
    End Sub

    Private Sub btnSetNationCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetNationCode.Click
        Display.SetInterNationalCodeTable_A(cobSelNationCode.Text)
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' RegistUserInfo is called here before End stops the program at once.
        Display.RegistUserInfo()
        End
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' A NullReferenceException is caught and dropped with no message, so a failed refresh
        ' leaves the form unchanged.
        Try
            Call Display.COMPortRefresh()
        Catch ex As NullReferenceException
        End Try
    End Sub

    Private Sub cobComportSetting_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cobComportSetting.SelectedValueChanged
        ' SelectedValueChanged can fire whenever the list or its selection changes, including
        ' before Display is assigned, and the empty Catch absorbs that case.
        Try
            Display.ChangeCOMPort(cobComportSetting.Text)
        Catch ex As NullReferenceException

        End Try
    End Sub

    Private Sub cobBaudRateSetting_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cobBaudRateSetting.SelectedValueChanged
        Try
            Display.ChangeBaudRate(cobBaudRateSetting.Text)
        Catch ex As NullReferenceException

        End Try
    End Sub

    Private Sub cobTransportSetting_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cobTransportSetting.SelectedValueChanged
        Try
            Call Display.ChangeSetting(cobTransportSetting.Text)
        Catch ex As NullReferenceException

        End Try
    End Sub

    Private Sub btnSetBaudRateTransport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetBaudRateTransport.Click
        ' Both values are passed as the raw combo-box text, so Display has to read any selection
        ' format itself.
        Display.SetBaudRateANDParity_A(cobSelBaudRAte.Text, cobSelTransport.Text)

    End Sub

    Private Sub btnDisplayRangeFormTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisplayRangeFormTo.Click
        ' The NumericUpDown values are Decimal, and Option Strict Off lets them convert implicitly
        ' to whatever parameter type the Display method declares.
        Display.ClearSpecificDisplayArea_A(nudDisplayRangeForm.Value, nudDisplayRangeTo.Value)
    End Sub

    Private Sub btnSetDisplayLayerAndMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetDisplayLayerAndMode.Click
        Display.DEMOSaveMsg_A(cobDisplayLayerMsg.Text, cobDisplayMode.Text)
    End Sub

    Private Sub btnSetMsgToLayer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetMsgToLayer.Click
        Display.SaveMsgToLayer_A(nudSaveViewMsgToLayer.Value)

    End Sub

    Private Sub btnSetCursorPostion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetCursorPostion.Click
        Display.SetCursorPosition_A(nudCursorPostion.Value)
    End Sub

    Private Sub btnGetMsg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetMsg.Click
        ' The TextBox control itself is passed, not its text, so GetMsg_A can read the box or
        ' write into it.
        Display.GetMsg_A(txtBRANOVIKMsg)
    End Sub

    Private Sub btnSendMsg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendMsg.Click
        Display.SendMsg_A(txtBRANOVIKMsg)
    End Sub

    Private Sub btnSetFirmwareVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetFirmwareVersion.Click
        ' The TextBox is passed in so the queried version can be placed straight into it.
        Display.QueryFirmwareVersion_A(txtFirmwareVersion)
    End Sub

    Private Sub btnSetRebootShowMsg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetRebootShowMsg.Click
        Display.SetShowMsgModeReboot_A(cobRebootShowMsg.Text)
    End Sub

    Private Sub btnSetPerpheralDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetPerpheralDevice.Click
        Display.SetPrinter_A(cobPerpheralDevice.Text)
    End Sub

    Private Sub btnSwitchtoGroupB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSwitchtoGroupB.Click
        Display.SwitchGroupB_A()
    End Sub

    Private Sub cobPeripheralDevice_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cobPeripheralDevice.SelectedIndexChanged
        Try
            ' Guard against events raised before Load finishes, such as when the combo box is
            ' filled or preset during setup.
            If bRunFun = False Then Exit Sub
            Display.SetPeriPheralDevice_B(cobPeripheralDevice.Text)
        Catch ex As NullReferenceException

        End Try
    End Sub

    Private Sub btnSetDisplayMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetDisplayMode.Click
        Display.SetDisplayMode_B(cobSelDisplayMode.Text)
    End Sub

    Private Sub btnIni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIni.Click
        Display.InitDisplay_B()
    End Sub

    Private Sub btnSetBlink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetBlink.Click
        Display.SetBlinkSpeed_B(nudBlink.Value)
    End Sub

    Private Sub btnSwitchGroupA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSwitchGroupA.Click
        Display.SwitchGroupA_B()
    End Sub

    Private Sub btnDisplayCursor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisplayCursor.Click
        ' The button is passed in so the Display method can act on the control that was clicked.
        Display.SetCursorMode_B(btnDisplayCursor)
    End Sub

    Private Sub btnReverseColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReverseColor.Click
        Display.ReverseCharacter_B(btnReverseColor)
    End Sub

    Private Sub btnClearScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearScreen.Click
        Display.ClearScreen_B()
    End Sub

    Private Sub btnClearCursorLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearCursorLine.Click
        Display.ClearCursorLine_B()
    End Sub

    Private Sub btnSelfTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelfTest.Click
        Display.SelfTest_B()
    End Sub

    Private Sub btnSetCursorHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetCursorHome.Click
        Display.CurosrMoveHome_B()
    End Sub

    Private Sub btnSetCursorScreenLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetCursorScreenLeft.Click
        Display.CurosrMoveMostLeft_B()
    End Sub

    Private Sub btnSetCursorScreenRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetCursorScreenRight.Click
        Display.CursorMoveMostRight_B()
    End Sub

    Private Sub btnSetCursorScreenButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetCursorScreenButton.Click
        Display.CursorMoveBottomRightEnd_B()
    End Sub

    Private Sub btnSetCursorMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetCursorMoveUp.Click
        Display.CursorMoveUp_B()
    End Sub

    Private Sub btnSetCursorMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetCursorMoveDown.Click
        Display.CursorMoveDown_B()
    End Sub

    Private Sub btnSetCursorMoveLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetCursorMoveLeft.Click
        Display.CursorMoveLeft_B()
    End Sub

    Private Sub btnSetCursorMoveRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetCursorMoveRight.Click
        Display.CursorMoveRight_B()
    End Sub

    Private Sub btnSetCursorPosition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetCursorPosition.Click
        Display.CursorMoveSpecifiedPosition_B(nudRow.Value, nudCol.Value)
    End Sub

    Private Sub btnMsgSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMsgSend.Click
        ' Hex byte sending applies only when the EPSON tab is active and cbASCII is checked. Every
        ' other case, such as the box checked on another tab, sends the TextBox through SendMsg_A.
        If MainFunctionTabPage.SelectedTab.Name = "Adv_EPSON_TabPage" AndAlso cbASCII.Checked = True Then
            Display.SendBytesHexMsg(txtEPSONMsg.Text)
            Exit Sub
        Else
            Display.SendMsg_A(txtEPSONMsg)
        End If
    End Sub

    Private Sub cobSelAscii_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cobSelAscii.SelectedIndexChanged
        Try
            ' The selected text sets how later sends are encoded, and a null reference during
            ' setup is ignored.
            Display.iniSendByAscii(cobSelAscii.Text)
        Catch ex As NullReferenceException
        End Try

    End Sub

    Private Sub btnFirmwareUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirmwareUpdate.Click
        Display.UpdateFirmware()
    End Sub

    Private Sub btnSetNationCharSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetNationCharSet.Click
        Display.SetInternationalCharacterSet_B(cobSelNationCharSet.Text)
    End Sub

    Private Sub btnSetExpand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetExpand.Click
        Display.SetExpand_B(nudExpand.Value)
    End Sub

    Private Sub btnFill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFill.Click
        ' The start and end values go in as unparsed text, and FillScreen handles them.
        Display.FillScreen(txtStart.Text, txtFinal.Text)
    End Sub

    Private Sub btnSendBlockAscii_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendBlockAscii.Click
        ' Linked to BreakFillScreen, so this button stops or breaks up a fill started by btnFill.
        Display.BreakFillScreen()
    End Sub

    Private Sub txtFinal_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFinal.DoubleClick
        ' Double-clicking fills the end field with a value worked out from the current start text,
        ' so the user gets a matching range without typing it.
        txtFinal.Text = Display.GetFillLastValue(txtStart.Text)
    End Sub

    Private Sub btncleardsp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncleardsp.Click
        ' Does the same as btnClearScreen, which gives a second control for the same clear action.
        Display.ClearScreen_B()
    End Sub

    Private Sub frmMain_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Show runs on every repaint, and it has no further effect once the form is visible.
        Me.Show()
    End Sub

    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Resize can fire before Load has made Display, which is why this handler checks for
        ' Nothing.
        If Not Display Is Nothing Then Display.adjustSize()
    End Sub


    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Unlike the change handlers, this call has no guard, so it needs Display to be set by the
        ' time the form closes.
        Display.RegistUserInfo()
    End Sub
End Class
