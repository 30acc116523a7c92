Option Strict Off
Option Explicit On

Module mHandles
    ' Gets the window handle of a process based upon the name of the process
    ' and the name of the window.

    Private Delegate Function EnumWindowsProc(ByVal hWnd As IntPtr, ByVal lParam As Int32) As Boolean 'Delegate for the EnumWindows callback function
    Private Declare Function GetParent Lib "user32.dll" Alias "GetParent" (ByVal hWnd As Integer) As Integer
    Private Declare Function GetForegroundWindow Lib "user32.dll" Alias "GetForegroundWindow" () As IntPtr
    Private Declare Function GetShellWindow Lib "USER32.DLL" () As IntPtr
    Private Declare Function GetWindowTextW Lib "user32.dll" (<System.Runtime.InteropServices.[In]()> ByVal hWnd As IntPtr, <System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal lpString As System.Text.StringBuilder, ByVal nMaxCount As Integer) As Integer
    Private Declare Function GetWindowTextLength Lib "USER32.DLL" Alias "GetWindowTextLength" (ByVal hWnd As IntPtr) As Integer
    Private Declare Function GetWindowThreadProcessId Lib "user32.dll" (ByVal hWnd As System.IntPtr, <System.Runtime.InteropServices.Out()> ByRef lpdwProcessId As Integer) As UInteger
    Private Declare Function IsWindowVisible Lib "USER32.DLL" Alias "IsWindowVisible" (ByVal hWnd As IntPtr) As Boolean
    Private Declare Function EnumWindows Lib "USER32.DLL" (ByVal enumFunc As EnumWindowsProc, ByVal lParam As Integer) As Boolean

    Private currentProcessID As Integer
    ''' <summary>
    ''' The shell window handle is read once, when the module first loads.
    ''' </summary>
    Private hShellWindow As IntPtr = GetShellWindow()

    'interface between the callback and its caller
    Public dictWindows As New Dictionary(Of IntPtr, String)

    Function ForegroundWindow() As String
        Dim hWnd As IntPtr = GetForegroundWindow()
        If hWnd.Equals(IntPtr.Zero) Then Return ""
        Dim length As Integer = GetWindowTextLength(hWnd)
        ' The extra character leaves room for the terminating null.
        Dim sb As New System.Text.StringBuilder(" ", length + 1)
        If length > 0 Then GetWindowTextW(hWnd, sb, sb.Capacity)

        Dim windowPID As Integer = 0
        GetWindowThreadProcessId(hWnd, windowPID)

        ' GetProcessById throws if that process has exited since its window was found.
        Dim pr As Process = Process.GetProcessById(windowPID)
        Return pr.ProcessName
    End Function


    ' Takes a window title and shortens it to remove unnecessary
    ' information.
    ' Strips off all text after first hyphen.
    Private Function getTaskName(ByVal title As String) As String
        Dim s As String
        Dim iFindEdge As Integer

        s = title
        ' Find the first "-" and anything after it (we want everything before it).
        iFindEdge = InStr(s, " - ")
        ' InStr is 1-based and returns 0 when there is no match.
        If iFindEdge Then
            Dim iFindApp As Integer
            iFindApp = InStr(s, " Microsoft ")
            ' Special exit for Outlook (it doesn't look like the others.)
            If iFindApp = 0 Then iFindApp = InStr(s, " Outlook Express ")
            If iFindApp Then
                If iFindEdge < iFindApp Then
                    Do While iFindEdge
                        ' This drops everything up to and including the first " - ", so "Inbox -
                        ' Microsoft Outlook" becomes "Microsoft Outlook", and "Doc - Notepad"
                        ' becomes "Doc" below.
                        s = Right(s, Len(s) - iFindEdge - 2)
                        iFindEdge = InStr(s, " - ")
                        If iFindEdge > 0 Then
                            s = Left(s, iFindEdge - 1)
                            Exit Do
                        End If
                    Loop
                End If
            Else
                s = Left(s, iFindEdge - 1)
            End If
        End If
        ' Look for the first "[" or "(" and grab everything before it (usually XL)
        iFindEdge = InStr(s, " [")
        ' "Book1 (Read-Only)" becomes "Book1".
        If iFindEdge = 0 Then iFindEdge = InStr(s, " (")
        If iFindEdge Then s = Left(s, iFindEdge - 1)

        Return s
    End Function


    ' Collects the titled windows of the given process.

    Public Function GetOpenWindowsFromPID(ByVal processID As Integer) As System.Collections.IDictionary

        'prepare for a new search
        dictWindows.Clear()
        ' The search state and its result dictionary are module-wide, so each call clears the
        ' dictionary returned by the call before it.
        currentProcessID = processID

        'initiate the search
        'callback subroutine will add to the dictWindows object
        EnumWindows(AddressOf enumWindowsInternal, Nothing)

        'pass the results back...
        Return dictWindows
    End Function


    ' Gets the window handle of a process based upon the name of the process
    ' and the name of the window.
    Public Function GetHandleByName(ByVal name As String, ByVal windowTitle As String) As IntPtr
        GetHandleByName = IntPtr.Zero

        Dim processes As Process() = Process.GetProcessesByName(name)
        If (Not processes Is Nothing) And processes.Length > 0 Then
            Dim processID As Integer
            ' Only the first process with this name is searched.
            processID = processes(0).Id
            If processID = 0 Then
                GetHandleByName = IntPtr.Zero
                Exit Function
            End If

            Dim windows As System.Collections.IDictionary = GetOpenWindowsFromPID(processes(0).Id)

            For Each dictEntry As System.Collections.DictionaryEntry In windows
                ' If several windows carry the same title, the last one listed wins, and
                ' IntPtr.Zero means no match was found.
                If dictEntry.Value.ToString = windowTitle Then GetHandleByName = CType(dictEntry.Key, System.IntPtr)
            Next

        End If
        Return GetHandleByName
    End Function


    ' Enumeration callout function that searches for windows with a process similar 
    ' to the caller.
    ' Parameters:  hwnd: the handle of the window in the current enumeration iteration.
    '              lparam: in this case, unused.  Here for compatibility with EnumWindows API call.
    ' Returns:  True to continue the iteration.
    Private Function enumWindowsInternal(ByVal hWnd As IntPtr, ByVal lParam As Int32) As Boolean
        If hWnd = hShellWindow Then Return True 'ignore it and move on...

        Dim windowPID As Integer

        Dim length As Integer = GetWindowTextLength(hWnd)
        ' Windows without a title are skipped, so they can never be matched by name.
        If length = 0 Then Return True 'no use searching windows with no title...

        GetWindowThreadProcessId(hWnd, windowPID)

        If windowPID <> currentProcessID Then Return True 'keep searching...

        'Get the window title
        Dim sb As New System.Text.StringBuilder(length)
        GetWindowTextW(hWnd, sb, length + 1)

        ' EnumWindows lists each top-level window once, and the dictionary is cleared before each
        ' search, so Add never meets a duplicate key.
        dictWindows.Add(hWnd, sb.ToString)

        ' Returning False would end the enumeration early.
        Return True 'move on

    End Function

End Module
