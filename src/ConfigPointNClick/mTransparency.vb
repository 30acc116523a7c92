Option Strict Off
Option Explicit On
Module mTransparency
    '-----------------------------------------------------------------------------
    'OS Platform constants
    Public Const VER_PLATFORM_WIN32s As Short = 0
    Public Const VER_PLATFORM_WIN32_WINDOWS As Short = 1
    Public Const VER_PLATFORM_WIN32_NT As Short = 2

    '-----------------------------------------------------------------------------

    'check that the version of the OS is Win2000 or later,
    'or NT4 when requested
    Public Function SafeOSVersion(ByRef NT4 As Boolean) As Boolean
        Dim bRetVal As Boolean
        bRetVal = False
        With System.Environment.OSVersion
            ' The Short constants match the PlatformID values Win32S, Win32Windows and Win32NT.
            Select Case .Platform
                Case VER_PLATFORM_WIN32s
                    'win3.x
                Case VER_PLATFORM_WIN32_WINDOWS
                    'Win9x
                Case VER_PLATFORM_WIN32_NT
                    ' Any NT release with major version 5 or later passes, including 6 and 10.
                    If .Version.Major >= 5 Then
                        'Win2000 or XP or Vista
                        bRetVal = True
                    End If
                    ' Major version 4 passes only when the caller asks for it.
                    If NT4 And .Version.Major = 4 Then
                        bRetVal = True
                    End If
                ' Any other PlatformID value, such as Unix, returns True.
                Case Else
                    bRetVal = True
            End Select
        End With
        SafeOSVersion = bRetVal
    End Function

End Module
