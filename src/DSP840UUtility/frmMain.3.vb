Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Bound through Handles to the Enter event of gpOperation, which fires when focus moves into
    ''' that group box. The name GroupBox1 does not match the control it handles. The body is empty,
    ''' so entering the group does nothing.
    ''' </summary>
    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gpOperation.Enter

    End Sub

    ''' <summary>
    ''' Unlike the Friend fields, this one is Public, so code in other assemblies can reach the tab
    ''' control through a frmMain instance.
    ''' </summary>
    Public WithEvents MainFunctionTabPage As System.Windows.Forms.TabControl
    ''' <summary>
    ''' Public like MainFunctionTabPage, so this tab page is reachable from outside the assembly.
    ''' </summary>
    Public WithEvents Setting_TabPage As System.Windows.Forms.TabPage
End Class
