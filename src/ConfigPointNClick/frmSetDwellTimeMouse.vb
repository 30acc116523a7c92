' Measures how fast the user moves the pointer between on-screen targets and turns the slowest
' measured speed into a dwell time in milliseconds, which the user can also set by hand on a
' scrollbar. Start places the first target, and each MouseMove handler moves TestState forward
' only when the pointer comes within SensitivityPixels of the current target's center. It then
' hides that target, shows the next one and restarts the leg time that tmrTracker_Tick adds to.
' After the last target, the smallest of the four leg speeds goes to CalculateDwell, which derives
' the tracker interval, the scrollbar minimum and the dwell. OK writes these back to the KV_
' settings; Cancel only recomputes what the form shows.
Partial Friend Class frmSetDwellTimeMouse
    Inherits System.Windows.Forms.Form
	Private DwellTimeMouse As Long  ' milliseconds; / 1000 gives seconds
	Private TRACKERINTERVAL As Short
	''' <summary>
	''' Pointer speed in pixels per millisecond: the slowest leg of a finished test, otherwise the
	''' stored KV_AverageVelocity.
	''' </summary>
	Private AverageVelocity As Single
	Private TestState As Short  '0=left button, 1=left to right,
	'         2=right to left,
	'         3=top to bottom,
	'         4=bottom to top,
	'         5=center
	'         999=finished
	Private Modified As Boolean
	''' <summary>
	''' Half-width of the square around a target's center that the pointer must enter for the target
	''' to count as reached.
	''' </summary>
	Private SensitivityPixels As Integer
	Private TestRun As Boolean
	''' <summary>
	''' Pointer position in form client coordinates where the current leg started.
	''' </summary>
	Private LastX As Integer
	Private LastY As Integer
	''' <summary>
	''' Center of the target the pointer is heading for, filled in by FindCenter.
	''' </summary>
	Private Cent_X As Integer
	Private Cent_Y As Integer
	Private vspeed As Single
	Private hspeed As Single
	Private dlspeed As Single
	Private drspeed As Single
	''' <summary>
	''' Milliseconds elapsed in the current leg, built up by tmrTracker_Tick.
	''' </summary>
	Private LegTime As Long

	Private Sub XltDesignConstants()
        ' Each caption is passed to XltTxt with a key and its designer text, and the result
        ' replaces the caption.
        lblInfo1.Text = XltTxt("DwellMouse.Info1", lblInfo1.Text)
        lblInfo2.Text = XltTxt("DwellMouse.Seconds", lblInfo2.Text)
        Warning.Text = XltTxt("Dwellmouse.Warning", Warning.Text)
        Start.Text = XltTxt("DwellMouse.Start", Start.Text)
        cmdOk.Text = XltTxt("General.OK", cmdOk.Text)
        cmdCancel.Text = XltTxt("General.Cancel", cmdCancel.Text)
        Me.Text = XltTxt("DwellMouse.FormName", Me.Text)
    End Sub

    Private Sub ShowDwellTimeMouse()

        ' Converts milliseconds to seconds with two decimals, for example 1250 shows as "1.25";
        ' Refresh repaints the label at once.
        lblDwellTimeMouse.Text = Format(DwellTimeMouse / 1000#, "0.00")
        lblDwellTimeMouse.Refresh()
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        ' Setting Modified makes CalculateDwell keep the current DwellTimeMouse instead of
        ' deriving a new one from the restored velocity.
        Modified = True
        SetDwellTimeMouseCanceled = True
        TRACKERINTERVAL = KV_TrackerInterval
        AverageVelocity = KV_AverageVelocity
        CalculateDwell()
        Me.Close()

	End Sub

    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click

        SetDwellTimeMouseCanceled = False
        ' Modified is still False unless the user scrolled, so CalculateDwell recomputes the dwell
        ' from the velocity; pressing OK without a test or scroll therefore replaces the stored
        ' dwell with one derived from KV_AverageVelocity.
        KV_AverageVelocity = AverageVelocity
        CalculateDwell()
        ' CShort throws OverflowException if the clamped dwell exceeds 32767.
        KV_DwellTimeMouse = CShort(DwellTimeMouse)
        KV_TrackerInterval = TRACKERINTERVAL
        Me.Close()
	End Sub

	''' <summary>
	''' Guards both MouseMove handlers against re-entry, because Application.DoEvents inside a
	''' handler can dispatch another MouseMove before the first one returns.
	''' </summary>
	Private inMove As Boolean = False

    Private Sub _DTarget_0_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _DTarget_0.MouseMove
        Dim X As Single = eventArgs.X
        Dim Y As Single = eventArgs.Y
        ' In states 1, 3 and 5 the pointer is meant to reach the other target, so this handler
        ' does nothing then.
        If inMove Then Exit Sub
        inMove = True

        Select Case TestState
            Case 0 'Left button test
                ' eventArgs.X and Y are relative to the target, so adding Left and Top gives form
                ' coordinates; for example Left 6 and X 10 give 16, which passes against a center
                ' of 18 when SensitivityPixels is at least 2.
                If (Math.Abs(Cent_X - X - _DTarget_0.Left) > SensitivityPixels) Or (Math.Abs(Cent_Y - Y - _DTarget_0.Top) > SensitivityPixels) Then
                    inMove = False
                    Exit Sub
                End If
                tmrTracker.Enabled = False
                _DTarget_0.Visible = False
                _DTarget_1.Left = 6
                _DTarget_1.Top = 268
                _DTarget_1.Visible = True
                System.Windows.Forms.Application.DoEvents()
                TestState = 1
                LastX = X + _DTarget_0.Left
                LastY = Y + _DTarget_0.Top
                FindCenter(1, Cent_X, Cent_Y)
                ' LegTime counts elapsed ms in tmrTracker steps of 50, so each leg is timed to 50
                ' ms resolution.
                LegTime = 0
                tmrTracker.Enabled = True
            Case 1 'Left to right
                inMove = False
                Exit Sub
            Case 2 'Right to left
                If (Math.Abs(Cent_X - X - _DTarget_0.Left) > SensitivityPixels) Or (Math.Abs(Cent_Y - Y - _DTarget_0.Top) > SensitivityPixels) Then
                    inMove = False
                    Exit Sub
                End If
                tmrTracker.Enabled = False
                _DTarget_0.Visible = False
                _DTarget_1.Left = 6
                _DTarget_1.Top = 6
                _DTarget_1.Visible = True


                System.Windows.Forms.Application.DoEvents()

                ' Measures the horizontal leg from where target 1 was reached to target 0's center
                ' at the right. VB's / yields a floating value, so a LegTime of 0 gives infinity
                ' rather than an exception.
                hspeed = (Cent_X - LastX) / LegTime
                If (hspeed < 0) Then hspeed = -hspeed
                TestState = 3
                LastX = X + _DTarget_0.Left
                LastY = Y + _DTarget_0.Top
                FindCenter(1, Cent_X, Cent_Y)
                LegTime = 0
                tmrTracker.Enabled = True
            Case 3 'top to bottom
                inMove = False
                Exit Sub
            ' The leg that ends here, along the top, is not timed; LegTime is only reset for the
            ' next leg.
            Case 4 'bottom to top
                If (Math.Abs(Cent_X - X - _DTarget_0.Left) > SensitivityPixels) Or (Math.Abs(Cent_Y - Y - _DTarget_0.Top) > SensitivityPixels) Then
                    inMove = False
                    Exit Sub
                End If
                tmrTracker.Enabled = False
                _DTarget_0.Visible = False
                _DTarget_1.Left = 6
                _DTarget_1.Top = 268
                _DTarget_1.Visible = True
                System.Windows.Forms.Application.DoEvents()
                TestState = 5
                LastX = X + _DTarget_0.Left
                LastY = Y + _DTarget_0.Top
                FindCenter(1, Cent_X, Cent_Y)
                LegTime = 0
                tmrTracker.Enabled = True
            Case 5 'center
                inMove = False
                Exit Sub
            Case 999 'finished
        End Select
        inMove = False
    End Sub

    Private Sub _DTarget_1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _DTarget_1.MouseMove
        Dim X As Single = eventArgs.X
        Dim Y As Single = eventArgs.Y
        If inMove Then Exit Sub
        inMove = True

        Select Case TestState
            Case 0 'Left button test
                ' While TestState is 0, target 1 has been hidden by Start_Click, so this branch is
                ' only reached if target 1 is visible at that point.
                If (Math.Abs(Cent_X - X - _DTarget_0.Left) > SensitivityPixels) Or (Math.Abs(Cent_Y - Y - _DTarget_0.Top) > SensitivityPixels) Then
                    inMove = False
                    Exit Sub
                End If
                tmrTracker.Enabled = False
                _DTarget_0.Visible = False
                _DTarget_1.Left = 488
                _DTarget_1.Top = 268
                _DTarget_1.Visible = True


                System.Windows.Forms.Application.DoEvents()
                TestState = 1
                LastX = X + _DTarget_0.Left
                LastY = Y + _DTarget_0.Top
                FindCenter(1, Cent_X, Cent_Y)
                LegTime = 0
                tmrTracker.Enabled = True
            Case 1 'Left to right
                If (Math.Abs(Cent_X - X - _DTarget_1.Left) > SensitivityPixels) Or (Math.Abs(Cent_Y - Y - _DTarget_1.Top) > SensitivityPixels) Then
                    inMove = False
                    Exit Sub
                End If
                tmrTracker.Enabled = False
                _DTarget_1.Visible = False
                _DTarget_0.Left = 488
                _DTarget_0.Top = 268
                _DTarget_0.Visible = True


                System.Windows.Forms.Application.DoEvents()

                ' Measures the first leg, which runs vertically from the top-left target down to
                ' the bottom-left one, so only the Y distance is used.
                vspeed = (Cent_Y - LastY) / LegTime
                If (vspeed < 0) Then vspeed = -vspeed
                TestState = 2
                LastX = X + _DTarget_1.Left
                LastY = Y + _DTarget_1.Top
                FindCenter(0, Cent_X, Cent_Y)
                LegTime = 0
                tmrTracker.Enabled = True
            Case 2 'Right to left
                inMove = False
                Exit Sub
            Case 3 'top to bottom
                If (Math.Abs(Cent_X - X - _DTarget_1.Left) > SensitivityPixels) Or (Math.Abs(Cent_Y - Y - _DTarget_1.Top) > SensitivityPixels) Then
                    inMove = False
                    Exit Sub
                End If
                tmrTracker.Enabled = False
                Dim XD As Single = Cent_X - LastX
                Dim YD As Single = Cent_Y - LastY
                ' Diagonal leg from the bottom-right corner up to the top-left target, using the
                ' straight-line distance.
                dlspeed = (Math.Sqrt(XD * XD + YD * YD)) / LegTime
                _DTarget_1.Visible = False
                _DTarget_0.Left = 488
                _DTarget_0.Top = 6
                _DTarget_0.Visible = True


                System.Windows.Forms.Application.DoEvents()
                TestState = 4
                LegTime = 0
                LastX = X + _DTarget_1.Left
                LastY = Y + _DTarget_1.Top
                FindCenter(0, Cent_X, Cent_Y)
                tmrTracker.Enabled = True
            Case 4 'bottom to top
                inMove = False
                Exit Sub
            Case 5 'center
                If (Math.Abs(Cent_X - X - _DTarget_1.Left) > SensitivityPixels) Or (Math.Abs(Cent_Y - Y - _DTarget_1.Top) > SensitivityPixels) Then
                    inMove = False
                    Exit Sub
                End If
                tmrTracker.Enabled = False
                _DTarget_1.Visible = False
                _DTarget_0.Visible = False

                ' Second diagonal leg, from the top-right corner down to the bottom-left target.
                Dim XD As Single = LastX - Cent_X
                Dim YD As Single = LastY - Cent_Y
                drspeed = (Math.Sqrt(XD * XD + YD * YD)) / LegTime
                TestState = 999
                System.Windows.Forms.Application.DoEvents()
                TestRun = True
                Beep()

                frmFrame.Cursor = Nothing

                ' The dwell is based on the slowest of the four measured legs, so a single fast
                ' leg cannot shorten the dwell.
                AverageVelocity = vspeed
                If (hspeed < AverageVelocity) Then AverageVelocity = hspeed
                If (dlspeed < AverageVelocity) Then AverageVelocity = dlspeed
                If (drspeed < AverageVelocity) Then AverageVelocity = drspeed

                ' Clearing Modified lets CalculateDwell replace any hand-set dwell with one
                ' derived from the new velocity.
                Modified = False
                CalculateDwell()
            Case 999 'finished
        End Select
        inMove = False
    End Sub

    Public Sub FindCenter(ByVal Index As Short, ByRef X As Integer, ByRef Y As Integer)

        Select Case Index
            Case 0
                ' Width / 2 is floating division, and assigning it to an Integer rounds to even;
                ' for example Left 6 and Width 25 give 18.5, which becomes 18. Any Index other
                ' than 0 or 1 leaves X and Y unchanged.
                X = _DTarget_0.Left + _DTarget_0.Width / 2
                Y = _DTarget_0.Top + _DTarget_0.Height / 2

            Case 1
                X = _DTarget_1.Left + _DTarget_1.Width / 2
                Y = _DTarget_1.Top + _DTarget_1.Height / 2
        End Select
    End Sub

    Private Sub frmSetDwellTimeMouse_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        frmFrame.Cursor = Nothing
        SetDwellTimeMouseCanceled = True
		XltDesignConstants()

		TRACKERINTERVAL = KV_TrackerInterval
		AverageVelocity = KV_AverageVelocity

		' Averaging a value with itself means SensitivityPixels equals KV_Sensitivity.
		SensitivityPixels = (KV_Sensitivity + KV_Sensitivity) / 2

		If ((KV_BaselineFlags And BASELINE_Sensitivity) <> 0) Then
			' Repeats the interval formula from CalculateDwell so the scrollbar minimum matches
			' the stored velocity before any test runs.
			TRACKERINTERVAL = SensitivityPixels / AverageVelocity * TrackerMultiplier
			If (TRACKERINTERVAL > TrackerMax) Then TRACKERINTERVAL = TrackerMax
			If (TRACKERINTERVAL < TrackerMin) Then TRACKERINTERVAL = TrackerMin

			hscDwellTimeMouse.Minimum = (TRACKERINTERVAL * DwellMinMultiplier)
			' If the stored dwell is below the derived minimum, the minimum is lowered to that
			' dwell and the interval is set to half of it, so the stored value still fits on the
			' scrollbar.
			If (KV_DwellTimeMouse < hscDwellTimeMouse.Minimum) Then
				TRACKERINTERVAL = KV_DwellTimeMouse / 2
				hscDwellTimeMouse.Minimum = KV_DwellTimeMouse
			End If
		End If

		' The scrollbar stays disabled until a test has completed at some point, which FormClosed
		' records in KV_BaselineFlags.
		hscDwellTimeMouse.Enabled = ((KV_BaselineFlags And BASELINE_AutoMouseDelay) <> 0)

		DwellTimeMouse = KV_DwellTimeMouse
		hscDwellTimeMouse.Value = DwellTimeMouse
		ShowDwellTimeMouse()

		TestRun = False
		' Setting TestState to 999 makes both MouseMove handlers ignore the pointer until Start is
		' clicked.
		TestState = 999

        CenterForm(Me)

    End Sub

    Private Sub frmSetDwellTimeMouse_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If (TestRun) Then
			' Recording a completed test enables the dwell scrollbar the next time the form loads.
			KV_BaselineFlags = KV_BaselineFlags Or BASELINE_AutoMouseDelay
		End If
		tmrTracker.Enabled = False
	End Sub

    Private Sub Start_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Start.Click
        ' The custom cursor is loaded from APLdir and set on the frame and on both targets for the
        ' duration of the test; completing the test resets the frame cursor.
        frmFrame.Cursor = New System.Windows.Forms.Cursor(APLdir & "move.cur")
        _DTarget_0.Cursor = frmFrame.Cursor
        _DTarget_1.Cursor = frmFrame.Cursor
        tmrTracker.Enabled = False
        _DTarget_0.Left = 6
        _DTarget_0.Top = 6
        _DTarget_0.Visible = True
        _DTarget_1.Visible = False
        System.Windows.Forms.Application.DoEvents()
		TestState = 0
		vspeed = 0
		hspeed = 0
		dlspeed = 0
		drspeed = 0
		' Clearing the speeds means that a restarted test cannot reuse values from a previous run.
		LegTime = 0
		FindCenter(0, Cent_X, Cent_Y)
        Application.DoEvents()
	End Sub

    Private Sub tmrTracker_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrTracker.Tick
        Try
            ' Adds the timer's configured period in milliseconds on each tick, so leg timing is
            ' only as fine as tmrTracker.Interval. If the addition throws, the leg restarts from
            ' zero.
            LegTime = LegTime + tmrTracker.Interval
        Catch ex As Exception
            LegTime = 0


        End Try

    End Sub

	Private Sub CalculateDwell()
		' SensitivityPixels is divided by a speed in pixels per ms, then doubled and clamped to
		' 5..200. For example, 10 / 0.5 * 2 = 40.
		TRACKERINTERVAL = SensitivityPixels / AverageVelocity * TrackerMultiplier
		If (TRACKERINTERVAL > TrackerMax) Then TRACKERINTERVAL = TrackerMax
		If (TRACKERINTERVAL < TrackerMin) Then TRACKERINTERVAL = TrackerMin

		' The scrollbar minimum follows the interval, so a slower velocity raises the shortest
		' dwell the user can pick.
		hscDwellTimeMouse.Minimum = CInt(TRACKERINTERVAL * DwellMinMultiplier)
		' Int truncates toward negative infinity, so the derived dwell is always a whole number of
		' milliseconds.
		If (Not Modified) Then DwellTimeMouse = Int(DwellMultiplier * SensitivityPixels / AverageVelocity)
		If (DwellTimeMouse < hscDwellTimeMouse.Minimum) Then DwellTimeMouse = hscDwellTimeMouse.Minimum
		' Maximum - LargeChange + 1 is the highest Value a WinForms scrollbar reaches by user
		' interaction; for example, Maximum 5000 and LargeChange 100 cap the dwell at 4901.
		If (DwellTimeMouse > hscDwellTimeMouse.Maximum - hscDwellTimeMouse.LargeChange + 1) Then DwellTimeMouse = hscDwellTimeMouse.Maximum - hscDwellTimeMouse.LargeChange + 1

		hscDwellTimeMouse.Value = DwellTimeMouse
		ShowDwellTimeMouse()
		hscDwellTimeMouse.Enabled = True
	End Sub

    Private Sub hscDwellTimeMouse_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles hscDwellTimeMouse.Scroll
        ' NewValue is the position being scrolled to, which Value may not yet hold when this event
        ' fires.
        DwellTimeMouse = eventArgs.NewValue

        ShowDwellTimeMouse()
        Modified = True
    End Sub


End Class
