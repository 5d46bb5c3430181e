' Stand-in for FindFirstFile, FindNextFile and FindClose of kernel32.dll, which can't be had here:
' the same names and parameters as the Declare lines in Tools.vb, doing their work over System.IO.
Imports System.IO

Module Kernel32

    ' The entries of each open search that are still to be returned, by handle. Handles start at 1.
    Private ReadOnly Searches As New Dictionary(Of Integer, Queue(Of FileSystemInfo))
    Private LastHandle As Integer = 0

    ' lpFileName is a folder and a pattern, such as "C:\Temp\*.*" & vbNullChar. Returns -1 when
    ' the folder can't be listed or nothing in it fits the pattern.
    Public Function FindFirstFile(ByVal lpFileName As String, ByRef lpFindFileData As WIN32_FIND_DATA) As Integer
        Dim Pattern As String = TrimNull(lpFileName)
        Dim Entries As Queue(Of FileSystemInfo)
        Try
            Dim Folder As New DirectoryInfo(Left(Pattern, InStrRev(Pattern, "\")))
            Entries = New Queue(Of FileSystemInfo)(Folder.GetFileSystemInfos(Tools.FileGetName(Pattern)))
        Catch ex As Exception
            Return -1
        End Try
        If Entries.Count = 0 Then Return -1
        LastHandle = LastHandle + 1
        Searches(LastHandle) = Entries
        FindNextFile(LastHandle, lpFindFileData)
        Return LastHandle
    End Function

    ' Fills lpFindFileData with the next entry as Windows does: its attributes (the directory bit
    ' among them) and its name padded with nulls to MAX_PATH. Returns 0 after the last entry.
    Public Function FindNextFile(ByVal hFindFile As Integer, ByRef lpFindFileData As WIN32_FIND_DATA) As Integer
        If Not Searches.ContainsKey(hFindFile) OrElse Searches(hFindFile).Count = 0 Then Return 0
        Dim Entry As FileSystemInfo = Searches(hFindFile).Dequeue()
        lpFindFileData.dwFileAttributes = Entry.Attributes
        lpFindFileData.cFileName = Entry.Name.PadRight(MAX_PATH, vbNullChar).ToCharArray()
        Return 1
    End Function

    Public Function FindClose(ByVal hFindFile As Integer) As Integer
        If Searches.Remove(hFindFile) Then Return 1
        Return 0
    End Function

End Module
