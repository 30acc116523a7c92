Imports System.Reflection
Imports System.Runtime.InteropServices
''' <summary>
''' Reaches the handlers a form keeps private, as its events and messages would call them.
''' </summary>
Module Reach
    Function CallPrivate(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, args)
    End Function

    ''' <summary>Handles the event of the given handler name with empty arguments.</summary>
    Sub Fire(ByVal target As Object, ByVal handler As String)
        CallPrivate(target, handler, target, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Hands the form a WM_COPYDATA message as the suite's programs send it (dwData, cbData the
    ''' command, lpData a flag).
    ''' </summary>
    Sub SendCopyData(ByVal form As Form, ByVal dwData As Integer, ByVal command As Integer, Optional ByVal flag As Integer = 0)
        Dim block As IntPtr = Marshal.AllocHGlobal(3 * IntPtr.Size)
        Marshal.WriteIntPtr(block, 0, New IntPtr(dwData))
        Marshal.WriteInt32(block, IntPtr.Size, command)
        Marshal.WriteIntPtr(block, 2 * IntPtr.Size, New IntPtr(flag))
        Dim args() As Object = {Message.Create(form.Handle, &H4A, IntPtr.Zero, block)}
        CallPrivate(form, "WndProc", args)
        Marshal.FreeHGlobal(block)
    End Sub
End Module
