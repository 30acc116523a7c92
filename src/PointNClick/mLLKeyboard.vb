' Installs a system-wide low-level keyboard hook that watches F1 to F12 presses and checks each
' against the ShortCuts table, together with the Ctrl, Shift and Alt state. HookKeyboard must run
' first to register KeyboardHookProc. UnHookKeyboard removes it and clears hKeyboardHook so it can
' be installed again. A matched shortcut is swallowed, its index is left in KBCommand, and the
' work is deferred by starting frmcaller's tmrKeyHook instead of being done inside the callback.
Option Strict Off
Option Explicit On 
Imports System.Runtime.InteropServices

Module mLLKeyboard

  'Virtual key constants
  Public Const VK_CONTROL As Integer = &H11
  Public Const VK_SHIFT As Integer = &H10
  Public Const VK_ALT As Integer = &H12

  Public Const HC_ACTION As Short = 0
  Public Const HC_GETNEXT As Short = 1
  Public Const HC_SKIP As Short = 2
  Public Const HC_NOREMOVE As Short = 3
  Public Const HC_NOREM As Short = HC_NOREMOVE
  Public Const HC_SYSMODALON As Short = 4
  Public Const HC_SYSMODALOFF As Short = 5

  Public Const HCBT_MOVESIZE As Short = 0
  Public Const HCBT_MINMAX As Short = 1
  Public Const HCBT_QS As Short = 2
  Public Const HCBT_CREATEWND As Short = 3
  Public Const HCBT_DESTROYWND As Short = 4
  Public Const HCBT_ACTIVATE As Short = 5
  Public Const HCBT_CLICKSKIPPED As Short = 6
  Public Const HCBT_KEYSKIPPED As Short = 7
  Public Const HCBT_SYSCOMMAND As Short = 8
  Public Const HCBT_SETFOCUS As Short = 9

  Public Const WH_KEYBOARD_LL As Integer = 13 'hotkeys

  ''' <summary>
  ''' Alt is read from this bit of the hook's flags field, not from GetAsyncKeyState as Ctrl and
  ''' Shift are.
  ''' </summary>
  Private Const LLKHF_ALTDOWN As Integer = &H20
  Public Const WM_KEYDOWN As Integer = 256 '&H100
  Public Const WM_KEYUP As Integer = 257 '&H101
  Public Const WM_SYSKEYDOWN As Integer = 260 '&H104
  Public Const WM_SYSKEYUP As Integer = 261 '&H105
  ''' <summary>
  ''' The field order and sizes must match the record the hook passes by reference, or the fields
  ''' will be read from the wrong offsets.
  ''' </summary>
  Public Structure KBDLLHOOKSTRUCT
    Dim vkCode As Integer 'Specifies a virtual-key code. The code must be a value in the range 1 to 254. 
    Dim scanCode As Integer 'Specifies a hardware scan code for the key. 
    Dim flags As Integer 'Specifies the extended-key flag, event-injected flag, context code, and transition-state flag. 
    Dim time As Integer
    Dim dwExtraInfo As Integer 'Specifies extra information associated with the message 
  End Structure
  ''' <summary>
  ''' A shortcut's fkey of 1 to 12 maps to key code fkey + F1 - 1, so fkey 3 gives 114, which is F3.
  ''' </summary>
  Public Const F1 As Integer = 112
  Public Const F12 As Integer = 123
  ''' <summary>
  ''' Zero means no hook is installed; HookKeyboard uses it as a guard, and it is the handle passed
  ''' on to CallNextHookEx.
  ''' </summary>
  Public hKeyboardHook As Integer
#Disable Warning CA2101 ' Specify marshaling for P/Invoke string arguments
  Declare Auto Function SetWindowsHookEx Lib "User32.dll" (ByVal idHook As Integer, ByVal HookProc As KeyboardHookDelegate, ByVal hInstance As IntPtr, ByVal dwThreadId As Integer) As Integer
  Declare Auto Function CallNextHookEx Lib "User32.dll" (ByVal idHook As Integer, ByVal nCode As Integer, ByVal wParam As IntPtr, ByRef lParam As KBDLLHOOKSTRUCT) As Integer
  Declare Auto Function UnhookWindowsHookEx Lib "User32.dll" (ByVal idHook As Integer) As Boolean
  Private Declare Function GetAsyncKeyState Lib "user32" (ByVal vKey As Integer) As Short
#Enable Warning CA2101 ' Specify marshaling for P/Invoke string arguments

  Delegate Function KeyboardHookDelegate(ByVal Code As Integer, ByVal wParam As Integer, ByRef lParam As KBDLLHOOKSTRUCT) As Integer
  <MarshalAs(UnmanagedType.FunctionPtr)>
  Dim keyboardcallback As KeyboardHookDelegate
  Public Function HookKeyboard(hWnd As Integer, hInstance As IntPtr) As Integer
    'If hKeyboardHook has already been set then don't bother setting it again
    If hKeyboardHook = 0 Then
      'Set the callback to our local method; the installed hook keeps calling this one
      keyboardcallback = AddressOf KeyboardHookProc
      ' A thread id of 0 hooks keyboard input for every thread on the desktop.
      hKeyboardHook = SetWindowsHookEx(WH_KEYBOARD_LL, keyboardcallback, Nothing, 0)
      If hKeyboardHook = 0 Then
        ' On failure the handle stays 0, so a later call tries again; 1 means the hook is either
        ' already installed or newly installed.
        HookKeyboard = 0
        Exit Function
      End If
    End If
    HookKeyboard = 1
  End Function

  Public Function UnHookKeyboard() As Integer
    If hKeyboardHook <> 0 Then
      Call UnhookWindowsHookEx(hKeyboardHook)
      ' If no hook is installed this does nothing, and it always returns 0.
      hKeyboardHook = 0
    End If
    Return 0
  End Function

  'The Key Board Procedure that is called when a registered event occurs
  <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.InheritanceDemand, Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)>
  <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.LinkDemand, Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)>
  <System.Security.Permissions.PermissionSet(System.Security.Permissions.SecurityAction.Demand, Name:="FullTrust")>
  Public Function KeyboardHookProc(ByVal uCode As Integer, ByVal wParam As Integer, ByRef lParam As KBDLLHOOKSTRUCT) As Integer
    Dim bctrl, bshift, bAlt As Boolean
    Dim key As Short
    Dim ret As Integer
    Dim sctrl As Short
    Dim sshift As Short
    ' Negative codes must be passed on untouched.
    If uCode < 0 Then
      KeyboardHookProc = CallNextHookEx(hKeyboardHook, uCode, wParam, lParam)
      Exit Function
    End If
    Select Case uCode
      Case HC_ACTION
        key = lParam.vkCode
        If key >= F1 And key <= F12 Then
          ' The high bit is set while the key is held, so &H8001 masked with &H8000 gives &H8000,
          ' which means the key is down.
          sctrl = mLLKeyboard.GetAsyncKeyState(VK_CONTROL)
          sshift = mLLKeyboard.GetAsyncKeyState(VK_SHIFT)
          If (sctrl And &H8000S) = &H8000S Then
            bctrl = True
          Else
            bctrl = False
          End If
          If (sshift And &H8000S) = &H8000S Then
            bshift = True
          Else
            bshift = False
          End If
          If (lParam.flags And LLKHF_ALTDOWN) = LLKHF_ALTDOWN Then
            bAlt = True
          Else
            bAlt = False
          End If

          'search for shortcut
          KBCommand = MatchShortCut(key, bctrl, bAlt, bshift)
          If KBCommand >= 0 Then
            ' Returning nonzero stops a matched key reaching later hooks and applications. Both
            ' key-down and key-up are swallowed, but only key-down starts the timer, so one press
            ' fires once.
            ret = -1
            If wParam = WM_KEYDOWN Or wParam = WM_SYSKEYDOWN Then
              ' The command runs from the timer about 10 ms later, which keeps the hook callback
              ' short.
              frmcaller.tmrKeyHook.Interval = 10
              frmcaller.tmrKeyHook.Enabled = True
            End If
          Else
            ret = CallNextHookEx(hKeyboardHook, uCode, wParam, lParam)
          End If
          Return ret
        End If
    End Select
    ' Keys outside F1 to F12, and codes other than HC_ACTION, pass through unchanged.
    KeyboardHookProc = CallNextHookEx(hKeyboardHook, uCode, wParam, lParam)
  End Function

  Private Function MatchShortCut(ByRef key As Short, ByRef bctrl As Boolean, ByRef bAlt As Boolean, ByRef bShift As Boolean) As Short
    'Searches the shortcuts for a match
    Dim i As Short
    ' This is a linear search in which the first matching entry wins, so a later duplicate is
    ' never reached.
    For i = 0 To nShortCuts - 1
      With ShortCuts(i)
        If .fkey + F1 - 1 = key And .fshift = bShift And .fctrl = bctrl And .falt = bAlt Then Exit For
      End With
    Next
    ' i only equals nShortCuts when the loop ends without a match, including an empty table where
    ' i stays 0, and then -1 is returned.
    If i = nShortCuts Then
      MatchShortCut = -1
    Else
      MatchShortCut = i
    End If
  End Function
End Module
