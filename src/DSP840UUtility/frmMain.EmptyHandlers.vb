Partial Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The Handles clause binds this method to cobSelTransport, not the method name, so the method
    ''' can be renamed freely. Renaming the field means updating the clause. Assigning another
    ''' ComboBox to the field moves the subscription to the new instance.
    ''' </summary>
    Private Sub cobSelTransport_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cobSelTransport.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' TabPage.Click fires only for clicks on the page's own surface. Clicks on child panels,
    ''' buttons or boxes do not bubble up to it.
    ''' </summary>
    Private Sub Main_BRANOVIK_TabPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Main_BRANOVIK_TabPage.Click

    End Sub

    ''' <summary>
    ''' Bound through Handles to the Enter event of gpOperation, which fires when focus moves into
    ''' that group box. The body is empty, so entering the group does nothing.
    ''' </summary>
    Private Sub gpOperation_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gpOperation.Enter

    End Sub
End Class
