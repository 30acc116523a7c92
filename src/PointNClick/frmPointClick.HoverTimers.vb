Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System
Imports System.Runtime.InteropServices
Imports System.Security.Permissions

Partial Public Class frmPointClick
    Inherits System.Windows.Forms.Form
	
	'holds the form/control that the mouse is hoverinf over
	Dim Hover As System.Windows.Forms.Control
    'holds the button that contains the pattern for playback - does not start unless this button is hovered over specified amount of time
    Dim PlayHover As System.Windows.Forms.Control
	
	'holds button to be clicked by tmrClick_Tick
	Dim cmdClick As Short
	
	' control in contact with mouse or trackball
	Dim CurCtrl As System.Windows.Forms.Control
	'type of control under the pointer: 0 button, 1 checkbox, 2 option, 3 macro Record/Delete, 4 macro list
	Dim CtrlType As Short
	
    ''' <summary>
    ''' When True, each tmrClick tick brings the form to the top if it is visible and not minimized.
    ''' </summary>
    Public showstate As Boolean 'sets the state of the showonfocus property
    Dim DelayHide As Short 'counter used to delay autohide of hidden dock
    Dim RestoreHide As Short 'counter used to restore dock state after used in options - autoshow and no autoshow options can temporarily override autohide
	
	''' <summary>
	''' This is a copy of CtrlType taken when the control became Hover.
	''' </summary>
	Dim HoverType As Short 'tells which kind of form control the mouse is hovering over
    Dim CA_LstIndex As Short 'stores index of column browser item
    Public HoverLstIndex As Short 'stores item number of column browser hover location - shared with frmselectmacro

    ''' <summary>
    ''' Entries 0 to 2 are RadioButtons; hover restore code casts them as such.
    ''' </summary>
    Public chkoption As ArrayList 'array of options checkboxes
    ''' <summary>
    ''' Index 0 is Shift, 1 is Control, 2 is Alt, 3 is the break timer switch and 5 is autohide.
    ''' </summary>
    Public chkshift As ArrayList 'array of Shift Key checkboxes
    ''' <summary>
    ''' Index 3 is the left click button, 9 shows the menu or cancel icon, and 14 uses the longer
    ''' exit dwell.
    ''' </summary>
    Public CommandKeyControls As ArrayList 'array of command keys (buttons)

    ''' <summary>
    ''' Values below 40 allow normal hover processing in tmrClick_Tick.
    ''' </summary>
    Dim Action As Short 'reset action after completed

#Region "Form Control Declarations"

#End Region

#Region "Timers"
    Private Sub tmrAction_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrAction.Tick
        If StopTimers Then Exit Sub
        InAction = True
        ' This is a one-shot tick; each queued cmdkey is handled once.
        tmrAction.Enabled = False
		cmdClick = cmdkey 'holds macro playback key press from macroCode(?)
		Dim Btn As Short
		Dim Shft As Short
		Dim Mcode As Short
		Mcode = cmdCode
		' Negative cmdkey values are commands (-1 cancel, -2 edit, -3 record, -4 stop, -5
		' playback); zero or more is an index into CommandKeyControls.
		If cmdClick < 0 Then
			Dim C1 As Short
			Dim C2 As Short
			Select Case cmdClick
				Case -1 'cancel
                    'restore playback functionality of macro buttons
                    'restore clear, pause, details, exit button formatting
					Playback = False
                    PlayHover = Nothing ' previous pattern button starts over
                    'stays in rest mode in case of canceling macro in progress
                    DoCancel(True)
					frmSelectMacro.cmdRecord.Enabled = True
					frmSelectMacro.cmdDelete.Enabled = True
                    frmSelectMacro.lstMacro.Enabled = True
					NoMacro = True
					' NoMacro is True only while the list selection is cleared and is reset on the
					' next line.
					frmSelectMacro.lstMacro.SelectedIndex = -1  'removes the list selection
					NoMacro = False
                    CA_LstIndex = -1 ' resets column browser index
                    HoverLstIndex = -1
                    ' ImageIndex 9 is the menu icon; MacroCancel is shown instead while recording
                    ' or playing back.
                    CType(CommandKeyControls(9), Button).ImageIndex = 9 ' replace cancel icon with menu icon
                    If KV_MACROHIDE = False Then
                        frmSelectMacro.MakeVisible(True)
                    Else
                        pbMacro.Visible = True
                    End If
					'invoke the left click button to return to starting point
					If KV_STARTLEFT Then
						' The button is coloured red before DoClicks so it shows as pressed while
						' the left click is restored.
						CType(CommandKeyControls(3), Button).BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red)
                        DoClicks(CType(CommandKeyControls(3), Button))
					End If
                    InAction = False
                    Exit Sub
                Case -2 'edit macro
                    LoadMacros()
				Case -3 ' record
                    'stops playback functionality
                    Recording = True
                    DoCancel(True) 'sets button colors to normal
					frmSelectMacro.cmdRecord.Enabled = False
					frmSelectMacro.cmdDelete.Enabled = False
                    frmSelectMacro.lstMacro.Enabled = False
                    CType(CommandKeyControls(9), Button).ImageIndex = MacroCancel ' replace menu icon with cancel icon when recording
                    StartRecord()
                    InAction = False
					Exit Sub
				Case -4 ' stop
					Recording = False
					frmSelectMacro.cmdRecord.Enabled = True
					frmSelectMacro.cmdDelete.Enabled = True
                    frmSelectMacro.lstMacro.Enabled = True
                    CType(CommandKeyControls(9), Button).ImageIndex = 9 ' replace cancel icon with menu icon
                    ' An empty recording skips SaveMacros, the registry write and the PNCMacro
                    ' save signal.
                    If recordclick.count > 0 Then ' only saves registry if click was recorded
                        SaveMacros()
                        RegistryPut(True)
                        If KV_STARTLEFT Then
                            CType(CommandKeyControls(3), Button).BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red)
                            DoClicks(CType(CommandKeyControls(3), Button))
                        End If
                        ' Pending messages from the left-click restore are processed before
                        ' PNCMacro is launched.
                        System.Windows.Forms.Application.DoEvents()
                        ' APLdir must end with a path separator because the file name is appended
                        ' directly.
                        System.Diagnostics.Process.Start(APLdir & "PNCMacro.exe", "save") 'sends save signal to PNCMacro
                    Else ' if no click recorded just invoke left click button to restore start point
                        If KV_STARTLEFT Then
                            CType(CommandKeyControls(3), Button).BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red)
                            DoClicks(CType(CommandKeyControls(3), Button))
                        End If
                    End If
                    InAction = False
                    Exit Sub
				Case -5 ' playback
                    'find matching macro name in macrolist and load data into currentmacro
					For C2 = 0 To MacroCount - 1
                        If MacroList(C2).name = frmSelectMacro.lstMacro.Text Then
							Exit For
						End If
					Next C2
					currentclick.name = MacroList(C2).name
					currentclick.count = MacroList(C2).count
					' A count of 0 gives ReDim to -1, which makes an empty clicks array.
					ReDim currentclick.clicks(MacroList(C2).count - 1)
					For C1 = 0 To MacroList(C2).count - 1
						currentclick.clicks(C1).key = MacroList(C2).clicks(C1).key
						currentclick.clicks(C1).code = MacroList(C2).clicks(C1).code
					Next C1
                    Playback = True
                    DoCancel(True) 'sets button colors to normal
                    ' playindex 0 starts the copied pattern from its first click.
                    playindex = 0 ' start of pattern
                    PlayHover = Nothing ' previous pattern button starts over
                    'disable macro editing functionality
                    frmSelectMacro.cmdRecord.Enabled = False
                    frmSelectMacro.cmdDelete.Enabled = False
                    frmSelectMacro.lstMacro.Enabled = False
                    CType(CommandKeyControls(9), Button).ImageIndex = MacroCancel ' replace menu icon with cancel icon during playback
                    NextClick()
                    Exit Sub
            End Select
        Else 'cmdClick => 0 means that click came from macro playback
            ' Playback is set before the button is pressed so hovering stays off until the macro
            ' clicks finish.
            Playback = True 'use playback variable to shut off hovering until macro clicks are done
            ' Mcode packs the button number in multiples of 64 and the shift flags in the
            ' remainder. Example: Mcode 130 gives Btn 2 and Shft 2 (Alt), and Btn then becomes
            ' 1 after the decrement below.
            Btn = Mcode / 64 'button number held in multiples of 64 in Mcode
            ' The remainder after the button part is the low 6 bits, which hold the shift flags.
            Shft = Mcode - Btn * 64 'shift key value held in remainder of Mcode
            Btn -= 1
            CType(CommandKeyControls(cmdClick), Button).BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red) 'push playback button
            'set playback shift keys
            If Shft And &H1 Then 'SHIFT key signified by a value of 1
                CType(chkshift(0), CheckBox).BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red)
                CType(chkshift(0), CheckBox).CheckState = System.Windows.Forms.CheckState.Checked
            End If
            ' The bit order differs from the checkbox order: Alt (bit 2) is chkshift(2) but
            ' Control (bit 4) is chkshift(1), so keep these pairings when editing.
            If Shft And &H2 Then 'Alt Key - signified by 2
                CType(chkshift(2), CheckBox).BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red)
                CType(chkshift(2), CheckBox).CheckState = System.Windows.Forms.CheckState.Checked
            End If
            If Shft And &H4 Then 'Control key - signified by a value of 4
                CType(chkshift(1), CheckBox).BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red)
                CType(chkshift(1), CheckBox).CheckState = System.Windows.Forms.CheckState.Checked
            End If
            ' PlayHover marks this button as the pending playback target, and tmrPlayback checks
            ' it every 50 ms.
            PlayHover = CommandKeyControls(cmdClick)
            tmrPlayback.Interval = 50
            tmrPlayback.Enabled = True
        End If
        InAction = False
    End Sub

    Private Sub tmrDockHide_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrDockHide.Tick
        If StopTimers Then Exit Sub
        ' This is a one-shot tick re-armed at the end of each branch, so GoAway and Load_Form run
        ' with the timer stopped.
        tmrDockHide.Enabled = False

        If Kill_Flag Then GoAway()
        If KV_FORM Then
            Load_Form(True)
            KV_FORM = False
            SetValue("Settings", "Form", KV_FORM)
        End If
        ' The break timer is started or killed on every tick to follow chkshift(3), so these calls
        ' are repeated while the state is unchanged.
        If CType(chkshift(3), CheckBox).CheckState = System.Windows.Forms.CheckState.Checked Then
            StartBreakTimer()
        Else
            KillBreakTimer()
        End If
        ' DelayHide counts down one per tick. Example: with DelayHide 3, AutoHide is skipped for
        ' three ticks and runs on the fourth.
        If DelayHide > 0 Then ' will not restore hide when DelayHide is positive number
            DelayHide -= 1
            tmrDockHide.Enabled = True
        Else ' restore hide when DelayHide counts to zero
            ' While CPNC_Active is True a pending RestoreHide is left untouched and applied on a
            ' later tick.
            If CPNC_Active = False Then 'don't change hide when in PnC RestoreHide = 0 - not allowing hide change
                ' RestoreHide 1 turns autohide back on, any other nonzero value turns it off, and
                ' 0 means nothing is pending.
                If RestoreHide <> 0 Then
                    Dim ctl As System.Windows.Forms.Control
                    If RestoreHide = 1 Then 'restore hide
                        CType(chkshift(5), CheckBox).BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red)
                        CType(chkshift(5), CheckBox).CheckState = System.Windows.Forms.CheckState.Checked
                        ctl = CType(chkshift(5), CheckBox)
                        GetRctl(ctl, KV_Red)
                        KV_AUTOHIDE = True
                    Else 'no restore hide
                        CType(chkshift(5), CheckBox).BackColor = System.Drawing.SystemColors.Control
                        CType(chkshift(5), CheckBox).CheckState = System.Windows.Forms.CheckState.Unchecked
                        ctl = CType(chkshift(5), CheckBox)
                        GetRctl(ctl, System.Drawing.SystemColors.Control.ToArgb)
                        KV_AUTOHIDE = False
                    End If
                    RestoreHide = 0 'reset hide restore state
                End If
            End If
            AutoHide()
            tmrDockHide.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Every exit path must re-arm tmrClick at 90 ms and clear inClick, or hover tracking stops for
    ''' good.
    ''' </summary>
    Private Sub tmrClick_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrClick.Tick
        If StopTimers Then Exit Sub
        ' inClick guards against a second pass while the DoEvents calls in this handler pump
        ' messages.
        If inClick Then Exit Sub
        tmrClick.Enabled = False
        inClick = True
        If showstate And Me.WindowState = FormWindowState.Normal And Me.Visible = True Then
            OnTop(Me)
        End If
        ' Action values of 40 or more skip all hover processing, but the timer is still re-armed.
        If Action < 40 Then 'normal click action

            Dim located As Point

            located = System.Windows.Forms.Cursor.Position
            'set macro wand control to buttons down
            MacroWand(located)
            SetMacroIndex(located)
            ' Off every control: restore the previous hover colour, then clear Hover and the list
            ' index so the next control counts as new.
            If OffControls(located.X, located.Y) Then 'not over a control
                If Not Hover Is Nothing Then 'has already processed the control so disable it
                    Select Case CtrlType
                        Case 0 ' button
                            ' lstMacro is never recoloured by hover; its state comes from item
                            ' indexes.
                            If Not Hover Is frmSelectMacro.lstMacro Then
                                If Hover.BackColor = System.Drawing.ColorTranslator.FromOle(KV_Yellow) Then ' If hover button is yellow restore display colors to normal
                                    Hover.BackColor = System.Drawing.SystemColors.Control ' set back color to default ("Control")
                                    GetRctl(Hover, System.Drawing.SystemColors.Control.ToArgb)
                                End If
                            End If
                        Case 2 ' option
                            If Not Hover Is frmSelectMacro.lstMacro Then
                                If Hover Is chkoption(0) Or Hover Is chkoption(1) Or Hover Is chkoption(2) Then ' if hovering over a mouse control option button
                                    ' Only chkoption 0 to 2 are cast to RadioButton; any other
                                    ' control reaching the CheckBox branch with HoverType 1 must be
                                    ' a CheckBox or DirectCast throws.
                                    If Not DirectCast(Hover, RadioButton).Checked Then
                                        Hover.BackColor = System.Drawing.SystemColors.Control
                                        GetRctl(Hover, System.Drawing.SystemColors.Control.ToArgb)
                                    Else
                                        Hover.BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red) 'make selected option red (pushed down)
                                        GetRctl(Hover, KV_Red)
                                    End If
                                ElseIf HoverType = 1 Then
                                    If DirectCast(Hover, CheckBox).CheckState = CheckState.Unchecked Then 'if checkbox is unchecked
                                        Hover.BackColor = SystemColors.Control
                                        GetRctl(Hover, SystemColors.Control.ToArgb)
                                    Else
                                        Hover.BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red) 'make selected option red (pushed down)
                                        GetRctl(Hover, KV_Red)
                                    End If
                                End If
                            End If
                        Case 1 ' checkbox
                            If Not Hover Is frmSelectMacro.lstMacro Then
                                If Hover Is chkoption(0) Or Hover Is chkoption(1) Or Hover Is chkoption(2) Then
                                    If Not DirectCast(Hover, RadioButton).Checked Then
                                        Hover.BackColor = System.Drawing.SystemColors.Control
                                        GetRctl(Hover, System.Drawing.SystemColors.Control.ToArgb)
                                    Else
                                        Hover.BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red) 'make selected option red (pushed down)
                                        GetRctl(Hover, KV_Red)
                                    End If
                                ElseIf HoverType = 1 Then
                                    If DirectCast(Hover, CheckBox).CheckState = CheckState.Unchecked Then 'if checkbox is unchecked
                                        Hover.BackColor = SystemColors.Control
                                        GetRctl(Hover, SystemColors.Control.ToArgb)
                                    Else
                                        Hover.BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red) 'make selected option red (pushed down)
                                        GetRctl(Hover, KV_Red)
                                    End If
                                End If
                            End If
                        Case 3
                            If Not Hover Is frmSelectMacro.lstMacro Then
                                If Hover.BackColor = System.Drawing.ColorTranslator.FromOle(KV_Yellow) Then
                                    Hover.BackColor = System.Drawing.SystemColors.Control
                                    MacroWand(located)
                                End If
                            End If
                        Case 4
                            If Hover.BackColor = System.Drawing.ColorTranslator.FromOle(KV_Yellow) Then
                                Hover.BackColor = System.Drawing.SystemColors.Control
                            End If
                    End Select
                    System.Windows.Forms.Application.DoEvents()
                End If
                ' Clearing Hover here means returning to the same control starts a fresh dwell.
                Hover = Nothing
                HoverLstIndex = -1
                tmrClick.Interval = 90
                tmrClick.Enabled = True
                inClick = False
                Exit Sub
            End If
            '************************************************************************************
            ' dwell (hover) processing of regular controls below
            '************************************************************************************
            FindControl(located.X, located.Y) 'searches through controls to find one within range of cursor
            ' When FindControl finds no control, the previous hover is left as it was.
            If CurCtrl Is Nothing Then 'exit if hovering over an ignored control
                tmrClick.Interval = 90
                tmrClick.Enabled = True
                inClick = False
                Exit Sub
            End If

            'control is not disabled 
            If CurCtrl Is Hover Then 'exit if hovering over same control
                If Not CurCtrl Is frmSelectMacro.lstMacro Then
                    tmrClick.Interval = 90
                    tmrClick.Enabled = True
                    inClick = False
                    Exit Sub
                Else
                    ' For lstMacro the same control counts as a new hover target when the pointer
                    ' moves to another item index.
                    If CA_LstIndex = HoverLstIndex Then 'don't event if on same index slot
                        tmrClick.Interval = 90
                        tmrClick.Enabled = True
                        inClick = False
                        Exit Sub
                    End If
                End If
            End If
            ' The previous control is restored to yellow-free colours before the new one is
            ' marked, so only one control shows hover at a time.
            If Not Hover Is Nothing Then 'un hover the previous hover control
                tmrDwell.Enabled = False
                Select Case CtrlType
                    Case 0 ' button - restore normal color
                        If Not Hover Is frmSelectMacro.lstMacro Then
                            If Hover.BackColor = System.Drawing.ColorTranslator.FromOle(KV_Yellow) Then
                                Hover.BackColor = System.Drawing.SystemColors.Control
                                GetRctl(Hover, System.Drawing.SystemColors.Control.ToArgb)
                            End If
                        End If
                    Case 2 '->option pushed we need to restore red color (show pushed)
                        If Not Hover Is frmSelectMacro.lstMacro Then
                            If Hover Is chkoption(0) Or Hover Is chkoption(1) Or Hover Is chkoption(2) Then 'selected option
                                If Not DirectCast(Hover, RadioButton).Checked Then ' unpushed option - restore default color - not in current setting mode
                                    Hover.BackColor = System.Drawing.SystemColors.Control
                                    GetRctl(Hover, System.Drawing.SystemColors.Control.ToArgb)
                                Else
                                    Hover.BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red) 'make selected option red (pushed down) - current settings mode
                                    GetRctl(Hover, KV_Red)
                                End If
                            ElseIf HoverType = 1 Then ' if checkbox
                                If DirectCast(Hover, CheckBox).CheckState = CheckState.Unchecked Then 'if checkbox is unchecked
                                    Hover.BackColor = System.Drawing.SystemColors.Control
                                    GetRctl(Hover, System.Drawing.SystemColors.Control.ToArgb)
                                Else
                                    Hover.BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red) 'make selected option red (pushed down) - current settings mode
                                    GetRctl(Hover, KV_Red)
                                End If
                            End If
                        End If
                    Case 1 ' checkbox
                        If Not Hover Is frmSelectMacro.lstMacro Then
                            If Hover Is chkoption(0) Or Hover Is chkoption(1) Or Hover Is chkoption(2) Then 'selected option
                                If Not DirectCast(Hover, RadioButton).Checked Then ' unpushed option - restore default color - not in current setting mode
                                    Hover.BackColor = System.Drawing.SystemColors.Control
                                    GetRctl(Hover, System.Drawing.SystemColors.Control.ToArgb)
                                Else
                                    Hover.BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red) 'make selected option red (pushed down) - current settings mode
                                    GetRctl(Hover, KV_Red)
                                End If
                            Else
                                If HoverType = 1 Then ' if checkbox
                                    If DirectCast(Hover, CheckBox).CheckState = CheckState.Unchecked Then 'if checkbox is unchecked
                                        Hover.BackColor = System.Drawing.SystemColors.Control
                                        GetRctl(Hover, System.Drawing.SystemColors.Control.ToArgb)
                                    Else
                                        Hover.BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red) 'make selected option red (pushed down) - current settings mode
                                        GetRctl(Hover, KV_Red)
                                    End If
                                End If
                            End If
                        End If
                    Case 3 ' macro Record/Delete button
                        If Not Hover Is frmSelectMacro.lstMacro Then
                            If Hover.BackColor = System.Drawing.ColorTranslator.FromOle(KV_Yellow) Then
                                Hover.BackColor = System.Drawing.SystemColors.Control
                            End If
                        End If
                    Case 4 ' macro list
                        If Hover.BackColor = System.Drawing.ColorTranslator.FromOle(KV_Yellow) Then
                            Hover.BackColor = System.Drawing.SystemColors.Control
                        End If
                End Select
                System.Windows.Forms.Application.DoEvents()
            End If
            ' A red (pressed) plain control is not hovered or dwelled again until its colour is
            ' reset elsewhere.
            If CurCtrl.BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red) And CtrlType = 0 Then 'un-pushed control
                'do nothing
                tmrClick.Interval = 90
                tmrClick.Enabled = True ' resume timer
                inClick = False
                Exit Sub
            End If
            'control is not disabled
            If CurCtrl Is Hover Then 'don't re-hover an already hovered control - need this test to avoid over-writing hover variables in incorrect pass
                If Not CurCtrl Is frmSelectMacro.lstMacro Then
                    tmrClick.Interval = 90
                    tmrClick.Enabled = True 'resume timer
                    inClick = False
                    Exit Sub
                Else
                    If CA_LstIndex = HoverLstIndex Then 'don't hover if on same index 
                        tmrClick.Interval = 90
                        tmrClick.Enabled = True 'resume timer
                        inClick = False
                        Exit Sub
                    End If
                End If
            End If

            ' Stopping tmrDwell before re-enabling it below restarts the dwell period, so the wait
            ' counts from the moment the pointer reached the new control.
            tmrDwell.Enabled = False ' prepare for new dwell if it is called for
            If Not Hover Is Nothing Then ' restore buttons looking pushed from setting forms
                ' A yellow plain button goes back to default unless it is PlayHover, so the
                ' pending playback button keeps its yellow while the pointer moves on.
                If Hover.BackColor = System.Drawing.ColorTranslator.FromOle(KV_Yellow) And HoverType = 0 And Not Hover Is PlayHover Then
                    Hover.BackColor = System.Drawing.SystemColors.Control 'this was added to default color of button - was just unchecked
                    GetRctl(Hover, System.Drawing.SystemColors.Control.ToArgb)
                Else
                    If HoverType = 1 Then ' if checkbox
                        If DirectCast(Hover, CheckBox).CheckState = CheckState.Unchecked Then 'if checkbox is unchecked
                            Hover.BackColor = System.Drawing.SystemColors.Control
                            GetRctl(Hover, System.Drawing.SystemColors.Control.ToArgb)
                        Else
                            Hover.BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red) 'make unpushed option red (pushed down) - this is current settings mode
                            GetRctl(Hover, KV_Red)
                        End If
                    End If
                End If
                System.Windows.Forms.Application.DoEvents()
            End If

            ' HoverType keeps the type of the hovered control for the restore branches on later
            ' ticks.
            Hover = CurCtrl 'set as current control (above from previous)
            HoverType = CtrlType 'set hover type
            ' Only column browser hovers record the item index, which is what the lstMacro
            ' same-index checks compare against.
            If CtrlType = 4 Then 'column browser
                HoverLstIndex = CA_LstIndex
            End If
            ' Only controls in the default colour turn yellow. Red or other colours are kept, but
            ' the dwell still starts.
            If Hover.BackColor = SystemColors.Control Then 'add check for disabled or control set by setting mode
                Hover.BackColor = System.Drawing.ColorTranslator.FromOle(KV_Yellow)
                GetRctl(Hover, KV_Yellow)
            End If
            System.Windows.Forms.Application.DoEvents()

            ' The exit key alone uses KV_DwellTimeExit; every other control uses KV_DwellTime.
            If Hover Is CommandKeyControls(14) Then 'will longer wait to exit the app
                tmrDwell.Interval = KV_DwellTimeExit
                tmrDwell.Enabled = True
            Else
                tmrDwell.Interval = KV_DwellTime 'use of dwell time delays the timer to wait for dwell time after mouse is set on the control
                tmrDwell.Enabled = True
            End If
        End If
        tmrClick.Interval = 90
        tmrClick.Enabled = True
        inClick = False
    End Sub

#End Region
End Class
