Option Strict Off
Option Explicit On
Friend Class frmSetSensitivity
	Inherits System.Windows.Forms.Form
	
	Private Const MAX_REPEAT As Short = 5
	
	'the maximum numbers I allow...
	Private Const MAX_SENSITIVITY As Short = 30
	
	Private Const MAX_MOVEMENT As Short = 60
	
	Private Const START_DELAY As Short = 2000
	
	'****************************************************************************************
	
	Private Const TRACKERINTERVAL As Short = 20
	
	'*************************************************************************************
	
	'the flag that indicates whether or not we have run the sensitivity test...
	'False means all we know is that the user sets it
	'True means we tested it...
	Private TestRun As Boolean
	
	
	Private minx As Integer
	Private miny As Integer
	Private maxx As Integer
	Private maxy As Integer
	
	Private starttest As Boolean
	Private Sensitivity As Short
	Private RepeatCount As Short
	
	'****************************************************************************************
	
	Private Sub cmdCancel_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdCancel.Click
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Target.Cursor = System.Windows.Forms.Cursors.Default
		SetSensitivityCanceled = True
		
		Me.Close()
	End Sub
	
	Private Sub cmdOk_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdOk.Click
		' Load sets this flag to True, so only OK clears it. Closing by any other route counts as
		' a cancel.
		SetSensitivityCanceled = False
		KV_Sensitivity = Sensitivity
		
		'recalculate the new tracking interval in case capture velocity is changed.
		'This interval in milliseconds
		
		KV_TrackerInterval = CShort((Sensitivity + Sensitivity) / 2 / KV_AverageVelocity * TrackerMultiplier)
		' The interval works out to 2 * Sensitivity / KV_AverageVelocity. For example, a
		' sensitivity of 30 and a velocity of 3 give 20 ms, which is then clamped to the range 5
		' to 200.
		If KV_TrackerInterval > TrackerMax Then KV_TrackerInterval = TrackerMax
		If KV_TrackerInterval < TrackerMin Then KV_TrackerInterval = TrackerMin
		
		Me.Close()
	End Sub
	
	Private Sub ShowSensitivity()
		lblSensitivity.Text = Format(Sensitivity, "##0")
		lblSensitivity.Refresh()
		'reset the mouse pointer to default shape
		Target.Cursor = System.Windows.Forms.Cursors.Default
		Me.Cursor = System.Windows.Forms.Cursors.Default
	End Sub
	
	Private Sub frmSetSensitivity_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load

		'To start, disable the tracker timer...
		tmrTracker.Enabled = False
		
		'so we know this got canceled...
		SetSensitivityCanceled = True
		
		
		' This sub only does terminology translation
        XltDesignConstants()
		
		' With Option Strict Off, a nonzero And result counts as True.
		If KV_BaselineFlags And BASELINE_Sensitivity Then
			hscSensitivity.Enabled = True
		Else
			hscSensitivity.Enabled = False
		End If
		
		Sensitivity = KV_Sensitivity
		' Value must lie within the designer range of 1 to 109 here, so KV_Sensitivity must
		' already be in that range when the form loads.
		hscSensitivity.Value = Sensitivity
		TestRun = False
		
		
		'display it...
		ShowSensitivity()
		
		RepeatCount = 0
		
		' The user can only scroll to Maximum - LargeChange + 1, so this caps the slider at
		' MAX_SENSITIVITY. With a LargeChange of 10 that gives a Maximum of 39 and a top reachable
		' value of 30.
		hscSensitivity.Maximum = MAX_SENSITIVITY + hscSensitivity.LargeChange - 1
		
		'set the target's mousepointer to the default MovePointer
		Target.Cursor = System.Windows.Forms.Cursors.Default
		
		'reset the mouse pointer to default shape
		Me.Cursor = System.Windows.Forms.Cursors.Default
		
		'Center the form
		CenterForm(Me)
		
	End Sub
	
	Private Sub frmSetSensitivity_FormClosed(ByVal eventSender As Object, ByVal eventArgs As FormClosedEventArgs) Handles Me.FormClosed
		
		' The flag is only ever added, never removed, so the slider stays enabled on later opens
		' once a test has run.
		If TestRun Then KV_BaselineFlags = KV_BaselineFlags Or BASELINE_Sensitivity
		
		'disable the tracker...
		tmrTracker.Enabled = False
		
		Target.Cursor = System.Windows.Forms.Cursors.Default
		
		'reset the mouse pointer to default shape
		Me.Cursor = System.Windows.Forms.Cursors.Default
	End Sub
	
	Private Sub XltDesignConstants()
		lblInfo1.Text = XltTxt("Sensitivity.Info1", lblInfo1.Text)
		lblInfo2.Text = XltTxt("Sensitivity.Units", lblInfo2.Text)
		
		Start.Text = XltTxt("Sensitivity.Start", Start.Text)
		
		cmdOk.Text = XltTxt("General.OK", cmdOk.Text)
		cmdCancel.Text = XltTxt("General.Cancel", cmdCancel.Text)
		
		Text = XltTxt("Sensitivity.FormName", Text)
		
	End Sub
	
	Private Sub tmrHover_Tick(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles tmrHover.Tick
		
		'No more hovertime!
		tmrHover.Enabled = False
		tmrTracker.Enabled = False
		
		' The first hover tick ends the START_DELAY wait and begins sampling. The second means the
		' hold succeeded.
		If starttest = False Then
			'the tracking part
			'OK, now, change the tracker timer.
			starttest = True
			
			'let windows do something...
			Application.DoEvents()
			
			'disable it...
			tmrTracker.Enabled = False
			
			' Sampling runs every 20 ms only during the hold phase. The designer value of 1 is
			' replaced before tracking starts.
			tmrTracker.Interval = TRACKERINTERVAL
			
			tmrTracker.Enabled = True
			
			'set the target's mousepointer to the TimeOutPointer
			Target.Cursor = New System.Windows.Forms.Cursor(APLdir & "move.cur")
			
		Else
			'OK, so we're done...
			'set the target's mousepointer to default shape
			Target.Cursor = System.Windows.Forms.Cursors.Default
			
			'We're done...  Beep with the music!  Compute teh new Sensitivity.
			
			Beep()
			' beep music - success!
			'let windows do something...
			Application.DoEvents()
			
			Dim xsens As Integer
			Dim ysens As Integer
			
			
			' CInt rounds halves to even, so a span of 45 gives 22 and a span of 47 gives 24.
			xsens = CInt((maxx - minx) / 2)
			ysens = CInt((maxy - miny) / 2)
			
			'OK, now, figure out which is larger!
			If xsens > ysens Then
				Sensitivity = CShort(xsens)
			Else
				Sensitivity = CShort(ysens)
			End If
			
			' A zero span would fall below the slider Minimum of 1, and values above 30 would pass
			' the reachable maximum.
			If Sensitivity = 0 Then Sensitivity = 1
			If Sensitivity > MAX_SENSITIVITY Then Sensitivity = MAX_SENSITIVITY
			
			hscSensitivity.Value = Sensitivity
			
			'set flag...
			hscSensitivity.Enabled = True
			
			'display it...
			ShowSensitivity()
			
			TestRun = True
			
		End If
	End Sub
	
	Private Sub Start_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Start.Click
		
		'set these bogus values as flags...
		minx = -999999
		miny = 999999
		maxx = -999999
		maxy = -999999
		
		starttest = False
		RepeatCount = 0
		
		'disable the scroll bar...
		hscSensitivity.Enabled = False
		
		'let windows do something...
		Application.DoEvents()
		
		'disable it...
		tmrTracker.Enabled = False
		
		tmrHover.Enabled = False
		
		tmrHover.Interval = START_DELAY
		
		tmrHover.Enabled = True
		
		'set the target's mousepointer to the TimeOutPointer
		Target.Cursor = New System.Windows.Forms.Cursor(APLdir & "move.cur")
		
	End Sub
	
	Private Sub tmrTracker_Tick(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles tmrTracker.Tick
		Dim MousePos As System.Drawing.Point
		
		'the first thing is to disable the tracker to avoid re-entrancy...
		tmrTracker.Enabled = False
		
		Me.Cursor = New System.Windows.Forms.Cursor(System.Windows.Forms.Cursor.Current.Handle)
		
		'get the mouse position...
		MousePos = System.Windows.Forms.Cursor.Position
		
		'let windows do something...
		Application.DoEvents()
		
		Dim mouseX As Integer
		Dim mouseY As Integer
		
		mouseX = MousePos.X
		mouseY = MousePos.Y
		
		'figure out what to do...
		If minx = -999999 Then
			If RepeatCount > MAX_REPEAT Then
				'read it locally
				minx = 0
				miny = 0
				maxx = MAX_MOVEMENT
				maxy = MAX_MOVEMENT
				
				'let windows do something...
				Application.DoEvents()
				
				tmrHover.Enabled = False
				
				tmrHover.Interval = 50
				
				tmrHover.Enabled = True
				
				'let windows do something...
				Application.DoEvents()
				Exit Sub
			End If
			
			'First time through here.  Disable the hover timer and set the mins and such...
			
			minx = mouseX
			maxx = mouseX
			miny = mouseY
			maxy = mouseY
			
			'stop the timer...
			tmrHover.Enabled = False
			'reset it...
			tmrHover.Enabled = True
			
			'start the tracking timer
			tmrTracker.Enabled = True
			'let windows do something...
			Application.DoEvents()
			Exit Sub
		End If
		
		
		'This handles it...
		
		'has the mouse moved since the last window?
		If Math.Abs(mouseX - minx) > MAX_MOVEMENT Or Math.Abs(mouseY - miny) > MAX_MOVEMENT Or Math.Abs(mouseX - maxx) > MAX_MOVEMENT Or Math.Abs(mouseY - maxy) > MAX_MOVEMENT Then
			'the mouse moved - if this happens much we'll want to slow the user down...
			'set the target's mousepointer to default shape
			Target.Cursor = System.Windows.Forms.Cursors.Default
			'nope, it moved...
			minx = -999999
			'stop the timer...
			tmrHover.Enabled = False
			'increment the counter...
			RepeatCount = CShort(RepeatCount + 1)
			' After more than MAX_REPEAT moves the box is forced to 0 to 60, which yields a
			' sensitivity of 30. The short 50 ms hover tick then ends the test at once.
			If RepeatCount > MAX_REPEAT Then
				'read it locally
				minx = 0
				miny = 0
				maxx = MAX_MOVEMENT
				maxy = MAX_MOVEMENT
				
				'let windows do something...
				Application.DoEvents()
				
				tmrHover.Enabled = False
				
				tmrHover.Interval = 50
				
				tmrHover.Enabled = True
				
				'let windows do something...
				Application.DoEvents()
				Exit Sub
			End If
			
		Else
			'set the target's mousepointer to the TimeOutPointer
			Target.Cursor = New System.Windows.Forms.Cursor(APLdir & "move.cur")
			
			If mouseX < minx Then minx = mouseX
			If mouseY < miny Then miny = mouseY
			If mouseX > maxx Then maxx = mouseX
			If mouseY > maxy Then maxy = mouseY
		End If
		
		'let windows do something...
		Application.DoEvents()
		
		'restart the timer...
		tmrTracker.Enabled = True
		
	End Sub
	
	Private Sub hscSensitivity_Scroll(ByVal eventSender As Object, ByVal eventArgs As ScrollEventArgs) Handles hscSensitivity.Scroll
		' NewValue cannot exceed the reachable maximum set in Load.
		Sensitivity = CShort(eventArgs.NewValue)
		ShowSensitivity()
	End Sub
End Class
