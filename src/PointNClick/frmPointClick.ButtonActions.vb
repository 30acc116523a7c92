' Handles the panel's command buttons and check boxes: it arms click types, toggles the click
' options and modifier keys, cancels pending actions, and swaps the system cursor and looping
' sounds that signal a pending action. DoClicks is the entry point for command buttons. It
' highlights the button, clears the other buttons through ClearAllClicks, copies the button's
' ImageIndex into Action, then either sends a click or runs help, configuration, exit or cancel.
' DoCancel, ClearAllClicks and DoOptions reset the same shared state (Action, cButtonPressed,
' Mouse_Active, WaitForMove, FirstX and the tracking timers) to the idle values. Most highlight
' changes pair a BackColor assignment with a GetRctl call that passes the same colour. StartCursor
' and StopCursor work as a pair: the first saves a copy of the arrow cursor in hOldCursor before
' replacing it, and the second puts it back and stops any sound.
Partial Public Class frmPointClick
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Cancels whatever is pending or held. It stops tracking, re-enables dock hiding, releases a
	''' held mouse button or modifier key, unchecks every option and modifier, drops the pressed
	''' button and sets Action to -1.
	''' </summary>
	Sub DoCancel(ByRef clickFlag As Boolean)

		
		tmrTracker.Enabled = False
		tmrDwellMouse.Enabled = False
		
		If tmrDockHide.Enabled = False Then
			tmrDockHide.Enabled = True
		End If
		' mouse_event flags 4, 16 and 64 are left, right and middle button-up. A button held down
		' by the action with that code is released here; without this it would stay down
		' system-wide after the cancel.
		If Action = 50 Then
			mouse_event(4, 0, 0, 0, 0)
		End If
		If Action = 70 Then
			mouse_event(16, 0, 0, 0, 0)
		End If
		If Action = 110 Then
			mouse_event(64, 0, 0, 0, 0)
		End If
		
		Mouse_Active = False
		WaitForMove = True
		Mouse_Pending = False
		' -999999 marks that no first position is recorded. ClearAllClicks and DoOptions write the
		' same number, so any comparison against it must use this exact value.
		FirstX = -999999
		
		' Flag 2 is KEYEVENTF_KEYUP. The key-ups must be sent before
		' the boxes are unchecked below, because the check state is the only record of which
		' modifiers are held.
		If chkshift(0).CheckState = System.Windows.Forms.CheckState.Checked Then
			keyscan = MapVirtualKey(VK_SHIFT, 0)
			keybd_event(VK_SHIFT, CType(keyscan, Byte), 2, 0)
		End If
		If chkshift(2).CheckState = System.Windows.Forms.CheckState.Checked Then
			keyscan = MapVirtualKey(VK_ALT, 0)
			keybd_event(VK_ALT, CType(keyscan, Byte), 2, 0)
		End If
		If chkshift(1).CheckState = System.Windows.Forms.CheckState.Checked Then
			keyscan = MapVirtualKey(VK_CONTROL, 0)
			keybd_event(VK_CONTROL, CType(keyscan, Byte), 2, 0)
		End If
		' The options and modifiers are cleared in both the BackColor and the GetRctl copy, so the
		' two views of the highlight stay in step.
		chkoption(1).BackColor = System.Drawing.SystemColors.Control
		chkoption(1).Checked = False
		GetRctl(chkoption(1), System.Drawing.SystemColors.Control.ToArgb())
		chkoption(0).BackColor = System.Drawing.SystemColors.Control
		chkoption(0).Checked = False
		GetRctl(chkoption(0), System.Drawing.SystemColors.Control.ToArgb())
		chkoption(2).BackColor = System.Drawing.SystemColors.Control
		chkoption(2).Checked = False
		GetRctl(chkoption(2), System.Drawing.SystemColors.Control.ToArgb())
		
		chkshift(0).BackColor = System.Drawing.SystemColors.Control
		chkshift(0).CheckState = System.Windows.Forms.CheckState.Unchecked
		
		GetRctl(chkshift(0), System.Drawing.SystemColors.Control.ToArgb())
		chkshift(2).BackColor = System.Drawing.SystemColors.Control
		chkshift(2).CheckState = System.Windows.Forms.CheckState.Unchecked
		
		GetRctl(chkshift(2), System.Drawing.SystemColors.Control.ToArgb())
		chkshift(1).BackColor = System.Drawing.SystemColors.Control
		chkshift(1).CheckState = System.Windows.Forms.CheckState.Unchecked
		GetRctl(chkshift(1), System.Drawing.SystemColors.Control.ToArgb())
		' Passing -1 matches no button index, so every listed command highlight is cleared.
		' ClearAllClicks also stops the timers and restores the cursor and sound.
		ClearAllClicks(-1)
		
		If Not cButtonPressed Is Nothing Then
			cButtonPressed.BackColor = System.Drawing.SystemColors.Control
			GetRctl(cButtonPressed, System.Drawing.SystemColors.Control.ToArgb())
			cButtonPressed = Nothing
		End If
		' Action -1 means no click is armed. DoClicks sets it again from a button's ImageIndex.
		Action = -1
		Hover = Nothing
		' tmrClick restarts at 90 ms after the reset. DoOptions uses the same interval, and so
		' does DoClicks when it does not re-arm the left click.
		tmrClick.Interval = 90
		tmrClick.Enabled = True
		
	End Sub
	
	''' <summary>
	''' Resets the BackColor of command buttons 2 through 8 and 10 through 13, skipping the one
	''' whose index equals key so that a caller keeps its own highlight. Pass -1 to clear them all.
	''' Indices 0, 1, 9 and 14 are never touched, and only BackColor changes here, not the GetRctl
	''' copy. Afterwards it stops tracking, restores the cursor and sound through StopCursor, and
	''' resets the move state, so any click in progress is dropped.
	''' </summary>
	Public Sub ClearAllClicks(ByVal key As Short)
		If Not key = 3 Then
			CommandKeyControls(3).BackColor = System.Drawing.SystemColors.Control
		End If
		If Not key = 6 Then
			CommandKeyControls(6).BackColor = System.Drawing.SystemColors.Control
		End If
		If Not key = 10 Then
			CommandKeyControls(10).BackColor = System.Drawing.SystemColors.Control
		End If
		If Not key = 5 Then
			CommandKeyControls(5).BackColor = System.Drawing.SystemColors.Control
		End If
		If Not key = 7 Then
			CommandKeyControls(7).BackColor = System.Drawing.SystemColors.Control
		End If
		If Not key = 11 Then
			CommandKeyControls(11).BackColor = System.Drawing.SystemColors.Control
		End If
		If Not key = 4 Then
			CommandKeyControls(4).BackColor = System.Drawing.SystemColors.Control
		End If
		If Not key = 12 Then
			CommandKeyControls(12).BackColor = System.Drawing.SystemColors.Control
		End If
		If Not key = 13 Then
			CommandKeyControls(13).BackColor = System.Drawing.SystemColors.Control
		End If
		If Not key = 8 Then
			CommandKeyControls(8).BackColor = System.Drawing.SystemColors.Control
		End If
		If Not key = 2 Then
			CommandKeyControls(2).BackColor = System.Drawing.SystemColors.Control
		End If
		' When RAMB hot spots are shown, the same rule applies to them. Each entry of CtrlType 0
		' whose button ImageIndex differs from key loses its highlight.
		If KV_RAMB And KV_RAMBVisual Then
			Dim i As Short
			For i = 0 To RAMBCount - 1
				If RAMBArray(i).CtrlType = 0 AndAlso Not CType(RAMBArray(i).CArray, System.Windows.Forms.Button).ImageIndex = key Then
					RAMBArray(i).frmHotSpot.BackColor = System.Drawing.SystemColors.Control
				End If
			Next 
		End If
		
		tmrTracker.Enabled = False
		tmrDwellMouse.Enabled = False
		StopCursor()
		Mouse_Pending = False
		Mouse_Active = False
		WaitForMove = True
		FirstX = -999999
		' DoEvents lets the cleared colours paint before the caller continues.
		System.Windows.Forms.Application.DoEvents()
	End Sub
	
	''' <summary>
	''' Toggles one of the three click options in chkoption(0..2), keeps at most one of them
	''' highlighted, and sets RepeatFirstMove and WaitForMove for the chosen mode. Checked is
	''' inverted or set by hand, so this routine, not the control, decides the new state. Nothing
	''' happens while Recording.
	''' </summary>
	Public Sub DoOptions(ByVal ctl As System.Windows.Forms.Control)
		
		If Recording Then Exit Sub
		
		' DoOptions Clicked
		If ctl Is chkoption(1) Then
			' Option 1 already on: turn it off, drop the pressed button and Action, clear all
			' clicks, and re-arm button 3 through DoClicks when KV_STARTLEFT is set.
			If chkoption(1).Checked Then
				Mouse_Active = False
				WaitForMove = True
				RepeatFirstMove = True
				FirstX = -999999
				cButtonPressed = Nothing
				Action = -1
				chkoption(1).BackColor = System.Drawing.SystemColors.Control
				CType(ctl, System.Windows.Forms.RadioButton).Checked = Not CType(ctl, System.Windows.Forms.RadioButton).Checked
				GetRctl(chkoption(1), System.Drawing.SystemColors.Control.ToArgb())
				ClearAllClicks(-1)
				If KV_STARTLEFT Then
					CommandKeyControls(3).BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red)
					DoClicks(CommandKeyControls(3))
				End If
				System.Windows.Forms.Application.DoEvents()
			Else
				' Turning option 1 on highlights it and removes the highlight from options 0 and
				' 2.
				Mouse_Active = False
				WaitForMove = True
				RepeatFirstMove = True
				FirstX = -999999
				chkoption(0).BackColor = System.Drawing.SystemColors.Control
				chkoption(2).BackColor = System.Drawing.SystemColors.Control
				chkoption(1).BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red)
				CType(ctl, System.Windows.Forms.RadioButton).Checked = Not CType(ctl, System.Windows.Forms.RadioButton).Checked
				GetRctl(chkoption(0), System.Drawing.SystemColors.Control.ToArgb())
				GetRctl(chkoption(2), System.Drawing.SystemColors.Control.ToArgb())
				GetRctl(chkoption(1), KV_Red)
			End If
		End If
		' DoOptions Clicked
		If ctl Is chkoption(0) Then
			' Turning option 0 on sets RepeatFirstMove False and WaitForMove True, and removes the
			' highlight from options 1 and 2.
			If Not chkoption(0).Checked Then
				Mouse_Active = False
				WaitForMove = True
				RepeatFirstMove = False
				FirstX = -999999
				chkoption(1).BackColor = System.Drawing.SystemColors.Control
				GetRctl(chkoption(1), System.Drawing.SystemColors.Control.ToArgb())
				chkoption(2).BackColor = System.Drawing.SystemColors.Control
				GetRctl(chkoption(2), System.Drawing.SystemColors.Control.ToArgb())
				chkoption(0).BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red)
				CType(ctl, System.Windows.Forms.RadioButton).Checked = Not CType(ctl, System.Windows.Forms.RadioButton).Checked
				GetRctl(chkoption(0), KV_Red)
			Else
				' Turning option 0 off leaves WaitForMove False, as turning option 2 off does;
				' turning option 1 off sets it True instead.
				Mouse_Active = False
				FirstX = -999999
				RepeatFirstMove = True
				WaitForMove = False
				chkoption(0).BackColor = System.Drawing.SystemColors.Control
				CType(ctl, System.Windows.Forms.RadioButton).Checked = Not CType(ctl, System.Windows.Forms.RadioButton).Checked
				GetRctl(chkoption(0), System.Drawing.SystemColors.Control.ToArgb())
				If KV_STARTLEFT Then
					CommandKeyControls(3).BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red)
					DoClicks(CommandKeyControls(3))
				End If
				System.Windows.Forms.Application.DoEvents()
			End If
		End If
		' DoOptions Clicked
		If ctl Is chkoption(2) Then
			If Not chkoption(2).Checked Then
				Mouse_Active = False
				WaitForMove = True
				RepeatFirstMove = False
				FirstX = -999999
				' If any of buttons 5, 7, 11, 4, 12, 13 or 8 is highlighted when option 2 is
				' turned on, all highlights are cleared first. DoClicks treats these same indices
				' as a cancel while option 2 is checked.
				If CommandKeyControls(5).BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red) _
					Or CommandKeyControls(7).BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red) _
					Or CommandKeyControls(11).BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red) _
					Or CommandKeyControls(4).BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red) _
					Or CommandKeyControls(12).BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red) _
					Or CommandKeyControls(13).BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red) _
					Or CommandKeyControls(8).BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red) Then
					ClearAllClicks(-1)
					chkoption(2).Checked = True
				End If
				
				chkoption(1).BackColor = System.Drawing.SystemColors.Control
				GetRctl(chkoption(1), System.Drawing.SystemColors.Control.ToArgb())
				chkoption(0).BackColor = System.Drawing.SystemColors.Control
				GetRctl(chkoption(0), System.Drawing.SystemColors.Control.ToArgb())
				chkoption(2).BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red)
				chkoption(2).Checked = True
				GetRctl(chkoption(2), KV_Red)
			Else
				Mouse_Active = False
				WaitForMove = False
				RepeatFirstMove = True
				FirstX = -999999
				chkoption(2).BackColor = System.Drawing.SystemColors.Control
				chkoption(2).Checked = False
				GetRctl(chkoption(2), System.Drawing.SystemColors.Control.ToArgb())
				ClearAllClicks(-1)
				If KV_STARTLEFT Then
					CommandKeyControls(3).BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red)
					DoClicks(CommandKeyControls(3))
				End If
				System.Windows.Forms.Application.DoEvents()
			End If
		End If
		' After any option change the cursor and sound are restored, the done sound plays unless
		' KV_SelectSound is set, and tmrClick restarts.
		StopCursor()
		If Not KV_SelectSound Then
			berr = WavPlay.WavePlay(APLdir & "done.wav", False)
		End If
		tmrClick.Interval = 90
		tmrClick.Enabled = True
		
	End Sub
	
	''' <summary>
	''' Toggles a check box by its CheckState, keeps its highlight in step, then runs the side
	''' effects for boxes 5, 6 and 7. The box's ImageIndex must equal its position in chkshift,
	''' because GetRctl is called on chkshift(ImageIndex) rather than on ctl.
	''' </summary>
	Public Sub DoShift(ByVal ctl As System.Windows.Forms.Control)
		
		' shift Clicked
		If Not CType(ctl, System.Windows.Forms.CheckBox).CheckState = System.Windows.Forms.CheckState.Checked Then
			' The box with ImageIndex 6 cannot be checked while CPNC_Active is set; it beeps
			' instead. DoClicks case 1 unchecks box 6 when it sets CPNC_Active.
			If Not CType(ctl, System.Windows.Forms.CheckBox).ImageIndex = 6 Or Not CPNC_Active Then
				ctl.BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red)
				CType(ctl, System.Windows.Forms.CheckBox).CheckState = System.Windows.Forms.CheckState.Checked
				GetRctl(chkshift(CType(ctl, System.Windows.Forms.CheckBox).ImageIndex), KV_Red)
			Else
				Beep()
			End If
		Else
			ctl.BackColor = System.Drawing.SystemColors.Control
			CType(ctl, System.Windows.Forms.CheckBox).CheckState = System.Windows.Forms.CheckState.Unchecked
			GetRctl(chkshift(CType(ctl, System.Windows.Forms.CheckBox).ImageIndex), System.Drawing.SystemColors.Control.ToArgb())
		End If
		If SoundON Or RAMBSoundOn Then StopCursor()
		If Not KV_SelectSound Then
			berr = WavPlay.WavePlay(APLdir & "done.wav", False)
		End If
		' Unchecking box 5 calls AutoShow; checking it does nothing more here. In both cases a
		' pending RestoreHide is cleared.
		If ctl Is chkshift(5) Then
			If RestoreHide Then RestoreHide = False
			If chkshift(5).CheckState = System.Windows.Forms.CheckState.Checked Then
			Else
				AutoShow()
			End If
		End If
		' Box 7 copies its state into KV_MACRO. When checked it also starts MacroWand at the
		' current point. In both cases it saves settings with RegistryPut.
		If ctl Is chkshift(7) Then
			If chkshift(7).CheckState = System.Windows.Forms.CheckState.Unchecked Then
				KV_MACRO = False
			Else
				KV_MACRO = True
				Call MacroWand(New Point(current.X, current.Y))
			End If
			Call RegistryPut(True)
		End If
		If ctl Is chkshift(6) Then
			If chkshift(6).CheckState = System.Windows.Forms.CheckState.Checked Then
				StartRAMB()
			Else
				KillRAMB()
			End If
			System.Windows.Forms.Application.DoEvents()
		End If
		
	End Sub
	
	''' <summary>
	''' Arms the chosen click type. The highlight is set before ClearAllClicks, which skips this
	''' button's own index so the highlight stays. Action takes the button's ImageIndex, except for
	''' Cancel.
	''' </summary>
	Public Sub DoClicks(ByVal ctl As System.Windows.Forms.Control)
		ctl.BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red)
		GetRctl(ctl, KV_Red)
		
		' DoEvents lets the red highlight paint before the slower work below.
		System.Windows.Forms.Application.DoEvents()
		cButtonPressed = ctl
		ClearAllClicks(CShort((CType(cButtonPressed, System.Windows.Forms.Button)).ImageIndex))
		' Cancel leaves Action as it is, so DoCancel still sees a held button and releases it.
		If CType(cButtonPressed, System.Windows.Forms.Button).ImageIndex <> 9 And CType(cButtonPressed, System.Windows.Forms.Button).ImageIndex <> MacroCancel Then
			Action = CShort((CType(cButtonPressed, System.Windows.Forms.Button)).ImageIndex)
		End If
		RepeatFirstMove = True
		Select Case (CType(cButtonPressed, System.Windows.Forms.Button)).ImageIndex
			' Index 2 stops dock hiding, sends a click at once and shows the move cursor through
			' StartCursor(1). This case does not call StopCursor, so that cursor stays until
			' something else does.
			Case 2
				tmrDockHide.Enabled = False
				SendClick()
				StartCursor(1)
				If Not KV_SelectSound Then berr = WavPlay.WavePlay(APLdir & "done.wav", False)
			' Index 14 restores the cursor, plays the done sound and calls GoAway, then End stops
			' the program, so nothing after it runs.
			Case 14
				If SoundON Or RAMBSoundOn Then StopCursor()
				If Not KV_SelectSound Then berr = WavPlay.WavePlay(APLdir & "done.wav", False)
				GoAway()
				End
			Case 9, MacroCancel
				' Index 9 or MacroCancel stops tmrAction and clears InAction before DoCancel runs.
				' During Playback or Recording, ActionTime is then called with -1 or -4.
				tmrAction.Enabled = False
				InAction = False
				DoCancel(True)
				StopCursor()
				If Not KV_SelectSound Then
					berr = WavPlay.WavePlay(APLdir & "done.wav", False)
				End If
				If Playback Then
					Call ActionTime(150, -1, 0)
				End If
				If Recording Then
					Call ActionTime(150, -4, 0)
				End If
			' Index 0 opens Point-N-Click.chm from the startup folder at its table of contents,
			' and any failure to open it is ignored. Then the button's highlight is removed, the
			' left click is re-armed or tmrClick restarts, and the form is made topmost again.
			Case 0
				If SoundON Or RAMBSoundOn Then StopCursor()
				If Not KV_SelectSound Then
					berr = WavPlay.WavePlay(APLdir & "done.wav", False)
				End If
				System.Windows.Forms.Application.DoEvents()
				Dim strHelpFileName As String
				strHelpFileName = System.Windows.Forms.Application.StartupPath & "\Point-N-Click.chm"
				Try
					Call System.Windows.Forms.Help.ShowHelp(Me, strHelpFileName, System.Windows.Forms.HelpNavigator.TableOfContents)
				Catch exr As Exception
					
				End Try
				cButtonPressed.BackColor = System.Drawing.SystemColors.Control
				GetRctl(cButtonPressed, System.Drawing.SystemColors.Control.ToArgb())
				If KV_STARTLEFT Then
					CommandKeyControls(3).BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red)
					DoClicks(CommandKeyControls(3))
				Else
					tmrClick.Interval = 90
					tmrClick.Enabled = True
				End If
				
				Me.TopMost = True
			Case 1
				' Index 1 starts the configuration program only while CPNC_Active is unset;
				' otherwise it just beeps. Before the launch it stores 1 in RestoreHide if box 5
				' was checked or 2 if not, unchecks box 5 and saves settings. After the launch it
				' records KV_RAMB in SaveRAMB, stops RAMB and unchecks box 6.
				If Not CPNC_Active Then
					tmrDockHide.Enabled = False
					If chkshift(5).CheckState = System.Windows.Forms.CheckState.Checked Then
						RestoreHide = 1
					Else
						RestoreHide = 2
					End If
					chkshift(5).BackColor = System.Drawing.SystemColors.Control
					chkshift(5).CheckState = System.Windows.Forms.CheckState.Unchecked
					GetRctl(chkshift(5), System.Drawing.SystemColors.Control.ToArgb())
					If SoundON Or RAMBSoundOn Then StopCursor()
					If Not KV_SelectSound Then
						berr = WavPlay.WavePlay(APLdir & "done.wav", False)
					End If
					Call RegistryPut(True)
					System.Windows.Forms.Application.DoEvents()
					Call Process.Start(APLdir & "ConfigPointNClick.exe")
					CPNC_Active = True
					SaveRAMB = KV_RAMB
					KillRAMB()
					chkshift(6).BackColor = System.Drawing.SystemColors.Control
					chkshift(6).CheckState = System.Windows.Forms.CheckState.Unchecked
					GetRctl(chkshift(6), System.Drawing.SystemColors.Control.ToArgb())
					tmrDockHide.Enabled = True
				Else
					Beep()
				End If
				cButtonPressed.BackColor = System.Drawing.SystemColors.Control
				GetRctl(cButtonPressed, System.Drawing.SystemColors.Control.ToArgb())
				If KV_STARTLEFT Then
					CommandKeyControls(3).BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red)
					DoClicks(CommandKeyControls(3))
				Else
					tmrClick.Interval = 90
					tmrClick.Enabled = True
				End If
			Case Else
				' While option 2 is checked, buttons 5, 7, 11, 4, 13, 12 and 8 cancel instead of
				' clicking, and Exit Sub skips SendClick. For example, with option 2 checked,
				' pressing button 7 runs DoCancel and no click is sent.
				If chkoption(2).Checked Then
					If (CType(cButtonPressed, System.Windows.Forms.Button)).ImageIndex = 5 _
						Or (CType(cButtonPressed, System.Windows.Forms.Button)).ImageIndex = 7 _
						Or (CType(cButtonPressed, System.Windows.Forms.Button)).ImageIndex = 11 _
						Or (CType(cButtonPressed, System.Windows.Forms.Button)).ImageIndex = 4 _
						Or (CType(cButtonPressed, System.Windows.Forms.Button)).ImageIndex = 13 _
						Or (CType(cButtonPressed, System.Windows.Forms.Button)).ImageIndex = 12 _
						Or (CType(cButtonPressed, System.Windows.Forms.Button)).ImageIndex = 8 Then
						DoCancel(True)
						StopCursor()
						If Not KV_SelectSound Then
							berr = WavPlay.WavePlay(APLdir & "done.wav", False)
						End If
						If Playback Then
							tmrAction.Enabled = False
							Call ActionTime(150, -1, 0)
						End If
						Exit Sub
					End If
				End If
				' Any other index sends the click at once, then restores the cursor and sound.
				SendClick()
				StopCursor()
				If Not KV_SelectSound Then
					berr = WavPlay.WavePlay(APLdir & "done.wav", False)
				End If
		End Select
	End Sub
	
	''' <summary>
	''' Replays a click during playback. It highlights ctl, takes Action straight from keyIndex
	''' rather than from an ImageIndex, and sends the click at once. Unlike DoClicks, it neither
	''' clears other highlights nor sets cButtonPressed.
	''' </summary>
	Public Sub DoPlaybackClicks(ByVal ctl As System.Windows.Forms.Control, ByVal keyIndex As Short)
		ctl.BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red)
		GetRctl(ctl, KV_Red)
		System.Windows.Forms.Application.DoEvents()
		Action = keyIndex
		RepeatFirstMove = True
		WaitForMove = True
		SendClick()
		StopCursor()
		If Not KV_SelectSound Then
			berr = WavPlay.WavePlay(APLdir & "done.wav", False)
		End If
	End Sub
	
	''' <summary>
	''' Starts the feedback for a pending action. Reason 1 shows Move.cur. Reason 3 starts the
	''' looping tone, stopping a RAMB sound first, and shows target.cur unless Action is 2. Reason 2
	''' shows target.cur and loops ramb.wav. Any other value only pumps events. The cursor is
	''' swapped only while hOldCursor is 0, so a second call cannot overwrite the saved arrow.
	''' </summary>
	Public Sub StartCursor(ByRef Reason As Short)
		
		Select Case Reason
			Case 1
				If hOldCursor = 0 Then
					hCursor = LoadCursorFromFile(APLdir & "Move.cur")
					hOldCursor = 0
					If Not (hCursor = 0) Then
						' 32512 is the standard arrow cursor id. A copy of the current arrow is
						' kept in hOldCursor for StopCursor, and SetSystemCursor gets a copy of
						' the loaded cursor, so the loaded handle can be destroyed right after.
						hOldCursor = LoadCursorBynum(0, 32512)
						hOldCursor = CopyIcon(hOldCursor)
						SendResult = SetSystemCursor(CopyIcon(hCursor), 32512)
						DestroyCursor(hCursor)
					End If
				End If
			Case 3
				' The tone starts only when none is playing and KV_AUDIO is set. A running RAMB
				' sound is stopped and its flag cleared first.
				If Not SoundON Then
					If KV_AUDIO Then
						If RAMBSoundOn Then
							WavPlay.WaveStop()
							RAMBSoundOn = False
						End If
						WavPlay.WavePlay(APLdir & "tone.wav", True)
						SoundON = True
					End If
				End If
				If KV_VISUAL And Not Action = 2 Then
					If hOldCursor = 0 Then
						hCursor = LoadCursorFromFile(APLdir & "target.cur")
						hOldCursor = 0
						If Not (hCursor = 0) Then
							hOldCursor = LoadCursorBynum(0, 32512)
							hOldCursor = CopyIcon(hOldCursor)
							SendResult = SetSystemCursor(CopyIcon(hCursor), 32512)
							DestroyCursor(hCursor)
						End If
					End If
				End If
			Case 2
				If KV_VISUAL Then
					If hOldCursor = 0 Then
						hCursor = LoadCursorFromFile(APLdir & "target.cur")
						hOldCursor = 0
						If Not (hCursor = 0) Then
							hOldCursor = LoadCursorBynum(0, 32512)
							hOldCursor = CopyIcon(hOldCursor)
							SendResult = SetSystemCursor(CopyIcon(hCursor), 32512)
							DestroyCursor(hCursor)
						End If
					End If
				End If
				WavPlay.WavePlay(APLdir & "ramb.wav", True)
				RAMBSoundOn = True
		End Select
		System.Windows.Forms.Application.DoEvents()
	End Sub
	
	''' <summary>
	''' Undoes StartCursor. It puts the saved arrow back and zeroes hOldCursor so the next
	''' StartCursor can save again, stops any looping sound, and clears both sound flags even when
	''' nothing was playing.
	''' </summary>
	Public Sub StopCursor()
		If Not (hOldCursor = 0) Then
			SendResult = SetSystemCursor(hOldCursor, 32512)
			hOldCursor = 0
		End If
		If SoundON Or RAMBSoundOn Then
			WavPlay.WaveStop()
		End If
		SoundON = False
		RAMBSoundOn = False
	End Sub
	
	''' <summary>
	''' Saves settings with RegistryPut before starting the macro program.
	''' </summary>
	Private Sub StartPNCMacro()
		Call RegistryPut(True)
		System.Windows.Forms.Application.DoEvents()
		Call Process.Start(APLdir & "PNCMacro.exe")
	End Sub
	
	''' <summary>
	''' If the break timer was started, it looks for a running PNCBreakTimer process and its window
	''' and sends that window message 16 (WM_CLOSE). PNCBreakTimer is cleared whether or not the
	''' window was found, so StartBreakTimer can start it again.
	''' </summary>
	Private Sub KillBreakTimer()
		If PNCBreakTimer Then
			Dim breakTimers() As Process = Process.GetProcessesByName("PNCBreakTimer")
			If Not breakTimers Is Nothing And breakTimers.Length > 0 Then
				hPNC = mHandles.GetHandleByName("PNCBreakTimer", "PNC Break Timer")
				If hPNC <> 0 Then
					SendResult = SendMessage(hPNC, 16, IntPtr.Zero, IntPtr.Zero)
				End If
			End If
			PNCBreakTimer = False
		End If
	End Sub
	
	''' <summary>
	''' Starts the break timer program only once; PNCBreakTimer blocks a second launch until
	''' KillBreakTimer clears it.
	''' </summary>
	Private Sub StartBreakTimer()
		If PNCBreakTimer Then Exit Sub
		Call RegistryPut(True)
		System.Windows.Forms.Application.DoEvents()
		Call Process.Start(APLdir & "PNCBreakTimer.exe")
		PNCBreakTimer = True
	End Sub
	
	''' <summary>
	''' Returns a minimized or maximized window to normal size before calling AutoShow.
	''' </summary>
	Private Sub TrayIcon_Click()
		If Not (WindowState = System.Windows.Forms.FormWindowState.Normal) Then
			WindowState = System.Windows.Forms.FormWindowState.Normal
		End If
		AutoShow()
	End Sub
End Class
