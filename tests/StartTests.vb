''' <summary>
''' Runs whole presses of Start. Each test fills a fresh window through Helpers, sets the output
''' options and compares what the Excel or Word program printed, together with the messages and the
''' status that end the run.
''' </summary>
Public Class StartTests

    <Fact>
    Sub ListsTheMatchingFilesSortedWithoutRegardToCaseInExcel()
        ' The filter keeps .TXT and .DOC in any case and drops zeta.pdf. gamma.txt drops because
        ' One/Red is inserted red, while Two/Sub/Charlie.DOC is found under Two. Sorting the full
        ' paths without case gives One/alpha, One/Beta, Two/delta, Two/Sub/Charlie, since "a"
        ' comes before "B" and "delta" before "Sub".
        Dim Root As String = MakeFolder("One/Beta.TXT", "One/alpha.doc", "One/zeta.pdf", "One/Red/gamma.txt", "Two/Sub/Charlie.DOC", "Two/delta.txt")
        Dim Form As frmHLGenerator = OpenForm()
        Insert(Form, Root & "/One")
        Insert(Form, Root & "/Two")
        Insert(Form, Root & "/One/Red", True)
        Form.ComboBoxFilter.Text = "*.txt | *.doc"

        Dim Output As String = Start(Form)

        Assert.Equal(Lines(Link(Root & "/One/alpha.doc"), Link(Root & "/One/Beta.TXT"), Link(Root & "/Two/delta.txt"), Link(Root & "/Two/Sub/Charlie.DOC")), Output)
        Assert.Equal(Lang(28), Form.TextBoxStatus.Text)
        Assert.True(Form.cmdStart.Enabled)
        Form.Close()
    End Sub

    <Fact>
    Sub WritesOneParagraphALinkInWord()
        Dim Root As String = MakeFolder("b.txt", "A.txt")
        Dim Form As frmHLGenerator = OpenForm()
        Insert(Form, Root)
        Form.RadioButtonMSWord.Checked = True

        Assert.Equal(Lines(Link(Root & "/A.txt"), Link(Root & "/b.txt")), Start(Form))
        Form.Close()
    End Sub

    <Fact>
    Sub OnlyTheFileNameShowsWhenChecked()
        Dim Root As String = MakeFolder("a.txt")
        Dim Form As frmHLGenerator = OpenForm()
        Insert(Form, Root)
        Form.CheckBoxPathSeparated.Checked = True
        Form.CheckBoxOnlyFilename.Checked = True

        ' The path-parts box is checked first, yet with only the file name checked no path parts
        ' are printed.
        Assert.Equal("a.txt <" & Win(Root & "/a.txt") & ">", Start(Form).TrimEnd())
        Form.Close()
    End Sub

    <Fact>
    Sub PathPartsStandInCellsOrBetweenTabsOfTheirOwn()
        Dim Root As String = MakeFolder("a.txt")
        Dim Form As frmHLGenerator = OpenForm()
        Insert(Form, Root)
        Form.CheckBoxPathSeparated.Checked = True
        ' Each "\" of the folder becomes a tab, so every path part takes a cell of its own in
        ' Excel or sits between tabs in Word. The link text is then just the file name.
        Dim Expected As String = Replace(Win(Root), "\", vbTab) & vbTab & "a.txt <" & Win(Root & "/a.txt") & ">"

        Assert.Equal(Expected, Start(Form).TrimEnd())
        Form.RadioButtonMSWord.Checked = True
        Assert.Equal(Expected, Start(Form).TrimEnd())
        Form.Close()
    End Sub

    <Fact>
    Sub AnEmptyListNoGreenPathOrAMissingPathEndsTheRunWithItsMessage()
        Dim Root As String = MakeFolder("a.txt")
        Dim Form As frmHLGenerator = OpenForm()
        Assert.Equal("", Start(Form))
        Insert(Form, Root, True)
        Assert.Equal("", Start(Form))
        ' Added straight to the list, since Insert refuses a missing folder.
        Form.ListViewPaths.Items.Add(Root & "/missing")
        Assert.Equal("", Start(Form))

        Assert.Equal({Lang(21), Lang(22), Lang(25) & Win(Root & "/missing") & Lang(26)}, Messages)
        Assert.True(Form.cmdStart.Enabled)
        Form.Close()
    End Sub

    <Fact>
    Sub StopEndsTheRunWithoutOutputAndExitOrClosingWaitsForIt()
        Dim Root As String = MakeFolder("a.txt", "b.txt")
        Dim Form As frmHLGenerator = OpenForm()
        Insert(Form, Root)
        AddHandler Form.TextBoxProcess.TextChanged, Sub()
                                                      ' Pressing Exit and closing during the run each show
                                                      ' a message. Once one is recorded the handler does
                                                      ' nothing more, so Cancel is pressed only once.
                                                      If Form.TextBoxProcess.Text = "" Or Messages.Count > 0 Then Return
                                                      Form.cmdExit.PerformClick()
                                                      Form.Close()
                                                      Form.cmdCancel.PerformClick()
                                                  End Sub

        Assert.Equal("", Start(Form))
        Assert.Equal({Lang(35), Lang(35)}, Messages)
        Assert.False(Form.IsDisposed)
        Assert.Equal(Lang(27), Form.TextBoxStatus.Text)
        Assert.True(Form.cmdStart.Enabled)
        Form.Close()
    End Sub

End Class
