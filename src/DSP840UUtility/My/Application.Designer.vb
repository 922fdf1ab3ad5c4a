Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.DSP840U_Utility.frmMain
        End Sub
    End Class
End Namespace
