' The tests drive one window at a time, as the program does.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Helpers

    ' The texts of the message boxes that the window showed; each is closed as it opens.
    Public Messages As New List(Of String)

    ' Opens a window as the program does, with no settings saved unless kept, and starts closing
    ' its messages.
    Function OpenForm(Optional KeepSettings As Boolean = False) As frmHLGenerator
        If Not KeepSettings Then AppDeleteSetting("HLGSettings")
        Messages.Clear()
        Dim Closer As New Timer With {.Interval = 50}
        AddHandler Closer.Tick, AddressOf CloseMessages
        Closer.Start()
        Dim Form As New frmHLGenerator
        AddHandler Form.FormClosed, Sub() Closer.Dispose()
        Form.Show()
        Return Form
    End Function

    Private Sub CloseMessages(sender As Object, e As EventArgs)
        For Each Box As Form In New ArrayList(Application.OpenForms)
            If Box.GetType().Name = "MessageBoxForm" Then
                Messages.Add(Box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Box))
                Box.Close()
            End If
        Next
    End Sub

    ' A new folder with the given files, each path relative to it with "/" between its parts.
    Function MakeFolder(ParamArray Files() As String) As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        For Each File As String In Files
            Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(Folder, File)))
            IO.File.WriteAllText(Path.Combine(Folder, File), "")
        Next
        Return Folder
    End Function

    ' Inserts a path through the clipboard and the green or red "Ins" button.
    Sub Insert(Form As frmHLGenerator, Folder As String, Optional Red As Boolean = False)
        Clipboard.SetText(Folder)
        If Red Then Form.cmdInsertRed.PerformClick() Else Form.CmdInsertGreen.PerformClick()
    End Sub

    ' Presses Start and returns what the output program printed.
    Function Start(Form As frmHLGenerator) As String
        Dim Output As New StringWriter
        Dim Before As TextWriter = Console.Out
        Console.SetOut(Output)
        Try
            Form.cmdStart.PerformClick()
        Finally
            Console.SetOut(Before)
        End Try
        Return Output.ToString()
    End Function

    ' A path as ScanDirectories writes it, with "\" between its parts.
    Function Win(Folder As String) As String
        Return Replace(Folder, "/", "\")
    End Function

    ' A hyperlink to a file, as the output programs print it when the link shows the whole path.
    Function Link(File As String) As String
        Return Win(File) & " <" & Win(File) & ">"
    End Function

    ' What the output programs print: a line each.
    Function Lines(ParamArray Texts() As String) As String
        Return String.Join(Environment.NewLine, Texts) & Environment.NewLine
    End Function

End Module
