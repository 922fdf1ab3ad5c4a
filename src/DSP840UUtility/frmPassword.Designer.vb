<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPassword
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPassword))
        Me.btnInPasswordOK = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.btnPassWordCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnInPasswordOK
        '
        Me.btnInPasswordOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnInPasswordOK.Location = New System.Drawing.Point(21, 93)
        Me.btnInPasswordOK.Name = "btnInPasswordOK"
        Me.btnInPasswordOK.Size = New System.Drawing.Size(101, 33)
        Me.btnInPasswordOK.TabIndex = 2
        Me.btnInPasswordOK.Text = "OK"
        Me.btnInPasswordOK.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("PMingLiU", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Enter Password : "
        '
        'txtPassword
        '
        Me.txtPassword.Font = New System.Drawing.Font("PMingLiU", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txtPassword.Location = New System.Drawing.Point(21, 50)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(225, 27)
        Me.txtPassword.TabIndex = 1
        '
        'btnPassWordCancel
        '
        Me.btnPassWordCancel.Location = New System.Drawing.Point(145, 93)
        Me.btnPassWordCancel.Name = "btnPassWordCancel"
        Me.btnPassWordCancel.Size = New System.Drawing.Size(101, 33)
        Me.btnPassWordCancel.TabIndex = 3
        Me.btnPassWordCancel.Text = "Cancel"
        Me.btnPassWordCancel.UseVisualStyleBackColor = True
        '
        'frmPassword
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(281, 148)
        Me.Controls.Add(Me.btnPassWordCancel)
        Me.Controls.Add(Me.btnInPasswordOK)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPassword"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Password Required"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents btnPassWordCancel As System.Windows.Forms.Button
    Friend WithEvents btnInPasswordOK As System.Windows.Forms.Button
End Class
