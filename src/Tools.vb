' Shared helpers for path strings, program settings, the Windows registry, sorting and a
' reversible text encoding. Settings go through GetSetting and SaveSetting under APP_REG_NAME, and
' a read or write failure shows a message and ends the program. Direct registry access layers
' three deep: ImaGetRegistryLocalSTR and ImaSetRegistryLocal pick HKEY_CURRENT_USER. ImaQueryValue
' and ImaSetKeyValue open a key, call ImaQueryValueEx or ImaSetValueEx, then close the handle.
' Those last two call the advapi32 declarations, or same-named stubs when STUBS is defined.
' HeapSortL sorts a two-row string array by repeatedly calling HeapL.
Imports System.Runtime.InteropServices

Module Tools

    ''' <summary>
    ''' Passed as the application name to every GetSetting, SaveSetting and DeleteSetting call here,
    ''' so all settings share one subtree.
    ''' </summary>
    Public Const APP_REG_NAME As String = "HyperlinkListGenerator"

    ''' <summary>
    ''' Sizes the inline cFileName buffer of WIN32_FIND_DATA.
    ''' </summary>
    Public Const MAX_PATH As Integer = 260

    Public Structure FILETIME
        Dim dwLowDateTime As Integer
        Dim dwHighDateTime As Integer
    End Structure

    ''' <summary>
    ''' Field order and sizes mirror the Windows find-data record, because FindFirstFile and
    ''' FindNextFile fill it by position; reordering or resizing a field shifts every later one.
    ''' </summary>
    Public Structure WIN32_FIND_DATA
        Dim dwFileAttributes As Integer
        Dim ftCreationTime As FILETIME
        Dim ftLastAccessTime As FILETIME
        Dim ftLastWriteTime As FILETIME
        Dim nFileSizeHigh As Integer
        Dim nFileSizeLow As Integer
        Dim dwReserved0 As Integer
        Dim dwReserved1 As Integer
        ''' <summary>
        ''' Fixed inline arrays keep the record's exact byte length; the name inside is null-padded,
        ''' so turn it into a string and pass it through TrimNull before use.
        ''' </summary>
        <VBFixedString(MAX_PATH), MarshalAs(UnmanagedType.ByValArray, SizeConst:=MAX_PATH)> Public cFileName() As Char
        <VBFixedString(14), MarshalAs(UnmanagedType.ByValArray, SizeConst:=14)> Public cAlternate() As Char
    End Structure

    Public Const REG_SZ As Integer = 1
    Public Const REG_DWORD As Integer = 4

    ''' <summary>
    ''' These hex literals have the top bit set, so as Integer they are negative; the API only sees
    ''' the 32-bit pattern.
    ''' </summary>
    Public Const HKEY_CLASSES_ROOT As Integer = &H80000000
    Public Const HKEY_CURRENT_USER As Integer = &H80000001
    Public Const HKEY_LOCAL_MACHINE As Integer = &H80000002
    Public Const HKEY_USERS As Integer = &H80000003

    ''' <summary>
    ''' Of these codes, only ERROR_NONE is compared anywhere in this module.
    ''' </summary>
    Public Const ERROR_NONE As Short = 0
    Public Const ERROR_BADDB As Short = 1
    Public Const ERROR_BADKEY As Short = 2
    Public Const ERROR_CANTOPEN As Short = 3
    Public Const ERROR_CANTREAD As Short = 4
    Public Const ERROR_CANTWRITE As Short = 5
    Public Const ERROR_OUTOFMEMORY As Short = 6
    Public Const ERROR_ARENA_TRASHED As Short = 7
    Public Const ERROR_ACCESS_DENIED As Short = 8
    Public Const ERROR_INVALID_PARAMETERS As Short = 87
    Public Const ERROR_NO_MORE_ITEMS As Short = 259

    ''' <summary>
    ''' KEY_QUERY_VALUE is used for reads, KEY_SET_VALUE for writes and KEY_ALL_ACCESS when creating
    ''' a key.
    ''' </summary>
    Public Const KEY_QUERY_VALUE As Short = &H1S
    Public Const KEY_SET_VALUE As Short = &H2S
    Public Const KEY_ALL_ACCESS As Short = &H3FS
    Public Const REG_OPTION_NON_VOLATILE As Short = 0

    ' Without Windows' DLLs, stubs/ holds these functions under the same names.
