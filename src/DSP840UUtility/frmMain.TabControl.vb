' Declares the form's tab control and one tab page as event-raising fields.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Public WithEvents MainFunctionTabPage As System.Windows.Forms.TabControl
    Public WithEvents Setting_TabPage As System.Windows.Forms.TabPage
End Class
