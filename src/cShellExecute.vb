' Wraps the Windows shell launch APIs so callers can open folders, documents, programs, URLs and
' mail links, or print a document, and get back a status code. Every public method first clears
' the two tracked handle fields, then calls ShellExecute or ShellExecuteEx, and maps any return
' above 32 to seeNoError; otherwise the raw shell code is returned as the enum. Only
' LaunchDocument and LaunchProgram use ShellExecuteEx and keep the returned process handle, so
' StillExecuting can poll that launch. After any other method, StillExecuting reports False.
' Runtime errors are shown in a MsgBox and the method returns 0, which is the value of
' seeOUT_OF_MEMORY.
Imports System.Runtime.InteropServices

Class cShellExecute

    
    ''' <summary>
    ''' These flags are ORed into fMask by LaunchDocument and LaunchProgram. NOCLOSEPROCESS makes
    ''' the shell fill hProcess, and DOENVSUBST expands environment variables in the file and
    ''' directory strings.
    ''' </summary>
    Private Const SEE_MASK_NOCLOSEPROCESS As Short = &H40
    Private Const SEE_MASK_DOENVSUBST As Short = &H200
    ''' <summary>
    ''' Passed ByRef to ShellExecuteExA, so the field order and types must match the shell structure
    ''' exactly. cbSize is filled from Len of this structure before each call.
    ''' </summary>
    Private Structure SHELLEXECUTEINFO
        Public cbSize As Integer
        Public fMask As Integer
        Public hwnd As Integer
        Public lpVerb As String
        Public lpFile As String
        Public lpParameters As String
        Public lpDirectory As String
        Public nShow As Integer
        Public hInstApp As Integer
        Public lpIDList As Integer
        Public lpClass As String
        Public hkeyClass As Integer
        Public dwHotKey As Integer
        Public hIcon As Integer
        Public hProcess As Integer
    End Structure

    ''' <summary>
    ''' Holds hInstApp from the last ShellExecuteEx launch, or 0 after any ShellExecute-based call.
    ''' StillExecuting treats a nonzero value as the sign that a process may exist.
    ''' </summary>
    Private mlnghInstance As Integer
    Private mlnghProcess As Integer
    ''' <summary>
    ''' Success is reported as -1 because the shell signals success with any value above 32. Those
    ''' success values cannot share a single enum member, while failure codes are passed through
    ''' unchanged.
    ''' </summary>
    Public Enum EnumShellExecuteErrors
        seeNoError = -1
        seeOUT_OF_MEMORY = 0
        seeERROR_FILE_NOT_FOUND = 2
        seeERROR_PATH_NOT_FOUND = 3
        seeERROR_BAD_FORMAT = 11
        seeSE_ERR_ACCESSDENIED = 5
        seeSE_ERR_ASSOCINCOMPLETE = 27
        seeSE_ERR_DDEBUSY = 30
        seeSE_ERR_DDEFAIL = 29
        seeSE_ERR_DDETIMEOUT = 28
        seeSE_ERR_DLLNOTFOUND = 32
        seeSE_ERR_NOASSOC = 31
        seeSE_ERR_OOM = 8
        seeSE_ERR_SHARE = 26
    End Enum

    ''' <summary>
    ''' Each value is passed straight through as the shell show command. sesSW_MAXIMIZE and
    ''' sesSW_SHOWMAXIMIZED share the value 3.
    ''' </summary>
    Public Enum EnumShellExecuteShowStyles
        sesSW_HIDE = 0
        sesSW_MAXIMIZE = 3
        sesSW_MINIMIZE = 6
        sesSW_RESTORE = 9
        sesSW_SHOW = 5
        sesSW_SHOWDEFAULT = 10
        sesSW_SHOWMAXIMIZED = 3
        sesSW_SHOWMINIMIZED = 2
        sesSW_SHOWMINNOACTIVE = 7
        sesSW_SHOWNA = 8
        sesSW_SHOWNOACTIVATE = 4
        sesSW_SHOWNORMAL = 1
    End Enum

    ''' <summary>
    ''' Checks whether the process from the most recent LaunchDocument or LaunchProgram call is
    ''' still running, by reading its exit code.
    ''' </summary>
    Public ReadOnly Property StillExecuting() As Boolean
        Get
            On Error GoTo MyError
            Dim llngWait As Integer
            Dim llngExitCode As Integer
            Const lcSTILL_EXECUTING = 259
            Dim fResult As Boolean
            ' A failed ShellExecuteEx launch also stores a nonzero code here, for example 2. In
            ' that case hProcess is usually 0, GetExitCodeProcess returns zero, and the result
            ' falls to False.
            If mlnghInstance <> 0 Then
                llngWait = GetExitCodeProcess(mlnghProcess, llngExitCode)
                If llngWait > 0 Then
                    ' The exit code equals 259 while the process runs, giving True. A process that
                    ' ended with exit code 0 gives False.
                    fResult = (llngExitCode = lcSTILL_EXECUTING)
                Else
                    fResult = False
                End If
            Else
                fResult = False
            End If
