''' <summary>
''' A dialog for editing two dwell times, a main one and an exit one, each with its own scroll bar
''' and label. On load it copies the shared KV_DwellTime and KV_DwellTimeExit into local fields,
''' then sets up the scroll bars and labels. Scrolling updates only the local copies and labels. OK
''' writes the copies back and clears SetDwellTimeCanceled. Cancel, or any other way of closing,
''' leaves the flag True from load.
''' </summary>
Friend Class frmSetDwellTime
    Inherits System.Windows.Forms.Form
    '*** Program variables
    Dim DwellTime As Short
    ''' <summary>
    ''' These working copies reach the shared KV_ values only through cmdOk_Click.
    ''' </summary>
    Dim DwellTimeExit As Short
	
	'**************************************************************************
	Private Sub XltDesignConstants()
		lblInfo1.Text = XltTxt("Dwell.Info1", lblInfo1.Text)
		' Both time labels use the same Dwell.Seconds key.
		lblInfo2.Text = XltTxt("Dwell.Seconds", lblInfo2.Text)
		lblInfo3.Text = XltTxt("Dwell.Info3", lblInfo3.Text)
		lblInfo4.Text = XltTxt("Dwell.Seconds", lblInfo4.Text)
		cmdOk.Text = XltTxt("General.OK", cmdOk.Text)
		cmdCancel.Text = XltTxt("General.Cancel", cmdCancel.Text)
		Text = XltTxt("Dwell.FormName", Text)
	End Sub
	
	
	'+ShowDwellTime displays a dwell time description in a label.
	'**************************************************************************
	'
	Private Sub ShowDwellTime(ByRef lbl As Label, ByRef dwell As Short)
    ' Divides by 1000 and shows two decimals, so 1500 shows as "1.50" and 1234 as "1.23".
    lbl.Text = Format(dwell / 1000, "0.00")
		' Repainting at once lets the label keep up with the thumb during a ThumbTrack drag.
		lbl.Refresh()
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        '+cmdCancel_Click - Cancel button is clicked.
        '**************************************************************************
        SetDwellTimeCanceled = True
        Me.Close()

    End Sub
	
	Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
		'+cmdOk_Click - OK button is clicked.
		'**************************************************************************
		SetDwellTimeCanceled = False
        ' OK is the only place where edits are written back.
        KV_DwellTime = DwellTime
        KV_DwellTimeExit = DwellTimeExit
		Me.Close()
	End Sub
	
	Private Sub frmSetDwellTime_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		'+FormLoad - Form is being loaded.
		'**************************************************************************
		CenterForm(Me)
		' Starting as canceled means closing by the title bar reports a cancel.
		SetDwellTimeCanceled = True
		'   Get the DwellTimes
        DwellTime = KV_DwellTime
        DwellTimeExit = KV_DwellTimeExit
		XltDesignConstants()
		'   Set the scroll range and the initial value.
		
        hscDwellTime.Value = DwellTime
        hscDwellTimeExit.Value = DwellTimeExit
		
		'   Show the time
		ShowDwellTime(lblDwellTime, DwellTime)
		ShowDwellTime(lblDwellTimeExit, DwellTimeExit)
	End Sub
	
	Private Sub hscDwellTime_Change(ByVal newScrollValue As Integer)
		'+hscDwellTime_Change - The scroll bar changed.
		'**************************************************************************
		DwellTime = newScrollValue
		ShowDwellTime(lblDwellTime, DwellTime)
	End Sub
	
	Private Sub hscDwellTimeexit_Change(ByVal newScrollValue As Integer)
		'+hscDwellTimeExit_Change - The scroll bar changed.
		'**************************************************************************
		DwellTimeExit = newScrollValue
		ShowDwellTime(lblDwellTimeExit, DwellTimeExit)
	End Sub
	
	Private Sub hscDwellTime_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles hscDwellTime.Scroll
		' Other scroll types are ignored. The EndScroll that ends an arrow click or page click
		' still delivers the final value.
		Select Case eventArgs.Type
			Case System.Windows.Forms.ScrollEventType.ThumbTrack
				hscDwellTime_Change(eventArgs.NewValue)
			Case System.Windows.Forms.ScrollEventType.EndScroll
				hscDwellTime_Change(eventArgs.NewValue)
		End Select
    End Sub

	
	Private Sub hscDwellTimeexit_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles hscDwellTimeExit.Scroll
		' Same filtering as the main bar, routed to the exit handler.
		Select Case eventArgs.Type
			Case System.Windows.Forms.ScrollEventType.ThumbTrack
				hscDwellTimeexit_Change(eventArgs.NewValue)
			Case System.Windows.Forms.ScrollEventType.EndScroll
				hscDwellTimeexit_Change(eventArgs.NewValue)
		End Select
	End Sub
End Class
