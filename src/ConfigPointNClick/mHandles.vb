' Uses user32 calls to get the name of the process that owns the foreground window and to find the
' top-level windows of a process. GetOpenWindowsFromPID clears the shared dictionary, stores the
' target process id in module state, and has EnumWindows call enumWindowsInternal for each
' top-level window, which records the titled windows of that process. GetHandleByName builds on
' this by picking a process by name and matching a window title. Each call refills and returns the
' same dictionary instance, so one search must finish before the next one starts.
Option Strict On
Option Explicit On

Imports System.Runtime.InteropServices
Imports System.Text

Module mHandles
    '
    ' This module imports functions from the native code API user32 to manipulate Windows
    '
    Private Declare Function GetParent Lib "user32.dll" (ByVal hWnd As Integer) As Integer
    Private Declare Function GetForegroundWindow Lib "user32.dll" () As IntPtr
    Private Declare Function GetShellWindow Lib "USER32.DLL" () As IntPtr

    ''' <summary>
    ''' Read once when the module is first used, so that the enumeration callback can skip the
    ''' desktop shell window.
    ''' </summary>
    Private hShellWindow As IntPtr = GetShellWindow()

    ' Gets the name of the foreground window process
    Public Function ForegroundWindow() As String
        ' Get the process name for the window that has the focus 
        Dim handleWnd As IntPtr = GetForegroundWindow()
        If handleWnd.Equals(IntPtr.Zero) = False Then
            ' Get the title
            Dim length As Integer = GetWindowTextLength(handleWnd)
            Dim sb As New StringBuilder(" ", length + 1)
            If length > 0 Then ' got a title
                GetWindowTextW(handleWnd, sb, sb.Capacity) ' get the title text
            End If
            Dim processID As Integer = 0
            ' The process id comes back through the ByRef argument. The window's title is read
            ' above, but the name returned comes only from the owning process.
            GetWindowThreadProcessId(handleWnd, processID)
            Dim fgProcess As Process = Process.GetProcessById(processID)
            Return fgProcess.ProcessName
        End If
        ' An empty string means no window had the focus.
        Return ""
    End Function
    <DllImport("user32.dll", CharSet:=CharSet.Unicode)> _
    Private Function GetWindowTextW(ByVal hWnd As IntPtr, ByVal lpString As StringBuilder, ByVal nMaxCount As Integer) As Integer
    End Function


    <DllImport("USER32.DLL", CharSet:=CharSet.Unicode)> _
    Private Function GetWindowTextLength(ByVal hWnd As IntPtr) As Integer
    End Function
    <DllImport("user32.dll", SetLastError:=True)> _
    Private Function GetWindowThreadProcessId(ByVal hWnd As IntPtr, ByRef lpdwProcessId As Integer) As UInteger
    End Function
    <DllImport("USER32.DLL", CharSet:=CharSet.Unicode)> _
    Private Function IsWindowVisible(ByVal hWnd As IntPtr) As Boolean
    End Function

    <DllImport("USER32.DLL", CharSet:=CharSet.Unicode)> _
    Private Function EnumWindows(ByVal enumFunc As EnumWindowsProc, ByVal lParam As Integer) As Boolean
    End Function
    Private Delegate Function EnumWindowsProc(ByVal hWnd As IntPtr, ByVal lParam As Integer) As Boolean

    ' Get the dictionary of window handles mapped to the window text for a given process
    Public dictWindows As New Dictionary(Of IntPtr, String)
    Private currentProcessID As Integer
    ''' <summary>
    ''' For example, "Book1 - Microsoft Excel" has " - " at 6 and " Microsoft " at 8, so the text
    ''' through the dash is dropped, giving "Microsoft Excel". "Notes - Editor" has no app marker,
    ''' so it gives "Notes". A title starting with "Microsoft" has no leading space before that
    ''' word, so it takes the same path and keeps the part before the dash.
    ''' </summary>
    Private Function getTaskName(ByVal title As String) As String
        ' Extract the task name from the window title
        Dim taskName As String = title
        Dim pos As Integer = InStr(taskName, " - ")
        If pos <> 0 Then
            Dim pos2 As Integer = InStr(taskName, " Microsoft ")
            If pos2 = 0 Then pos2 = InStr(taskName, " Outlook Express ")
            'not all apps include 'Microsoft' in their name...
            If pos2 <> 0 Then
                If pos < pos2 Then
                    Do Until pos = 0 ' Loop back to check for next dash
                        taskName = Right(taskName, Len(taskName) - pos - 2)
                        pos = InStr(taskName, " - ")
                        ' A second dash ends the name. For example, "A - Microsoft Word - B"
                        ' becomes "Microsoft Word".
                        If pos > 0 Then
                            taskName = Left(taskName, pos - 1)
                            Exit Do
                        End If
                    Loop ' Until pos = 0
                End If
            Else
                taskName = Left(taskName, pos - 1)
            End If
        End If
        pos = InStr(taskName, " [")
        If pos = 0 Then pos = InStr(taskName, " (")
        ' Bracketed or parenthesised suffixes are cut after the dash handling, so "Sheet
        ' [Read-Only]" becomes "Sheet".
        If pos <> 0 Then taskName = Left(taskName, pos - 1) ' Needed for Excel and Project among others
        Return taskName
    End Function
    ' API: Get windows (not child windows) in a process
    Public Function GetOpenWindowsFromPID(ByVal processID As Integer) As System.Collections.IDictionary
        dictWindows.Clear()
        currentProcessID = processID

        EnumWindows(AddressOf enumWindowsInternal, 0)

        Return dictWindows
    End Function
    ''' <summary>
    ''' Returning True keeps EnumWindows going. Shell and untitled windows are skipped, so they
    ''' never show up in the dictionary.
    ''' </summary>
    Private Function enumWindowsInternal(ByVal hWnd As IntPtr, ByVal lParam As Integer) As Boolean
        If hWnd = hShellWindow Then Return True
        Dim pid As Integer
        Dim length As Integer = GetWindowTextLength(hWnd)
        If length = 0 Then Return True
        GetWindowThreadProcessId(hWnd, pid)

        If pid = currentProcessID Then
            Dim builder As New StringBuilder(length)
            ' The count passed in is length + 1, which leaves room for the terminating null.
            GetWindowTextW(hWnd, builder, length + 1)
            dictWindows.Add(hWnd, builder.ToString())
        End If

        Return True
    End Function
    Public Function GetHandleByName(ByVal name As String, ByVal windowTitle As String) As IntPtr
        Dim processes() As Process = Process.GetProcessesByName(name)
        GetHandleByName = IntPtr.Zero
        Dim p As Integer
        If processes IsNot Nothing And processes.Length > 0 Then
            Dim window As IntPtr
            ' Only the first process returned for the name is searched.
            p = processes(0).Id
            If p = 0 Then
                GetHandleByName = IntPtr.Zero
                Exit Function
            End If
            Dim windows As System.Collections.IDictionary
            windows = GetOpenWindowsFromPID(processes(0).Id)
            ' The title must match exactly. If several windows match, the last one enumerated
            ' wins. If none match, the result stays IntPtr.Zero.
            For Each w As System.Collections.DictionaryEntry In windows
                If w.Value.ToString() = windowTitle Then
                    window = CType(w.Key, IntPtr)
                End If
            Next
            GetHandleByName = window
        End If
        Return GetHandleByName
    End Function
  
End Module
