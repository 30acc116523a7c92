' Lets the user remove the application. On load, the "will be back" box starts checked, the
' captions are translated and the form is centred. Cancel ends the process at once. Remove first
' does the cleanup steps, but only when the box is unchecked: it turns off the boot-up and desktop
' options through the main form's menu handlers, deletes the settings sections and deletes the
' data files. It then closes the running helper windows, starts MsiExec and ends this process.
Option Strict Off
Option Explicit On
Friend Class frmUninstall
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds the window handle of whichever helper is being closed, reused for both processes.
    ''' </summary>
    Dim hPNC As Integer
    Const WM_CLOSE As Integer = &H10
    Private Declare Function SendMessage Lib "user32"  Alias "SendMessageA"(ByVal hWnd As Integer, ByVal wmsg As Integer, ByVal wParam As Integer, ByRef lParam As Integer) As Integer

    Private Sub XltDesignConstants()
        fraRemovalOptions.Text = XltTxt("Uninstall.Frame", fraRemovalOptions.Text)
        chkWillBeBack.Text = XltTxt("Uninitall.WillBeBack", chkWillBeBack.Text)
        cmdRemove.Text = XltTxt("Uninstall.cmdRemovePNC", cmdRemove.Text)
        cmdCancel.Text = XltTxt("General.Cancel", cmdCancel.Text)
        Me.Text = XltTxt("Uninstall.FormName", Me.Text)
    End Sub

    Private Sub DeleteDataFiles()
        ' Lets each Kill run even when an earlier file is already gone.
        On Error Resume Next
        Kill(APLdir & "Messages.txt")
        Kill(APLdir & "readme.txt")
        Kill(PNCDataPath & "PNCMacro.cfg")
        Kill(APLdir & "PNCMacro.cfg")
        ' Runs last because RmDir removes only an empty folder.
        RmDir(PNCDataPath)
    End Sub


    Private Sub RegRemoveKeys()
        On Error Resume Next
        DeleteSection("Positions")
        DeleteSection("Settings")
        DeleteSection("RAMBSettings")
        DeleteSection("Shortcuts")
        DeleteSection("ExcludePrograms")
        DeleteSection("")
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        End

    End Sub

    Private Sub cmdRemove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemove.Click

        ' Each cleanup step is skipped while the box stays checked, but the uninstaller runs
        ' either way.
        If chkWillBeBack.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            ' Calls the main form's handler only when the menu item is currently checked.
            If My.Forms.frmCnfgPointClick.mnuOptionsBootUp.Checked Then My.Forms.frmCnfgPointClick.mnuOptionsBootUp_Click(Nothing, New System.EventArgs())
        End If
        If chkWillBeBack.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            If My.Forms.frmCnfgPointClick.mnuOptionsDesktop.Checked Then My.Forms.frmCnfgPointClick.mnuOptionsDesktop_Click(Nothing, New System.EventArgs())
        End If
        If chkWillBeBack.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            RegRemoveKeys()
        End If
        If chkWillBeBack.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            DeleteDataFiles()
        End If
        ' RunUninstaller ends the process itself after starting MsiExec.
        RunUninstaller()
        End
    End Sub

    Private Sub frmUninstall_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Checked by default, so a plain click on Remove keeps the settings and data files.
        chkWillBeBack.CheckState = System.Windows.Forms.CheckState.Checked
        XltDesignConstants()
        CenterForm(Me)
    End Sub


    ''' <summary>
    ''' Sends WM_CLOSE to the running helper windows (the panel first gets command 2 when the
    ''' settings were removed), then starts the Windows Installer removal and ends this process
    ''' without waiting for it.
    ''' </summary>
    Private Sub RunUninstaller()
        Dim PNCFiles() As Process
        Dim cmd, sArguments As String
        Dim pHelp As ProcessStartInfo
        PNCFiles = Process.GetProcessesByName("PointNClick")
        ' The window is looked up only when a process with that name is running.
        If Not PNCFiles Is Nothing And PNCFiles.Length > 0 Then
            hPNC = GetHandleByName("PointNClick", "Point-N-Click")
            ' A zero handle means no window was found, so no message is sent.
            If hPNC Then
                ' With the settings removed, command 2 first makes the panel close without saving
                ' them again.
                If chkWillBeBack.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                    Dim cds As COPYDATASTRUCT
                    cds.dwData = CType(UWM_PNC, IntPtr)
                    cds.cbData = 2
                    ' The structure is copied to unmanaged memory because WM_COPYDATA takes its
                    ' lParam as a pointer. It is freed once SendMessage returns.
                    Dim ptr As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(Runtime.InteropServices.Marshal.SizeOf(cds))
                    Runtime.InteropServices.Marshal.StructureToPtr(cds, ptr, False)
                    mCnfgPNCcommon.SendMessage(hPNC, WM_COPYDATA, meHandle, ptr)
                    Runtime.InteropServices.Marshal.FreeHGlobal(ptr)
                End If
                ' SendMessage blocks until the target window has handled WM_CLOSE.
                SendMessage(hPNC, WM_CLOSE, 0, 0)
            End If
        End If

        PNCFiles = Process.GetProcessesByName("PNCBreakTimer")
        If Not PNCFiles Is Nothing And PNCFiles.Length > 0 Then
            hPNC = GetHandleByName("PNCBreakTimer", "PNC Break Timer")
            If hPNC Then
                SendMessage(hPNC, WM_CLOSE, 0, 0)
            End If
        End If

        cmd = "MsiExec.exe"
        ' The product code from UninstallerProductID is appended straight after "/X", with no
        ' space.
        sArguments = "/X" & UninstallerProductID("Point-N-Click", False)


        pHelp = New ProcessStartInfo
        ' Lets the shell find MsiExec.exe by name, without a full path.
        pHelp.UseShellExecute = True
        pHelp.FileName = cmd
        pHelp.Arguments = sArguments
        Process.Start(pHelp)
        End
    End Sub
End Class
