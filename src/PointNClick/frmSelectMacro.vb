' Keeps a macro panel docked beside frmcaller: it lists macro names, offers Record and Delete
' buttons, and a pick hides the panel, stores the index in SelectedMacroIndex and hands control to
' frmcaller.ActionTime. setsize fits the panel to MacroList and places it, then tmrAttach calls
' locate on its ticks to keep the panel's bottom edge level with the caller's and on a side that
' stays on the desktop. NoLocate blocks locate from re-entering, and the timer is switched off
' during each layout pass so ticks don't overlap it. MakeVisible swaps between the panel and
' frmcaller.pbMacro, which sits on the caller's edge facing the panel.
Option Strict Off
Option Explicit On

Friend Class frmSelectMacro
	Inherits System.Windows.Forms.Form
	
	
	
	''' <summary>
	''' The external PNCMacro.exe is started with "delete" only when at least one macro exists;
	''' frmcaller.RegistryPut(True) is called first, and DoEvents lets pending messages run before
	''' the process starts.
	''' </summary>
	Public Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        ' The cursor sound is stopped only when either sound flag is on; done.wav plays only when
        ' KV_SelectSound is False.
        If (SoundON Or RAMBSoundOn) Then frmcaller.StopCursor()
        If KV_SelectSound = False Then WavPlay.WavePlay(APLdir & "done.wav", False)
        If MacroCount > 0 Then
            frmcaller.RegistryPut(True)
            System.Windows.Forms.Application.DoEvents()
            System.Diagnostics.Process.Start(APLdir & "PNCMacro.exe", "delete")
        End If
        System.Windows.Forms.Application.DoEvents()
        cmdDelete.BackColor = System.Drawing.SystemColors.Control
		
	End Sub
	
	Public Sub cmdRecord_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRecord.Click
        If (SoundON Or RAMBSoundOn) Then frmcaller.StopCursor()
        If KV_SelectSound = False Then WavPlay.WavePlay(APLdir & "done.wav", False)
        System.Windows.Forms.Application.DoEvents()
        cmdRecord.BackColor = System.Drawing.SystemColors.Control
        ' Record passes -3 to ActionTime, where a list pick passes -5.
        frmcaller.ActionTime(150, -3, 0)
		
	End Sub
	
	Private Sub frmSelectMacro_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Both guard flags are cleared here, so locate and the selection handlers can run once the
        ' form has loaded.
        NoLocate = False
        NoMacro = False
        Me.Show()
		tmrAttach.Enabled = True
        frmcaller.HoverLstIndex = -1
	End Sub
	
	Sub locate()
		Dim x, y, DesktopRight As Integer
        ' NoLocate is set and the timer stopped for the whole pass, so a tick or a move event
        ' raised by SetBounds cannot start a second locate.
        If NoLocate Then Exit Sub
		NoLocate = True
		tmrAttach.Enabled = False
        ' Only the right-hand docked, bottom-aligned position exits early; on the left side the
        ' position is recomputed, but SetBounds is skipped when nothing moved.
        If (Me.Left = (frmcaller.Left + frmcaller.Width)) And (Me.Top + Me.Height = frmcaller.Top + frmcaller.Height) Then
            NoLocate = False
            tmrAttach.Enabled = True
            Exit Sub
        End If
        ' The right limit is the working area of whichever monitor holds frmcaller.
        CurrentMonitor = GetMonitorFromForm(frmcaller, 0)
        DesktopRight = Monitors(CurrentMonitor).WorkingArea.Right
		' The panel stays on the side it is already on and flips only when it would leave the
		' desktop, past the left edge (x < 0) or past the right edge of the caller's monitor.
		If Me.Left < frmcaller.Left Then
			x = frmcaller.Left - Me.Width
			If x < 0 Then
				x = frmcaller.Left + frmcaller.Width
			End If
		Else
			x = frmcaller.Left + frmcaller.Width
			If x + Me.Width > DesktopRight Then
				x = frmcaller.Left - Me.Width
			End If
		End If
        y = frmcaller.Top + frmcaller.Height - Me.Height
        If (Me.Left <> x) Or (Me.Top <> y) Then Me.SetBounds(x, y, Me.Width, Me.Height)
		' pbMacro goes to the caller's edge nearest the panel: column 0 when the panel is on the
		' left, otherwise flush with the client area's right edge.
		If (x < frmcaller.Left) Then
			frmcaller.pbMacro.Left = 0
		Else
			frmcaller.pbMacro.Left = frmcaller.ClientRectangle.Width - frmcaller.pbMacro.Width
		End If
		frmcaller.pbMacro.Top = frmcaller.DisplayRectangle.Height - Me.Height
		frmcaller.pbMacro.Height = Me.Height
		NoLocate = False
        tmrAttach.Enabled = True
	End Sub

    'Sizes the panel to fit the macro names (the list height is capped near half the caller's height),
    'places it beside frmcaller with the bottom edges lined up, and shows it only when KV_MACRO is set.
    Public Sub setsize()

        Dim NewTop, NewLeft, FormHeight, MaxLstWidth As Long
        Dim VertScrollbarWidth, margin As Long
        Dim i As Integer
        Dim ListHeight As Long
        ' The timer stays off while sizing, so locate cannot move the form partway through.
        tmrAttach.Enabled = False
        margin = 4
        VertScrollbarWidth = System.Windows.Forms.SystemInformation.VerticalScrollBarWidth
        MacroScroll = False
        cmdRecord.Top = CInt(margin)
        cmdDelete.Top = CInt(margin)
        cmdRecord.Left = CInt(VertScrollbarWidth)
        cmdDelete.Left = CInt(cmdRecord.Left + cmdRecord.Width + margin)
        MaxLstWidth = cmdDelete.Width + cmdRecord.Width + margin
        ' Each name is written into lbldummy and its width read back, so the widest name sets the
        ' minimum width.
        For i = 0 To MacroCount - 1
            lbldummy.Text = MacroList(i).name
            If lbldummy.Width > MaxLstWidth Then MaxLstWidth = lbldummy.Width
        Next i
        MaxLstWidth = MaxLstWidth + VertScrollbarWidth
        ListHeight = MacroCount * lstMacro.ItemHeight
        ' Example: caller height 400, margin 4, button height 33 give a cap of 200 - 16 - 33 =
        ' 151; ten items of height 16 (160) get cut to 151, with a floor of two label heights.
        If ListHeight > frmcaller.Height * 0.5 - (margin * 4) - cmdRecord.Height Then
            ListHeight = CLng(frmcaller.Height * 0.5 - (margin * 4) - cmdRecord.Height)
            If ListHeight < (2 * lbldummy.Height) Then ListHeight = 2 * lbldummy.Height
            MacroScroll = True
        End If
        ' The width must still cover both buttons plus the scrollbar and a margin.
        If (cmdDelete.Left + cmdDelete.Width + VertScrollbarWidth + margin) > MaxLstWidth Then
            MaxLstWidth = cmdDelete.Left + cmdDelete.Width + VertScrollbarWidth + margin
        End If
        ' Five macros of ItemHeight 16 give 80 + 33 + 12 = 125; a capped list keeps its cap.
        FormHeight = ListHeight + (cmdRecord.Height) + (margin * 3)
        ' Placement prefers the left side; unlike locate, there is no check against the right edge
        ' here.
        NewLeft = frmcaller.Left - MaxLstWidth
        If NewLeft < 0 Then NewLeft = frmcaller.Left + frmcaller.Width
        NewTop = frmcaller.Top + frmcaller.Height - FormHeight
        If (Me.Height <> FormHeight) Or (Me.Width <> MaxLstWidth) Or (Me.Left <> NewLeft) Or (Me.Top <> NewTop) Then
            Me.Height = CInt(FormHeight)
            Me.Width = CInt(MaxLstWidth)
            Me.Left = CInt(NewLeft)
            Me.Top = CInt(NewTop)
        End If
        ' Clearing the selection raises SelectedIndexChanged with -1, which that handler ignores;
        ' -2 is stored, not the list's -1.
        lstMacro.SelectedIndex = -1
        SelectedMacroIndex = -2
        If KV_MACRO = False Then
            Me.Visible = False
        Else
            Me.Visible = True : OnTop(Me)
        End If
        tmrAttach.Enabled = True
    End Sub

    ''' <summary>
    ''' Fires for real picks only: NoMacro blocks it and -1 is skipped.
    ''' </summary>
    Public Sub lstMacro_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstMacro.SelectedIndexChanged
        If NoMacro Then Exit Sub
        If lstMacro.SelectedIndex = -1 Then Exit Sub
        Me.Visible = False
        SelectedMacroIndex = CShort(lstMacro.SelectedIndex)
        frmcaller.ActionTime(150, -5, 0)

    End Sub

    Private Sub lstMacro_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstMacro.Enter
        OnTop(Me)
    End Sub

    ''' <summary>
    ''' Same steps as lstMacro_SelectedIndexChanged.
    ''' </summary>
    Sub lstMacro_Click()
        If NoMacro Then Exit Sub
        If lstMacro.SelectedIndex = -1 Then Exit Sub
        Me.Visible = False
        SelectedMacroIndex = CShort(lstMacro.SelectedIndex)
        frmcaller.ActionTime(150, -5, 0)

    End Sub

    Private Sub lstMacro_GotFocus()
        OnTop(Me)
    End Sub

    Private Sub lstMacro_Scroll()
        If NoMacro Then Exit Sub
        If lstMacro.SelectedIndex = -1 Then Exit Sub
        Me.Visible = False
        SelectedMacroIndex = CShort(lstMacro.SelectedIndex)
        frmcaller.ActionTime(150, -5, 0)

    End Sub

    Private Sub tmrAttach_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrAttach.Tick
        ' During StopTimers or auto-hide the tick returns at once and the timer stays enabled, so
        ' it keeps trying.
        If (StopTimers) Or (inAutoHide) Then Exit Sub
        tmrAttach.Enabled = False
        If (KV_MACRO = False) Then Me.Visible = False
        locate()
        ' locate normally turns the timer back on itself; this covers the case where locate exited
        ' at once because NoLocate was set.
        If Me.Visible = False Then tmrAttach.Enabled = True


    End Sub

    Sub MakeVisible(ByRef state As Boolean)
        If (KV_MACRO = False) Then
            ' With macros turned off, the shift button at index 7 loses its highlight and both the
            ' panel and pbMacro are hidden.
            CType(frmcaller.chkshift(7), System.Windows.Forms.CheckBox).BackColor = System.Drawing.SystemColors.Control
            Me.Visible = False
            frmcaller.pbMacro.Visible = False
        Else
            ' While auto-hide is active, MakeVisible changes nothing.
            If inAutoHide = False Then
                Me.Visible = state
                If UseLargeIcons Then Me.Width = 7 Else Me.Width = 5
                If Me.Visible = False Then
                    If Me.Left < frmcaller.Left Then
                        frmcaller.pbMacro.Left = 0
                    Else
                        frmcaller.pbMacro.Left = frmcaller.ClientRectangle.Width - frmcaller.pbMacro.Width
                    End If
                    frmcaller.pbMacro.Top = frmcaller.ClientRectangle.Height - Me.Height
                    frmcaller.pbMacro.Height = Me.Height
                End If
                ' pbMacro is shown exactly when the panel is asked to hide.
                frmcaller.pbMacro.Visible = Not state
            End If

        End If
    End Sub
End Class
