' Stand-in for the COM library IWshRuntimeLibrary (Windows Script Host shortcuts), which is not to
' be had here: WshShell.CreateShortcut gives a shortcut whose Save writes the file as a desktop
' entry that names its target.
Namespace Global.IWshRuntimeLibrary
    Public Class WshShell
        Public Function CreateShortcut(ByVal PathLink As String) As Object
            Return New IWshShortcut With {.FullName = PathLink}
        End Function
    End Class

    Public Class IWshShortcut
        Public Property FullName As String
        Public Property TargetPath As String

        Public Sub Save()
            IO.File.WriteAllText(FullName, "[Desktop Entry]" & vbLf & "Type=Application" & vbLf &
                "Name=" & IO.Path.GetFileNameWithoutExtension(FullName) & vbLf & "Exec=" & TargetPath & vbLf)
        End Sub
    End Class
End Namespace
