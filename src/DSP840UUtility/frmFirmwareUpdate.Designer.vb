<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFirmwareUpdate
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cobUpdateFirmwareProtocol = New System.Windows.Forms.ComboBox
        Me.cobFirmWareCode = New System.Windows.Forms.ComboBox
        Me.txtFilePath = New System.Windows.Forms.TextBox
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.btnSend = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.pbDownLoadProgress = New System.Windows.Forms.ProgressBar
        Me.opdOpenFileSource = New System.Windows.Forms.OpenFileDialog
        Me.SuspendLayout()
        '
        'cobUpdateFirmwareProtocol
        '
        Me.cobUpdateFirmwareProtocol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cobUpdateFirmwareProtocol.Location = New System.Drawing.Point(21, 19)
        Me.cobUpdateFirmwareProtocol.Name = "cobUpdateFirmwareProtocol"
        Me.cobUpdateFirmwareProtocol.Size = New System.Drawing.Size(200, 20)
        Me.cobUpdateFirmwareProtocol.TabIndex = 0
        '
        'cobFirmWareCode
        '
        Me.cobFirmWareCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cobFirmWareCode.Location = New System.Drawing.Point(237, 19)
        Me.cobFirmWareCode.Name = "cobFirmWareCode"
        Me.cobFirmWareCode.Size = New System.Drawing.Size(200, 20)
        Me.cobFirmWareCode.TabIndex = 1
        '
        'txtFilePath
        '
        Me.txtFilePath.Location = New System.Drawing.Point(21, 55)
        Me.txtFilePath.Name = "txtFilePath"
        Me.txtFilePath.Size = New System.Drawing.Size(330, 22)
        Me.txtFilePath.TabIndex = 2
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(362, 53)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(75, 25)
        Me.btnBrowse.TabIndex = 3
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'pbDownLoadProgress
        '
        Me.pbDownLoadProgress.Location = New System.Drawing.Point(21, 93)
        Me.pbDownLoadProgress.Name = "pbDownLoadProgress"
        Me.pbDownLoadProgress.Size = New System.Drawing.Size(416, 20)
        Me.pbDownLoadProgress.TabIndex = 4
        '
        'btnSend
        '
        Me.btnSend.Location = New System.Drawing.Point(237, 129)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(95, 30)
        Me.btnSend.TabIndex = 5
        Me.btnSend.Text = "Send"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(342, 129)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(95, 30)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmFirmwareUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(458, 176)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.pbDownLoadProgress)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.txtFilePath)
        Me.Controls.Add(Me.cobFirmWareCode)
        Me.Controls.Add(Me.cobUpdateFirmwareProtocol)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFirmwareUpdate"
        Me.Text = "Update Firmware"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cobUpdateFirmwareProtocol As System.Windows.Forms.ComboBox
    Friend WithEvents cobFirmWareCode As System.Windows.Forms.ComboBox
    Friend WithEvents txtFilePath As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents pbDownLoadProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents opdOpenFileSource As System.Windows.Forms.OpenFileDialog
End Class
