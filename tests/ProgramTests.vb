''' <summary>
''' Checks the program's start and its trial period through the registry key TrialKey and the shared
''' flag bGLObLicenseExpired. SetStartDate writes a start date some days back, then OpenForm or
''' StartProgram opens a window, and the tests read the messages it showed, the stored date or the
''' flag. Dispose clears the key and the flag after every test, since xUnit disposes each test's
''' instance once that test ends.
''' </summary>
Public Class ProgramTests
    Implements IDisposable

    Private Const TrialKey As String = "Software\Creative Tech\Common\Part3"

    ' Starts the program through its own start, and returns the texts of its window as it opened.
    Private Function StartProgram() As String
        Dim Texts As String = ""
        Dim Closer As New Timer With {.Interval = 100}
        ' Returning after the first window leaves the loop before the close changes
        ' Application.OpenForms. Closing that window ends Run's message loop, so Run below
        ' returns.
        AddHandler Closer.Tick, Sub()
                                    For Each Form As frmHLGenerator In Application.OpenForms
                                        Texts = Form.Text & "|" & Form.cmdExit.Text & "|" & Form.LabelPaths.Text
                                        Form.Close()
                                        Return
                                    Next
                                End Sub
        Closer.Start()
        Call New Global.HyperlinkListGenerator.My.MyApplication().Run(New String() {})
        Closer.Dispose()
        Return Texts
    End Function

    <Fact>
    Sub TheWindowOpensInTheSavedLanguage()
        AppDeleteSetting("HLGSettings")
        Assert.Equal("Hyperlink List Generator V1.1  (Test Version)|Exit|Paths", StartProgram())

        AppSaveSetting("HLGSettings", "English", "False")
        AppSaveSetting("HLGSettings", "Deutsch", "True")
        Assert.Equal("Hyperlink List Generator V1.1  (Test Version)|Beenden|Pfade", StartProgram())
    End Sub

    Private Sub SetStartDate(DaysBack As Integer)
        ImaCreateNewKey(TrialKey, HKEY_CURRENT_USER)
        ' The date goes through BribenorEc, the same form in which TheFirstStartStoresItsDate
        ' expects the first start to store Today.
        ImaSetRegistryLocal(TrialKey, "StartingHL1", BribenorEc(CStr(DateAdd("d", -DaysBack, Today))))
    End Sub

    <Fact>
    Sub TheFirstStartStoresItsDate()
        ' False lets the deletion pass when the key isn't there.
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(TrialKey, False)
        OpenForm().Close()

        Assert.Equal(BribenorEc(CStr(Today)), ImaGetRegistryLocalSTR(TrialKey, "StartingHL1", ""))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Sub TheTrialWarnsFromDay21()
        SetStartDate(25)
        OpenForm().Close()

        ' A start 25 days back gives exactly one message, with 5 between its two texts.
        Assert.Equal({Lang(32) & 5 & Lang(33)}, Messages)
        Assert.False(bGLObLicenseExpired)
    End Sub

    <Fact>
    Sub PastDay30TheTrialHasExpiredAndStartOnlyWarns()
        SetStartDate(31)
        Dim Form As frmHLGenerator = OpenForm()
        Insert(Form, MakeFolder("a.txt"))

        Assert.True(bGLObLicenseExpired)
        Assert.Equal("", Start(Form))
        ' The same message comes twice, and Start prints nothing even though a green folder
        ' holding a file is in the list.
        Assert.Equal({Lang(34), Lang(34)}, Messages)
        Form.Close()
    End Sub

    ' The next test starts as a first start.
    Public Sub Dispose() Implements IDisposable.Dispose
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(TrialKey, False)
        bGLObLicenseExpired = False
    End Sub

End Class