#If Not STUBS Then
    Public Declare Function FindClose Lib "kernel32" (ByVal hFindFile As Integer) As Integer
    ''' <summary>
    ''' The A aliases are the ANSI entry points, so String arguments are marshalled as single-byte
    ''' text.
    ''' </summary>
    Public Declare Function FindFirstFile Lib "kernel32" Alias "FindFirstFileA" (ByVal lpFileName As String, ByRef lpFindFileData As WIN32_FIND_DATA) As Integer
    Public Declare Function FindNextFile Lib "kernel32" Alias "FindNextFileA" (ByVal hFindFile As Integer, ByRef lpFindFileData As WIN32_FIND_DATA) As Integer

    Public Declare Function ImaRegCloseKey Lib "advapi32.dll" Alias "RegCloseKey" (ByVal hKey As Integer) As Integer
    Public Declare Function ImaRegCreateKeyEx Lib "advapi32.dll" Alias "RegCreateKeyExA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByVal Reserved As Integer, ByVal lpClass As String, ByVal dwOptions As Integer, ByVal samDesired As Integer, ByVal lpSecurityAttributes As Integer, ByRef phkResult As Integer, ByRef lpdwDisposition As Integer) As Integer
    Public Declare Function ImaRegOpenKeyEx Lib "advapi32.dll" Alias "RegOpenKeyExA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByVal ulOptions As Integer, ByVal samDesired As Integer, ByRef phkResult As Integer) As Integer
    ''' <summary>
    ''' The three RegQueryValueExA declarations differ only in lpData: a String buffer, a ByRef
    ''' Integer, and a ByVal Integer. With the last, passing 0 sends a null pointer, which asks only
    ''' for type and size.
    ''' </summary>
    Public Declare Function ImaRegQueryValueExString Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByVal lpData As String, ByRef lpcbData As Integer) As Integer
    Public Declare Function ImaRegQueryValueExLong Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByRef lpData As Integer, ByRef lpcbData As Integer) As Integer
    Public Declare Function ImaRegQueryValueExNULL Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByVal lpData As Integer, ByRef lpcbData As Integer) As Integer
    Public Declare Function ImaRegSetValueExString Lib "advapi32.dll" Alias "RegSetValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal Reserved As Integer, ByVal dwType As Integer, ByVal lpValue As String, ByVal cbData As Integer) As Integer
    ''' <summary>
    ''' lpValue goes ByRef so the API receives the address of the four-byte value.
    ''' </summary>
    Public Declare Function ImaRegSetValueExLong Lib "advapi32.dll" Alias "RegSetValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal Reserved As Integer, ByVal dwType As Integer, ByRef lpValue As Integer, ByVal cbData As Integer) As Integer
