Class frmResize
	Private vHeight As Short ' vertical scroll bar - height of form
	Private hWidth As Short ' horizontal scrool bar - width of form
	Private oldHeight As Short
	Private oldWidth As Short
	Private noUpdate As Boolean
	
	Private Sub XltDesignConstants()
		lblInfo2.Text = XltTxt("Resize.Width", lblInfo2.Text)
		lblInfo4.Text = XltTxt("Resize.Height", lblInfo4.Text)
		cmdOk.Text = XltTxt("General.OK", cmdOk.Text)
		cmdCancel.Text = XltTxt("General.Cancel", cmdCancel.Text)
		Me.Text = XltTxt("Resize.Resize", Me.Text)
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		' restore old values
		KV_FormWidth = oldWidth
		KV_FormHeight = oldHeight
		' Each scroll step was already saved, so the old size is written back to the registry.
		RegistryPutSize()
		Me.Close()
	End Sub
	
	Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
		Me.Close()
	End Sub
	
	Private Sub frmResize_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		CenterForm(Me)
		XltDesignConstants()
		' A missing size (0, as Single Row Form leaves it) is the panel's default size, 210 by 280.
		If KV_FormHeight = 0 Then KV_FormHeight = 280
		If KV_FormWidth = 0 Then KV_FormWidth = 210
		' Scrolling saves to the registry at once, so the starting size is kept here for Cancel.
		oldHeight = KV_FormHeight
		oldWidth = KV_FormWidth
		
		' initialize scroll bar values
		vHeight = oldHeight
		hWidth = oldWidth
		
		' set up scroll bars
		noUpdate = True ' this value keeps changes to scroll value from
		' invoking an extra registery update
		' it is called noUpdate because KV_FORM for 
		' height and width should not be updated
		vscHeight.Minimum = MinHeight
		' A scroll bar's Value only reaches Maximum - LargeChange + 1, so this makes MaxHeight
		' reachable. For example, MaxHeight 100 with LargeChange 100 gives Maximum 199.
		vscHeight.Maximum = MaxHeight + vscHeight.LargeChange - 1
		' Minimum and Maximum are set first, as a Value outside them throws.
		' The dialog starts from a size inside the scroll bars' range.
		vHeight = Math.Min(Math.Max(vHeight, MinHeight), MaxHeight)
		vscHeight.Value = vHeight
		hscWidth.Minimum = MinWidth
		hscWidth.Maximum = MaxWidth + hscWidth.LargeChange - 1
		hWidth = Math.Min(Math.Max(hWidth, MinWidth), MaxWidth)
		hscWidth.Value = hWidth
		noUpdate = False
	End Sub
	
	Private Sub vscHeight_Change(ByVal newScrollValue As Integer)
		If Not noUpdate Then
			vHeight = newScrollValue
            ConfigPointNClick.KV_FormHeight = vHeight
            ConfigPointNClick.KV_FORM = True ' must be set so autoupdate will use height value
            ConfigPointNClick.RegistryPutSize()
		End If
	End Sub
	
	Private Sub hscWidth_Change(ByVal newScrollValue As Integer)
		If Not noUpdate Then
			hWidth = newScrollValue
            ConfigPointNClick.KV_FormWidth = hWidth
            ConfigPointNClick.KV_FORM = True ' must be set so autoupdate will use width value
			RegistryPutSize()
		End If
	End Sub
	
	Private Sub vscHeight_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles vscHeight.Scroll
		Select Case eventArgs.Type
			Case System.Windows.Forms.ScrollEventType.SmallDecrement, System.Windows.Forms.ScrollEventType.SmallIncrement, System.Windows.Forms.ScrollEventType.LargeDecrement, System.Windows.Forms.ScrollEventType.LargeIncrement, System.Windows.Forms.ScrollEventType.ThumbTrack
				' Every step and every thumb movement saves at once, so one drag writes the
				' registry many times.
				vscHeight_Change(eventArgs.NewValue)
			Case System.Windows.Forms.ScrollEventType.EndScroll
				' EndScroll saves the final value once more.
				vscHeight_Change(eventArgs.NewValue)
		End Select
	End Sub
	
	Private Sub hscWidth_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles hscWidth.Scroll
		Select Case eventArgs.Type
			Case System.Windows.Forms.ScrollEventType.SmallDecrement, System.Windows.Forms.ScrollEventType.SmallIncrement, System.Windows.Forms.ScrollEventType.LargeDecrement, System.Windows.Forms.ScrollEventType.LargeIncrement, System.Windows.Forms.ScrollEventType.ThumbTrack
				hscWidth_Change(eventArgs.NewValue)
			Case System.Windows.Forms.ScrollEventType.EndScroll
				hscWidth_Change(eventArgs.NewValue)
		End Select
	End Sub
End Class
