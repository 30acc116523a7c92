Option Strict Off
Option Explicit On
''' <summary>
''' The break timer's shared state, its settings (read with mRegistry, in the layout
''' ConfigPointNClick writes) and the messages it exchanges with PointNClick. Sound is WavPlay's.
''' </summary>
Module WaveMain
    Structure COPYDATASTRUCT
        Dim dwData As IntPtr
        Dim cbData As Integer
        Dim lpData As IntPtr
    End Structure
    Public Declare Function SendMessage Lib "user32.dll" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    Public Declare Auto Function RegisterWindowMessage Lib "user32.dll" Alias "RegisterWindowMessage" (ByVal lpString As String) As Integer
    Public Const WM_COPYDATA As Integer = &H4A
    Public Const WM_QUERYENDSESSION As Integer = &H11

    Public APLdir As String
    Public UWM_PNC As Integer
    Public hPNC As Integer
    Public CurrentMonitor As Integer
    Public Kill_Flag As Boolean
    Public SoundOn As Short
    ' Minutes left of the work countdown and of the break countdown.
    Public UseTimer As Short
    Public UseTimerReset As Short
    Public KV_UseTimer As Short
    Public KV_UseTimerReset As Short
    Public KV_VersionBT As String

    Public Sub RegistryGet()
        KV_UseTimer = CShort(GetValue("Settings", "UseTimer", 30))
        KV_UseTimerReset = CShort(GetValue("Settings", "UseTimerReset", 10))
    End Sub
End Module
