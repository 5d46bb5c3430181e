' Builds a list of hyperlinks to files from folders the user picks, with green entries scanned and
' red entries (text starting with "- ") excluded. cmdStart_Click splits the list, runs
' ScanDirectories over each green folder to fill the shared arrGLObLinks array, sorts it, and
' writes each entry as a hyperlink into a new Excel worksheet or Word document. The path list,
' options and window position are loaded through ReadHLGeneratorSettings on Load and saved through
' WriteHLGeneratorSettings on exit. A first-run date kept in the registry shows warnings after 20
' days and blocks Start after 30. Cancel only sets a flag, which the scan polls between its
' DoEvents calls.
Imports System.IO

Public Class frmHLGenerator

    ''' <summary>
    ''' Count of links stored in arrGLObLinks, filled from column 1. cmdStart_Click resets it and
    ''' ScanDirectories raises it.
    ''' </summary>
    Private lMOdArrayCount As Long
    ''' <summary>
    ''' Green folders to scan, filled from index 1 by cmdStart_Click, so the 101 slots hold up to
    ''' 100 entries.
    ''' </summary>
    Dim arrMOdPathToBeChecked(100) As String
    ''' <summary>
    ''' Red folders without their "- " prefix, filled from index 1. ScanDirectories matches each one
    ''' as a substring of a file's full path.
    ''' </summary>
    Dim arrMOdPathNOTtoBeChecked(100) As String
    ''' <summary>
    ''' Set by cmdCancel_Click or by ScanDirectories when the array cannot grow. The scan loop polls
    ''' it, and cmdStart_Click checks it after the scan.
    ''' </summary>
    Private bMOdCancel As Boolean
    ''' <summary>
    ''' Filter text split on "|", read by ProcessFilter for every file found.
    ''' </summary>
    Dim aMOdSplitFilterArray() As String

    Public Sub New()
        InitializeComponent()
        ' cmdStart_Click has no Handles clause, so this line is the only thing that makes the
        ' Start button react.
        AddHandler cmdStart.Click, AddressOf cmdStart_Click
    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs)


    End Sub

    ''' <summary>
    ''' Settings are read first so the language radio buttons hold their saved state before the UI
    ''' language is chosen and the captions are set.
    ''' </summary>
    Private Sub HLGenerator_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ReadHLGeneratorSettings()

        If RadioButtonEnglish.Checked = True Then
            svGLObUILanguage = "en"
        Else
            svGLObUILanguage = "de"
        End If

        MyTranslation()
        SetUITexts()


        ' If True Then set to false for deactivation or remove whole code !!!

        If True Then

            Dim strLICDate, strLICRegKey, strLICDefault As String

            Dim lDiffDay As Integer
            Dim mStartDate As String


            strLICRegKey = "Software\Creative Tech\Common\Part3"
            strLICDefault = "StartingHL1"
            ' An empty result, the default given here, marks the first run.
            strLICDate = ImaGetRegistryLocalSTR(strLICRegKey, strLICDefault, "")

            If strLICDate = "" Then

                strLICRegKey = "Software\Creative Tech\Common\Part3"
                ' &H80000001 is the predefined handle of HKEY_CURRENT_USER, so the start date is
                ' kept per user.
                ImaCreateNewKey("Software\Creative Tech\Common\Part3", &H80000001)
                ImaSetRegistryLocal(strLICRegKey, "StartingHL1", BribenorEc(CStr(DateSerial(Now.Year, Now.Month, Now.Day))))


            Else

                mStartDate = CStr(BribenorDc(strLICDate))

                ' Whole days from the stored day to now. At 24 days the 20-day warning shows 6
                ' days left. At 31 days Start is blocked.
                lDiffDay = DateDiff("d", mStartDate, Now, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)

                ' The test is strict, so day 30 still only warns. bGLObLicenseExpired is what
                ' cmdStart_Click checks before any work.
                If lDiffDay > 30 Then
                    Show30DaysWarning()
                    bGLObLicenseExpired = True
                    Return
                ElseIf lDiffDay > 20 Then
                    Show20DaysWarning(lDiffDay)
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the text from Lang(32), the days left (30 - Diff) and Lang(33). The text is put on
    ''' the clipboard as well as shown in a message box.
    ''' </summary>
    Sub Show20DaysWarning(ByRef Diff)

        Dim MyText

        MyText = (Lang(32)) & (30 - Diff) & (Lang(33))

        ' The clipboard is cleared and messages are pumped before SetText.
        My.Computer.Clipboard.Clear()
        Application.DoEvents()
        My.Computer.Clipboard.SetText(MyText)

        Beep()
        MsgBox(MyText)

    End Sub

    ''' <summary>
    ''' Same clipboard-and-message pattern as Show20DaysWarning, using Lang(34). Load and
    ''' cmdStart_Click both call it.
    ''' </summary>
    Sub Show30DaysWarning()

        Dim MyText

        MyText = (Lang(34))

        My.Computer.Clipboard.Clear()
        Application.DoEvents()
        My.Computer.Clipboard.SetText(MyText)

        Beep()
        MsgBox(MyText)

    End Sub


    ''' <summary>
    ''' Sets each caption from the Lang table by index. It runs again on every language change, so
    ''' new controls need their caption set here. Both insert buttons share Lang(16).
    ''' </summary>
    Sub SetUITexts()

        LabelCopyRight.Text = Lang(1)
        cmdExit.Text = Lang(2)
        cmdCancel.Text = Lang(3)
        cmdStart.Text = Lang(4)
        cmdHelp.Text = Lang(5)
        LabelProcess.Text = Lang(6)
        LabelStatus.Text = Lang(7)

        RadioButtonMSExcel.Text = Lang(8)
        RadioButtonMSWord.Text = Lang(9)
        LabelOutput.Text = Lang(10)
        LabelFilter.Text = Lang(11)
        cmdDelete.Text = Lang(12)
        CmdInsertGreen.Text = Lang(16)
        cmdInsertRed.Text = Lang(16)
        LabelPaths.Text = Lang(13)

        CheckBoxPathSeparated.Text = Lang(31)
        CheckBoxOnlyFilename.Text = Lang(37)

        If True Then
            Me.Text = Lang(101) & Lang(102)
        Else
            Me.Text = Lang(101)
        End If

    End Sub

    ''' <summary>
    ''' The dialog opens at the last folder used, stored as RootFolder. The chosen folder is added
    ''' in green and becomes the new RootFolder.
    ''' </summary>
    Private Sub cmdAddPath_Click(sender As Object, e As EventArgs) Handles cmdAddPath.Click
        Dim vInSelection As String

        Dim FolderBrowserDialog1 As New FolderBrowserDialog

        FolderBrowserDialog1.Description = Lang(14)
        FolderBrowserDialog1.ShowNewFolderButton = False
        FolderBrowserDialog1.SelectedPath = AppGetSettingString("HLGSettings", "RootFolder", 0)

        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            vInSelection = (RemoveLastBackslash(FolderBrowserDialog1.SelectedPath) & "\")

            ' Collapses a doubled trailing backslash. Whatever RemoveLastBackslash returns, for a
            ' root such as C:\ too, the entry then ends in exactly one "\".
            If Strings.Right(vInSelection, 2) = "\\" Then vInSelection = Mid(vInSelection, 1, Len(vInSelection) - 1)

            ListViewPaths.Items.Add(vInSelection)
            ListViewPaths.Items(ListViewPaths.Items.Count - 1).ForeColor = Color.Green
            AppSaveSetting("HLGSettings", "RootFolder", vInSelection)
        End If

    End Sub

    ''' <summary>
    ''' Same as cmdAddPath_Click, but the entry gets the "- " prefix and red colour. Both
    ''' cmdStart_Click and ReadHLGeneratorSettings use that prefix to tell exclusions apart.
    ''' </summary>
    Private Sub cmdExcludePath_Click(sender As Object, e As EventArgs) Handles cmdExcludePath.Click
        Dim vInSelection As String

        Dim FolderBrowserDialog1 As New FolderBrowserDialog

        FolderBrowserDialog1.Description = Lang(15)
        FolderBrowserDialog1.ShowNewFolderButton = False
        FolderBrowserDialog1.SelectedPath = AppGetSettingString("HLGSettings", "RootFolder", 0)

        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            vInSelection = (RemoveLastBackslash(FolderBrowserDialog1.SelectedPath) & "\")

            If Strings.Right(vInSelection, 2) = "\\" Then vInSelection = Mid(vInSelection, 1, Len(vInSelection) - 1)

            ListViewPaths.Items.Add("- " & vInSelection)
            ListViewPaths.Items(ListViewPaths.Items.Count - 1).ForeColor = Color.Red
            AppSaveSetting("HLGSettings", "RootFolder", vInSelection)
        End If
    End Sub

    ''' <summary>
    ''' Removes every selected entry, green or red alike.
    ''' </summary>
    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click

        For Each objTargetFolder As ListViewItem In ListViewPaths.SelectedItems
            ListViewPaths.Items.Remove(objTargetFolder)
        Next

    End Sub


    ''' <summary>
    ''' Settings are saved even when a scan is running and the form stays open. Me.Close raises
    ''' FormClosing, which saves a second time.
    ''' </summary>
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click

        ' Write Settings
        WriteHLGeneratorSettings()

        If Not cmdStart.Enabled Then
            'wird gerade bearbeitet
            MsgBox(Lang(35))
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The scan calls DoEvents, so this event can arrive mid-scan. A disabled Start button cancels
    ''' the close until the list is finished or cancelled.
    ''' </summary>
    Private Sub HLGenerator_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        ' Write Settings
        WriteHLGeneratorSettings()

        If Not cmdStart.Enabled Then
            'wird gerade bearbeitet
            MsgBox(Lang(35))
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Accepts clipboard text only if it names an existing folder. Unlike cmdAddPath_Click, no
    ''' trailing backslash is added, so an excluded entry added this way also matches sibling
    ''' folders whose names start the same.
    ''' </summary>
    Private Sub ButtonInsertGreen_Click(sender As Object, e As EventArgs) Handles CmdInsertGreen.Click
        Dim vInSelection As String

        vInSelection = My.Computer.Clipboard.GetText()


        If Not System.IO.Directory.Exists(vInSelection) Then
            MsgBox(Lang(17) & vInSelection & Lang(18))  ' Kein gültiger Pfad
        Else
            ListViewPaths.Items.Add(My.Computer.Clipboard.GetText())
            ListViewPaths.Items(ListViewPaths.Items.Count - 1).ForeColor = Color.Green
        End If

    End Sub

    ''' <summary>
    ''' Red counterpart of ButtonInsertGreen_Click, adding the "- " prefix that marks an exclusion.
    ''' </summary>
    Private Sub cmdInsertRed_Click(sender As Object, e As EventArgs) Handles cmdInsertRed.Click
        Dim vInSelection As String

        vInSelection = My.Computer.Clipboard.GetText()


        If Not System.IO.Directory.Exists(vInSelection) Then
            MsgBox(Lang(17) & vInSelection & Lang(18))  ' Kein gültiger Pfad
        Else
            ListViewPaths.Items.Add("- " & My.Computer.Clipboard.GetText())
            ListViewPaths.Items(ListViewPaths.Items.Count - 1).ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Joins all entry texts with "|" and drops the last separator. For example, "C:\A\" and "-
    ''' C:\A\B\" give "C:\A\|- C:\A\B\". Options are stored with CStr, as "True" or "False".
    ''' </summary>
    Public Sub WriteHLGeneratorSettings()

        Dim strSaveString As String = ""

        For Each r As ListViewItem In ListViewPaths.Items
            strSaveString += r.Text & "|"
        Next

        If Not strSaveString = "" Then
            If strSaveString.Substring(strSaveString.Length - 1) = "|" Then
                strSaveString = strSaveString.Substring(0, strSaveString.Length - 1)
            End If
        End If

        AppSaveSetting("HLGSettings", "Paths", strSaveString)

        AppSaveSetting("HLGSettings", "Excel", CStr(RadioButtonMSExcel.Checked))

        AppSaveSetting("HLGSettings", "Word", CStr(RadioButtonMSWord.Checked))

        AppSaveSetting("HLGSettings", "English", CStr(RadioButtonEnglish.Checked))

        AppSaveSetting("HLGSettings", "Deutsch", CStr(RadioButtonDeutsch.Checked))

        AppSaveSetting("HLGSettings", "PathSeparated", CStr(CheckBoxPathSeparated.Checked))

        AppSaveSetting("HLGSettings", "OnlyFilename", CStr(CheckBoxOnlyFilename.Checked))

        AppSaveSetting("HLGSettings", "Filter", ComboBoxFilter.Text)

        FormSavePosAndSize()
    End Sub

    ''' <summary>
    ''' The window is placed first. Then the saved "|" list is split back into entries, coloured by
    ''' their first character.
    ''' </summary>
    Public Sub ReadHLGeneratorSettings()

        Dim strSavedPaths As String = ""
        strSavedPaths = AppGetSettingString("HLGSettings", "Paths", "")

        FormRestorePosAndSize()

        If Not strSavedPaths = "" Then

            Dim I As Integer
            Dim arrPaths() As String

            arrPaths = Split(strSavedPaths, "|")

            For I = 0 To arrPaths.Length - 1

                ListViewPaths.Items.Add(arrPaths(I))

                ' A leading "-" marks a red (excluded) entry, matching the "- " prefix the add
                ' buttons write.
                If arrPaths(I).Substring(0, 1) = "-" Then
                    ListViewPaths.Items(ListViewPaths.Items.Count - 1).ForeColor = Color.Red
                Else
                    ListViewPaths.Items(ListViewPaths.Items.Count - 1).ForeColor = Color.Green
                End If

            Next
        End If
        ' The stored strings are converted to Boolean implicitly. The stored "True"/"False" and
        ' the first-run defaults "1"/"0" all convert.
        RadioButtonMSExcel.Checked = AppGetSettingString("HLGSettings", "Excel", "1")
        RadioButtonMSWord.Checked = AppGetSettingString("HLGSettings", "Word", "0")
        RadioButtonEnglish.Checked = AppGetSettingString("HLGSettings", "English", "1")
        RadioButtonDeutsch.Checked = AppGetSettingString("HLGSettings", "Deutsch", "0")
        CheckBoxPathSeparated.Checked = AppGetSettingString("HLGSettings", "PathSeparated", 0)
        CheckBoxOnlyFilename.Checked = AppGetSettingString("HLGSettings", "OnlyFilename", 0)
        ComboBoxFilter.Text = AppGetSettingString("HLGSettings", "Filter", "*.*")

    End Sub

    ''' <summary>
    ''' A right-button double-click lists every entry, one per line, in a message box.
    ''' </summary>
    Private Sub ListViewPaths_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles ListViewPaths.MouseDoubleClick
        Dim strOut As String = ""
        If e.Button = Windows.Forms.MouseButtons.Right Then

            For Each r As ListViewItem In ListViewPaths.Items
                strOut += (r.Text & vbCrLf)
            Next

            MsgBox(strOut)

        End If
    End Sub

    ''' <summary>
    ''' Fires when English is checked or unchecked. Any change resets the language code, then
    ''' re-translates and re-captions the form.
    ''' </summary>
    Private Sub RadioButtonEnglish_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonEnglish.CheckedChanged
        If RadioButtonEnglish.Checked = True Then
            svGLObUILanguage = "en"
        Else
            svGLObUILanguage = "de"
        End If
        MyTranslation()
        SetUITexts()
    End Sub

    ''' <summary>
    ''' Opens HelpEN.doc or HelpDE.doc from the program folder with write.exe. If Shell throws, for
    ''' example because the program cannot be started, Lang(19) is shown.
    ''' </summary>
    Private Sub cmdHelp_Click(sender As Object, e As EventArgs) Handles cmdHelp.Click

        Try
            If svGLObUILanguage = "en" Then
                Shell("write.exe " & Chr(34) & My.Application.Info.DirectoryPath & "\HelpEN.doc" & Chr(34), AppWinStyle.NormalFocus)
            Else
                Shell("write.exe " & Chr(34) & My.Application.Info.DirectoryPath & "\HelpDE.doc" & Chr(34), AppWinStyle.NormalFocus)
            End If
        Catch ex As Exception
            MsgBox(Lang(19))
        End Try

    End Sub

    Private Sub cmdStart_Click(sender As Object, e As EventArgs)

        Dim I As Integer
        Dim J As Integer
        Dim intToBeChecked As Short = 0
        Dim intNOTtoBeChecked As Short = 0
        Dim arrParts() As String
        Dim objOffice As Object
        Dim objSheet As Object = Nothing
        Dim objDocument As Object = Nothing

        ' Set by HLGenerator_Load once more than 30 days have passed.
        If bGLObLicenseExpired Then
            Show30DaysWarning()
            Exit Sub
        End If

        If ListViewPaths.Items.Count = 0 Then
            MsgBox(Lang(21))
            Exit Sub
        End If

        ' Green entries are scanned, red ones are left out without their "- ". Both arrays are
        ' filled from index 1, as ScanDirectories reads them. ScanDirectories joins the parts of a
        ' path with "\", so a "/" in an entry becomes "\" for the red ones to match.
        For Each r As ListViewItem In ListViewPaths.Items
            If Strings.Left(r.Text, 2) = "- " Then
                intNOTtoBeChecked = intNOTtoBeChecked + 1
                arrMOdPathNOTtoBeChecked(intNOTtoBeChecked) = Replace(Mid(r.Text, 3), "/", "\")
            Else
                intToBeChecked = intToBeChecked + 1
                arrMOdPathToBeChecked(intToBeChecked) = Replace(r.Text, "/", "\")
            End If
        Next

        If intToBeChecked = 0 Then
            MsgBox(Lang(22))
            Exit Sub
        End If

        ' Only green folders must exist. Red entries are used only as text to match.
        For I = 1 To intToBeChecked
            If Not Directory.Exists(arrMOdPathToBeChecked(I)) Then
                MsgBox(Lang(25) & arrMOdPathToBeChecked(I) & Lang(26))
                Exit Sub
            End If
        Next

        ' ProcessFilter trims each part, so "*.txt | *.doc" keeps both kinds.
        aMOdSplitFilterArray = Split(ComboBoxFilter.Text, "|")

        ' A disabled Start tells cmdExit_Click and HLGenerator_FormClosing that a list is being made.
        cmdStart.Enabled = False
        bMOdCancel = False
        lMOdArrayCount = 0
        ' Rows 1 and 2 (path and link text) with columns from 1 to 1000. ReDim drops the results
        ' of any earlier run. ScanDirectories grows the columns as needed.
        ReDim arrGLObLinks(2, 1000)

        TextBoxStatus.Text = Lang(29)
        For I = 1 To intToBeChecked
            ScanDirectories(arrMOdPathToBeChecked(I), intNOTtoBeChecked)
        Next

        ' Row 2 holds the text of each hyperlink and travels with row 1 through the sort.
        For I = 1 To lMOdArrayCount
            If CheckBoxOnlyFilename.Checked Then
                ' FileGetName keeps the text after the last "\", so C:\Docs\a.txt is linked as
                ' a.txt.
                arrGLObLinks(2, I) = FileGetName(arrGLObLinks(1, I))
            Else
                arrGLObLinks(2, I) = arrGLObLinks(1, I)
            End If
        Next

        ' Sorting is skipped after a cancel, since the partial list is thrown away next.
        If Not bMOdCancel Then
            TextBoxStatus.Text = Lang(23)
            HeapSortL(1, lMOdArrayCount, arrGLObLinks)
        End If

        ' A cancel returns here before any Office application is started.
        If bMOdCancel Then
            TextBoxStatus.Text = Lang(27)
            cmdStart.Enabled = True
            Exit Sub
        End If

        TextBoxStatus.Text = Lang(30)

        Try
            If RadioButtonMSExcel.Checked Then
                ' Late-bound COM creation. If the application cannot be created, Lang(36) is shown
                ' and the form is reset for another try.
                objOffice = CreateObject("Excel.Application")
            Else
                objOffice = CreateObject("Word.Application")
            End If
        Catch ex As Exception
            MsgBox(Lang(36))
            TextBoxStatus.Text = ""
            cmdStart.Enabled = True
            Exit Sub
        End Try

        If RadioButtonMSExcel.Checked Then
            ' The links go on the first sheet of a new workbook. If there are more links than the
            ' sheet has rows, a message is shown and End stops the whole program.
            objSheet = objOffice.Workbooks.Add.Worksheets(1)
            If objSheet.Rows.Count < lMOdArrayCount Then
                MsgBox(Lang(38) & objSheet.Rows.Count & Lang(39))
                End
            End If
        Else
            objDocument = objOffice.Documents.Add
        End If

        For I = 1 To lMOdArrayCount

            ' With the path parts separated, each part of the path stands on its own and the
            ' last one, the file name, carries the hyperlink.
            If CheckBoxPathSeparated.Enabled And CheckBoxPathSeparated.Checked Then
                ' For example, C:\Docs\a.txt gives {"C:", "Docs", "a.txt"}. The cells hold C: and
                ' Docs, and the third cell holds the hyperlink shown as a.txt. The Enabled test
                ' matters because CheckBoxOnlyFilename disables this option while it is checked.
                arrParts = Split(arrGLObLinks(1, I), "\")
            Else
                ' A one-element array, so the loops below do nothing and only the hyperlink is
                ' written, in column 1 or at the cursor.
                arrParts = New String() {arrGLObLinks(2, I)}
            End If

            If RadioButtonMSExcel.Checked Then
                For J = 0 To UBound(arrParts) - 1
                    objSheet.Cells(I, J + 1).Value = arrParts(J)
                Next
                ' The arguments are the anchor cell, the full path as address, an empty subaddress
                ' and screen tip, and the last part as the visible text.
                objSheet.Hyperlinks.Add(objSheet.Cells(I, UBound(arrParts) + 1), arrGLObLinks(1, I), "", "", arrParts(UBound(arrParts)))
            Else
                ' In Word, the path parts are typed with tabs between them and the hyperlink at
                ' the cursor. TypeParagraph then starts the next line, giving one paragraph per
                ' file.
                For J = 0 To UBound(arrParts) - 1
                    objOffice.Selection.TypeText(arrParts(J) & vbTab)
                Next
                objDocument.Hyperlinks.Add(objOffice.Selection.Range, arrGLObLinks(1, I), "", "", arrParts(UBound(arrParts)))
                objOffice.Selection.TypeParagraph()
            End If
        Next

        ' The application is shown only after all rows are written, and the document is left open
        ' and unsaved.
        objOffice.Visible = True

        TextBoxStatus.Text = Lang(28)
        cmdStart.Enabled = True

    End Sub

    ''' <summary>
    ''' Takes effect only because ScanDirectories calls DoEvents, which lets this click run during
    ''' the scan.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        bMOdCancel = True
    End Sub

    ''' <summary>
    ''' Walks one folder with FindFirstFile and FindNextFile, recursing into each subfolder. Every
    ''' file that passes ProcessFilter and contains no red path is appended to row 1 of
    ''' arrGLObLinks. Folders under a red path are still walked, but their files are dropped by the
    ''' exclusion test.
    ''' </summary>
    Public Sub ScanDirectories(ByRef p_strStartPath As String, ByRef p_intArrNOTtoBeCheckedCounter As Short)

        Dim FHandle As Integer
        Dim FData As WIN32_FIND_DATA
        Dim FileName As String
        Dim FullFileName As String
        Dim I As Integer
        Dim bolFound As Boolean

        I = 0

        Dim StartFolder As String

        FData.dwFileAttributes = 0

        StartFolder = p_strStartPath
        If Strings.Right(StartFolder, 1) = "\" Then
            StartFolder = Mid$(StartFolder, 1, Len(StartFolder) - 1)
        End If

        Dim SearchPattern As String

        SearchPattern = (StartFolder + "\*.*" + vbNullChar)

        FHandle = FindFirstFile(SearchPattern, FData) 'find all file/folder in current directory
        ' -1 is the Win32 invalid handle, returned for example when the folder cannot be read.
        ' Nothing is added in that case.
        If FHandle <> -1 Then 'must initialise FData before call. all members of FData are set to 0.

            Do
                Application.DoEvents()

                ' Leaves only this level. Each caller's loop meets the same flag on its next pass,
                ' so the whole recursion unwinds.
                If bMOdCancel Then Exit Do ' stop searching for files !

                FileName = TrimNull(FData.cFileName) 'remove empty character

                'skip  . and ..
                If FileName <> "." And FileName <> ".." Then

                    'if this is a file
                    If (FData.dwFileAttributes And vbDirectory) = 0 Then
                        'if this is a file, use this function directly

                        If ProcessFilter(FileName) Then
                            'The filter fits !
                            StartFolder = p_strStartPath
                            If Strings.Right(StartFolder, 1) = "\" Then
                                StartFolder = Mid$(StartFolder, 1, Len(StartFolder) - 1)
                            End If
                            FullFileName = StartFolder + "\" + FileName


                            'Now, check also, if the filepath does NOT belong to the PathtobeNOTchecked array !

                            bolFound = False

                            For I = 1 To p_intArrNOTtoBeCheckedCounter

                                ' Matching is a case-insensitive substring test. The red entry
                                ' "C:\Data\Old\" drops C:\Data\Old\x.txt but keeps
                                ' C:\Data\Older\y.txt, because of the trailing backslash the add
                                ' buttons write.
                                If InStr(UCase(FullFileName), UCase(arrMOdPathNOTtoBeChecked(I))) Then bolFound = True

                            Next


                            If Not bolFound = True Then

                                '
                                ' Add File to GLObarrLinks array
                                '

                                On Error Resume Next

                                lMOdArrayCount = lMOdArrayCount + 1

                                ' The array grows by 1000 columns when the count reaches 1000,
                                ' 2000 and so on. The upper bound therefore stays above the index
                                ' written next.
                                If lMOdArrayCount Mod 1000 = 0 Then
                                    ReDim Preserve arrGLObLinks(2, UBound(arrGLObLinks, 2) + 1000)
                                End If

                                ' Error 7 is the runtime's out-of-memory error. The routine then
                                ' stops the scan, shows Lang(24) and sets the cancel flag.
                                If Err.Number = 7 Then GoTo EXITROUTINE

                                On Error GoTo 0

                                arrGLObLinks(1, lMOdArrayCount) = FullFileName

                                ' Shows each file added, as progress.
                                TextBoxProcess.Text = FullFileName

                            End If
                        End If
                    End If

                    ' Subfolders are entered whether or not they match the filter or a red path.
                    If (FData.dwFileAttributes And vbDirectory) Then
                        StartFolder = p_strStartPath
                        If Strings.Right(StartFolder, 1) = "\" Then
                            StartFolder = Mid$(StartFolder, 1, Len(StartFolder) - 1)
                        End If
                        FullFileName = StartFolder + "\" + FileName

                        Application.DoEvents()
                        ScanDirectories(FullFileName, p_intArrNOTtoBeCheckedCounter)
                    End If
                End If
            Loop While FindNextFile(FHandle, FData) <> 0
        End If
        FindClose(FHandle)
        GoTo CLEARPROCESS

