' Works out where the cursor sits relative to the point-and-click window, its collapsed icon, the
' macro panel and the RAMB hot spots, and uses that to hide, show and edge-dock the window and to
' drive the dwell-click cycle. SendClick starts a cycle by setting the FirstX sentinel; the next
' Poll_Mouse records the start point, calls AutoHide, and then restarts or keeps the dwell timer
' depending on movement measured against KV_Sensitivity. The Off* functions return True when a
' point lies outside the area they test, and FindControl reports the control under a point through
' CurCtrl and CtrlType. AutoHide, AutoShow and Dock_Form share KV_FormLeft, KV_FormTop and
' showstate. Recorded clicks grow recordclick one entry at a time, and SaveMacros writes them out
' with the named macros.
Option Strict Off
Option Explicit On
Partial Public Class frmPointClick
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Set by FindControl: True only when the hit came from a RAMB region rather than from a
	''' control on a form.
	''' </summary>
	Private OnRamb As Boolean
	''' <summary>
	''' Screen rectangle of the control last tested by FindControl. OffForm, OffSelectMacro and
	''' OffControls declare their own local of the same name and leave this field alone.
	''' </summary>
	Private formrect As Drawing.Rectangle
	''' <summary>
	''' Used as the dwell interval instead of KV_DwellTimeMouse when chkoption item 2 is checked and
	''' the cursor is outside the forms. It is not assigned in this file.
	''' </summary>
	Dim DoubleClickTimeMax As Integer
	''' <summary>
	''' Set to -999999 by SendClick. Poll_Mouse treats that value as "no start point yet" and
	''' replaces it with the first polled X.
	''' </summary>
	Dim FirstX As Integer
	Dim FirstY As Integer
	''' <summary>
	''' Baseline for the movement test in Poll_Mouse. It is moved to the current point after a jump
	''' and after each still poll.
	''' </summary>
	Dim LastX As Integer
	Dim LastY As Integer
    ''' <summary>
    ''' Multiplies KV_Sensitivity to give the width in pixels of the strip left on screen when
    ''' AutoHide slides the form to an edge.
    ''' </summary>
    Dim HideFactor As Short

    ''' <summary>
    ''' Appends one key/code pair to recordclick, growing the array by exactly one slot when it is
    ''' full. Trace after StartRecord (MaxClick 0, one slot): the first call keeps bound 0 and sets
    ''' MaxClick to 1; the second sees count 1 &gt;= 1, so it ReDims to bound 1 (two slots) and sets
    ''' MaxClick to 2.
    ''' </summary>
    Private Sub RecordClicks(ByVal key As Integer, ByVal code As Integer)
        If recordclick.count >= MaxClick Then
            ReDim Preserve recordclick.clicks(MaxClick)
            MaxClick = MaxClick + 1
        End If
        recordclick.clicks(recordclick.count).key = key
        recordclick.clicks(recordclick.count).code = code
        recordclick.count = recordclick.count + 1
    End Sub

    ''' <summary>
    ''' Resets the recording buffer to a single empty slot, with no name and a count of zero, ready
    ''' for RecordClicks.
    ''' </summary>
    Private Sub StartRecord()
        MaxClick = 0
        ReDim recordclick.clicks(MaxClick)
        recordclick.name = ""
        recordclick.count = 0
    End Sub
    ''' <summary>
    ''' Replaces PNCMacro.cfg. The file holds a line with MacroCount, then each named MacroList
    ''' entry as a quoted name and click count followed by that many "key,code" lines, then the
    ''' recordclick block. It is written to PNCMacro.tmp first, which then takes the place of
    ''' PNCMacro.cfg, so a failure on the way leaves the saved macros as they were.
    ''' </summary>
    Public Sub SaveMacros()
        Dim ctl As Short
        Dim c As Short
        Dim fs As System.IO.FileStream = Nothing
        Try
            fs = New System.IO.FileStream(PNCDataPath & "PNCMacro.tmp", System.IO.FileMode.Create, System.IO.FileAccess.Write)
            Dim sw As System.IO.StreamWriter
            sw = New System.IO.StreamWriter(fs)
            sw.WriteLine(MacroCount.ToString())
            For ctl = 0 To MaxList - 1
                ' Entries with an empty name are not written. The start-up macro (IniMacro) keeps
                ' its negative count.
                If MacroList(ctl).name <> "" Then
                    sw.WriteLine("""" & MacroList(ctl).name & """" & "," & If(ctl = IniMacro, -MacroList(ctl).count, MacroList(ctl).count).ToString)
                    ' The loop runs on the stored positive count, so the start-up macro still
                    ' writes all of its clicks even though its header line carries the negated
                    ' count.
                    For c = 0 To MacroList(ctl).count - 1
                        sw.WriteLine(MacroList(ctl).clicks(c).key.ToString & "," & MacroList(ctl).clicks(c).code.ToString)
                    Next c
                End If
            Next ctl
            ' The recording block is written unconditionally; with nothing recorded it becomes a
            ' `"",0` line with no click lines after it.
            sw.WriteLine("""" & recordclick.name & """" & "," & recordclick.count.ToString)
            For c = 0 To recordclick.count - 1
                sw.WriteLine(recordclick.clicks(c).key.ToString & "," & recordclick.clicks(c).code.ToString)
            Next c
            ' The StreamWriter keeps its own buffer, and closing only the FileStream would not
            ' empty it, so Flush must come before fs.Close.
            sw.Flush()
            fs.Close()
            ' File.Replace needs the destination to exist, so a first save, when PNCMacro.cfg is
            ' absent, renames the temp file with Move instead. Passing Nothing as the backup name
            ' means no backup copy is kept.
            If System.IO.File.Exists(PNCDataPath & "PNCMacro.cfg") Then System.IO.File.Replace(PNCDataPath & "PNCMacro.tmp", PNCDataPath & "PNCMacro.cfg", Nothing) Else System.IO.File.Move(PNCDataPath & "PNCMacro.tmp", PNCDataPath & "PNCMacro.cfg")
        Catch ex As Exception
            ' On any failure the stream is closed and the failure shown, and End then stops the
            ' whole application before PNCMacro is started to name a recording that was not saved.
            If Not fs Is Nothing Then fs.Close()
            MsgBox("PNCMacro.cfg not saved." & vbCrLf & ex.Message, vbOKOnly, Me.Text)
            End
        End Try
    End Sub

    'find the rect location of this control
    Private Sub FindControl(ByRef X As Integer, ByRef Y As Integer)
        ' Clears the result first, so that if no region contains the point, CurCtrl stays Nothing
        ' and OnRamb stays False.
        CurCtrl = Nothing
        OnRamb = False
        Dim i As Short
        Dim TempCtrl As Control
        ' Visible regions are tested in a fixed order: command buttons (CtrlType 0), shift check
        ' boxes (1), option buttons (2), macro panel buttons (3), macro list (4), then RAMB
        ' regions. The first one that contains the point wins.
        For i = 0 To CommandKeyControls.Count - 1
            If CType(CommandKeyControls.Item(i), Button).Visible = True Then
                TempCtrl = CType(CommandKeyControls.Item(i), Button)
                formrect = TempCtrl.RectangleToScreen(TempCtrl.DisplayRectangle)
                ' The comparisons are strict, so a control's border pixels are not hits. For a
                ' button spanning screen X 100 to 150, only X 101 through 149 count.
                If X > formrect.Left And X < formrect.Right Then
                    If Y > formrect.Top And Y < formrect.Bottom Then
                        CurCtrl = CType(CommandKeyControls.Item(i), Control)
                        CtrlType = 0
                        Exit Sub
                    End If
                End If
            End If
        Next i
        For i = 0 To chkshift.Count - 1
            If CType(chkshift.Item(i), CheckBox).Visible Then
                TempCtrl = CType(chkshift.Item(i), CheckBox)
                formrect = TempCtrl.RectangleToScreen(TempCtrl.DisplayRectangle)
                If X > formrect.Left And X < formrect.Right Then
                    If Y > formrect.Top And Y < formrect.Bottom Then
                        CurCtrl = CType(chkshift.Item(i), Control)
                        CtrlType = 1
                        Exit Sub
                    End If
                End If
            End If
        Next i

        For i = 0 To chkoption.Count - 1
            If CType(chkoption.Item(i), RadioButton).Visible Then
                TempCtrl = CType(chkoption.Item(i), RadioButton)
                formrect = TempCtrl.RectangleToScreen(TempCtrl.DisplayRectangle)
                If X > formrect.Left And X < formrect.Right Then
                    If Y > formrect.Top And Y < formrect.Bottom Then
                        CurCtrl = CType(chkoption.Item(i), Control)
                        CtrlType = 2
                        Exit Sub
                    End If
                End If
            End If
        Next i
        If frmSelectMacro.Visible Then
            TempCtrl = frmSelectMacro.cmdRecord
            formrect = TempCtrl.RectangleToScreen(TempCtrl.DisplayRectangle)
            If X > formrect.Left And X < formrect.Right Then
                If Y > formrect.Top And Y < formrect.Bottom Then
                    CurCtrl = frmSelectMacro.cmdRecord
                    CtrlType = 3
                    Exit Sub
                End If
            End If

            TempCtrl = frmSelectMacro.cmdDelete
            formrect = TempCtrl.RectangleToScreen(TempCtrl.DisplayRectangle)
            If X > formrect.Left And X < formrect.Right Then
                If Y > formrect.Top And Y < formrect.Bottom Then
                    CurCtrl = frmSelectMacro.cmdDelete
                    CtrlType = 3
                    Exit Sub
                End If
            End If

            TempCtrl = frmSelectMacro.lstMacro
            formrect = TempCtrl.RectangleToScreen(TempCtrl.DisplayRectangle)
            If X > formrect.Left And X < formrect.Right Then
                If Y > formrect.Top And Y < formrect.Bottom Then
                    CurCtrl = frmSelectMacro.lstMacro
                    CtrlType = 4
                    ' Remembers the list selection at the moment the pointer was found over the
                    ' list.
                    CA_LstIndex = CType(frmSelectMacro.lstMacro.SelectedIndex, Short)
                    Exit Sub
                End If
            End If


        End If
        If KV_RAMB Then
            For i = 0 To RAMBCount - 1
                ' OffRamb returns False when the point is inside the hot spot. The RAMB entry
                ' supplies both the control and its CtrlType.
                If Not OffRamb(X, Y, i) Then
                    CurCtrl = RAMBArray(i).CArray
                    CtrlType = RAMBArray(i).CtrlType
                    OnRamb = True
                    Exit Sub
                End If
            Next i
        End If
    End Sub


    'keep form hidden until mouse is moved out of the window
    Private Sub AutoHide()
        ' Docks instead of hiding when chkshift item 5 is unchecked, when a mouse cycle is active
        ' or pending and KV_ACTIVEHIDE is set, or when the window is minimized.
        If CType(chkshift.Item(5), CheckBox).CheckState = System.Windows.Forms.CheckState.Unchecked Or ((Mouse_Active Or Mouse_Pending) And KV_ACTIVEHIDE) Or Me.WindowState = System.Windows.Forms.FormWindowState.Minimized Then
            Dock_Form()
            Exit Sub
        End If
        Dim Macro As Boolean = frmSelectMacro.Visible
        ' Nothing is hidden while the macro panel is open or during playback.
        If Macro Or Playback Then Exit Sub
        If Not KV_MACROHIDE Then Macro = False
        ' OffForm is called with ignoretitlebar False, so the title bar counts as part of the
        ' form. Having the cursor anywhere on the form or icon keeps it docked rather than hidden.
        If Not OffForm(False, Macro) Then
            If Not frmSelectMacro.Visible Or Not KV_MACROHIDE Or (frmSelectMacro.Visible And showstate) Then
                Dock_Form()
                Exit Sub
            End If
        End If
        If Not (OffSelectMacro()) And showstate And Not KV_MACROHIDE Then
            Dock_Form()
            Exit Sub
        End If

        ' inAutoHide stays True through the DoEvents below, so any messages raised by hiding or
        ' moving the form are processed while it is set.
        inAutoHide = True


        ' With chkshift item 4 unchecked, the window collapses to a 21 by 21 frmIcon at its own
        ' top-left corner instead of sliding to an edge.
        If CType(chkshift.Item(4), CheckBox).CheckState = System.Windows.Forms.CheckState.Unchecked Then
            frmIcon.Left = Me.Left
            frmIcon.Top = Me.Top
            frmIcon.Width = 21
            frmIcon.Height = 21
            frmIcon.Visible = True
            Me.Visible = False
            OnTop(frmIcon)
            showstate = False
        Else
            Dim CurSensFrm As Integer
            Dim DesktopWidth As Integer
            Dim DesktopLeft As Integer
            Dim WorkingAreaHeight As Integer
            Dim WorkingAreaTop As Integer
            DesktopWidth = ExDesktopWidth()
            DesktopLeft = ExDesktopLeft()
            KV_FormLeft = Me.Left
            KV_FormTop = Me.Top
            ' Example: KV_Sensitivity 3 and HideFactor 2 give a 6-pixel strip; any product under 4
            ' is raised to 4.
            CurSensFrm = KV_Sensitivity * HideFactor
            If CurSensFrm < 4 Then _
                CurSensFrm = 4 'too small a region confuses this alg
            CheckMonitors(Me, CurrentMonitor)
            ' Chooses the edge to hide against. On the leftmost monitor with one screen, the
            ' choice depends on which half of the working area the form is in; with several
            ' screens it uses the left edge. On the rightmost monitor it uses the right edge, and
            ' on any other monitor it uses whichever half of the whole desktop the form is in.
            If Monitors(CurrentMonitor).WorkingArea.Left = DesktopLeft Then
                If Screen.AllScreens.Length = 1 Then
                    If KV_FormLeft < Monitors(CurrentMonitor).WorkingArea.Width / 2 + DesktopLeft Then
                        ' Places the form's right edge CurSensFrm pixels past DesktopLeft. With a
                        ' width of 200, DesktopLeft 0 and a 6-pixel strip, Left becomes -194,
                        ' leaving columns 0 to 5 visible.
                        KV_FormLeft = CurSensFrm - KV_FormWidth + DesktopLeft
                    Else
                        ' Right-edge placement: with DesktopLeft 0, a working width of 1920 and a
                        ' 6-pixel strip, Left is 1913, so columns 1913 to 1919 show.
                        KV_FormLeft = (DesktopLeft + Monitors(CurrentMonitor).WorkingArea.Width) - CurSensFrm - 1
                    End If
                Else
                    KV_FormLeft = CurSensFrm - KV_FormWidth + DesktopLeft
                End If
            Else
                If Monitors(CurrentMonitor).WorkingArea.Right = DesktopLeft + DesktopWidth Then
                    If Screen.AllScreens.Length = 1 Then
                        If KV_FormLeft < Monitors(CurrentMonitor).WorkingArea.Width / 2 + DesktopLeft Then
                            KV_FormLeft = CurSensFrm - KV_FormWidth + DesktopLeft
                        Else
                            KV_FormLeft = Monitors(CurrentMonitor).WorkingArea.Width + DesktopLeft - CurSensFrm - 1
                        End If
                    Else
                        KV_FormLeft = DesktopLeft + DesktopWidth - CurSensFrm - 1
                    End If
                Else
                    If KV_FormLeft < DesktopWidth / 2 + DesktopLeft Then
                        KV_FormLeft = CurSensFrm - KV_FormWidth + DesktopLeft
                    Else
                        KV_FormLeft = DesktopLeft + DesktopWidth - CurSensFrm - 1
                    End If
                End If
            End If
            WorkingAreaHeight = Monitors(CurrentMonitor).WorkingArea.Height
            WorkingAreaTop = Monitors(CurrentMonitor).WorkingArea.Top
            ' The top is clamped so the whole height stays within the current monitor's working
            ' area.
            If KV_FormTop < WorkingAreaTop Then KV_FormTop = WorkingAreaTop
            If KV_FormTop > (WorkingAreaTop + WorkingAreaHeight) - KV_FormHeight Then KV_FormTop = (WorkingAreaTop + WorkingAreaHeight) - KV_FormHeight

            showstate = False
            ' SetBounds with BoundsSpecified.Location moves the form only; the zero width and
            ' height are ignored.
            If Me.Left <> KV_FormLeft Or Me.Top <> KV_FormTop Then
                Me.SetBounds(CType(KV_FormLeft, Integer), CType(KV_FormTop, Integer), 0, 0, BoundsSpecified.Location)
            End If
        End If

        System.Windows.Forms.Application.DoEvents()
        inAutoHide = False
    End Sub


    'starts the form being displayed again
    Private Sub AutoShow()
        ' The current position is captured before the early exits, so KV_FormLeft and KV_FormTop
        ' track the form even when nothing moves.
        KV_FormLeft = Me.Left
        KV_FormTop = Me.Top
        If showstate Or Me.WindowState = FormWindowState.Minimized Then
            Exit Sub
        End If
        ' A collapsed icon is undone by swapping visibility back, with no repositioning.
        If frmIcon.Visible Then
            frmIcon.Visible = False
            Me.Visible = True
            OnTop(Me)
            showstate = True
            Exit Sub
        End If
        'keep form completely on screen
        Dim DesktopWidth As Integer
        Dim DesktopLeft As Integer
        DesktopLeft = ExDesktopLeft()
        DesktopWidth = ExDesktopWidth()
        ' Horizontal clamping uses the whole desktop, not one monitor. With DesktopLeft 0, a width
        ' of 1920 and a form width of 200, Left ends up between 0 and 1719, so a form hidden at
        ' -194 or 1913 comes fully back into view.
        If KV_FormLeft <= DesktopLeft Then KV_FormLeft = DesktopLeft
        If KV_FormLeft >= DesktopLeft + DesktopWidth - KV_FormWidth - 1 Then _
            KV_FormLeft = DesktopLeft + DesktopWidth - KV_FormWidth - 1
        Dim WorkingAreaHeight As Integer
        Dim WorkingAreaTop As Integer
        CheckMonitors(Me, CurrentMonitor)
        WorkingAreaHeight = Monitors(CurrentMonitor).WorkingArea.Height
        WorkingAreaTop = Monitors(CurrentMonitor).WorkingArea.Top
        If KV_FormTop < WorkingAreaTop Then KV_FormTop = WorkingAreaTop
        ' The vertical clamp uses the monitor the form is on, as found by CheckMonitors.
        If KV_FormTop + KV_FormHeight > WorkingAreaHeight + WorkingAreaTop Then _
            KV_FormTop = WorkingAreaHeight + WorkingAreaTop - KV_FormHeight
        If Me.Left <> KV_FormLeft Or Me.Top <> KV_FormTop Then
            ' inFlash is False only while SetBounds runs. FormLeft and FormTop get the -99999
            ' value that Dock_Form also assigns after it moves the form.
            inFlash = False
            Me.SetBounds(CType(KV_FormLeft, Integer), CType(KV_FormTop, Integer), 0, 0, BoundsSpecified.Location)
            showstate = True
            FormLeft = -99999
            FormTop = -99999
            inFlash = True
        End If
    End Sub


    'leaving a control
    Public Sub Mouse_Leave()
        ' When a RAMB dwell is in progress, its cursor is stopped and both RAMB flags are cleared.
        If RAMBFlag Then
            StopCursor()
            RAMBDwell = False
            RAMBFlag = False
        End If
        tmrDwell.Enabled = False
        If Not Hover Is Nothing Then
            ' Only a control still showing the yellow hover colour is reset to the system control
            ' colour. GetRctl receives the same colour as an ARGB value.
            If Hover.BackColor = ColorTranslator.FromOle(KV_Yellow) Then
                Hover.BackColor = SystemColors.Control
                GetRctl(Hover, SystemColors.Control.ToArgb())
            End If
        End If
        Hover = Nothing
    End Sub

    Private Sub Dock_Form()

        ' Docking applies only to the sliding mode; a minimized window or an unchecked chkshift
        ' item 4 leaves everything as it is.
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        If CType(chkshift.Item(4), CheckBox).CheckState = System.Windows.Forms.CheckState.Unchecked Then
            Exit Sub
        End If
        ' Pending messages are processed first so that Top and Left reflect any move still in the
        ' queue.
        System.Windows.Forms.Application.DoEvents()
        KV_FormTop = Me.Top
        KV_FormLeft = Me.Left
        Dim DesktopLeft As Integer
        Dim WorkingAreaTop As Integer
        Dim WorkingAreaWidth As Integer
        Dim WorkingAreaHeight As Integer
        CurrentMonitor = GetMonitorFromForm(Me, 0)

        DesktopLeft = Monitors(CurrentMonitor).WorkingArea.Left
        WorkingAreaTop = Monitors(CurrentMonitor).WorkingArea.Top
        WorkingAreaWidth = Monitors(CurrentMonitor).WorkingArea.Width
        WorkingAreaHeight = Monitors(CurrentMonitor).WorkingArea.Height

        If KV_FormTop < WorkingAreaTop Then KV_FormTop = WorkingAreaTop

        If KV_FormLeft < DesktopLeft Then KV_FormLeft = DesktopLeft
        ' The bottom clamp leaves one extra pixel, matching the -1 used for the right edge below.
        If KV_FormTop + KV_FormHeight > WorkingAreaHeight + WorkingAreaTop Then KV_FormTop = WorkingAreaHeight + WorkingAreaTop - KV_FormHeight - 1


        ' Snaps to the nearer side of the monitor. With working left 0, width 1920 and form width
        ' 200: Left 1000 has its centre at 1100, past 960, so it goes to 1719. Left 300 has its
        ' centre at 400, so it goes to 0. A form overhanging the right side always goes right.
        If KV_FormLeft + KV_FormWidth / 2 > DesktopLeft + WorkingAreaWidth / 2 Or KV_FormLeft + KV_FormWidth > WorkingAreaWidth + DesktopLeft Then
            KV_FormLeft = WorkingAreaWidth + DesktopLeft - KV_FormWidth - 1
        Else
            KV_FormLeft = DesktopLeft
        End If
        ' The position is written with RegistryPut only when the form actually moved.
        If KV_FormTop <> Me.Top Or KV_FormLeft <> Me.Left Then

            Me.SetBounds(CType(KV_FormLeft, Integer), CType(KV_FormTop, Integer), 0, 0, BoundsSpecified.Location)

            FormLeft = -99999
            FormTop = -99999
            RegistryPut(True)
        End If
        showstate = True
        ' The macro panel is repositioned after every dock, whether or not the form moved.
        frmSelectMacro.locate()
    End Sub


    Private Sub SendClick()
        ' The tracker is stopped while the state is reset, so no poll sees a half-reset state.
        tmrTracker.Enabled = False
        Mouse_Active = False
        WaitForMove = True
        Mouse_Pending = True
        ' This sentinel makes the next Poll_Mouse take the cursor position as the new start point.
        FirstX = -999999
        System.Windows.Forms.Application.DoEvents()
        tmrTracker.Interval = KV_TrackerInterval
        tmrTracker.Enabled = True
        ' Checked after DoEvents, so the dwell timer is stopped only if nothing processed during
        ' DoEvents has cleared WaitForMove.
        If RepeatFirstMove And WaitForMove Then
            tmrDwellMouse.Enabled = False
        End If
    End Sub

    'check mouse/RAMB movement and start cursor after dwell time
    Private Sub Poll_Mouse()
        Dim OutsideForms As Boolean
        Dim PollPoint As Point
        Dim X As Integer
        Dim Y As Integer


        'Get the position of the mouse
        PollPoint = System.Windows.Forms.Cursor.Position
        ' ignoretitlebar True makes the title bar strip count as outside the window.
        OutsideForms = OffAllForms(PollPoint.X, PollPoint.Y, True)

        ' While waiting for the first move, the poll stops whenever the cursor is on the forms.
        ' WasLeftForm records whether it has been outside since then.
        If Mouse_Pending And WaitForMove Then
            If OutsideForms = False Then
                WasLeftForm = False
                Exit Sub
            Else
                WasLeftForm = True
            End If
        End If
        ' Returning onto the forms after having left them cancels the pending action, when
        ' KV_AutoCancel is set. A done sound plays unless KV_SelectSound is set, and during
        ' playback the action timer is handed to ActionTime.
        If KV_AutoCancel And WasLeftForm And OutsideForms = False Then
            DoCancel(True)
            WasLeftForm = False
            StopCursor()
            If Not KV_SelectSound Then berr = WavPlay.WavePlay(APLdir & "done.wav", False)
            If Playback Then
                tmrAction.Enabled = False
                Call ActionTime(150, -1, 0)
            End If
            Exit Sub
        End If

        X = PollPoint.X
        Y = PollPoint.Y

        'check if the mouse has move since the last check
        If Mouse_Pending Then
            ' First poll after SendClick. It fixes the start point and marks the cycle active. It
            ' calls AutoHide, which docks instead if KV_ACTIVEHIDE is set, and unless
            ' RepeatFirstMove is set it ends the wait and starts the dwell timer.
            If FirstX = -999999 Then
                LastX = X
                FirstX = X
                LastY = Y
                FirstY = Y
                tmrDwellMouse.Enabled = False
                Mouse_Active = True
                AutoHide()
                If Not RepeatFirstMove Then
                    WaitForMove = False
                    If CType(chkoption.Item(2), RadioButton).Checked And OutsideForms Then
                        tmrDwellMouse.Interval = DoubleClickTimeMax
                    Else
                        tmrDwellMouse.Interval = KV_DwellTimeMouse
                    End If
                    tmrDwellMouse.Enabled = True
                End If
                Exit Sub
            End If
        End If
        'stop the cursor if we've move off base from the last checked point
        If Math.Abs(X - LastX) > KV_Sensitivity Or Math.Abs(Y - LastY) > KV_Sensitivity Then
            ' When Action is 2, a sound is stopped instead of the cursor. Otherwise the cursor is
            ' stopped unless RAMBSoundOn is set.
            If Action <> 2 Then
                If Not RAMBSoundOn Then StopCursor()
            Else
                If SoundON Then
                    Call WaveStop()
                    SoundON = False
                End If
            End If
            WaitForMove = False
            ' Disabling and then re-enabling the timer restarts its full interval from this poll.
            tmrDwellMouse.Enabled = False
            If CType(chkoption.Item(2), RadioButton).Checked And OutsideForms Then
                tmrDwellMouse.Interval = DoubleClickTimeMax
            Else
                tmrDwellMouse.Interval = KV_DwellTimeMouse
            End If
            tmrDwellMouse.Enabled = True
            'store the new point
            LastX = X
            LastY = Y 'save the orignal point

            'wait for the repeat time to elapse
        Else
            If WaitForMove Then
                tmrDwellMouse.Enabled = False
            Else
                ' When the cursor is still and not waiting for a move, StartCursor(3) runs and the
                ' baseline moves to this point. Each poll is therefore compared with the previous
                ' one, so a slow drift within KV_Sensitivity per poll never counts as movement.
                StartCursor(3)
                LastX = X
                LastY = Y
            End If

        End If
    End Sub



    ''' <summary>
    ''' Returns False when the cursor is on the visible icon or on the main form, whose size is
    ''' taken as KV_FormWidth by KV_FormHeight. When Macro is True, the macro panel's client area
    ''' also counts as on. The edges are inclusive, and the ByRef arguments are only read.
    ''' </summary>
    Public Function OffForm(ByRef ignoretitlebar As Boolean, ByRef Macro As Boolean) As Boolean
        Dim PollPoint As Point
        Dim CheckHeight As Integer
        'by default base on entire icon, but set ignoretitlebar if 
        'we should base only on size of titlebar
        If ignoretitlebar Then
            ' With ignoretitlebar set, the top TitleBarHeight pixels of the form count as off the
            ' form.
            CheckHeight = TitleBarHeight
        Else
            CheckHeight = 0
        End If

        PollPoint = System.Windows.Forms.Cursor.Position
        Dim iWidth As Integer
        Dim iLeft As Integer
        If frmIcon.Visible Then
            iWidth = frmIcon.Width
            iLeft = frmIcon.Left
            If PollPoint.X >= iLeft And PollPoint.X <= iLeft + iWidth Then
                If PollPoint.Y >= frmIcon.Top And PollPoint.Y <= frmIcon.Top + frmIcon.Height Then
                    Return False
                End If
            End If
        Else
            iWidth = CType(KV_FormWidth, Integer)
            iLeft = Me.Left
            If PollPoint.X >= iLeft And PollPoint.X <= iLeft + iWidth Then
                If PollPoint.Y >= (Me.Top + CheckHeight) And PollPoint.Y <= Me.Top + KV_FormHeight Then
                    Return False
                End If
            End If
        End If


        'allow cursor if over frmSelectMacro
        If Macro AndAlso frmSelectMacro.Visible Then
            Dim formrect As Drawing.Rectangle
            formrect = frmSelectMacro.RectangleToScreen(frmSelectMacro.DisplayRectangle)
            If PollPoint.X >= formrect.Left And PollPoint.X <= formrect.Left + formrect.Width Then
                If PollPoint.Y >= formrect.Top And PollPoint.Y <= formrect.Top + formrect.Height Then
                    Return False
                End If
            End If
        End If
        Return True

    End Function

    ''' <summary>
    ''' Returns True when the macro panel is hidden or the cursor lies outside its client area in
    ''' screen coordinates. The edges are inclusive.
    ''' </summary>
    Public Function OffSelectMacro() As Boolean
        Dim PollPoint As Point
        Dim formrect As Drawing.Rectangle
        PollPoint = System.Windows.Forms.Cursor.Position
        If frmSelectMacro.Visible Then
            formrect = frmSelectMacro.RectangleToScreen(frmSelectMacro.DisplayRectangle)
            If PollPoint.X >= formrect.Left And PollPoint.X <= formrect.Left + formrect.Width Then
                If PollPoint.Y >= formrect.Top And PollPoint.Y <= formrect.Top + formrect.Height Then
                    Return False
                End If
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Same test as OffForm, but for a given point, and with the RAMB hot spots checked in place of
    ''' the macro panel. It returns False for the first region that contains the point.
    ''' </summary>
    Public Function OffAllForms(ByRef X As Integer, ByRef Y As Integer, ByRef ignoretitlebar As Boolean) As Boolean
        Dim CheckHeight As Integer
        If Not ignoretitlebar Then
            CheckHeight = 0
        Else
            CheckHeight = TitleBarHeight
        End If

        If Not frmIcon.Visible Then
            If X >= Me.Left And X <= Me.Left + KV_FormWidth Then
                If Y >= (Me.Top + CheckHeight) And Y <= Me.Top + KV_FormHeight Then
                    Return False
                End If
            End If
        Else
            If X >= frmIcon.Left And X <= frmIcon.Left + frmIcon.Width Then
                If Y >= frmIcon.Top And Y <= frmIcon.Top + frmIcon.Height Then
                    Return False
                End If
            End If
        End If

        If KV_RAMB Then
            Dim c As Short
            For c = 0 To RAMBCount - 1

                Dim PtOff As Boolean = OffRamb(X, Y, c)
                If Not PtOff Then Return False
            Next c
        End If
        Return True


    End Function

    ''' <summary>
    ''' The hot spot test is inclusive on all four sides. For Left 10 and RAMBWidth 20, X 10 through
    ''' 30 is inside, which is 21 pixels.
    ''' </summary>
    Private Function OffRamb(ByRef X As Integer, ByRef Y As Integer, ByRef ctl As Short) As Boolean

        If X >= RAMBArray(ctl).frmHotSpot.Left And X <= RAMBArray(ctl).frmHotSpot.Left + RAMBArray(ctl).RAMBWidth Then
            If Y >= RAMBArray(ctl).frmHotSpot.Top And Y <= RAMBArray(ctl).frmHotSpot.Top + RAMBArray(ctl).RAMBHeight Then
                Return (False)
            End If
        End If
        Return (True)
    End Function


    ''' <summary>
    ''' The result starts as False. Any jump to OverControl keeps it, meaning the point is over a
    ''' control; only the explicit Return True or the final assignment report it as off. CurCtrl is
    ''' cleared here and not set again.
    ''' </summary>
    Private Function OffControls(ByRef X As Integer, ByRef Y As Integer) As Boolean
        OffControls = False
        CurCtrl = Nothing
        Dim i As Short
        Dim formrect As Drawing.Rectangle
        If frmIcon.Visible = False Then
            Dim TempCtrl As Control
            For i = 0 To CommandKeyControls.Count - 1
                If CType(CommandKeyControls.Item(i), Button).Visible = True Then
                    TempCtrl = CType(CommandKeyControls.Item(i), Button)
                    formrect = TempCtrl.RectangleToScreen(TempCtrl.DisplayRectangle)
                    If X > formrect.Left And X < formrect.Right Then
                        If Y > formrect.Top And Y < formrect.Bottom Then
                            GoTo OverControl
                        End If
                    End If
                End If
            Next i
            For i = 0 To chkshift.Count - 1
                If CType(chkshift.Item(i), CheckBox).Visible = True Then
                    TempCtrl = CType(chkshift.Item(i), CheckBox)
                    formrect = TempCtrl.RectangleToScreen(TempCtrl.DisplayRectangle)
                    If X > formrect.Left And X < formrect.Right Then
                        If Y > formrect.Top And Y < formrect.Bottom Then
                            GoTo OverControl
                        End If
                    End If
                End If
            Next i

            For i = 0 To chkoption.Count - 1
                If CType(chkoption.Item(i), RadioButton).Visible = True Then
                    TempCtrl = CType(chkoption.Item(i), RadioButton)
                    formrect = TempCtrl.RectangleToScreen(TempCtrl.DisplayRectangle)
                    If X > formrect.Left And X < formrect.Right Then
                        If Y > formrect.Top And Y < formrect.Bottom Then
                            GoTo OverControl
                        End If
                    End If
                End If
            Next i
        Else
            ' With the window collapsed, the icon as a whole counts as a control.
            formrect = frmIcon.RectangleToScreen(frmIcon.DisplayRectangle)
            If X > formrect.Left And X < formrect.Right Then
                If Y > formrect.Top And Y < formrect.Bottom Then
                    GoTo OverControl
                End If
            End If
        End If
        If KV_RAMB Then

            For i = 0 To RAMBCount - 1
                If Not (OffRamb(X, Y, i)) Then
                    GoTo OverControl
                End If
            Next i
        End If
        If frmSelectMacro.Visible Then
            formrect = frmSelectMacro.RectangleToScreen(frmSelectMacro.DisplayRectangle)
            ' Inside the macro panel the two buttons count as controls, and so does the list when
            ' the point is left of its scrollbar strip; any other spot in the panel is off.
            If X >= formrect.Left And X <= formrect.Right And Y >= formrect.Top And Y <= formrect.Bottom Then
                '   don't show the cursor if over selectmacro buttons, including the bottom row of
                '   buttons (but not if over list box).
                formrect = frmSelectMacro.cmdDelete.RectangleToScreen(frmSelectMacro.cmdDelete.DisplayRectangle)
                If X >= formrect.Left And X <= formrect.Right Then
                    If Y >= formrect.Top And Y <= formrect.Bottom Then
                        GoTo OverControl
                    End If
                End If

                formrect = frmSelectMacro.cmdRecord.RectangleToScreen(frmSelectMacro.cmdRecord.DisplayRectangle)
                If X >= formrect.Left And X <= formrect.Right Then
                    If Y >= formrect.Top And Y <= formrect.Bottom Then
                        GoTo OverControl
                    End If
                End If

                'there may be a scrollbar position within the frmSelectMacro rectangle. If the mouse 
                'is over that part of frmSelectMacro, check to see if the mouse is actually over the listbox.
                'If it's not over the listbox, select the blank line of the listbox to mimic unselecting the
                'listbox. This circumstance would arise if the mouse were clicked on the scroll bar; that 
                'scroll does not produce a selection in the listbox so we don't want to show the normal cursor.
                'It would be better to suppress the normal cursor only when over the buttons, not the scroll bar,
                'but the scroll and the list box are not easily distinguished.

                formrect = frmSelectMacro.lstMacro.RectangleToScreen(frmSelectMacro.lstMacro.DisplayRectangle)
                Dim formrightwScroll As Integer
                formrightwScroll = formrect.Right
                ' Example: a list ending at screen X 300 with a 17-pixel scrollbar counts as list
                ' only up to X 283 while MacroScroll is set.
                If MacroScroll Then formrightwScroll = formrightwScroll - SystemInformation.VerticalScrollBarWidth
                If X >= formrect.Left And X <= formrightwScroll And Y >= formrect.Top And Y <= formrect.Bottom Then
                    ' Over the list the function returns its initial False, so the list counts as
                    ' a control.
                    Exit Function
                Else
                    ' Assigning SelectedIndex raises the list's SelectedIndexChanged event
                    ' synchronously, so any handler runs while NoMacro is True.
                    NoMacro = True
                    frmSelectMacro.lstMacro.SelectedIndex = -1
                    NoMacro = False
                End If
            Else
                ' Outside the macro panel and every control.
                Return True
            End If
        End If


        ' Reached when the point misses every control, or is on the macro panel but outside its
        ' buttons and list.
        OffControls = True
OverControl:
    End Function

End Class
