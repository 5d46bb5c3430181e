' Stand-in for the registry functions of advapi32.dll, which can't be had here: the same names and
' parameters as the Declare lines in Tools.vb, doing their work over Microsoft.Win32.Registry.
' A buffer that the caller expects filled is passed ByRef.
Imports Microsoft.Win32

Module Advapi32

    ' The keys opened through these functions, by handle. Handles start at 1.
    Private ReadOnly OpenKeys As New Dictionary(Of Integer, RegistryKey)
    Private LastHandle As Integer = 0

    Private Const ERROR_MORE_DATA As Integer = 234

    Private Function KeyOf(ByVal hKey As Integer) As RegistryKey
        If hKey = HKEY_CURRENT_USER Then Return Registry.CurrentUser
        If OpenKeys.ContainsKey(hKey) Then Return OpenKeys(hKey)
        Return Nothing
    End Function

    Private Function NewHandle(ByVal Key As RegistryKey, ByRef phkResult As Integer) As Integer
        If Key Is Nothing Then Return ERROR_BADKEY
        LastHandle = LastHandle + 1
        OpenKeys(LastHandle) = Key
        phkResult = LastHandle
        Return ERROR_NONE
    End Function

    Public Function ImaRegOpenKeyEx(ByVal hKey As Integer, ByVal lpSubKey As String, ByVal ulOptions As Integer, ByVal samDesired As Integer, ByRef phkResult As Integer) As Integer
        If KeyOf(hKey) Is Nothing Then Return ERROR_BADKEY
        Return NewHandle(KeyOf(hKey).OpenSubKey(lpSubKey, (samDesired And KEY_SET_VALUE) <> 0), phkResult)
    End Function

    Public Function ImaRegCreateKeyEx(ByVal hKey As Integer, ByVal lpSubKey As String, ByVal Reserved As Integer, ByVal lpClass As String, ByVal dwOptions As Integer, ByVal samDesired As Integer, ByVal lpSecurityAttributes As Integer, ByRef phkResult As Integer, ByRef lpdwDisposition As Integer) As Integer
        If KeyOf(hKey) Is Nothing Then Return ERROR_BADKEY
        ' 1: the key was created, 2: it was there and is opened.
        Dim Existing As RegistryKey = KeyOf(hKey).OpenSubKey(lpSubKey)
        If Existing Is Nothing Then lpdwDisposition = 1 Else lpdwDisposition = 2 : Existing.Close()
        Return NewHandle(KeyOf(hKey).CreateSubKey(lpSubKey), phkResult)
    End Function

    Public Function ImaRegCloseKey(ByVal hKey As Integer) As Integer
        If Not OpenKeys.ContainsKey(hKey) Then Return ERROR_BADKEY
        OpenKeys(hKey).Close()
        OpenKeys.Remove(hKey)
        Return ERROR_NONE
    End Function

    ' Reads a value and its type (the numbers of RegistryValueKind are those of REG_SZ, REG_DWORD...).
    Private Function ReadValue(ByVal hKey As Integer, ByVal lpValueName As String, ByRef lpType As Integer, ByRef Value As Object) As Integer
        If KeyOf(hKey) Is Nothing Then Return ERROR_BADKEY
        Value = KeyOf(hKey).GetValue(lpValueName)
        If Value Is Nothing Then Return ERROR_BADKEY
        lpType = KeyOf(hKey).GetValueKind(lpValueName)
        Return ERROR_NONE
    End Function

    ' Only the type and the size in bytes: a string's with its terminating null, a DWORD's 4.
    Public Function ImaRegQueryValueExNULL(ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByVal lpData As Integer, ByRef lpcbData As Integer) As Integer
        Dim Value As Object = Nothing
        ImaRegQueryValueExNULL = ReadValue(hKey, lpValueName, lpType, Value)
        If ImaRegQueryValueExNULL <> ERROR_NONE Then Exit Function
        If lpType = REG_DWORD Then lpcbData = 4 Else lpcbData = Len(CStr(Value)) + 1
    End Function

    ' Fills the front of lpData with the text and its null; lpcbData bytes must hold them.
    Public Function ImaRegQueryValueExString(ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByRef lpData As String, ByRef lpcbData As Integer) As Integer
        Dim Value As Object = Nothing
        ImaRegQueryValueExString = ReadValue(hKey, lpValueName, lpType, Value)
        If ImaRegQueryValueExString <> ERROR_NONE Then Exit Function
        Dim Text As String = CStr(Value) & vbNullChar
        If lpcbData < Len(Text) Then
            ImaRegQueryValueExString = ERROR_MORE_DATA
        Else
            lpData = Text & Mid(lpData, Len(Text) + 1)
        End If
        lpcbData = Len(Text)
    End Function

    Public Function ImaRegQueryValueExLong(ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByRef lpData As Integer, ByRef lpcbData As Integer) As Integer
        Dim Value As Object = Nothing
        ImaRegQueryValueExLong = ReadValue(hKey, lpValueName, lpType, Value)
        If ImaRegQueryValueExLong <> ERROR_NONE Then Exit Function
        lpData = CInt(Value)
        lpcbData = 4
    End Function

    Private Function WriteValue(ByVal hKey As Integer, ByVal lpValueName As String, ByVal dwType As Integer, ByVal Value As Object) As Integer
        If KeyOf(hKey) Is Nothing Then Return ERROR_BADKEY
        Try
            KeyOf(hKey).SetValue(lpValueName, Value, CType(dwType, RegistryValueKind))
        Catch ex As Exception
            ' For example a key opened without KEY_SET_VALUE.
            Return ERROR_ACCESS_DENIED
        End Try
        Return ERROR_NONE
    End Function

    ' cbData counts the bytes of lpValue that are written, its terminating null among them.
    Public Function ImaRegSetValueExString(ByVal hKey As Integer, ByVal lpValueName As String, ByVal Reserved As Integer, ByVal dwType As Integer, ByVal lpValue As String, ByVal cbData As Integer) As Integer
        Return WriteValue(hKey, lpValueName, dwType, TrimNull(Left(lpValue, cbData)))
    End Function

    Public Function ImaRegSetValueExLong(ByVal hKey As Integer, ByVal lpValueName As String, ByVal Reserved As Integer, ByVal dwType As Integer, ByRef lpValue As Integer, ByVal cbData As Integer) As Integer
        Return WriteValue(hKey, lpValueName, dwType, lpValue)
    End Function

End Module
