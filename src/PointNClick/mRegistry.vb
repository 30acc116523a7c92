Imports Microsoft.Win32
''' <summary>
''' The suite's settings under HKCU\software\Point-N-Click, shared by PointNClick and PNCBreakTimer.
''' </summary>
Module mRegistry
    ''' <summary>
    ''' The value stored under software\Point-N-Click\section, or defaultobj when there is none.
    ''' </summary>
    Public Function GetValue(ByVal section As String, ByVal key As String, ByVal defaultobj As Object) As Object
        Using RKey As RegistryKey = Registry.CurrentUser.OpenSubKey("software\Point-N-Click\" & section)
            If RKey Is Nothing Then Return defaultobj
            Return RKey.GetValue(key, defaultobj)
        End Using
    End Function

    ''' <summary>
    ''' Stores the value as text, as every part of the suite does. Write errors are ignored.
    ''' </summary>
    Public Sub SetValue(ByVal section As String, ByVal key As String, ByVal value As Object)
        Try
            Using RKey As RegistryKey = Registry.CurrentUser.CreateSubKey("software\Point-N-Click\" & section)
                RKey.SetValue(key, CStr(value), RegistryValueKind.String)
            End Using
        Catch
        End Try
    End Sub
End Module