MyExit:
            StillExecuting = fResult
            Exit Property

MyError:
            MsgBox("Error: " & Err.Number & ". " & Err.Description, , "StillExecuting")
            Resume MyExit

        End Get
    End Property

    ''' <summary>
    ''' The ANSI entry points are used, so string arguments are marshalled as ANSI.
    ''' </summary>
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
    Private Declare Sub ShellExecuteEx Lib "shell32.dll" Alias "ShellExecuteExA" (ByRef lpExecInfo As SHELLEXECUTEINFO)
    Private Declare Function GetExitCodeProcess Lib "kernel32" (ByVal hProcess As Integer, ByRef lpExitCode As Integer) As Integer
    Private Declare Function OpenProcess Lib "kernel32" (ByVal dwDesiredAccess As Integer, ByVal bInheritHandle As Integer, ByVal dwProcessId As Integer) As Integer

    Public Function Explore(ByRef lnghWnd As Integer, ByRef strFolder As String, Optional ByRef eShowStyle As EnumShellExecuteShowStyles = EnumShellExecuteShowStyles.sesSW_SHOWDEFAULT) As EnumShellExecuteErrors
        On Error GoTo MyError
        Dim llngRet As Integer
        ' Clearing both fields makes StillExecuting return False after this call, because
        ' ShellExecute gives back no process handle.
        mlnghInstance = 0
        mlnghProcess = 0
        llngRet = ShellExecute(lnghWnd, "explore", strFolder, vbNullString, vbNullString, eShowStyle)
        ' A return of 42 yields seeNoError. A return of 2 is returned as seeERROR_FILE_NOT_FOUND.
        If llngRet > 32 Then
            Explore = EnumShellExecuteErrors.seeNoError
        Else
            ' The raw code is converted to the enum even when no named member matches it.
            Explore = llngRet
        End If
MyExit:
        Exit Function

' Explore has not been assigned when the handler runs, so the caller receives 0.
MyError:
        MsgBox("Error: " & Err.Number & ". " & Err.Description, , "Explore")
        Resume MyExit

    End Function


    ''' <summary>
    ''' Opens a document with the Open verb through ShellExecuteEx and keeps its process handle for
    ''' StillExecuting. The start folder is passed as the working directory.
    ''' </summary>
    Public Function LaunchDocument(ByRef lnghWnd As Integer, ByRef strDocument As String, ByRef strStartIn As String, Optional ByRef eShowStyle As EnumShellExecuteShowStyles = EnumShellExecuteShowStyles.sesSW_SHOWDEFAULT) As EnumShellExecuteErrors
        On Error GoTo MyError
        Dim llngRet As Integer
        Dim typSEI As SHELLEXECUTEINFO
        mlnghInstance = 0
        mlnghProcess = 0
        With typSEI
            .cbSize = Len(typSEI)
            .fMask = SEE_MASK_NOCLOSEPROCESS Or SEE_MASK_DOENVSUBST
            .hwnd = lnghWnd
            .lpVerb = "Open"
            .lpFile = strDocument
            .lpParameters = ""
            .lpDirectory = strStartIn
            .nShow = eShowStyle
            ShellExecuteEx(typSEI)
            ' hInstApp carries the same above-32 success or error code that ShellExecute would
            ' return.
            llngRet = .hInstApp
        End With
        If llngRet > 32 Then
            LaunchDocument = EnumShellExecuteErrors.seeNoError
        Else
            LaunchDocument = llngRet
        End If
        ' Both values are stored whether the launch succeeded or failed. This is why
        ' StillExecuting can see a nonzero instance with no process.
        mlnghInstance = llngRet
        mlnghProcess = typSEI.hProcess
MyExit:
        Exit Function

MyError:
        MsgBox("Error: " & Err.Number & ". " & Err.Description, , "LaunchDocument")
        Resume MyExit

    End Function

    Public Function LaunchEmail(ByRef lnghWnd As Integer, ByRef strAddress As String, Optional ByRef eShowStyle As EnumShellExecuteShowStyles = EnumShellExecuteShowStyles.sesSW_SHOWDEFAULT) As EnumShellExecuteErrors
        On Error GoTo MyError
        Dim llngRet As Integer
        mlnghInstance = 0
        mlnghProcess = 0
        ' A null verb makes the shell use the default action for the mailto link. For example,
        ' strAddress "a@b" becomes "mailto:a@b".
        llngRet = ShellExecute(lnghWnd, vbNullString, "mailto:" & strAddress, vbNullString, vbNullString, eShowStyle)
        If llngRet > 32 Then
            LaunchEmail = EnumShellExecuteErrors.seeNoError
        Else
            LaunchEmail = llngRet
        End If
MyExit:
        Exit Function

MyError:
        MsgBox("Error: " & Err.Number & ". " & Err.Description, , "LaunchEmail")
        Resume MyExit

    End Function

    Public Function LaunchFolder(ByRef lnghWnd As Integer, ByRef strFolder As String, Optional ByRef eShowStyle As EnumShellExecuteShowStyles = EnumShellExecuteShowStyles.sesSW_SHOWDEFAULT) As EnumShellExecuteErrors
        On Error GoTo MyError
        Dim llngRet As Integer
        mlnghInstance = 0
        mlnghProcess = 0
        ' Uses the open verb, unlike Explore, which passes the explore verb for the same folder
        ' argument.
        llngRet = ShellExecute(lnghWnd, "open", strFolder, vbNullString, vbNullString, eShowStyle)
        If llngRet > 32 Then
            LaunchFolder = EnumShellExecuteErrors.seeNoError
        Else
            LaunchFolder = llngRet
        End If
MyExit:
        Exit Function

MyError:
        MsgBox("Error: " & Err.Number & ". " & Err.Description, , "LaunchFolder")
        Resume MyExit

    End Function

    ''' <summary>
    ''' Works like LaunchDocument but also passes command-line parameters. The optional strings
    ''' default to vbNullString, which is marshalled as a null pointer.
    ''' </summary>
    Public Function LaunchProgram(ByRef lnghWnd As Integer, ByRef strProgram As String, Optional ByRef strParameters As String = vbNullString, Optional ByRef strStartIn As String = vbNullString, Optional ByRef eShowStyle As EnumShellExecuteShowStyles = EnumShellExecuteShowStyles.sesSW_SHOWDEFAULT) As EnumShellExecuteErrors
        On Error GoTo MyError
        Dim llngRet As Integer
        Dim typSEI As SHELLEXECUTEINFO
        mlnghInstance = 0
        mlnghProcess = 0
        With typSEI
            .cbSize = Len(typSEI)
            .fMask = SEE_MASK_NOCLOSEPROCESS Or SEE_MASK_DOENVSUBST
            .hwnd = lnghWnd
            .lpVerb = "Open"
            .lpFile = strProgram
            .lpParameters = strParameters
            .lpDirectory = strStartIn
            .nShow = eShowStyle
            ShellExecuteEx(typSEI)
            llngRet = .hInstApp
        End With
        If llngRet > 32 Then
            LaunchProgram = EnumShellExecuteErrors.seeNoError
        Else
            LaunchProgram = llngRet
        End If
        ' The instance code and process handle are kept so a caller can poll StillExecuting after
        ' launching.
        mlnghInstance = llngRet
        mlnghProcess = typSEI.hProcess
MyExit:
        Exit Function

MyError:
        MsgBox("Error: " & Err.Number & ". " & Err.Description, , "LaunchProgram")
        Resume MyExit

    End Function

    Public Function LaunchURL(ByRef lnghWnd As Integer, ByRef strURL As String, Optional ByRef eShowStyle As EnumShellExecuteShowStyles = EnumShellExecuteShowStyles.sesSW_SHOWDEFAULT) As EnumShellExecuteErrors
        On Error GoTo MyError
        Dim llngRet As Integer
        mlnghInstance = 0
        mlnghProcess = 0
        ' The URL is passed unchanged with a null verb, so the shell picks the handler registered
        ' for its scheme.
        llngRet = ShellExecute(lnghWnd, vbNullString, strURL, vbNullString, vbNullString, eShowStyle)
        If llngRet > 32 Then
            LaunchURL = EnumShellExecuteErrors.seeNoError
        Else
            LaunchURL = llngRet
        End If
MyExit:
        Exit Function

MyError:
        MsgBox("Error: " & Err.Number & ". " & Err.Description, , "LaunchURL")
        Resume MyExit

    End Function


    Public Function PrintDocument(ByRef lnghWnd As Integer, ByRef strDocument As String) As EnumShellExecuteErrors
        On Error GoTo MyError
        Dim llngRet As Integer
        mlnghInstance = 0
        mlnghProcess = 0
        ' Uses the print verb with show command 0, the same value as sesSW_HIDE, so no show style
        ' is taken from the caller.
        llngRet = ShellExecute(lnghWnd, "print", strDocument, vbNullString, vbNullString, 0)
        If llngRet > 32 Then
            PrintDocument = EnumShellExecuteErrors.seeNoError
        Else
            PrintDocument = llngRet
        End If
MyExit:
        Exit Function

MyError:
        MsgBox("Error: " & Err.Number & ". " & Err.Description, , "PrintDocument")
        Resume MyExit

    End Function

End Class
