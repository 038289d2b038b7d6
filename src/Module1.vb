Module Module1

    ' Win32 API calls used by this Module
    Public Declare Function RegCloseKey Lib "advapi32.dll" (ByVal hKey As Int32) As Int32
    Public Declare Function RegCreateKeyEx Lib "advapi32.dll" Alias "RegCreateKeyExA" (ByVal hKey As Int32, ByVal lpSubKey As String, ByVal Reserved As Int32, ByVal lpClass As String, ByVal dwOptions As Int32, ByVal samDesired As Int32, ByVal lpSecurityAttributes As Int32, ByRef phkResult As Int32, ByRef lpdwDisposition As Int32) As Int32
    Public Declare Function RegOpenKeyEx Lib "advapi32.dll" Alias "RegOpenKeyExA" (ByVal hKey As Int32, ByVal lpSubKey As String, ByVal ulOptions As Int32, ByVal samDesired As Int32, ByRef phkResult As Int32) As Int32
    Public Declare Function RegQueryValueExString Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hKey As Int32, ByVal lpValueName As String, ByVal lpReserved As Int32, ByRef lpType As Int32, ByVal lpData As String, ByRef lpcbData As Int32) As Int32
    Public Declare Function RegDeleteKey Lib "advapi32.dll" Alias "RegDeleteKeyA" (ByVal hKey As Int32, ByVal lpSubKey As String) As Int32
    Public Declare Function RegQueryValueExLong Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hKey As Int32, ByVal lpValueName As String, ByVal lpReserved As Int32, ByRef lpType As Int32, ByRef lpData As Int32, ByRef lpcbData As Int32) As Int32
    Public Declare Function RegQueryValueExNULL Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hKey As Int32, ByVal lpValueName As String, ByVal lpReserved As Int32, ByRef lpType As Int32, ByVal lpData As Int32, ByRef lpcbData As Int32) As Int32
    Public Declare Function RegSetValueExString Lib "advapi32.dll" Alias "RegSetValueExA" (ByVal hKey As Int32, ByVal lpValueName As String, ByVal Reserved As Int32, ByVal dwType As Int32, ByVal lpValue As String, ByVal cbData As Int32) As Int32
    Public Declare Function RegSetValueExLong Lib "advapi32.dll" Alias "RegSetValueExA" (ByVal hKey As Int32, ByVal lpValueName As String, ByVal Reserved As Int32, ByVal dwType As Int32, ByRef lpValue As Int32, ByVal cbData As Int32) As Int32
    Public Declare Function RegDeleteValue Lib "advapi32.dll" Alias "RegDeleteValueA" (ByVal hKey As Int32, ByVal lpValueName As String) As Int32

    ' Constants used with RegCreateKeyEx
    Public Const REG_OPTION_NON_VOLATILE As Short = 0       ' Hive is saved to disk
    Public Const REG_DWORD = 4                     ' 32 Bit Number
    Public Const REG_SZ = 1                        ' String
    Public Const KEY_ALL_ACCESS As Short = 63               ' Unrestricted access to key
    Public Const HKEY_CURRENT_USER = &H80000001    ' HKey_Current_User key
    Public Const HKEY_LOCAL_MACHINE = &H80000002   ' HKey_Local_Machine key
    Public Const HKEY_CLASSES_ROOT = &H80000000    ' HKey_Classes_Root key
    Public Const HKEY_USERS = &H80000003           ' HKey_Users key

    ' Constants returned by Regxxxx functions
    Public Const ERROR_BADDB As Short = 1   ' The configuration registry database is corrupt.
    Public Const ERROR_BADKEY As Short = 2  ' The specified key is syntactically incorrect.
    Public Const ERROR_CANTOPEN As Short = 3        ' The Windows 95 Registry cannot be opened.
    Public Const ERROR_CANTREAD As Short = 4        ' The key cannot be read.
    Public Const ERROR_CANTWRITE As Short = 5       ' The key cannot be written to.
    Public Const ERROR_OUTOFMEMORY As Short = 6     ' Memory cannot be allocated for system data.
    Public Const ERROR_INVALID_PARAMETER As Short = 7       ' One of the parameters passed in was invalid.
    Public Const ERROR_ACCESS_DENIED As Short = 8   ' The key could not be created.
    Public Const ERROR_INVALID_PARAMETERS As Short = 87     ' One of the parameters passed in was invalid.
    Public Const ERROR_NO_MORE_ITEMS As Short = 259 ' The system could not find the requested subkey.
    Public Const ERROR_NONE As Short = 0

    Public Declare Function ExitWindowsEx Lib "user32" (ByVal dwOptions As Integer, ByVal dwReserved As Integer) As Integer
    Public Declare Function GetLastError Lib "kernel32" () As Integer
    Public Declare Function GetVersion Lib "kernel32" () As Integer
    Public Declare Function GetCurrentProcess Lib "kernel32" () As Integer
    Public Declare Function OpenProcessToken Lib "advapi32" (ByVal ProcessHandle As Integer, ByVal DesiredAccess As Integer, ByRef TokenHandle As Integer) As Integer
    Public Declare Function LookupPrivilegeValue Lib "advapi32" Alias "LookupPrivilegeValueA" (ByVal lpSystemName As String, ByVal lpName As String, ByRef lpLuid As LUID) As Integer
    Public Declare Function AdjustTokenPrivileges Lib "advapi32" (ByVal TokenHandle As Integer, ByVal DisableAllPrivileges As Integer, ByRef NewState As TOKEN_PRIVILEGES, ByVal BufferLength As Integer, ByRef PreviousState As TOKEN_PRIVILEGES, ByRef ReturnLength As Integer) As Integer
    Public Declare Sub SetLastError Lib "kernel32" (ByVal dwErrCode As Integer)
    Public Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Integer) As Integer

    Public Const EWX_LogOff = 0
    Public Const EWX_SHUTDOWN = &H1
    Public Const EWX_REBOOT = &H2
    Public Const EWX_FORCE = &H4
    Public Const EWX_POWEROFF = &H8

    Public Structure LUID
        Public UsedPart As Integer
        Public IgnoredForNowHigh32BitPart As Integer
    End Structure

    Public Structure LUID_AND_ATTRIBUTES
        Public TheLuid As LUID
        Public Attributes As Integer
    End Structure

    Public Structure TOKEN_PRIVILEGES
        Public PrivilegeCount As Integer
        Public TheLuid As LUID
        Public Attributes As Integer
    End Structure

    Public Structure NOTIFYICONDATA
        Dim cbSize As Integer
        Dim hwnd As Integer
        Dim uId As Integer
        Dim uFlags As Integer
        Dim uCallBackMessage As Integer
        Dim hIcon As Integer
        <VBFixedString(64), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=64)> Public szTip() As Char
    End Structure

    Public Const mlngWindows95 As Short = 0
    Public Const mlngWindowsNT As Short = 1

    Public glngWhichWindows32 As Integer

    'Vb wrapper functions:
    Sub AdjustToken()
        Dim hdlProcessHandle As Integer
        Dim hdlTokenHandle As Integer
        Dim tokPrivs As TOKEN_PRIVILEGES
        Dim tokPrivsPrevious As TOKEN_PRIVILEGES
        Dim lngBufferNeeded As Integer
        Dim lpLuid As LUID

        SetLastError(0)
        hdlProcessHandle = GetCurrentProcess()
        If GetLastError() Then MsgBox("GetCurrentProcess error==" & GetLastError())
        OpenProcessToken(hdlProcessHandle, (&H20 Or &H8), hdlTokenHandle)
        If GetLastError() Then MsgBox("OpenProcessToken error==" & GetLastError())

        'lpSystemName:  Name of the system on which to perform the lookup.
        'In Windows NT, the computer name of the computer on which the lookup should be performed. To find the computer name, in Control Panel, double-click System, click the Identification tab, and then look for the text following Full Computer Name.
        'If a null value is passed as the lpSystemName, the lookup is performed on the local computer using the credentials of the currently logged-on user.
        'In Windows 95 and Windows 98, this parameter is ignored.
        LookupPrivilegeValue("", "SeShutdownPrivilege", lpLuid)
        If GetLastError() Then MsgBox("LookupPrivilegeValue error==" & GetLastError())
        tokPrivs.PrivilegeCount = 1
        tokPrivs.TheLuid = lpLuid
        tokPrivs.Attributes = 2
        AdjustTokenPrivileges(hdlTokenHandle, 0, tokPrivs, Len(tokPrivsPrevious), tokPrivsPrevious, lngBufferNeeded)
        If GetLastError() Then MsgBox("AdjustTokenPrivileges error==" & GetLastError())
        CloseHandle(hdlTokenHandle)
    End Sub

    Sub ForceShutdown()
        If Module1.glngWhichWindows32 = Module1.mlngWindowsNT Then
            Module1.AdjustToken()
        End If
        Module1.ExitWindowsEx(EWX_FORCE Or EWX_POWEROFF, &HFFFFFFFF)  'uFlags, debuggerReserved)
    End Sub


    Sub ForceRestart()
        If Module1.glngWhichWindows32 = Module1.mlngWindowsNT Then
            Module1.AdjustToken()
        End If
        Module1.ExitWindowsEx(EWX_FORCE Or EWX_REBOOT, &HFFFFFFFF)             'uFlags, debuggerReserved)
    End Sub

    Public Sub codeit(ByRef Password As String, ByRef Action As String)
        'This is the module for coding and decoding
        'Password ?    The String that is being changed
        'Action   ?    "Code" to code a string. "Decode" to decode a string.

        Dim strChar As String
        Dim strRet As String
        Dim intLen As Object
        Dim intCurrent As Object
        Dim intBegin As Object
        Dim intEnd As Object
        Dim varChar As Object

        intLen = Len(Password)
        If intLen = 0 Then
            Password = ""
            GoTo lExitPt
        End If
        Dim strArray(intLen) As Object
        intCurrent = 1

        If Action = "Code" Then
            While intCurrent < intLen + 1
                strArray(intCurrent) = Mid(Password, CInt(intCurrent), 1)
                strArray(intCurrent) = Asc(strArray(intCurrent))
                intCurrent = intCurrent + 1
            End While
            intCurrent = 1
            Password = ""
            While intCurrent < intLen + 1
                strRet = CStr(strArray(intCurrent))
                strChar = Chr(13)
                Password = CStr(Password) & strRet & strChar
                intCurrent = intCurrent + 1
            End While

        ElseIf Action = "Decode" Then
            intCurrent = 1
            intBegin = 1
            intEnd = 1
            While 1 = 1
                varChar = Mid(CStr(Password), CInt(intEnd), 1)
                intEnd = intEnd + 1
                If varChar <> Chr(13) Then

                Else
                    intEnd = intEnd - 1
                    strArray(intCurrent) = Mid(CStr(Password), CInt(intBegin), CInt(intEnd - intBegin))
                    strArray(intCurrent) = Chr(strArray(intCurrent))
                    intCurrent = intCurrent + 1
                    intEnd = intEnd + 1
                    intBegin = intEnd
                    If intEnd > intLen Then Exit While
                End If

            End While

            Password = ""
            intEnd = 1
            While intEnd < intCurrent
                Password = CStr(Password) + strArray(intEnd)
                intEnd = intEnd + 1
            End While
        Else
            MsgBox("Action Not Recognised", MsgBoxStyle.Critical, "Brinevia Auto Shut Down")
        End If
