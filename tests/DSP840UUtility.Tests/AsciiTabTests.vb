''' <summary>
''' The Send by ASCII tab, and the fill-screen test tools that HideTestTool hides, through DSPModel.
''' </summary>
Public Class AsciiTabTests
    ''' <summary>
    ''' This is the shared main window, so the radix and fill settings that these tests change carry
    ''' over unless the constructor resets them.
    ''' </summary>
    Private ReadOnly f As frmMain = MainForm()

    Public Sub New()
        ' The Decimal view is restored before each test because several tests leave a hex view
        ' selected.
        Ui(Sub()
               f.MainFunctionTabPage.SelectedTab = f.Send_by_ASCII_TabPage
               f.cobSelAscii.Text = "Decimal"
           End Sub)
    End Sub

    Private Function GridButton(ByVal code As Integer) As Button
        ' Grid buttons are found by TabIndex, which these tests treat as the code the button
        ' sends: button 65 sends 41. First throws if no button has that TabIndex.
        Return Ui(Function() f.Send_by_ASCII_TabPage.Controls.OfType(Of Button)().First(Function(b) b.TabIndex = code))
    End Function

    Private Function Headers() As String
        ' labChrView is left out so that only the row and column header labels are joined, in the
        ' order of the tab's Controls collection.
        Return Ui(Function() String.Join(",", f.Send_by_ASCII_TabPage.Controls.OfType(Of Label)().Where(Function(l) l IsNot f.labChrView).Select(Function(l) l.Text)))
    End Function

    <Fact>
    Public Sub CharacterViewRelabelsTheGridAndItsHeaders()
        ' The decimal view pads the code with a leading space, giving " 65".
        Assert.Equal(" 65", GridButton(65).Text)
        Assert.EndsWith("15,0,16,32,48,64,80,96,112,128,144,160,176,192,208,224,240", Headers())
        Ui(Sub() f.cobSelAscii.Text = "Hexadecimal")
        Assert.Equal("41", GridButton(65).Text)
        Assert.EndsWith(",0,1,2,3,4,5,6,7,8,9,A,B,C,D,E,F,0,1,2,3,4,5,6,7,8,9,A,B,C,D,E,F", Headers())
        Ui(Sub() f.cobSelAscii.Text = "Decimal+Symbol")
        ' Symbol views show the character for printable codes. Code 38 appears as "&&" because a
        ' single & in WinForms button text marks a mnemonic. Code 127 shows as empty, and code 200
        ' falls back to the padded decimal " 200".
        Assert.Equal({"A", "&&", "", " 200"}, {GridButton(65).Text, GridButton(38).Text, GridButton(127).Text, GridButton(200).Text})
        Ui(Sub() f.cobSelAscii.Text = "Hexadecimal+Symbol")
        Assert.Equal({"A", "1F", "C8"}, {GridButton(65).Text, GridButton(31).Text, GridButton(200).Text})
    End Sub

    <Fact>
    Public Sub AGridButtonSendsItsCode()
        Dim button As Button = GridButton(65)
        ' The click sends the single byte, and the status reports the code in decimal.
        Assert.Equal("41", Sent(Sub() button.PerformClick()))
        Assert.Equal("Send By ASCII: 65 SUCCESS", Status())
    End Sub

    <Fact>
    Public Sub FillScreenSendsTheRangeInTheViewsRadixAndRefusesOneOutOfRangeOrReversed()
        ' FillScreen reads both bounds in the view's radix and sends the range inclusively:
        ' decimal 65 to 67 gives three bytes.
        Assert.Equal("41 42 43", Sent(Sub() Model().FillScreen("65", "67")))
        Assert.Equal("Fill ASCII Code SUCCESS", Status())
        Ui(Sub() f.cobSelAscii.Text = "Hexadecimal")
        Assert.Equal("7E 7F", Sent(Sub() Model().FillScreen("7E", "7F")))
        Ui(Sub() f.txtStatus.Text = "")
        ' BeginInvoke is used instead of Ui because the refusal shows a modal box, which AnswerBox
        ' closes from the test thread. "100" in hex is 256, one past a byte.
        f.BeginInvoke(New MethodInvoker(Sub() Model().FillScreen("FE", "100")))
        Assert.Equal("超出範圍", AnswerBox("OK"))
        f.BeginInvoke(New MethodInvoker(Sub() Model().FillScreen("43", "41")))
        Assert.Equal("超出範圍", AnswerBox("OK"))
        ' The status was cleared before the two refused calls, so an empty status shows that
        ' neither call wrote one.
        Assert.Equal("", Status())
    End Sub

    <Fact>
    Public Sub BreakFillScreenSendsTheTypedCodes()
        Ui(Sub()
               f.txtInputAscii.Text = "65,66,67"
               ' With ckBlock checked, txtInputAscii is split on the block symbol into the codes
               ' 65, 66 and 67.
               f.ckBlock.Checked = True
               f.txtBlockSymbol.Text = ","
           End Sub)
        Assert.Equal("41 42 43", Sent(Sub() Model().BreakFillScreen()))
        Assert.Equal("Break Fill Screen SUCCESS", Status())
        Ui(Sub()
               f.cobSelAscii.Text = "Hexadecimal"
               f.ckBlock.Checked = False
               f.txtInputAscii.Text = "4A"
           End Sub)
        Assert.Equal("4A", Sent(Sub() Model().BreakFillScreen()))
        Ui(Sub()
               f.txtStatus.Text = ""
               f.txtInputAscii.Text = "100"
               ' "100" in the hex view is 256, so nothing is sent. Because this call runs inside
               ' Ui, the test relies on it returning without waiting for an answer.
               Model().BreakFillScreen()
           End Sub)
        Assert.Equal("", Status())
    End Sub

    <Fact>
    Public Sub GetFillLastValueEndsFortyCodesOnCappedAt255()
        ' The end code is forty codes on from the start, counted inclusively and capped at 255:
        ' 220 caps to 255, and hex 21 (33) ends at 72, shown as 48. An empty start gives 72.
        Assert.Equal(" 72", Ui(Function() Model().GetFillLastValue("")))
        Assert.Equal(" 255", Ui(Function() Model().GetFillLastValue("220")))
        Ui(Sub() f.cobSelAscii.Text = "Hexadecimal")
        Assert.Equal("48", Ui(Function() Model().GetFillLastValue("21")))
    End Sub
End Class
