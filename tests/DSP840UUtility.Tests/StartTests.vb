Public Class StartTests
    <Fact>
    Public Sub StartShowsTheModelTitleTabsAndScreenLayout()
        Dim form As frmMain = MainForm()
        Assert.Equal("DSP840 Utility V2.1R0", Ui(Function() form.Text))
        Assert.Equal({"Setting", "Main(BRANOVIK)", "Adv.(EPSON)", "Send by ASCII"}, Ui(Function() form.MainFunctionTabPage.TabPages.Cast(Of TabPage)().Select(Function(p) p.Text).ToArray()))
        Assert.False(Ui(Function() form.btnFill.Visible))
        ' The stand-in work area is the 1024 x 768 X display: 0.9 of its height, 50 wider.
        Assert.Equal(New Drawing.Size(741, 691), Ui(Function() form.Size))
    End Sub
End Class