lExitPt:
        Exit Sub

    End Sub

    Public Sub KeyMan(ByRef Key As String, ByRef Action As String)

        'Key?   String variable that must be 15 digits long. This is the registration
        'Action?"Generate" Creates new Random License Number
        '       "Check" Checks the current license version

        On Error GoTo L1

        Dim strChar As String
        Dim intAddNum As Short
        Dim intKeyState As Short
        Dim curCipherKey As Object
        Dim lngCipherKey As Long

        Dim strRet As String

        strRet = ""
        intAddNum = &H0s
        If Action = "Generate" Then
            intKeyState = &H1s
            Do Until intKeyState > &HFs
                Randomize()
                strRet = strRet & Int(Rnd() * &HAs + &H0s)

                intKeyState = intKeyState + &H1s
            Loop
            Key = strRet
        ElseIf Action = "Check" Then
            lngCipherKey = 0
            lngCipherKey = 1
            lngCipherKey = Key
            lngCipherKey = &H0s

            If Len(Key) <> &HFs Then
                MsgBox("Invalid Registration Number", MsgBoxStyle.OkOnly, vbNullString)
                Key = ""
            Else
                intKeyState = &H1s
                Do Until intKeyState > &HFs
                    strChar = Mid(Key + intAddNum, intKeyState, 1)
                    intAddNum = Int((CDbl(strChar) * &H8s + &H2Fs) / &H8s)
                    If intAddNum > &HAs Then strChar = intAddNum - &HAs
                    strRet = strRet & intAddNum
                    intKeyState = intKeyState + &H1s
                Loop
                Key = strRet
            End If
        Else
            MsgBox("Action not recognised", MsgBoxStyle.OkOnly, vbNullString)
        End If

lExitPt:
        Exit Sub
L1:
        If Err.Number = &HDs Then
            curCipherKey = Key + intAddNum
            strChar = Mid(Key + intAddNum, intKeyState - (intKeyState - Len(curCipherKey)), 1)
            Resume
        Else
            MsgBox("An unknown error has occured.", MsgBoxStyle.OkOnly, vbNullString)
        End If
    End Sub


End Module
