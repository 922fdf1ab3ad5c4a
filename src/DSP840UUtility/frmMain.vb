' Declares the fields and lifetime plumbing of a partial Windows Forms main window whose controls
' drive a display device modelled by DSPModel. Every control is held in a Friend WithEvents field,
' so Handles clauses elsewhere in the class can bind to it, and each field is Nothing until
' something assigns it. The constructor must run InitializeComponent before any control or handler
' is touched. A DSPModel reference and an integer device identifier are shared state for the rest
' of the partial class. Dispose releases the component container and then the base form.
Imports DSP840U_Utility.DSPModel
Imports Microsoft.VisualBasic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The three tab pages come first; the group boxes, panels and controls declared after them are
    ''' independent fields, so any nesting exists only where controls are added to one another's
    ''' Controls collections, not here.
    ''' </summary>
    Friend WithEvents Main_BRANOVIK_TabPage As System.Windows.Forms.TabPage
    Friend WithEvents Adv_EPSON_TabPage As System.Windows.Forms.TabPage
    Friend WithEvents Send_by_ASCII_TabPage As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A WithEvents field swaps its event bindings on assignment: replacing a control detaches
    ''' Handles-bound handlers from the old instance and attaches them to the new one, so controls
    ''' can be swapped without rewiring.
    ''' </summary>
    Friend WithEvents RS232SettingGroup As System.Windows.Forms.GroupBox
    Friend WithEvents MiscellGroup As System.Windows.Forms.GroupBox
    Friend WithEvents labTransportSetting As System.Windows.Forms.Label
    Friend WithEvents labBaudRate As System.Windows.Forms.Label
    Friend WithEvents labCComport As System.Windows.Forms.Label
    ''' <summary>
    ''' A ComboBox's SelectedIndex is -1 when nothing is selected, so code that indexes a list with
    ''' it must expect that value before the user picks an item.
    ''' </summary>
    Friend WithEvents cobTransportSetting As System.Windows.Forms.ComboBox
    Friend WithEvents cobBaudRateSetting As System.Windows.Forms.ComboBox
    Friend WithEvents cobComportSetting As System.Windows.Forms.ComboBox
    Friend WithEvents btnFirmwareUpdate As System.Windows.Forms.Button
    Friend WithEvents btnFullLightTube As System.Windows.Forms.Button
    ''' <summary>
    ''' Panels and group boxes own their child controls through their Controls collections;
    ''' disposing a container also disposes the children it holds.
    ''' </summary>
    Friend WithEvents plChangeBaudRateANDParity As System.Windows.Forms.Panel
    Friend WithEvents labDSPTransportSetting As System.Windows.Forms.Label
    Friend WithEvents plFirmwareVersion As System.Windows.Forms.Panel
    Friend WithEvents btnSetFirmwareVersion As System.Windows.Forms.Button
    Friend WithEvents txtFirmwareVersion As System.Windows.Forms.TextBox
    Friend WithEvents labFirmwareVersion As System.Windows.Forms.Label
    Friend WithEvents cobSelTransport As System.Windows.Forms.ComboBox
    Friend WithEvents btnSetBaudRateTransport As System.Windows.Forms.Button
    Friend WithEvents cobSelBaudRAte As System.Windows.Forms.ComboBox
    Friend WithEvents plNationCode As System.Windows.Forms.Panel
    Friend WithEvents labgigaNationCode As System.Windows.Forms.Label
    Friend WithEvents plsaveviewMsg As System.Windows.Forms.Panel
    Friend WithEvents btnSetNationCode As System.Windows.Forms.Button
    Friend WithEvents cobSelNationCode As System.Windows.Forms.ComboBox
    Friend WithEvents plClearDisRang As System.Windows.Forms.Panel
    Friend WithEvents plDSPDemoMsgLyMe As System.Windows.Forms.Panel
    Friend WithEvents plsetcursorposition As System.Windows.Forms.Panel
    Friend WithEvents plShowSaveMsgRebootMsg As System.Windows.Forms.Panel
    Friend WithEvents labClearDisplayRang As System.Windows.Forms.Label
    Friend WithEvents labSetPosition As System.Windows.Forms.Label
    Friend WithEvents labSaveMessagetoLayer As System.Windows.Forms.Label
    Friend WithEvents labForm As System.Windows.Forms.Label
    Friend WithEvents labTo As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal kept between the control's Minimum and Maximum, so code
    ''' passing it to integer parameters needs a conversion, and out-of-range entries never reach
    ''' that code.
    ''' </summary>
    Friend WithEvents nudDisplayRangeTo As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDisplayRangeForm As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnSetCursorPostion As System.Windows.Forms.Button
    Friend WithEvents nudCursorPostion As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnSetMsgToLayer As System.Windows.Forms.Button
    Friend WithEvents nudSaveViewMsgToLayer As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnDisplayRangeFormTo As System.Windows.Forms.Button
    Friend WithEvents labMode As System.Windows.Forms.Label
    Friend WithEvents labLayer As System.Windows.Forms.Label
    Friend WithEvents labDisplaySaveDemo As System.Windows.Forms.Label
    Friend WithEvents btnSetDisplayLayerAndMode As System.Windows.Forms.Button
    Friend WithEvents cobDisplayMode As System.Windows.Forms.ComboBox
    Friend WithEvents cobDisplayLayerMsg As System.Windows.Forms.ComboBox
    Friend WithEvents cobRebootShowMsg As System.Windows.Forms.ComboBox
    Friend WithEvents labShowSaveMessageRebootMode As System.Windows.Forms.Label
    Friend WithEvents btnSetRebootShowMsg As System.Windows.Forms.Button
    Friend WithEvents plPeripheralDevice As System.Windows.Forms.Panel
    Friend WithEvents btnSetPerpheralDevice As System.Windows.Forms.Button
    Friend WithEvents cobPerpheralDevice As System.Windows.Forms.ComboBox
    Friend WithEvents plGetSendMsg As System.Windows.Forms.Panel
    Friend WithEvents btnSendMsg As System.Windows.Forms.Button
    Friend WithEvents btnGetMsg As System.Windows.Forms.Button
    ''' <summary>
    ''' A TextBox's Text is an empty string, not Nothing, when the box is cleared, so length checks
    ''' rather than null checks detect missing input.
    ''' </summary>
    Friend WithEvents txtBRANOVIKMsg As System.Windows.Forms.TextBox
    Friend WithEvents labGetSendMsg As System.Windows.Forms.Label
    Friend WithEvents btnSwitchtoGroupB As System.Windows.Forms.Button
    Friend WithEvents labStatus As System.Windows.Forms.Label
    ''' <summary>
    ''' A status text box like this is a plain string sink; appending to Text rebuilds the whole
    ''' string each time, which grows costly if it is never cleared.
    ''' </summary>
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents plSwitchGroupBCommand As System.Windows.Forms.Panel
    Friend WithEvents gpCursorJp As System.Windows.Forms.GroupBox
    Friend WithEvents gpOperation As System.Windows.Forms.GroupBox
    Friend WithEvents gpDeliverMsg As System.Windows.Forms.GroupBox
    Friend WithEvents labDispMode As System.Windows.Forms.Label
    Friend WithEvents btnSetDisplayMode As System.Windows.Forms.Button
    Friend WithEvents cobSelNationCharSet As System.Windows.Forms.ComboBox
    Friend WithEvents cobSelDisplayMode As System.Windows.Forms.ComboBox
    Friend WithEvents labBlinkDisplay As System.Windows.Forms.Label
    Friend WithEvents labNationCodeSet As System.Windows.Forms.Label
    Friend WithEvents btnSetBlink As System.Windows.Forms.Button
    Friend WithEvents btnSetExpand As System.Windows.Forms.Button
    Friend WithEvents btnSetNationCharSet As System.Windows.Forms.Button
    Friend WithEvents btnMsgSend As System.Windows.Forms.Button
    Friend WithEvents txtEPSONMsg As System.Windows.Forms.TextBox
    Friend WithEvents labinMsg As System.Windows.Forms.Label
    ''' <summary>
    ''' A PictureBox with no Image assigned draws only its background, so it can act as a plain
    ''' visual divider without any image data.
    ''' </summary>
    Friend WithEvents pbxLine As System.Windows.Forms.PictureBox
    Friend WithEvents btnDisplayCursor As System.Windows.Forms.Button
    Friend WithEvents btnSelfTest As System.Windows.Forms.Button
    Friend WithEvents btnClearScreen As System.Windows.Forms.Button
    Friend WithEvents btnReverseColor As System.Windows.Forms.Button
    Friend WithEvents btnClearCursorLine As System.Windows.Forms.Button
    Friend WithEvents btnIni As System.Windows.Forms.Button
    Friend WithEvents gpCursorPosition As System.Windows.Forms.GroupBox
    Friend WithEvents btnSetCursorScreenRight As System.Windows.Forms.Button
    Friend WithEvents btnSetCursorScreenLeft As System.Windows.Forms.Button
    Friend WithEvents btnSetCursorScreenButton As System.Windows.Forms.Button
    Friend WithEvents btnSetCursorHome As System.Windows.Forms.Button
    Friend WithEvents btnSetCursorPosition As System.Windows.Forms.Button
    Friend WithEvents labCol As System.Windows.Forms.Label
    Friend WithEvents labRow As System.Windows.Forms.Label
    Friend WithEvents gpCursorMove As System.Windows.Forms.GroupBox
    Friend WithEvents btnSetCursorMoveRight As System.Windows.Forms.Button
    Friend WithEvents btnSetCursorMoveDown As System.Windows.Forms.Button
    Friend WithEvents btnSetCursorMoveLeft As System.Windows.Forms.Button
    Friend WithEvents btnSetCursorMoveUp As System.Windows.Forms.Button
    Friend WithEvents gpPeripheral As System.Windows.Forms.GroupBox
    Friend WithEvents cobPeripheralDevice As System.Windows.Forms.ComboBox
    Friend WithEvents labdevice As System.Windows.Forms.Label
    Friend WithEvents btnSwitchGroupA As System.Windows.Forms.Button
    ''' <summary>
    ''' These four NumericUpDown fields hold Decimal values just like the others, and the same
    ''' conversion and clamping rules apply when they feed cursor or attribute settings.
    ''' </summary>
    Friend WithEvents nudBlink As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudExpand As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudCol As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRow As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents labCodePage As System.Windows.Forms.Label
    Friend WithEvents cobSelAscii As System.Windows.Forms.ComboBox
    Friend WithEvents labChrView As System.Windows.Forms.Label
    Friend WithEvents txtBlockSymbol As System.Windows.Forms.TextBox
    ''' <summary>
    ''' CheckBox.Checked is a Boolean that defaults to False until the user ticks it or code sets
    ''' it.
    ''' </summary>
    Friend WithEvents ckBlock As System.Windows.Forms.CheckBox
    Friend WithEvents btnSendBlockAscii As System.Windows.Forms.Button
    Friend WithEvents txtInputAscii As System.Windows.Forms.TextBox
    Friend WithEvents labinascii As System.Windows.Forms.Label
    Friend WithEvents btnFill As System.Windows.Forms.Button
    Friend WithEvents txtFinal As System.Windows.Forms.TextBox
    Friend WithEvents labFinal As System.Windows.Forms.Label
    Friend WithEvents txtStart As System.Windows.Forms.TextBox
    Friend WithEvents startValue As System.Windows.Forms.Label
    Friend WithEvents btncleardsp As System.Windows.Forms.Button
    Friend WithEvents labgigaPeripheralDevice As System.Windows.Forms.Label
    ''' <summary>
    ''' This checkbox is declared last, but declaration order has no effect on tab order or layout,
    ''' which come from each control's TabIndex and position properties.
    ''' </summary>
    Friend WithEvents cbASCII As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Starts as False at construction; it is a plain Boolean with no synchronisation, so it only
    ''' works as a flag for code on the UI thread.
    ''' </summary>
    Private bRunFun As Boolean = False
    '*A Display device class
    ''' <summary>
    ''' Display has no initializer, and the constructor does not assign it. It stays Nothing until
    ''' some other member sets it, so code that calls into it must run after that point.
    ''' </summary>
    Private Display As DSPModel
    '*Variable to identify the device
    Private g_dsp As Integer = 0

    ''' <summary>
    ''' An explicit Sub New replaces the constructor the compiler would otherwise supply for a
    ''' DesignerGenerated form, so it must call InitializeComponent itself; without that call no
    ''' shown code assigns the control fields, and they all stay Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is disposed even when releasing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from finalization, and other managed objects
            ' may already be finalized, so the container is released only on an explicit Dispose.
            ' The IsNot Nothing check covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposing the container releases every component that was added to it, for
                ' example timers or tooltips; controls placed on the form are released by the base
                ' Dispose through the form's Controls collection.
                components.Dispose()
            End If
        Finally
            ' The base call must run after the container is released and on both the disposing and
            ' finalizing paths, because it tears down the window handle and child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
