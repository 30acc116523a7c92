' Dialog for editing two short timer values, the use time and its reset time, with one horizontal
' scroll bar each. Load copies both from mCnfgPNCcommon into private working fields, translates
' captions and places the form on the monitor holding frmCnfgPointClick. Scroll events update the
' fields and the two labels. OK writes the fields back and clears SetUseTimeCanceled; Cancel or
' any other close leaves the shared values untouched and the flag set.
Option Strict Off
Option Explicit On

Friend Class frmSetUseTimer
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Working copies edited by the scroll bars; they reach mCnfgPNCcommon only through
    ''' cmdOk_Click.
    ''' </summary>
    Private UseTime As Short
    Private UseTimeReset As Short

    Private Sub XltDesignConstants()
        ' Translate constant strings on Design form
        lblInfo1.Text = mCnfgPNCcommon.XltTxt("BreakTimer.Info1", lblInfo1.Text)
        lblInfo3.Text = mCnfgPNCcommon.XltTxt("BreakTimer.Info3", lblInfo3.Text)
        _lblInfo2_0.Text = mCnfgPNCcommon.XltTxt("BreakTimer.Minutes", _lblInfo2_0.Text)
        ' Both minute labels show the same translated text, so the second copies the first.
        _lblInfo2_1.Text = _lblInfo2_0.Text

        ' Common constant strings on Design form
        cmdOk.Text = mCnfgPNCcommon.XltTxt("General.OK", cmdOk.Text)
        cmdCancel.Text = mCnfgPNCcommon.XltTxt("General.Cancel", cmdCancel.Text)

        ' Translate form title caption
        Me.Text = mCnfgPNCcommon.XltTxt("SetBreakTimer.FormName", Me.Text)
    End Sub

    Private Sub ShowUseTime()
        ' The "0" format shows a whole number, and Refresh repaints at once so the label follows
        ' the thumb while it is dragged.
        _lblUseTimer_0.Text = Format(UseTime, "0")
        _lblUseTimer_0.Refresh()
        _lblUseTimer_1.Text = Format(UseTimeReset, "0")
        _lblUseTimer_1.Refresh()
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        mCnfgPNCcommon.SetUseTimeCanceled = True
        Me.Close()
    End Sub

    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        mCnfgPNCcommon.SetUseTimeCanceled = False
        mCnfgPNCcommon.KV_UseTimer = UseTime
        mCnfgPNCcommon.KV_UseTimerReset = UseTimeReset
        Me.Close()
    End Sub

    Private Sub frmSetUseTimer_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Set before anything else so that closing the form by any route other than OK reports a
        ' cancel.
        SetUseTimeCanceled = True
        UseTime = mCnfgPNCcommon.KV_UseTimer
        UseTimeReset = mCnfgPNCcommon.KV_UseTimerReset
        XltDesignConstants()
        ' Value must lie within the bar's Minimum..Maximum or the assignment throws. Setting Value
        ' raises no Scroll event, so the labels are filled by ShowUseTime at the end of Load.
        hscUseTime.Value = UseTime
        hscUseTimeReset.Value = UseTimeReset
        Dim breakTimerHandle As Integer
        Dim DisplayWidthPixels As Integer
        Dim DisplayHeightPixels As Integer
        Dim DisplayLeftPixels As Integer
        Dim DisplayTopPixels As Integer
        Dim ProcList() As Process

        ' Center the form on the screen.
        ' Check if PNCBreakTimer is running; if so place the form at the top
        '   of the screen, else center on current screen [0..n-1]
        CurrentMonitor = GetMonitorFromForm(My.Forms.frmCnfgPointClick, 0)
        DisplayWidthPixels = mMonitors.Monitors(CurrentMonitor).WorkingArea.Width
        DisplayHeightPixels = mMonitors.Monitors(CurrentMonitor).WorkingArea.Height
        DisplayLeftPixels = mMonitors.Monitors(CurrentMonitor).WorkingArea.Left
        DisplayTopPixels = mMonitors.Monitors(CurrentMonitor).WorkingArea.Top
        ' Returns an empty array when no such process runs, which leads to the centring branch.
        ProcList = Diagnostics.Process.GetProcessesByName("PNCBreakTimer")
        If (ProcList IsNot Nothing) And (ProcList.Length > 0) Then
            breakTimerHandle = CInt(ProcList(0).Handle)
            ' Y is 20 below the working-area top. X example: left 0, width 1920, form 304 wide
            ' gives 0 + (1920 - 304) / 2 = 808.
            If (breakTimerHandle <> 0) Then
                ' Place at top of screen
                Me.SetBounds(DisplayLeftPixels + (DisplayWidthPixels - Me.Width) / 2, DisplayTopPixels + 20, 0, 0, Windows.Forms.BoundsSpecified.X Or Windows.Forms.BoundsSpecified.Y)
            Else
                ' Center in screen
                Me.SetBounds(DisplayLeftPixels + (DisplayWidthPixels - Me.Width) / 2, DisplayTopPixels + (DisplayHeightPixels - Me.Height) / 2, 0, 0, Windows.Forms.BoundsSpecified.X Or Windows.Forms.BoundsSpecified.Y)
            End If
        Else
            ' Center in screen
            Me.SetBounds(DisplayLeftPixels + (DisplayWidthPixels - Me.Width) / 2, DisplayTopPixels + (DisplayHeightPixels - Me.Height) / 2, 0, 0, Windows.Forms.BoundsSpecified.X Or Windows.Forms.BoundsSpecified.Y)
        End If

        ' Runs after positioning so both labels show the loaded values before the form appears.
        Me.ShowUseTime()
    End Sub
    Private Sub hscUseTime_Change(ByVal newScrollValue As Integer)
        UseTime = newScrollValue
        Me.ShowUseTime()
    End Sub
    Private Sub hscUseTimereset_Change(ByVal newScrollValue As Integer)
        UseTimeReset = newScrollValue
        Me.ShowUseTime()
    End Sub
    Private Sub hscUseTime_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles hscUseTime.Scroll
        ' Only dragging (ThumbTrack) and the closing EndScroll are handled; arrow and page steps
        ' are picked up by the EndScroll that follows them.
        Select Case eventArgs.Type
            Case Windows.Forms.ScrollEventType.ThumbTrack
                hscUseTime_Change(eventArgs.NewValue)
            Case Windows.Forms.ScrollEventType.EndScroll
                hscUseTime_Change(eventArgs.NewValue)
        End Select
    End Sub

    Private Sub hscUseTimereset_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles hscUseTimeReset.Scroll
        ' Same filtering as the use-time bar, feeding the reset value instead.
        Select Case eventArgs.Type
            Case Windows.Forms.ScrollEventType.ThumbTrack
                hscUseTimereset_Change(eventArgs.NewValue)
            Case Windows.Forms.ScrollEventType.EndScroll
                hscUseTimereset_Change(eventArgs.NewValue)
        End Select
    End Sub

End Class
