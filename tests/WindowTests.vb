''' <summary>
''' Checks the window without starting a run: inserting and deleting paths, switching the language,
''' saving settings on Exit and restoring them in the next window, the tie between the two check
''' boxes, and Help. Each test opens a window through OpenForm and closes it at the end. Only the
''' settings test keeps what the window before it saved.
''' </summary>
Public Class WindowTests

    <Fact>
    Sub InsertsGreenAndRedPathsRefusesAMissingOneAndDeletes()
        Dim Root As String = MakeFolder("a.txt")
        Dim Form As frmHLGenerator = OpenForm()
        Insert(Form, Root)
        Insert(Form, Root, True)
        ' A missing folder is refused with a message that quotes it as given. The list keeps two
        ' items: the green one as is and the red one with "- " before it.
        Insert(Form, Root & "/missing")

        Assert.Equal({Lang(17) & Root & "/missing" & Lang(18)}, Messages)
        Assert.Equal(2, Form.ListViewPaths.Items.Count)
        Assert.Equal(Color.Green, Form.ListViewPaths.Items(0).ForeColor)
        Assert.Equal("- " & Root, Form.ListViewPaths.Items(1).Text)
        Assert.Equal(Color.Red, Form.ListViewPaths.Items(1).ForeColor)
        Form.ListViewPaths.Items(0).Selected = True
        ' Deleting the selected first item moves the red one to index 0.
        Form.cmdDelete.PerformClick()
        Assert.Equal("- " & Root, Form.ListViewPaths.Items(0).Text)
        Assert.Equal(1, Form.ListViewPaths.Items.Count)
        Form.Close()
    End Sub

    <Fact>
    Sub TheLanguageSwitchesEveryText()
        Dim Form As frmHLGenerator = OpenForm()
        Form.RadioButtonDeutsch.PerformClick()
        Assert.Equal({LangDE(2), LangDE(3), LangDE(13), LangDE(16), LangDE(37)}, {Form.cmdExit.Text, Form.cmdCancel.Text, Form.LabelPaths.Text, Form.CmdInsertGreen.Text, Form.CheckBoxOnlyFilename.Text})
        Form.RadioButtonEnglish.PerformClick()
        Assert.Equal({LangEN(2), LangEN(3), LangEN(13), LangEN(16), LangEN(37)}, {Form.cmdExit.Text, Form.cmdCancel.Text, Form.LabelPaths.Text, Form.CmdInsertGreen.Text, Form.CheckBoxOnlyFilename.Text})
        Form.Close()
    End Sub

    <Fact>
    Sub ExitSavesTheSettingsAndTheNextWindowRestoresThem()
        Dim Root As String = MakeFolder("a.txt")
        Dim Form As frmHLGenerator = OpenForm()
        Insert(Form, Root)
        Insert(Form, Root, True)
        Form.RadioButtonMSWord.Checked = True
        Form.RadioButtonDeutsch.Checked = True
        Form.CheckBoxPathSeparated.Checked = True
        Form.CheckBoxOnlyFilename.Checked = True
        Form.ComboBoxFilter.Text = "*.pdf"
        Form.Bounds = New Rectangle(40, 30, 800, 500)
        Form.cmdExit.PerformClick()
        Assert.True(Form.IsDisposed)

        Form = OpenForm(True)
        ' A setting that was never saved reads as 0.
        Assert.Equal(0, AppGetSettingLong("HLGSettings", "Missing"))
        Assert.Equal({Root, "- " & Root}, {Form.ListViewPaths.Items(0).Text, Form.ListViewPaths.Items(1).Text})
        Assert.Equal({Color.Green, Color.Red}, {Form.ListViewPaths.Items(0).ForeColor, Form.ListViewPaths.Items(1).ForeColor})
        ' The path-parts box comes back checked but disabled, because the file-name box is also
        ' restored checked.
        Assert.Equal({True, True, True, True, False}, {Form.RadioButtonMSWord.Checked, Form.RadioButtonDeutsch.Checked, Form.CheckBoxPathSeparated.Checked, Form.CheckBoxOnlyFilename.Checked, Form.CheckBoxPathSeparated.Enabled})
        Assert.Equal("*.pdf", Form.ComboBoxFilter.Text)
        Assert.Equal(LangDE(2), Form.cmdExit.Text)
        Assert.Equal(New Rectangle(40, 30, 800, 500), Form.Bounds)
        Form.Close()
    End Sub

    <Fact>
    Sub OnlyTheFileNameDisablesPathPartsSeparated()
        Dim Form As frmHLGenerator = OpenForm()
        Form.CheckBoxOnlyFilename.Checked = True
        Assert.False(Form.CheckBoxPathSeparated.Enabled)
        Form.CheckBoxOnlyFilename.Checked = False
        Assert.True(Form.CheckBoxPathSeparated.Enabled)
        Form.Close()
    End Sub

    ' Help hands the document of the window's language, beside the program, to Write.
    <Fact>
    Sub HelpShowsTheDocumentOfTheWindowsLanguage()
        Dim Folder As String = MakeFolder("write.exe")
        ' The script writes its first argument, without a newline, to a file named after itself
        ' plus ".arg". Putting its folder first on PATH makes it the Write that Help starts.
        File.WriteAllText(Folder & "/write.exe", "#!/bin/sh" & vbLf & "printf '%s' ""$1"" > ""$0.arg""" & vbLf)
        Process.Start("chmod", "+x " & Folder & "/write.exe").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", Folder & ":" & Environment.GetEnvironmentVariable("PATH"))
        Dim Form As frmHLGenerator = OpenForm()

        Assert.StartsWith("Hyperlink List Generator - Help" & vbLf, File.ReadAllText(HelpDocument(Form, Folder)))
        Form.RadioButtonDeutsch.PerformClick()
        Assert.StartsWith("Hyperlink List Generator - Hilfe" & vbLf, File.ReadAllText(HelpDocument(Form, Folder)))
        Assert.Empty(Messages)
        Form.Close()
    End Sub

    ' Presses Help and returns the path that Write was given, its backslashes read as "/".
    Private Function HelpDocument(Form As frmHLGenerator, Folder As String) As String
        ' The argument of an earlier press is deleted, so it can't be read as this one's.
        File.Delete(Folder & "/write.exe.arg")
        Form.cmdHelp.PerformClick()
        ' Waits up to 200 times 50 ms, 10 seconds in all, and only until the file has content,
        ' since it can exist before printf has written to it. If it never appears, the read below
        ' throws and the test fails.
        For Wait As Integer = 1 To 200
            If File.Exists(Folder & "/write.exe.arg") AndAlso New FileInfo(Folder & "/write.exe.arg").Length > 0 Then Exit For
            Threading.Thread.Sleep(50)
        Next
        Return Replace(File.ReadAllText(Folder & "/write.exe.arg"), "\", "/")
    End Function

End Class