#End If

    ''' <summary>
    ''' These lie outside the STUBS block, so they always bind to the Windows DLLs.
    ''' </summary>
    Public Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

    Public Declare Function GetWindow Lib "USER32" (ByVal hWnd As Integer, ByVal wCmd As Integer) As Integer
    Public Declare Function ShowWindow Lib "USER32" (ByVal hWnd As Integer, ByVal nCmdShow As Integer) As Integer

    Public Const GW_OWNER As Short = 4
    Public Const SW_HIDE As Short = 0
    Public Const SW_SHOW As Short = 5

    '************************************************************************
    '* RemoveLastBackslash - Entfernung des ersten Backslahes von rechts
    '* TrimNull - Ersetzen von NULL in Strings
    '* AppGetSetting - Lesen einer Einstellung aus der Registry
    '* AppSaveSetting - Schreiben einer Einstellung in die Registry
    '* AppDeleteSetting - Löschen einer Einstellung in der Registry
    '* FileGetName - Strippen des Namens aus einem Pfad
    '* HeapL, HeapSortL - Sortierroutine
    '************************************************************************

    Function RemoveLastBackslash(ByRef s As String) As String
        ' An empty path returns at once, so Right and Left never see it.
        If s = "" Then Return ""
        RemoveLastBackslash = s
        On Error Resume Next
        ' A drive root keeps its backslash: "C:\Temp\" becomes "C:\Temp", while "C:\" stays "C:\".
        If Not Right(s, 2) = ":\" And Right(s, 1) = "\" Then
            RemoveLastBackslash = Left(s, Len(s) - 1)
        End If
        On Error GoTo 0
    End Function


    Function AppGetSettingString(ByRef p_Section As String, ByRef p_Key As String, Optional ByRef p_Default As String = "") As String
        On Error GoTo Fehler_Handler
        ' GetSetting returns p_Default when the key or section is missing, so only a real access
        ' failure reaches the handler.
        AppGetSettingString = GetSetting(APP_REG_NAME, p_Section, p_Key, p_Default)
        On Error GoTo 0
        Exit Function
Fehler_Handler:
        ' End terminates the whole program after the message, so callers never see a failed read
        ' come back.
        MsgBox("Recorder could not read the registry key: 'HKEY_CURRENT_USER\Software\VB and VBA Program Settings\HyperlinkListGenerator'." & Chr(13) & "Please check permissions for that key. This can be done in REGEDIT." & Chr(13) & Chr(13) & "Der Recorder kann den Registry Schlüssel: 'HKEY_CURRENT_USER\Software\VB and VBA Program Settings\HyperlinkListGenerator' nicht lesen." & Chr(13) & "Bitte Zugriffsrechte prüfen. Dies kann mit REGEDIT erfolgen.")
        End
    End Function


    Function AppGetSettingBoolean(ByRef p_Section As String, ByRef p_Key As String, Optional ByRef p_Default As String = "") As Boolean
        On Error GoTo Fehler_Handler
        Dim ReadValue As String
        ReadValue = GetSetting(APP_REG_NAME, p_Section, p_Key, p_Default)
        ' The registry handler is switched off before converting, so a bad stored value is not
        ' reported as a permission problem.
        On Error GoTo 0
        On Error Resume Next
        ' CBool accepts "True", "False" and numeric text; any other text, including the empty
        ' default, fails. Resume Next swallows that failure, so the result stays False.
        AppGetSettingBoolean = CBool(ReadValue)
        On Error GoTo 0
        Exit Function
Fehler_Handler:
        MsgBox("Recorder could not read the registry key: 'HKEY_CURRENT_USER\Software\VB and VBA Program Settings\HyperlinkListGenerator'." & Chr(13) & "Please check permissions for that key. This can be done in REGEDIT." & Chr(13) & Chr(13) & "Der Recorder kann den Registry Schlüssel: 'HKEY_CURRENT_USER\Software\VB and VBA Program Settings\HyperlinkListGenerator' nicht lesen." & Chr(13) & "Bitte Zugriffsrechte prüfen. Dies kann mit REGEDIT erfolgen.")
        End
    End Function


    Function AppGetSettingLong(ByRef p_Section As String, ByRef p_Key As String, Optional ByRef p_Default As String = "") As Integer
        On Error GoTo Fehler_Handler
        Dim ReadValue As String
        ReadValue = GetSetting(APP_REG_NAME, p_Section, p_Key, p_Default)
        On Error GoTo 0
        ' Marker value: if CInt fails under Resume Next, the result keeps it, and the next check
        ' falls back to the default.
        AppGetSettingLong = 1777777777
        On Error Resume Next
        AppGetSettingLong = CInt(ReadValue)
        On Error GoTo 0
        ' Example: stored "abc" with default "10" makes CInt fail, so the result is Val("10") =
        ' 10; an empty default gives 0.
        If AppGetSettingLong = 1777777777 Then AppGetSettingLong = Val(p_Default)
        Exit Function
Fehler_Handler:
        MsgBox("Recorder could not read the registry key: 'HKEY_CURRENT_USER\Software\VB and VBA Program Settings\HyperlinkListGenerator'." & Chr(13) & "Please check permissions for that key. This can be done in REGEDIT." & Chr(13) & Chr(13) & "Der Recorder kann den Registry Schlüssel: 'HKEY_CURRENT_USER\Software\VB and VBA Program Settings\HyperlinkListGenerator' nicht lesen." & Chr(13) & "Bitte Zugriffsrechte prüfen. Dies kann mit REGEDIT erfolgen.")
        End
    End Function


    Sub AppSaveSetting(ByRef p_Section As String, ByRef p_Key As String, ByRef p_Value As String)
        On Error GoTo Fehler_Handler
        ' A failure here shows a message and ends the program, like the reads.
        SaveSetting(APP_REG_NAME, p_Section, p_Key, p_Value)
        On Error GoTo 0
        Exit Sub
Fehler_Handler:
        MsgBox("Recorder could not write to the registry key: 'HKEY_CURRENT_USER\Software\VB and VBA Program Settings\HyperlinkListGenerator'." & Chr(13) & "Please check permissions for that key. This can be done in REGEDIT." & Chr(13) & Chr(13) & "Der Recorder kann auf den Registry Schlüssel: 'HKEY_CURRENT_USER\Software\VB and VBA Program Settings\HyperlinkListGenerator' nicht schreiben." & Chr(13) & "Bitte Zugriffsrechte prüfen. Dies kann mit REGEDIT erfolgen.")
        End
    End Sub


    Sub AppDeleteSetting(ByRef p_Section As String, Optional ByRef p_Key As String = "")
        ' Errors are ignored, so deleting a section or key that does not exist does nothing.
        On Error Resume Next
        ' An empty key name removes the whole section with all its keys.
        If p_Key = "" Then
            DeleteSetting(APP_REG_NAME, p_Section)
        Else
            DeleteSetting(APP_REG_NAME, p_Section, p_Key)
        End If
    End Sub


    Function TrimNull(ByRef startstr As String) As String
        Dim nullindex As Short
        TrimNull = startstr
        ' InStr returns 0 when there is no null, which the If treats as False, leaving the string
        ' unchanged.
        nullindex = InStr(startstr, vbNullChar)
        ' Cuts at the first null: "abc" followed by nulls becomes "abc".
        If nullindex Then TrimNull = Left(startstr, nullindex - 1)
    End Function


    Function FileGetName(ByRef s As String) As String
        If s = "" Then Return ""
        ' InStrRev returns 0 when there is no backslash, so Mid starts at 1 and returns the whole
        ' string. "C:\a\b.txt" gives "b.txt", and a trailing backslash gives "".
        FileGetName = Mid(s, InStrRev(s, "\") + 1)
    End Function

    ''' <summary>
    ''' Sorts columns L to R of A into ascending order by row 1, ignoring case, and carries row 2
    ''' along with each swap. DoEvents lets window messages run during long sorts.
    ''' </summary>
    Sub HeapSortL(ByRef L As Integer, ByRef R As Integer, ByRef A(,) As String)
        Application.DoEvents()
        Dim i As Integer
        ' Starts heap building at the midpoint. Example: L=1 and R=6 give i=3, the last node that
        ' can have a child.
        i = (R + L) \ 2
        Dim p As Integer
        Dim temp As String
        Dim temp2 As String

        ' Sifting from the middle back to L turns the range into a max-heap whose largest key sits
        ' at L.
        For p = i To L Step -1
            HeapL(p, L, R, A)
        Next

        ' Each pass moves the current maximum from L to position p, then restores the heap over L
        ' to p-1. The sorted tail grows from R downward.
        For p = R To L + 1 Step -1
            temp = A(1, L)
            temp2 = A(2, L)
            A(1, L) = A(1, p)
            A(2, L) = A(2, p)
            A(1, p) = temp
            A(2, p) = temp2
            HeapL(L, L, p - 1, A)
        Next
    End Sub

    ''' <summary>
    ''' Sift-down within a heap rooted at L, where node positions are counted from L rather than
    ''' from 1. Node is ByVal, so walking it down the tree does not change the caller's variable.
    ''' </summary>
    Sub HeapL(ByVal Node As Integer, ByRef L As Integer, ByRef R As Integer, ByRef A(,) As String)
        Dim temp As String
        Dim temp2 As String
        Dim j As Integer

        Do While True
            Application.DoEvents()
            ' Left child for a heap based at L. With L=1, node 3 has children 6 and 7; with L=5,
            ' node 5 has children 6 and 7.
            j = 2 * Node - (L - 1)

            ' A node without children ends the sift.
            If j > R Then Exit Do

            ' When a right child exists, the larger of the two children is chosen. UCase makes the
            ' order case-insensitive.
            If j < R Then
                If UCase(A(1, j + 1)) > UCase(A(1, j)) Then
                    j = j + 1
                End If
            End If

            ' The sift stops only when the parent is strictly larger; on equal keys it keeps
            ' swapping downward.
            If UCase(A(1, Node)) > UCase(A(1, j)) Then
                Exit Do
            End If

            temp = A(1, Node)
            temp2 = A(2, Node)
            A(1, Node) = A(1, j)
            A(2, Node) = A(2, j)
            A(1, j) = temp
            A(2, j) = temp2
            Node = j
        Loop
    End Sub

    ' Subroutine to Return string value from register
    Public Function ImaGetRegistryLocalSTR(ByRef strSection As String, _
    ByRef strKey As String, _
    ByRef strDefault As String) As String

        Dim strSetting As String
        strSetting = ""
        ' ImaQueryValue can leave strSetting as Nothing, which compares equal to "".
        ImaQueryValue(HKEY_CURRENT_USER, strSection, strKey, strSetting)
        ' An empty stored string and a missing value both return strDefault.
        If strSetting <> "" Then
            ImaGetRegistryLocalSTR = strSetting
        Else
            ImaGetRegistryLocalSTR = strDefault
        End If
    End Function

    ' Subroutine to write value from register
    Public Sub ImaSetRegistryLocal(ByRef strSection As String, _
    ByRef strKey As String, _
    ByRef strSetting As String)

        ' ImaSetKeyValue opens rather than creates the key, so the section must already exist, for
        ' example through ImaCreateNewKey.
        Call ImaSetKeyValue(HKEY_CURRENT_USER, strSection, strKey, strSetting, REG_SZ)
    End Sub

    ' Subroutine write registry
    Public Function ImaSetValueEx(ByVal hKey As Integer, _
    ByRef sValueName As String, _
    ByRef lType As Integer, _
    ByRef vValue As Object) As Integer

        Dim lValue As Integer
        Dim sValue As String

        ' A type other than 1 or 4 writes nothing and returns 0.
        ImaSetValueEx = 0
        Select Case lType
            Case 1
                ' The appended null makes the byte count include the terminator: "abc" is written
                ' as 4 bytes.
                sValue = vValue & Chr(0)
                ImaSetValueEx = ImaRegSetValueExString(hKey, sValueName, 0, lType, sValue, Len(sValue))
            Case 4
                lValue = vValue
                ImaSetValueEx = ImaRegSetValueExLong(hKey, sValueName, 0, lType, lValue, 4)
        End Select
    End Function

    'Query Value
    Function ImaQueryValueEx(ByVal lhKey As Integer, _
    ByVal szValueName As String, _
    ByRef vValue As Object) As Integer

        Dim cch As Integer
        Dim lrc As Integer
        Dim lType As Integer
        Dim lValue As Integer
        Dim sValue As String

        On Error GoTo ImaQueryValueEx_Error

        ' cch starts at 0 and the data pointer is null, so this call only reports the value's type
        ' and its byte size into lType and cch.
        lrc = ImaRegQueryValueExNULL(lhKey, szValueName, 0&, lType, 0&, cch) ' get length / type
        ' Error 5 jumps to the handler, which resumes at the exit label. The function then returns
        ' the API's nonzero code with vValue untouched.
        If (lrc <> ERROR_NONE) Then Error 5

        Select Case lType
            Case REG_SZ
                ' The buffer holds exactly cch bytes, terminator included.
                sValue = New String(Chr(0), cch)
                lrc = ImaRegQueryValueExString(lhKey, szValueName, 0&, lType, sValue, cch)
                If (lrc = ERROR_NONE) Then
                    ' Drops the terminator: a stored "abc" reports cch=4 and yields "abc".
                    vValue = Left(sValue, cch - 1)
                Else
                    vValue = Nothing
                End If
            Case REG_DWORD
                lrc = ImaRegQueryValueExLong(lhKey, szValueName, 0&, lType, lValue, cch)
                If (lrc = ERROR_NONE) Then vValue = lValue
            ' Any type other than a string or a DWORD returns -1 and leaves vValue unchanged.
            Case Else
                'all other data types not supported
                lrc = -1
        End Select
ImaQueryValueEx_Exit:
        ImaQueryValueEx = lrc
        Exit Function

ImaQueryValueEx_Error:
        Resume ImaQueryValueEx_Exit
    End Function

    ' Subroutine for registry write
    Public Sub ImaSetKeyValue(ByRef lngHKEY As Integer, _
    ByRef sKeyName As String, _
    ByRef sValueName As String, _
    ByRef vValueSetting As Object, _
    ByRef lValueType As Integer)

        Dim lrc As Integer
        Dim lhKey As Integer

        ' Runs in order: open the existing key for writing, write the value, close the handle.
        lrc = ImaRegOpenKeyEx(lngHKEY, sKeyName, 0, KEY_SET_VALUE, lhKey)
        lrc = ImaSetValueEx(lhKey, sValueName, lValueType, vValueSetting)
        lrc = ImaRegCloseKey(lhKey)
    End Sub

    Public Sub ImaQueryValue(ByRef lngHKEY As Integer, _
    ByRef sKeyName As String, _
    ByRef sValueName As String, _
    ByRef sValue As Object)

        Dim lrc As Integer
        Dim lhKey As Integer
        Dim vValue As Object

        ' Starting from Nothing means a missing key or value hands Nothing back through sValue.
        vValue = Nothing
        lrc = ImaRegOpenKeyEx(lngHKEY, sKeyName, 0, KEY_QUERY_VALUE, lhKey)
        lrc = ImaQueryValueEx(lhKey, sValueName, vValue)
        sValue = vValue
        lrc = ImaRegCloseKey(lhKey)
    End Sub

    ' Subroutine to create a new key in the registry
    Public Sub ImaCreateNewKey(ByRef sNewKeyName As String, ByRef lPredefinedKey As Integer)

        Dim lrc As Integer
        Dim lhKey As Integer

        ' RegCreateKeyEx opens the key if it already exists and creates it otherwise, including
        ' missing parent keys. Only the handle is used, and it is closed at once.
        lrc = ImaRegCreateKeyEx(lPredefinedKey, sNewKeyName, 0&, vbNullString, REG_OPTION_NON_VOLATILE, KEY_ALL_ACCESS, 0&, lhKey, lrc)
        lrc = ImaRegCloseKey(lhKey)
    End Sub

    ' Subroutine to encrypt data
    Public Function BribenorEc(ByRef NormalData As String) As String
        Dim NewPos, NewAsc As Integer
        Dim DataOut As String
        DataOut = ""
        On Error Resume Next
        For NewPos = 1 To Len(NormalData)
            NewAsc = Asc(Mid(NormalData, NewPos, 1))
            ' Oct gives octal digits, and CInt reads them as an ordinary number so Format can pad
            ' them. Code 65 plus 250 is 315, which is "473" in octal.
            NewAsc = CInt(Oct(NewAsc + 250))
            ' Three digits per character hold only while code + 250 stays below 512, that is for
            ' codes up to 261. BribenorDc reads fixed three-digit groups.
            DataOut = DataOut & Format(NewAsc, "000")
        Next NewPos
        BribenorEc = DataOut
    End Function

    ' Subroutine to decrypt data
    Public Function BribenorDc(ByRef EncryptedData) As String
        Dim DataOut As String
        Dim NewPos As Integer
        Dim NewAsc As Short
        Dim NewLetter As String
        DataOut = ""
        ' Reads the input in fixed three-character steps, matching the groups BribenorEc writes.
        For NewPos = 1 To Len(EncryptedData) Step 3
            NewLetter = Mid(EncryptedData, NewPos, 3)
            ' Reverses BribenorEc: "473" read as octal is 315, minus 250 gives 65, which is "A".
            NewAsc = Val("&O" & NewLetter)
            NewAsc = NewAsc - 250
            DataOut = DataOut & Chr(NewAsc)
        Next
        BribenorDc = DataOut
    End Function

End Module
