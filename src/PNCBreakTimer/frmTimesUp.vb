Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices.Marshal
Friend Class frmTimesUp
    Inherits System.Windows.Forms.Form
    Const WM_LBUTTONUP As Integer = &H202   ' Left Button Up
    Const WM_RBUTTONUP As Integer = &H205   ' Right Button Up
    Public Const MinuteLength As Integer = 60000 'millisecond
    Dim Rv As Integer
    <STAThread()>
    Public Shared Sub Main()
        ' Runs the form's default instance, so the program lives exactly as long as that form.
        System.Windows.Forms.Application.Run(frmTimesUp)
    End Sub

    Private Sub Configure_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Configure.Click
        Process.Start(WaveMain.APLdir & "ConfigPointNClick.exe")
        Application.DoEvents()
    End Sub

    Private Sub frmTimesUp_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        'Get working area (screen minus taskbar)
        Dim WorkAreaWidth As Integer
        Dim WorkAreaHeight As Integer

        'Only run ONE copy
        If UBound(Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)) > 0 Then
            ' End stops the process at once without closing the form, so the tray icon is disposed
            ' first to take it out of the notification area.
            TrayIcon.Dispose()
            End
        End If

        tmrUseTimer.Enabled = False

        Kill_Flag = False
        ' Every process that registers this same string gets the same message id, so this program
        ' and the companion agree on it.
        UWM_PNC = RegisterWindowMessage("UWM_PointNClick")

        ' APLdir always ends with a separator so file names can be appended directly.
        If My.Application.Info.DirectoryPath.EndsWith(IO.Path.DirectorySeparatorChar) Then
            APLdir = My.Application.Info.DirectoryPath
        Else : APLdir = My.Application.Info.DirectoryPath & IO.Path.DirectorySeparatorChar
        End If

        ' A failed registry read is ignored, and the countdowns then use whatever KV_ values were
        ' already set.
        Try
            RegistryGet()
        Catch ex As Exception

        End Try

        Kill_Flag = False

        SoundOn = 0

        Kill_Flag = False
        SoundOn = 0

        Me.Refresh()

        TrayIcon.Visible = True
        TrayIcon.Text = "0:00"

        'find the current screen and the size of its working area
        CheckMonitors(Me, -1)
        CurrentMonitor = GetMonitorFromForm(Me, 0)
        WorkAreaWidth = Monitors(CurrentMonitor).WorkingArea.Width
        WorkAreaHeight = Monitors(CurrentMonitor).WorkingArea.Height

        'center the form
        Me.SetBounds(CInt((WorkAreaWidth - Me.Width) / 2), CInt((WorkAreaHeight - Me.Height) / 2), 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)

        'Start Timer
        SoundOn = 0
        KV_VersionBT = My.Application.Info.Version.ToString
        Try
            SetValue("Settings", "VersionBT", KV_VersionBT)
        Catch ex As Exception

        End Try

        ' Send message to PointNClick
        Dim pncProcesses As Process() = Process.GetProcessesByName("PointNClick")
        If (Not pncProcesses Is Nothing) And pncProcesses.Length > 0 Then
            hPNC = GetHandleByName("PointNClick", "Point-N-Click")
            If hPNC Then
                Dim CDS As New COPYDATASTRUCT
                ' dwData carries the shared message id so the receiver can tell these messages
                ' apart, and lpData points to the four bytes of the flag 1 that announces the
                ' start (GoAway sends no data).
                Dim ptrFlag As IntPtr = AllocHGlobal(4)
                WriteInt32(ptrFlag, 1)
                CDS.dwData = UWM_PNC
                CDS.cbData = 4
                CDS.lpData = ptrFlag
                ' SendMessage returns only after the receiver has handled the message, so the
                ' blocks can be freed right after it.
                Dim ptrCDS As IntPtr = AllocHGlobal(SizeOf(CDS))
                StructureToPtr(CDS, ptrCDS, False)
                Rv = SendMessage(hPNC, WM_COPYDATA, Me.Handle, ptrCDS)
                FreeHGlobal(ptrCDS)
                FreeHGlobal(ptrFlag)
            End If
        End If

        Me.Show()
        Me.Visible = False
        System.Windows.Forms.Application.DoEvents()


        ' -1 with a 1 ms interval makes the first tick take the reset branch, which loads the work
        ' countdown and switches to one-minute ticks.
        UseTimer = -1
        tmrUseTimer.Interval = 1
        tmrUseTimer.Enabled = True

    End Sub

    Private Sub frmTimesUp_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        eventArgs.Cancel = False
        Me.GoAway()
        End
    End Sub

    Private Sub tmrUseTimer_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrUseTimer.Tick
        ' Every tick turns the timer off, and a branch that does not turn it back on leaves the
        ' countdown stopped.
        tmrUseTimer.Enabled = False
        ' GoAway ends the process, so nothing after it runs.
        If Kill_Flag = True Then
            GoAway()
        End If

        If UseTimer = -1 Then 'reset the timer...
            'value is read from the registry and is set in minutes
            UseTimer = KV_UseTimer - 1
            tmrUseTimer.Interval = MinuteLength 'in milliseconds
            tmrUseTimer.Enabled = True
            Me.Visible = False
            Me.TopMost = False
            Exit Sub
        End If

        If SoundOn = 0 Then
            If UseTimer <= 0 Then
                UseTimer = 0
                If WavePlay(APLdir & "alarm.wav", True) Then
                    SoundOn = -1
                Else : SoundOn = 0
                End If
                If Me.WindowState <> System.Windows.Forms.FormWindowState.Normal Then
                    Me.WindowState = System.Windows.Forms.FormWindowState.Normal
                End If
                Me.Visible = True
                Me.TopMost = True
                Me.Refresh()
                ' With a repeat setting of 0 the timer stays off, and the window stays up until
                ' the reset button is pressed.
                If KV_UseTimerReset Then ' Start the repeating timer if enabled
                    UseTimerReset = KV_UseTimerReset - 1
                    ' Minutes are shown as h:mm, so 75 becomes "1:15".
                    TrayIcon.Text = VB.Format(Fix(UseTimerReset / 60), "0") & ":" & VB.Format(UseTimerReset Mod 60, "00")
                    tmrUseTimer.Interval = MinuteLength
                    tmrUseTimer.Enabled = True ' Yes, re-enable the timer
                End If
                ' Any nonzero SoundOn marks the break phase, whether or not the sound started, and
                ' WndProc and the tray tooltip depend on it.
                SoundOn = 1 ' Reminder that the sound chime is going
                Exit Sub
            Else
                tmrUseTimer.Interval = MinuteLength
                UseTimer = UseTimer - 1
                TrayIcon.Text = VB.Format(Fix(UseTimer / 60), "0") & ":" & VB.Format(UseTimer Mod 60, "00")
                tmrUseTimer.Enabled = True ' Yes, re-enable the timer

                Exit Sub
            End If
        End If

        If SoundOn Then
            ' When the repeat countdown runs out, the alarm stops and a full work countdown starts
            ' again.
            If UseTimerReset <= 0 Then
                UseTimerReset = 0
                WaveStop()
                SoundOn = 0

                If Me.WindowState <> System.Windows.Forms.FormWindowState.Normal Then
                    Me.WindowState = System.Windows.Forms.FormWindowState.Normal
                End If
                Me.TopMost = False
                Me.Visible = False

                'Set initial time
                UseTimer = KV_UseTimer - 1

                TrayIcon.Text = VB.Format(Fix(UseTimer / 60), "0") & ":" & VB.Format(UseTimer Mod 60, "00")
                tmrUseTimer.Interval = MinuteLength
                tmrUseTimer.Enabled = True ' Yes, re-enable the timer
                Exit Sub
            Else
                tmrUseTimer.Interval = MinuteLength
                UseTimerReset = UseTimerReset - 1

                TrayIcon.Text = VB.Format(Fix(UseTimerReset / 60), "0") & ":" & VB.Format(UseTimerReset Mod 60, "00")
                tmrUseTimer.Enabled = True ' Yes, re-enable the timer
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Restarts the full work countdown from any state and stops any alarm.
    ''' </summary>
    Private Sub ResetUseTimer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ResetUseTimer.Click
        tmrUseTimer.Enabled = False
        If SoundOn Then
            WaveStop()
        End If
        SoundOn = 0

        Me.TopMost = False
        Me.Visible = False

        UseTimer = KV_UseTimer - 1

        TrayIcon.Text = VB.Format(Fix(UseTimer / 60), "0") & ":" & VB.Format(UseTimer Mod 60, "00")
        tmrUseTimer.Interval = MinuteLength
        tmrUseTimer.Enabled = True


    End Sub

    Sub GoAway()

        If SoundOn Then
            WaveStop()
        End If

        ' Kill_Flag is only set by the companion's shutdown message, so the companion is told
        ' about the stop only when it did not ask for it.
        If Kill_Flag = False Then

            ' Send message to PointNClick
            Dim pncProcesses As Process() = Process.GetProcessesByName("PointNClick")
            If (Not pncProcesses Is Nothing) And pncProcesses.Length > 0 Then
                hPNC = GetHandleByName("PointNClick", "Point-N-Click")
                If hPNC Then
                    Dim CDS As New COPYDATASTRUCT
                    CDS.dwData = UWM_PNC
                    CDS.cbData = 4
                    CDS.lpData = IntPtr.Zero
                    Dim ptrCDS As IntPtr = AllocHGlobal(SizeOf(CDS))
                    StructureToPtr(CDS, ptrCDS, False)
                    Rv = SendMessage(hPNC, WM_COPYDATA, Me.Handle, ptrCDS)
                    FreeHGlobal(ptrCDS)
                End If
            End If

        End If

        TrayIcon.Dispose()
        End
    End Sub

    Private Sub TrayIcon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrayIcon.Click
        'Display Console
        If Me.Visible = False Then
            If Me.WindowState <> FormWindowState.Normal Then
                Me.WindowState = FormWindowState.Normal
            End If
            Me.Visible = True
            Me.TopMost = True
        Else
            Me.TopMost = False
            Me.Visible = False
        End If
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub TrayIcon_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrayIcon.MouseMove
        'check and see if we are inside the reset portion of the timer 
        Dim ActiveTimer As Short
        If SoundOn Then
            ActiveTimer = UseTimerReset
        Else
            ActiveTimer = UseTimer
        End If

        TrayIcon.Text = VB.Format(Fix(ActiveTimer / 60), "0") & ":" & VB.Format(ActiveTimer Mod 60, "00")

    End Sub

    Protected Overrides Sub WndProc(ByRef uMsg As System.Windows.Forms.Message)
        Dim OldUseTimer As Short
        Dim OldUseTimerReset As Short

        Select Case uMsg.Msg
            ' A bare UWM_PNC message is consumed here and never reaches the base handler.
            Case Is = UWM_PNC
            Case Is = WM_COPYDATA
                Dim CDS As COPYDATASTRUCT = DirectCast(PtrToStructure(uMsg.LParam, GetType(COPYDATASTRUCT)), COPYDATASTRUCT)
                If CDS.dwData = UWM_PNC Then
                    ' cbData is used as a command code: 0 reloads the settings, and 2 shuts the
                    ' program down.
                    If CDS.cbData = 0 Then ' Setting change...
                        OldUseTimer = KV_UseTimer
                        OldUseTimerReset = KV_UseTimerReset
                        RegistryGet()
                        'Look at new settings and apply the difference between old and new to current timer
                        If SoundOn = 0 Then
                            If OldUseTimer <> KV_UseTimer Then
                                tmrUseTimer.Enabled = False ' Disable the Times Up Timer
                                ' Only the change is applied: with 20 minutes left and a change
                                ' from 30 to 45, 35 remain, and a change down to 10 leaves 0, so
                                ' the alarm sounds on the next tick.
                                UseTimer = UseTimer + KV_UseTimer - OldUseTimer
                                If UseTimer < 0 Then UseTimer = 0
                                tmrUseTimer.Enabled = True ' Enable the Times Up Timer

                                'Update tray tooltip
                                TrayIcon.Text = VB.Format(Fix(UseTimer / 60), "0") & ":" & VB.Format(UseTimer Mod 60, "00")
                            End If
                        Else
                            If OldUseTimerReset <> KV_UseTimerReset Then
                                tmrUseTimer.Enabled = False ' Disable the Times Up Timer
                                UseTimerReset = UseTimerReset + KV_UseTimerReset - OldUseTimerReset
                                If UseTimerReset < 0 Then UseTimerReset = 0
                                tmrUseTimer.Enabled = True ' Enable the Times Up Timer

                                'Update tray tooltip
                                TrayIcon.Text = VB.Format(Fix(UseTimerReset / 60), "0") & ":" & VB.Format(UseTimerReset Mod 60, "00")
                            End If
                        End If
                    End If
                    If CDS.cbData = 2 Then 'Set both timers to zero and shut down
                        tmrUseTimer.Enabled = False ' Disable the Times Up Timer
                        UseTimer = 0
                        UseTimerReset = 0
                        Kill_Flag = True
                        ' The shutdown runs from the next tick, a quarter second later, after this
                        ' message has returned to its sender.
                        tmrUseTimer.Interval = 250
                        tmrUseTimer.Enabled = True ' Enable the Times Up Timer
                    End If
                Else
                    MyBase.WndProc(uMsg)
                End If
            Case Is = WM_QUERYENDSESSION
                ' Stops the countdown so no alarm can fire while the session is ending.
                tmrUseTimer.Enabled = False ' Disable the Times Up Timer
                MyBase.WndProc(uMsg)
            Case Else
                MyBase.WndProc(uMsg)
        End Select

    End Sub


End Class
