' Runs the form's timer-driven actions, with each tick handler turning shared state that other
' code sets into a click or a toggle. The initial-click and playback timers act as one-shot
' delays: each switches itself off before doing its work, and playback then starts the click
' timer. The key-hook timer reads the shared KBCommand index into the ShortCuts table. It then
' either clicks the mapped command key, flips a shift check box, or selects or clears one of three
' option buttons. Each control's back colour stays in step with its checked state, and the
' matching colour is passed to GetRctl.
Option Explicit On

Imports PointNClick.mPNCcommon

Partial Public Class frmPointClick
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The timers whose handlers appear below switch themselves off on each tick, so whatever
    ''' schedules them must enable them again.
    ''' </summary>
    Public WithEvents tmr_InitialClick As System.Windows.Forms.Timer
    Public WithEvents tmrKeyHook As System.Windows.Forms.Timer
    Public WithEvents tmrPlayback As System.Windows.Forms.Timer
    Public WithEvents tmrAction As System.Windows.Forms.Timer
    Public WithEvents tmrDockHide As System.Windows.Forms.Timer
    Public WithEvents tmrClick As System.Windows.Forms.Timer
    Public WithEvents tmrDwellMouse As System.Windows.Forms.Timer
    Public WithEvents tmrDwell As System.Windows.Forms.Timer
    Public WithEvents tmrTracker As System.Windows.Forms.Timer
    Friend WithEvents TrayIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents CmdImage As System.Windows.Forms.ImageList
    Friend WithEvents ShiftImage As System.Windows.Forms.ImageList
    Friend WithEvents OptionImage As System.Windows.Forms.ImageList
    Friend WithEvents OptoinImageSmall As System.Windows.Forms.ImageList
    Friend WithEvents ShiftImageSmall As System.Windows.Forms.ImageList
    Friend WithEvents CmdImageSmall As System.Windows.Forms.ImageList
    Friend WithEvents tmrRegistry As System.Windows.Forms.Timer
    Public WithEvents _cmdKeys_2 As System.Windows.Forms.Button
    Public WithEvents _chkShift_4 As System.Windows.Forms.CheckBox
    Public WithEvents _chkShift_5 As System.Windows.Forms.CheckBox
    Public WithEvents _cmdKeys_1 As System.Windows.Forms.Button
    Public WithEvents _cmdKeys_0 As System.Windows.Forms.Button
    Public WithEvents _cmdKeys_10 As System.Windows.Forms.Button
    Public WithEvents _cmdKeys_12 As System.Windows.Forms.Button
    Public WithEvents _chkShift_7 As System.Windows.Forms.CheckBox
    Public WithEvents _cmdKeys_14 As System.Windows.Forms.Button
    Public WithEvents _cmdKeys_13 As System.Windows.Forms.Button
    Public WithEvents _chkOption_2 As System.Windows.Forms.RadioButton
    Public WithEvents _cmdKeys_11 As System.Windows.Forms.Button
    Public WithEvents _chkShift_2 As System.Windows.Forms.CheckBox
    Public WithEvents _chkOption_0 As System.Windows.Forms.RadioButton
    Public WithEvents _chkOption_1 As System.Windows.Forms.RadioButton
    Public WithEvents _cmdKeys_9 As System.Windows.Forms.Button
    Public WithEvents _chkShift_1 As System.Windows.Forms.CheckBox
    Public WithEvents _chkShift_0 As System.Windows.Forms.CheckBox
    Public WithEvents _cmdKeys_8 As System.Windows.Forms.Button
    Public WithEvents _cmdKeys_7 As System.Windows.Forms.Button
    Public WithEvents _cmdKeys_5 As System.Windows.Forms.Button
    Public WithEvents _cmdKeys_6 As System.Windows.Forms.Button
    Public WithEvents _cmdKeys_4 As System.Windows.Forms.Button
    Public WithEvents _cmdKeys_3 As System.Windows.Forms.Button
    Public WithEvents _chkShift_3 As System.Windows.Forms.CheckBox
    Public WithEvents _chkShift_6 As System.Windows.Forms.CheckBox
    Public WithEvents pbMacro As System.Windows.Forms.PictureBox
    Friend WithEvents pnlPNC As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpTop As System.Windows.Forms.TableLayoutPanel
    Public Overrides Property MinimumSize As System.Drawing.Size

    Private Sub tmr_InitialClick_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_InitialClick.Tick
        ' Disabled before the work so the initial clicks run once each time the timer is armed,
        ' not on every interval.
        tmr_InitialClick.Enabled = False
        Call DoFirstClicks()
    End Sub

    Private Sub tmrKeyHook_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrKeyHook.Tick
        ' While StopTimers is True the handler returns before disabling itself, so the timer keeps
        ' ticking and the same pending command is handled once StopTimers is cleared.
        If StopTimers = True Then Exit Sub
        tmrKeyHook.Enabled = False

        ' A negative KBCommand means no shortcut is pending; the timer is already off at this
        ' point, so nothing more happens until it is enabled again.
        If KBCommand < 0 Then Exit Sub
        ' Each ShortCuts entry pairs an action type with an index into the matching control group;
        ' for example, type 1 with Index 3 toggles chkShift(3).
        Dim keyIndex As Integer = ShortCuts(KBCommand).Index
        Select Case ShortCuts(KBCommand).type
            Case 0      ' CLICK
                Call DoClicks(CommandKeyControls(keyIndex))
            Case 1      ' SHIFT
                ' inShift is True only while this branch changes the check box and is reset to
                ' False once its colour and state are updated.
                inShift = True
                ' Toggle: a checked box goes back to the system Control colour and unchecked, an
                ' unchecked one turns red and checked, and GetRctl receives the colour chosen in
                ' each branch.
                If CType(chkShift(keyIndex), CheckBox).CheckState = CheckState.Checked Then
                    CType(chkShift(keyIndex), CheckBox).BackColor = System.Drawing.SystemColors.Control
                    CType(chkShift(keyIndex), System.Windows.Forms.CheckBox).CheckState = System.Windows.Forms.CheckState.Unchecked
                    GetRctl(CType(chkShift(keyIndex), CheckBox), Drawing.SystemColors.Control.ToArgb)
                Else
                    CType(chkShift(keyIndex), CheckBox).BackColor = ColorTranslator.FromOle(KV_Red)
                    CType(chkShift(keyIndex), System.Windows.Forms.CheckBox).CheckState = System.Windows.Forms.CheckState.Checked
                    GetRctl(CType(chkShift(keyIndex), CheckBox), KV_Red)
                End If
                inShift = False
            Case 2      ' OPTION
                inOption = True
                ' Choosing the option that is already selected clears it, leaving no option
                ' selected.
                If CType(chkOption(keyIndex), RadioButton).Checked = True Then
                    CType(chkOption(keyIndex), RadioButton).BackColor = System.Drawing.SystemColors.Control
                    CType(chkOption(keyIndex), RadioButton).Checked = False
                    GetRctl(CType(chkOption(keyIndex), RadioButton), Drawing.SystemColors.Control.ToArgb)

                Else
                    ' Before a new option is selected, the three option buttons, indexes 0 to 2,
                    ' are all reset to the Control colour so only the new choice shows red; for
                    ' example, with option 0 red and keyIndex 2, option 0 is cleared and option 2
                    ' becomes red and checked.
                    CType(chkOption(0), RadioButton).BackColor = System.Drawing.SystemColors.Control
                    CType(chkOption(2), RadioButton).BackColor = System.Drawing.SystemColors.Control
                    CType(chkOption(1), RadioButton).BackColor = System.Drawing.SystemColors.Control
                    GetRctl(CType(chkOption(0), RadioButton), Drawing.SystemColors.Control.ToArgb)
                    GetRctl(CType(chkOption(2), RadioButton), Drawing.SystemColors.Control.ToArgb)
                    GetRctl(CType(chkOption(1), RadioButton), Drawing.SystemColors.Control.ToArgb)
                    CType(chkOption(keyIndex), RadioButton).BackColor = ColorTranslator.FromOle(KV_Red)
                    CType(chkOption(keyIndex), RadioButton).Checked = True
                    GetRctl(CType(chkOption(keyIndex), RadioButton), KV_Red)
                End If
                inOption = False
        End Select
    End Sub

    Private Sub tmrPlayback_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrPlayback.Tick
        ' Disabled first so the recorded clicks are replayed once per arming of the timer.
        tmrPlayback.Enabled = False
        DoPlaybackClicks(PlayHover, cmdClick)
        ' Pending window messages are processed after the replayed clicks and before tmrClick
        ' starts the next timed click phase.
        Application.DoEvents()
        tmrClick.Enabled = True
    End Sub

End Class
