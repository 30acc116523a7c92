' Turns dwell-timer ticks into synthetic mouse clicks and modifier keystrokes, and also moves
' either a RAMB hot-spot tray or the main form. tmrDwell fires the on-form button, check box,
' radio option, macro list or record box under the pointer. tmrDwellMouse then carries out the
' armed Action: clicks, double clicks, hold/release pairs, drags or moves. Each completed click
' goes through ClickDone, which either advances macro playback through NextClick or records a code
' while recording. The shared fields Action, Hover, Mouse_Active/Mouse_Pending and RAMBMoveFlag
' carry state between ticks. RegistryPut, RegistryApply and tmrRegistry save, apply and reload the
' settings.
Option Strict Off
Option Explicit On

Partial Public Class frmPointClick
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Selects what tmrRegistry_Tick does when it next fires: 0 reloads settings and macros, 7
	''' resizes the windows from saved sizes. It is public so it can be set outside this file.
	''' </summary>
	Public Wndproc_function As Integer
	
	''' <summary>
	''' Index of the RAMB tray picked up for moving, or -1 when none is picked up; the next move
	''' dwell drops that tray at the pointer.
	''' </summary>
	Dim RAMBMoveFlag As Short
	''' <summary>
	''' Scratch scan code from MapVirtualKey, passed to each keybd_event call.
	''' </summary>
	Dim keyscan As Integer
	''' <summary>
	''' Receives WavePlay results; nothing here reads it.
	''' </summary>
	Dim berr As Boolean
	
	Const MOUSEEVENTF_MIDDLEUP As Integer = &H40
	
	''' <summary>
	''' Only cleared (set to Nothing) in this file.
	''' </summary>
	Dim cButtonPressed As Control
	
	''' <summary>
	''' Set after a one-shot click finishes; read elsewhere.
	''' </summary>
	Dim WaitForMove As Boolean
	Dim RepeatFirstMove As Boolean
	
	'These now control state of mouse while other keys are active - but do not reflect the true state of the mouse
	Dim Mouse_Pending As Boolean
	Dim Mouse_Active As Boolean
	
	''' <summary>
	''' Performs the armed dwell action at the current pointer position. When a click ends and no
	''' repeat option is checked, it disarms the action; otherwise SendClick arms it again. Each
	''' path that falls through the Select restarts tmrClick at 90 ms.
	''' </summary>
	Private Sub tmrDwellMouse_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrDwellMouse.Tick
		If StopTimers Then Exit Sub
		
		tmrDwellMouse.Enabled = False 'if dwell click fires stop timer on mouse
		
		' Over an excluded area the dwell only restarts, unless Action is move (2) or a pending
		' hold release (50, 70, 110), so a held button can still be released anywhere.
		Dim thisClick As Point
		Dim ClickNow As Boolean
		
		'If mouse is on a keyboard key and dwell mouse is on
        'Is mouse over exluded area?
        If TestExclude() And (Action <> 2) And (Action <> 50) And (Action <> 70) And (Action <> 110) Then
            'restart dwell mouse
            tmrDwellMouse.Enabled = True
        Else

            ' Checked Shift, Alt and Ctrl boxes are pressed down here (keybd_event flag 0) so the
            ' click below is modified; the release with KEYEVENTF_KEYUP (&H2) comes after the
            ' Select, or inside the drag case.
            If CType(chkshift(0), CheckBox).CheckState = CheckState.Checked Then
                keyscan = MapVirtualKey(VK_SHIFT, 0)
                keybd_event(VK_SHIFT, keyscan, 0, 0)
            End If
            If CType(chkshift(2), CheckBox).CheckState = CheckState.Checked Then
                keyscan = MapVirtualKey(VK_ALT, 0)
                keybd_event(VK_ALT, keyscan, 0, 0)
            End If
            If CType(chkshift(1), CheckBox).CheckState = CheckState.Checked Then
                keyscan = MapVirtualKey(VK_CONTROL, 0)
                keybd_event(VK_CONTROL, keyscan, 0, 0)
            End If
            ' ClickNow True means no click was sent, which suppresses the start sound after the
            ' Select.
            ClickNow = False

            Select Case Action
                Case 2 'move action 

                    Dim desktopWidth, desktopHeight, desktopLeft, desktopTop As Integer

                    ' The desktop bounds come from the Ex* helpers, so both the tray clamp and the
                    ' form clamp use the same area.
                    desktopWidth = ExDesktopWidth()
                    desktopHeight = ExDesktopHeight()
                    desktopLeft = ExDesktopLeft()
                    desktopTop = ExDesktopTop()

                    System.Windows.Forms.Application.DoEvents()
                    thisClick = System.Windows.Forms.Cursor.Position
                    ' Second move dwell: a tray was picked up on the first dwell and is now
                    ' dropped at the pointer.
                    If RAMBMoveFlag <> -1 Then
                        ' Keeps the whole tray on screen, e.g. desktop width 1920 at left 0, tray
                        ' width 200, pointer X 1800: 1800 + 200 >= 1920, so X becomes 1920 - 200 -
                        ' 1 = 1719.
                        If thisClick.X + RAMBArray(RAMBMoveFlag).RAMBWidth >= desktopWidth + desktopLeft Then
                            thisClick.X = desktopWidth + desktopLeft - RAMBArray(RAMBMoveFlag).RAMBWidth - 1
                        End If
                        If thisClick.Y + RAMBArray(RAMBMoveFlag).RAMBHeight >= desktopHeight + desktopTop Then
                            thisClick.Y = desktopHeight + desktopTop - RAMBArray(RAMBMoveFlag).RAMBHeight - 1
                        End If
                        ' The far edges are clamped first and the near edges last, so a tray
                        ' larger than the desktop ends up aligned to the left or top edge.
                        If thisClick.X < ExDesktopLeft() Then
                            thisClick.X = ExDesktopLeft()
                        End If
                        If thisClick.Y < ExDesktopTop() Then
                            thisClick.Y = ExDesktopTop()
                        End If
                        RAMBArray(RAMBMoveFlag).frmHotSpot.Left = thisClick.X
                        RAMBArray(RAMBMoveFlag).frmHotSpot.Top = thisClick.Y
                        ' Clears the pick-up so the next move dwell starts a new search.
                        RAMBMoveFlag = -1
                        Mouse_Leave()

                    Else
                        'is a RAMBMove active
                        If KV_RAMB And KV_RAMBVisual Then
                            'might be moving a RAMB tray
                            Dim x As Integer 'screen x
                            Dim y As Integer 'screen y
                            ' The field RAMBMoveFlag is itself the loop counter, so on a hit it
                            ' keeps the tray index for the drop dwell. When no tray is hit, it
                            ' ends at RAMBCount.
                            For RAMBMoveFlag = 0 To RAMBCount - 1
                                x = thisClick.X
                                y = thisClick.Y
                                ' OffRamb gets x and y ByRef and may adjust them; the adjusted
                                ' values are copied back into thisClick.
                                Dim OffTray As Boolean = OffRamb(x, y, RAMBMoveFlag)
                                thisClick.Y = y
                                thisClick.X = x
                                ' The pointer is on this tray: the click is re-armed through
                                ' SendClick and the tick exits with the tray index held, so Action
                                ' stays at move.
                                If OffTray = False Then
                                    SendClick()
                                    StartCursor(1)
									
                                    If KV_ClickSound = False Then berr = WavePlay(APLdir & "Start.wav", False)
                                    'restart dwell mouse
                                    System.Windows.Forms.Application.DoEvents()
									
                                    Exit Sub
                                End If
                            Next RAMBMoveFlag
                        End If

                        ' Resets the counter after an unsuccessful search; without this it would
                        ' hold RAMBCount, which is outside the tray range, and the next dwell
                        ' would index past it.
                        RAMBMoveFlag = -1

                        'no valid RAMB move - move parent menu
                        KV_FormTop = thisClick.Y
                        ' No tray was hit, so the form's top-left corner goes to the pointer and
                        ' is clamped to the desktop. The bottom limit has no -1, while the right
                        ' limit subtracts 1.
                        KV_FormLeft = thisClick.X
                        If KV_FormTop < desktopTop Then
                            KV_FormTop = desktopTop
                        End If
                        If KV_FormTop > desktopHeight + desktopTop - KV_FormHeight Then
                            KV_FormTop = desktopHeight + desktopTop - KV_FormHeight
                        End If
                        If KV_FormLeft < desktopLeft Then
                            KV_FormLeft = desktopLeft
                        End If
                        If KV_FormLeft + KV_FormWidth > desktopWidth + desktopLeft Then
                            KV_FormLeft = desktopWidth + desktopLeft - KV_FormWidth - 1
                        End If
                        If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
                            ' Only X and Y are specified, so the width and height passed as 0 are
                            ' ignored and the size is kept; a minimized or maximized form is not
                            ' moved.
                            Me.SetBounds(KV_FormLeft, KV_FormTop, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
                        End If
                        ' Saves the new position; RegistryPut reads Me.Left and Me.Top and clamps
                        ' them again before storing.
                        RegistryPut(True)
                    End If

                    ' Starts the dock/hide timer after any move.
                    tmrDockHide.Enabled = True
                    System.Windows.Forms.Application.DoEvents()

                Case 3 'left click

                    System.Windows.Forms.Application.DoEvents()
                    ' Win32 mouse_event flags: &H2 is left down and &H4 is left up, sent at the
                    ' current pointer position.
                    mouse_event(&H2s, 0, 0, 0, 0)
                    mouse_event(&H4s, 0, 0, 0, 0)
                    ClickDone(Action)

                Case 4 'left double click

                    If KV_ClickSound = False Then berr = WavePlay(APLdir & "Start.wav", False)
                    System.Windows.Forms.Application.DoEvents()
                    ' A double click is two down/up pairs sent back to back; here the sound plays
                    ' before the clicks rather than after.
                    mouse_event(&H2s, 0, 0, 0, 0)
                    mouse_event(&H4s, 0, 0, 0, 0)
                    mouse_event(&H2s, 0, 0, 0, 0)
                    mouse_event(&H4s, 0, 0, 0, 0)
                    ClickDone(Action)

                Case 5 'lefthold

                    ' Action is set to 50 (pending left release) before OffForm is tested, so a
                    ' hold that starts off the form leaves the next dwell to release the button.
                    Action = 50
					
                    ' Off the form the left button is pressed and left down. Exit Sub skips the
                    ' modifier release below, so checked Shift, Alt and Ctrl also stay down until
                    ' the release dwell.
                    If OffForm(False, True) Then
                        mouse_event(&H2s, 0, 0, 0, 0)
                        StopCursor()
                        SendClick()

                        If KV_ClickSound = False Then berr = WavePlay(APLdir & "Start.wav", False)
						
                        System.Windows.Forms.Application.DoEvents()
                        Exit Sub
                    End If
					
                    ' Over the form no button is pressed: Action goes back to 5, ClickNow
                    ' suppresses the sound, and Mouse_Leave restarts the dwell.
                    ClickNow = True
                    Action = 5
                    System.Windows.Forms.Application.DoEvents()
                    'restart dwell mouse
                    Mouse_Leave()
					
                Case 50 'lefthold release

                    Action = 5
                    ' Releases the held left button and returns Action to 5, so the next dwell
                    ' starts a new hold.
                    mouse_event(&H4s, 0, 0, 0, 0)
                    Mouse_Leave()


                    If Not OffForm(False, True) Then
                        ' When the pointer is off the form, a relative MOUSEEVENTF_MOVE of one
                        ' pixel along X follows the release.
                        mouse_event(&H1s, 1, 0, 0, 0)
                    End If
                    ClickDone(5)

                Case 10 'Middle Click

                    System.Windows.Forms.Application.DoEvents()
                    ' &H20 is middle down; together with MOUSEEVENTF_MIDDLEUP it forms a middle
                    ' click.
                    mouse_event(&H20s, 0, 0, 0, 0)
                    mouse_event(MOUSEEVENTF_MIDDLEUP, 0, 0, 0, 0)
                    ClickDone(Action)

                Case 13 'Middle double click

                    If KV_ClickSound = False Then berr = WavePlay(APLdir & "Start.wav", False)
                    System.Windows.Forms.Application.DoEvents()
                    mouse_event(&H20s, 0, 0, 0, 0)
                    mouse_event(MOUSEEVENTF_MIDDLEUP, 0, 0, 0, 0)
                    mouse_event(&H20s, 0, 0, 0, 0)
                    mouse_event(MOUSEEVENTF_MIDDLEUP, 0, 0, 0, 0)
                    ClickDone(Action)

                Case 11 'Middle hold

                    ' Same pattern as the left hold, using 110 as the pending middle release and
                    ' the middle-down flag.
                    Action = 110
					
                    If OffForm(False, True) Then
                        mouse_event(&H20s, 0, 0, 0, 0)
                        StopCursor()
                        SendClick()

                        If KV_ClickSound = False Then berr = WavePlay(APLdir & "Start.wav", False)
						
                        System.Windows.Forms.Application.DoEvents()
                        Exit Sub
                    End If
					
                    ClickNow = True
                    Action = 11
                    System.Windows.Forms.Application.DoEvents()
                    'restart dwell mouse
                    Mouse_Leave()
					
                Case 110 'Middle hold release

                    Action = 11
                    ' Releases the held middle button. ClickDone is then passed 11, the hold code,
                    ' rather than the release code.
                    mouse_event(MOUSEEVENTF_MIDDLEUP, 0, 0, 0, 0)
                    Mouse_Leave()


                    If Not OffForm(False, True) Then
                        mouse_event(&H1s, 1, 0, 0, 0)
                    End If
                    ClickDone(11)
					
                Case 6 'Right click

                    System.Windows.Forms.Application.DoEvents()
                    ' &H8 is right down and &H10 is right up.
                    mouse_event(&H8s, 0, 0, 0, 0)
                    mouse_event(&H10s, 0, 0, 0, 0)
                    ClickDone(Action)
					
                Case 12 'Right double click

                    If KV_ClickSound = False Then berr = WavePlay(APLdir & "Start.wav", False)
                    System.Windows.Forms.Application.DoEvents()
                    mouse_event(&H8s, 0, 0, 0, 0)
                    mouse_event(&H10s, 0, 0, 0, 0)
                    mouse_event(&H8s, 0, 0, 0, 0)
                    mouse_event(&H10s, 0, 0, 0, 0)
                    ClickDone(Action)
					
                Case 7 'Right hold
					
                    ' Same pattern as the left hold, using 70 as the pending right release and the
                    ' right-down flag (&H8).
                    Action = 70
					
                    If OffForm(False, True) Then
                        mouse_event(&H8s, 0, 0, 0, 0)
                        StopCursor()
                        SendClick()
                        If KV_ClickSound = False Then berr = WavePlay(APLdir & "Start.wav", False)
                        System.Windows.Forms.Application.DoEvents()
                        Exit Sub
                    End If
					
                    ClickNow = True
                    Action = 7
                    System.Windows.Forms.Application.DoEvents()
                    'restart dwell mouse
                    Mouse_Leave()

                Case 70 'Right hold release

                    Action = 7
                    ' Releases the held right button and records the action under code 7.
                    mouse_event(&H10s, 0, 0, 0, 0)
                    Mouse_Leave()
					
                    If Not OffForm(False, True) Then
                        mouse_event(&H1s, 1, 0, 0, 0)
                    End If
                    ClickDone(7)
					
                Case 8 'drag case

                    System.Windows.Forms.Application.DoEvents()
                    'press mouse down
                    mouse_event(&H8s, 0, 0, 0, 0)
                    ' Sends a right down/up pair and then releases the checked modifiers here,
                    ' because Exit Sub below skips the shared release.
                    mouse_event(&H10s, 0, 0, 0, 0)
                    If CType(chkshift(0), CheckBox).CheckState = CheckState.Checked Then
                        keyscan = MapVirtualKey(VK_SHIFT, 0)
                        keybd_event(VK_SHIFT, keyscan, &H2, 0)
                    End If
                    If CType(chkshift(2), CheckBox).CheckState = CheckState.Checked Then
                        keyscan = MapVirtualKey(VK_ALT, 0)
                        keybd_event(VK_ALT, keyscan, &H2, 0)
                    End If
                    If CType(chkshift(1), CheckBox).CheckState = CheckState.Checked Then
                        keyscan = MapVirtualKey(VK_CONTROL, 0)
                        keybd_event(VK_CONTROL, keyscan, &H2, 0)
                    End If
                    ' Reported to ClickDone as key 6. Action becomes 3 and SendClick arms the next
                    ' dwell with it.
                    ClickDone(6)
                    Action = 3

                    StopCursor()
                    SendClick()


                    If KV_ClickSound = False Then berr = WavePlay(APLdir & "Start.wav", False)

                    ' Leaves before the repeat/disarm logic, so the armed action stays at 3.
                    Exit Sub

            End Select

            ' Releases each modifier pressed at the start, using KEYEVENTF_KEYUP (&H2). The same
            ' checks are made here, so a box toggled during the tick could leave a key down.
            If CType(chkshift(0), CheckBox).CheckState = CheckState.Checked Then
                keyscan = MapVirtualKey(VK_SHIFT, 0)
                keybd_event(VK_SHIFT, keyscan, &H2, 0)
            End If
            If CType(chkshift(2), CheckBox).CheckState = CheckState.Checked Then
                keyscan = MapVirtualKey(VK_ALT, 0)
                keybd_event(VK_ALT, keyscan, &H2, 0)
            End If
            If CType(chkshift(1), CheckBox).CheckState = CheckState.Checked Then
                keyscan = MapVirtualKey(VK_CONTROL, 0)
                keybd_event(VK_CONTROL, keyscan, &H2, 0)
            End If
            StopCursor()

            ' ClickNow is still False when a click was actually sent.
            If ClickNow = False Then
                'clicked OK and not rambmove so got the click sound
                If KV_ClickSound = False Then berr = WavePlay(APLdir & "Start.wav", False)
            End If


            ' When none of the three repeat options is checked, or after a move, the action is
            ' one-shot: it is cleared, the mouse state is reset and the code waits for movement.
            ' Otherwise SendClick re-arms the same action.
            If ((CType(chkoption(1), RadioButton).Checked = False) And (CType(chkoption(0), RadioButton).Checked = False) And (CType(chkoption(2), RadioButton).Checked = False)) Or (Action = 2) Then
                Action = -1
                ClearAllClicks(-1)
                cButtonPressed = Nothing
                Mouse_Active = False
                Mouse_Pending = False

                ' In the one-shot branch RepeatFirstMove is True only when option 0 or 2 is
                ' checked, which here can only happen after a move.
                If (CType(chkoption(0), RadioButton).Checked = False) And (CType(chkoption(2), RadioButton).Checked = False) Then
                    RepeatFirstMove = False
                Else
                    RepeatFirstMove = True
                End If
                WaitForMove = True
                cButtonPressed = Nothing
            Else
                ' In the repeat branch the rule is reversed: RepeatFirstMove is True only when
                ' option 1 is the repeat option.
                If (CType(chkoption(0), RadioButton).Checked = False) And (CType(chkoption(2), RadioButton).Checked = False) Then
                    RepeatFirstMove = True
                Else
                    RepeatFirstMove = False
                End If
                SendClick()
            End If

            System.Windows.Forms.Application.DoEvents()
            Hover = Nothing
            HoverLstIndex = -1
            ' Clears the hover target and restarts on-form polling every 90 ms.
            tmrClick.Interval = 90
            tmrClick.Enabled = True

            ' With KV_STARTLEFT set, and neither playing nor recording, a finished one-shot click
            ' turns command button 3 red and clicks it again, so a click action is always armed.
            If KV_STARTLEFT And (Playback = False) And (Recording = False) Then
                If (CType(chkoption(0), RadioButton).Checked = False) And (CType(chkoption(1), RadioButton).Checked = False) And (CType(chkoption(2), RadioButton).Checked = False) Then
                    CType(CommandKeyControls(3), Button).BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red)
                    DoClicks(CommandKeyControls(3))
                End If
            End If
        End If
	End Sub
	
	''' <summary>
	''' Fires whichever on-form control is under the pointer (Hover/HoverType), by calling that
	''' control's own handler. Every exit path re-enables tmrClick at 90 ms except the paths that
	''' disable it and then end normally; those also re-enable it at the bottom.
	''' </summary>
	Private Sub tmrDwell_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrDwell.Tick
		
		'**************************************************************
		'This timer is used while a dwell timer is active
		'If a dwell click is Pending the click is repeated with the
		'original key so you can point to another key. If not another
		'dwell click is perfomed on the same key provided the mouse is
		'still on that key
		'**************************************************************
		
		If StopTimers Then Exit Sub
		
		' One-shot: the timer is disabled first, so the handler runs once per arming.
		tmrDwell.Enabled = False
		
		Dim hoverCtl As Control
		Dim hoverCtlType As Short
		
		' Hover is copied to a local first, so the checks below all use the same control even if
		' Hover changes during DoEvents.
		hoverCtl = Hover
		hoverCtlType = HoverType
		
		Dim Index As Short
		
		If Hover Is Nothing Then
			tmrClick.Interval = 90
			tmrClick.Enabled = True
		Else
			
			
			' ImageIndex is used as a command number. For the list and record boxes, Index stays
			' 0.
			Select Case hoverCtlType
				Case 0 'commandbutton
					Index = CType(Hover, System.Windows.Forms.Button).ImageIndex
				Case 2 'radiobutton
					Index = CType(Hover, System.Windows.Forms.RadioButton).ImageIndex
				Case 1 'checkbox
					Index = CType(Hover, System.Windows.Forms.CheckBox).ImageIndex
				Case 3, 4 'Listbox
			End Select
			
			
			If Playback Then
				' During playback only the cancel button (ImageIndex 9, MacroCancel while playing) is
				' acted on. Other controls, including list and record boxes whose Index stays 0, are
				' skipped.
				If (Index <> 9 And Index <> MacroCancel) Or (Index = 14) Then
					tmrClick.Interval = 90
					tmrClick.Enabled = True
					Exit Sub
				End If
			End If
			
			' While recording, radio options, the record box and the macro list are ignored, so
			' only commands and modifier boxes are captured.
			If Recording Then
				If (hoverCtlType = 2) Or (hoverCtlType = 3) Or (hoverCtlType = 4) Then
					tmrClick.Interval = 90
					tmrClick.Enabled = True
					Exit Sub
				End If
			End If
			
			' tmrClick stays off while a handler runs, so it cannot re-enter through DoEvents.
			tmrClick.Enabled = False
			
			Select Case hoverCtlType 'if no longer on same key then no action
				
				Case 0 'Command buttons
					' While a mouse action is active, only the cancel-type command (ImageIndex 9
					' or MacroCancel) is fired.
					If Mouse_Active Then
						' ImageIndex 9 (MacroCancel while recording or playing) still fires while a mouse
						' action is active.
						If (Index <> 9 And Index <> MacroCancel) Then 'allow reentrant drag clicks
							tmrClick.Interval = 90
							tmrClick.Enabled = True
							Exit Sub
						End If
					End If
					'if a command that uses two clicks
					If hoverCtl.BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red) Then
						tmrClick.Interval = 90
						tmrClick.Enabled = True
						Exit Sub
					End If
					' A red back colour marks a button already armed; such a button is skipped, so
					' only a button that is not yet armed reaches DoClicks.
					DoClicks(hoverCtl) 'simulate click
					
				Case 1 ' check box
					If Mouse_Active Then
						tmrClick.Interval = 90
						tmrClick.Enabled = True
						Exit Sub
					End If
					' Modifier check boxes are ignored while a mouse action is active, so the
					' modifier state cannot change in the middle of an action.
					DoShift(hoverCtl) 'simulate click
					
				Case 2 'radio box
					DoOptions(hoverCtl) 'simulate click
					
				Case 3 'record box
					If Mouse_Active Then
						tmrClick.Interval = 90
						tmrClick.Enabled = True
						Exit Sub
					Else
						'if a command that uses two clicks
						If hoverCtl.BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red) Then
							tmrClick.Interval = 90
							tmrClick.Enabled = True
							Exit Sub
						End If
					End If
					
					'Makes the simulated click
					'simulate click
					If hoverCtl Is frmSelectMacro.cmdDelete Then
						' The delete button is coloured and its handler called directly; any other
						' record-box control is treated as the record button.
						frmSelectMacro.cmdDelete.BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red)
						frmSelectMacro.cmdDelete_Click(Nothing, New System.EventArgs())
					Else
						frmSelectMacro.cmdRecord.BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red)
						frmSelectMacro.cmdRecord_Click(Nothing, New System.EventArgs())
					End If
					
				Case 4 'listbox
					
					' CA_LstIndex -1 means no macro item is under the pointer, so nothing is
					' selected.
					If Mouse_Active Or CA_LstIndex = -1 Then
						tmrClick.Interval = 90
						tmrClick.Enabled = True
						Exit Sub
					End If
					' The list handler is called directly with a Nothing sender.
					frmSelectMacro.lstMacro_SelectedIndexChanged(Nothing, New System.EventArgs())
			End Select
			
			System.Windows.Forms.Application.DoEvents()
			
			tmrClick.Interval = 90
			tmrClick.Enabled = True
			
		End If
	End Sub
	
    ''' <summary>
    ''' Polls the mouse once per tick and re-arms only while Mouse_Pending is set; clearing
    ''' Mouse_Pending, as tmrDwellMouse does, stops the polling.
    ''' </summary>
    Private Sub tmrTracker_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrTracker.Tick
        If StopTimers Then Exit Sub
        tmrTracker.Enabled = False
        Poll_Mouse()
        If Mouse_Pending Then tmrTracker.Enabled = True
    End Sub
	
	'Tracks vital Windows Messages for copydata responses
	Private Sub tmrRegistry_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrRegistry.Tick
		' Disabled first, so each request in Wndproc_function is handled once.
		tmrRegistry.Enabled = False
		
		Select Case Wndproc_function
			Case 0 'reload settings
                RegistryGet(True)
                ' RegistryGet reads the saved RAMB state; open hot spots are built again at the
                ' placements just read, and with none open the remote areas stay off.
                If RAMBCount > 0 Then KillRAMB() : StartRAMB() Else KV_RAMB = False
                ' The settings tool may have marked another start-up macro in PNCMacro.cfg.
                LoadMacros()
				
			Case 7 '-- Resizes all windows
				
				' Val returns 0 for a value that is not numeric, and CSng then stores that 0 as
				' the size.
				KV_FormHeight = CSng(Val(GetValue("Positions", "FormHeight2.11", Default_Height)))
                KV_FormWidth = CSng(Val(GetValue("Positions", "FormWidth", Default_Width)))

                ' Keeps the caller's position and applies the stored size; CheckSize and setsize
                ' then adjust the main form and the macro form.
                frmcaller.SetBounds(frmcaller.Left, frmcaller.Top, KV_FormWidth, KV_FormHeight)

                Call CheckSize()
                frmSelectMacro.setsize()
        End Select

    End Sub

	''' <summary>
	''' Missing or locked files are ignored, because On Error Resume Next swallows the Kill error.
	''' </summary>
	Private Sub FileDelete(ByRef sFile As String)
        On Error Resume Next
        Kill(sFile)
    End Sub

    ''' <summary>
    ''' Shuts the program down. Setting StopTimers first makes any timer tick that fires during
    ''' shutdown leave at its guard.
    ''' </summary>
    Private Sub GoAway()
        'Puts registry back to registry established before running Point N Click
        'End timers
        StopTimers = True
        ' Calls made before On Error Resume Next can still raise errors; everything after it has
        ' its errors ignored.
        TrayIcon.Dispose()

        Call StopCursor()
        Call WaveStop()
        Call KillBreakTimer()

        On Error Resume Next


        'End up of subroutine
        If Kill_Flag = False Then RegistryPut(True)

        ' Saves settings unless Kill_Flag is set, then removes the trays and the keyboard hook
        ' before closing. End then stops the process.
        KillRAMB()

        UnHookKB()
        Me.Close()
        End

    End Sub

    ''' <summary>
    ''' Pushes the loaded settings onto the form: position, opacity and the states of the dock,
    ''' auto-hide and RAMB check boxes.
    ''' </summary>
    Private Sub RegistryApply()
        If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
            Me.SetBounds(KV_FormLeft, KV_FormTop, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
        End If

        ' KV_GHOST ranges 0..255: 255 gives opacity 1 (opaque) and 128 gives about 0.5.
        Opacity = KV_GHOST / 255
		
        ' A checked box is turned red, but an unchecked box keeps its current back colour.
        With CType(chkshift(4), CheckBox)
            If KV_AUTODOCK Then
                .BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red)
                .CheckState = CheckState.Checked
            Else
                .CheckState = CheckState.Unchecked
            End If
        End With

        'autoshow
        With CType(chkshift(5), CheckBox)
            If KV_AUTOHIDE Then
                .BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red)
                .CheckState = CheckState.Checked
            Else
                .CheckState = CheckState.Unchecked
            End If
        End With
		
        ' Runs after both check boxes are set, so AutoShow sees the applied state.
        Call AutoShow()

        'rambs
        If KV_RAMB Then
            '-- Makes the RAMB flasher
            With CType(chkshift(6), CheckBox)
                .BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red)
                .CheckState = CheckState.Checked 'notify user ramb tray is on
            End With
        End If
		
	End Sub
	
    ''' <summary>
    ''' Saves settings through SetValue; errors are ignored. Passing all as True also stores the
    ''' clamped form position and size, but only while the form is in Normal state.
    ''' </summary>
    Public Sub RegistryPut(ByRef all As Boolean)
        'Writes the settings int the registry.

        On Error Resume Next   'ignore error

        ' CBool of a CheckState gives False for Unchecked and True for Checked or Indeterminate.
        KV_AUTOHIDE = CBool(CType(chkshift(5), CheckBox).CheckState)
        KV_AUTODOCK = CBool(CType(chkshift(4), CheckBox).CheckState)
        Dim desktopWidth, desktopHeight, desktopLeft, desktopTop As Integer

        desktopWidth = ExDesktopWidth()
        desktopHeight = ExDesktopHeight()
        desktopLeft = ExDesktopLeft()
        desktopTop = ExDesktopTop()
        'Change all to true only when setting up macros, forms, ramb position, colours, ghost etc
        If all = True Then
            If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
                KV_FormLeft = Me.Left 'ramb
                If KV_FormLeft < desktopLeft Then
                    KV_FormLeft = desktopLeft
                End If
                ' Example: desktop width 1920 at left 0, form width 300, Me.Left 1700: 1700 + 300
                ' > 1920, so the stored left becomes 1920 - 300 - 1 = 1619.
                If KV_FormLeft + KV_FormWidth > desktopWidth + desktopLeft Then
                    KV_FormLeft = desktopWidth + desktopLeft - KV_FormWidth - 1
                End If
                KV_FormTop = Me.Top 'ramb
                If KV_FormTop < desktopTop Then
                    KV_FormTop = desktopTop
                End If
                If KV_FormTop + KV_FormHeight > desktopHeight + desktopTop Then
                    KV_FormTop = desktopHeight + desktopTop - KV_FormHeight - 1
                End If

                'save position and saveback ghost
				
                SetValue("Positions", "FormTop", CStr(KV_FormTop))
                SetValue("Positions", "FormLeft", CStr(KV_FormLeft))
                SetValue("Positions", "FormHeight2.11", CStr(Me.Height))
                SetValue("Positions", "FormWidth", CStr(Me.Width))
				
                ' The height and width saved are the live Me values, while the clamp above uses
                ' the KV_FormHeight/KV_FormWidth fields.
                SetValue("Settings", "Form", XStr(CStr(False)))
            End If
        End If
        ' These values are saved on every call, whatever the value of all.
        SetValue("Settings", "Version", XStr(KV_Version))
        SetValue("Settings", "AutoHide", XStr(CStr(KV_AUTOHIDE)))
        SetValue("Settings", "AutoDock", XStr(CStr(KV_AUTODOCK)))
        SetValue("RAMBSettings", "RAMB", XStr(CStr(KV_RAMB)))
        SetValue("Settings", "MACRO", XStr(CStr(KV_MACRO)))

    End Sub
	
    ''' <summary>
    ''' Arms the first action at start-up. With KV_BaselineFlags 3 it uses the saved start-up macro
    ''' or command; otherwise it clicks command button 1.
    ''' </summary>
    Public Sub DoFirstClicks()
		
        If KV_BaselineFlags = 3 Then
            ' A start-up macro takes priority, and no options or command are set when one is used.
            ' The macro is chosen by its name in the list, so IndexOf returns -1 when the name is
            ' absent.
            If IniMacro <> -1 Then
                frmSelectMacro.lstMacro.SelectedIndex = frmSelectMacro.lstMacro.Items.IndexOf(MacroList(IniMacro).name)
                Exit Sub
            End If

            ' KV_CMDREPEAT picks the repeat option, KV_CMDSHIFT is a bit mask and KV_CMDKEY picks
            ' the command button; -1 or 0 means none.
            If (KV_CMDKEY <> -1) Or (KV_CMDSHIFT <> 0) Or (KV_CMDREPEAT <> -1) Then ',then set options and init cmdkey_click event
                System.Windows.Forms.Application.DoEvents() 'put off change bits for a moment

                If KV_CMDREPEAT <> -1 Then
                    CType(chkoption(KV_CMDREPEAT), RadioButton).BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red)
                    CType(chkoption(KV_CMDREPEAT), RadioButton).Checked = True
                End If
                ' Bits map 1 to Shift, 2 to chkshift(1) and 4 to chkshift(2), so e.g. a mask of 5
                ' checks Shift and chkshift(2).
                If (KV_CMDSHIFT And 1) <> 0 Then
                    CType(chkshift(0), CheckBox).BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red)
                    CType(chkshift(0), CheckBox).CheckState = CheckState.Checked
                End If
                If (KV_CMDSHIFT And 2) <> 0 Then
                    CType(chkshift(1), CheckBox).BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red)
                    CType(chkshift(1), CheckBox).CheckState = CheckState.Checked
                End If
                If (KV_CMDSHIFT And 4) <> 0 Then
                    CType(chkshift(2), CheckBox).BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red)
                    CType(chkshift(2), CheckBox).CheckState = CheckState.Checked
                End If

                If KV_CMDKEY <> -1 Then
                    CType(CommandKeyControls(KV_CMDKEY), Button).BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red)
                    ' Hover and HoverType 0 are set so tmrDwell treats this button as the hovered
                    ' command.
                    Hover = CommandKeyControls(KV_CMDKEY)
                    HoverType = 0
                    DoClicks(CommandKeyControls(KV_CMDKEY))
                End If
            Else
                If KV_STARTLEFT Then
                    CType(CommandKeyControls(3), Button).BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red)
                    DoClicks(CommandKeyControls(3))
                End If
            End If
        Else
            ' Any other baseline value starts with command button 1.
            DoClicks(CommandKeyControls(1))
        End If
    End Sub

	
    ''' <summary>
    ''' Advances macro playback: it takes the click at playindex, or key -1 and code 0 once all
    ''' clicks are used, and schedules it 150 ms later through ActionTime.
    ''' </summary>
    Private Sub NextClick()

        'playindex points to the next playclick

        Dim next_key As Short
        Dim next_cmdCode As Short
	
        next_key = -1
        next_cmdCode = 0

        ' playindex moves forward only while clicks remain, so at the end every later call passes
        ' -1.
        If playindex < currentclick.count Then
            next_key = currentclick.clicks(playindex).key
            next_cmdCode = currentclick.clicks(playindex).code
            playindex = playindex + 1
        End If
		
        InAction = False
        ' InAction is cleared before ActionTime, so the next action is not treated as still
        ' running.
        ActionTime(150, next_key, next_cmdCode)


    End Sub

    ''' <summary>
    ''' Called after each completed click. During playback it chains to the next recorded click;
    ''' during recording it stores the key together with a code for the modifiers and the repeat
    ''' option.
    ''' </summary>
    Private Sub ClickDone(ByVal key As Short)
        'on normal success handler
        '250ms timing for mouse move defined in activation
        '150ms if no mouse move

        If Playback Then
            Call NextClick()
            Exit Sub
        End If

        If Recording Then
            Dim shift As Integer
            shift = 0
            Dim move As Integer
            move = -1 'no move type action

            ' Here Shift adds 1, chkshift(2) adds 2 and chkshift(1) adds 4, giving a total of
            ' 0..7.
            If CType(chkshift(0), CheckBox).CheckState = CheckState.Checked Then
                shift = shift + 1
            End If
            If CType(chkshift(2), CheckBox).CheckState = CheckState.Checked Then
                shift = shift + 2
            End If
            If CType(chkshift(1), CheckBox).CheckState = CheckState.Checked Then
                shift = shift + 4
            End If
            ' The checks run in order, so if more than one option were checked the highest index
            ' would win; with none checked, move stays -1.
            If CType(chkoption(0), RadioButton).Checked Then
                move = 0
            End If
            If CType(chkoption(1), RadioButton).Checked Then
                move = 1
            End If
            If CType(chkoption(2), RadioButton).Checked Then
                move = 2
            End If

            ' The repeat option occupies the multiples of 64 above the modifier bits. Example:
            ' option 1 with Shift and chkshift(1): (1 + 1) * 64 + (1 + 4) = 133; with no option
            ' and no modifiers the code is 0.
            cmdCode = (move + 1) * 64 + shift

            cmdkey = key
            ' cmdkey and cmdCode are shared fields that RecordClicks receives as arguments.
            Call RecordClicks(cmdkey, cmdCode)
        End If

    End Sub

End Class