EXITROUTINE:

        FindClose(FHandle)
        MsgBox(Lang(24))
        bMOdCancel = True

CLEARPROCESS:
        ' Runs at the end of every call, nested ones included, so the progress box empties after
        ' each folder.
        TextBoxProcess.Text = ""

    End Sub

    ''' <summary>
    ''' Returns True when the file's name, trimmed and upper-cased, matches any filter part with
    ''' Like. Like uses * and ? wildcards, so "*.txt" accepts README.TXT.
    ''' </summary>
    Function ProcessFilter(ByVal p_strFileName As String)

        Dim bolAccepted As Boolean = False
        For J = 0 To aMOdSplitFilterArray.Length - 1

            If Trim(UCase(Tools.FileGetName(p_strFileName))) Like Trim(UCase(Tools.FileGetName(aMOdSplitFilterArray(J)))) Then

                bolAccepted = True

            End If
        Next

        Return bolAccepted

    End Function

    ''' <summary>
    ''' InStrRev gives 0 when there is no "\", so Mid starts at 1 and returns the whole string.
    ''' "C:\a\b.txt" gives "b.txt", "b.txt" stays "b.txt", and empty input gives "".
    ''' </summary>
    Function FileGetName(ByRef s As String) As String

        FileGetName = ""

        If s = "" Then
            FileGetName = ""
        Else

            On Error Resume Next

            FileGetName = Mid$(s, InStrRev(s, "\") + 1)

            On Error GoTo 0

        End If

    End Function

    ''' <summary>
    ''' With filenames only, separated path parts would not apply, so the option is greyed out here
    ''' and cmdStart_Click also tests its Enabled state.
    ''' </summary>
    Private Sub CheckBoxOnlyFilename_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxOnlyFilename.CheckedChanged
        If CheckBoxOnlyFilename.Checked = True Then
            CheckBoxPathSeparated.Enabled = False
        Else
            CheckBoxPathSeparated.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Size is capped at the primary screen's size. Position is clamped to the virtual screen so
    ''' the whole window stays visible. With width 800, saved left 1900 and right edge 1920, left
    ''' becomes 1120.
    ''' </summary>
    Private Sub FormRestorePosAndSize()

        Dim lngWidth As Long
        Dim lngHeight As Long
        Dim lngTop As Long
        Dim lngLeft As Long


        If Me.WindowState = FormWindowState.Minimized Then
            Exit Sub
        End If

        lngWidth = AppGetSettingLong("HLGSettings", "Width", APP_STD_WIDTH)
        lngHeight = AppGetSettingLong("HLGSettings", "Height", APP_STD_HEIGHT)

        If lngWidth > Screen.PrimaryScreen.Bounds.Width Then lngWidth = Screen.PrimaryScreen.Bounds.Width
        If lngHeight > Screen.PrimaryScreen.Bounds.Height Then lngHeight = Screen.PrimaryScreen.Bounds.Height

        If Not Me.WindowState = FormWindowState.Minimized Then
            On Error Resume Next
            'Resore The Original Size
            Me.Width = lngWidth
            Me.Height = lngHeight
            On Error GoTo 0

        End If


        lngTop = AppGetSettingLong("HLGSettings", "Top", -1)
        lngLeft = AppGetSettingLong("HLGSettings", "Left", -1)


        Dim intScreenTop As Integer = SystemInformation.VirtualScreen.Top
        Dim intScreenLeft As Integer = SystemInformation.VirtualScreen.Left
        Dim intScreenRight As Integer = SystemInformation.VirtualScreen.Right
        Dim intScreenBottom As Integer = SystemInformation.VirtualScreen.Bottom

        ' -1 means no position was saved, and the form is centred on the primary screen instead.
        If Not lngTop = -1 Then
            'Calculate New Position To make Sure that The Window will COMPLETELY appear in the visible area

            If lngTop < intScreenTop Then lngTop = intScreenTop
            If lngLeft < intScreenLeft Then lngLeft = intScreenLeft

            If lngLeft + lngWidth > intScreenRight Then lngLeft = intScreenRight - lngWidth
            If lngTop + lngHeight > intScreenBottom Then lngTop = intScreenBottom - lngHeight


            On Error Resume Next
            'Restore The Original Position
            Me.Top = lngTop
            Me.Left = lngLeft
            On Error GoTo 0
        Else
            On Error Resume Next
            'If there is no position in registry,
            'center the form on startup
            Me.Top = Screen.PrimaryScreen.Bounds.Height / 2 - Me.Height / 2
            'For multiple displays use SystemInformation.WorkingArea.Width instead
            Me.Left = Screen.PrimaryScreen.Bounds.Width / 2 - Me.Width / 2
            On Error GoTo 0

        End If


    End Sub

    ''' <summary>
    ''' Nothing is saved while minimized, so the minimized window's position and size never
    ''' overwrite the last normal ones.
    ''' </summary>
    Private Sub FormSavePosAndSize()

        If Not Me.WindowState = FormWindowState.Minimized Then

            AppSaveSetting("HLGSettings", "Width", Me.Width)
            AppSaveSetting("HLGSettings", "Height", Me.Height)

            AppSaveSetting("HLGSettings", "Left", Me.Left)
            AppSaveSetting("HLGSettings", "Top", Me.Top)

        End If

    End Sub


    Private Sub ComboBoxFilter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxFilter.SelectedIndexChanged

    End Sub


End Class
