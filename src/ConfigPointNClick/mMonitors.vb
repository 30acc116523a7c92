Option Strict Off
Option Explicit On
''' <summary>
''' Monitors caches Screen objects. Only the slots below nextMonitor are filled.
''' </summary>
Module mMonitors
    Public Monitors() As System.Windows.Forms.Screen
    Public nextMonitor As Integer
	
	Public Structure MonitorValues
		Dim Handle As Integer
		Dim Left As Integer
		Dim Right As Integer
		Dim Top As Integer
		Dim Bottom As Integer
		Dim WorkLeft As Integer
		Dim WorkRight As Integer
		Dim WorkTop As Integer
		Dim WorkBottom As Integer
		Dim Width As Integer
		Dim Height As Integer
	End Structure
	
	
	Public Function ExDesktopLeft() As Integer
		ExDesktopLeft = SystemInformation.VirtualScreen.Left
	End Function
	
	Public Function ExDesktopTop() As Integer
		ExDesktopTop = SystemInformation.VirtualScreen.Top
	End Function
	
	Public Function ExDesktopWidth() As Integer
		ExDesktopWidth = SystemInformation.VirtualScreen.Width
	End Function
	
	Public Function ExDesktopHeight() As Integer
		ExDesktopHeight = SystemInformation.VirtualScreen.Height
	End Function
	
	''' <summary>
	''' Reports at least 1, so callers that size arrays or loop from it always get one entry.
	''' </summary>
	Public Function NumMonitors() As Short
        NumMonitors = System.Windows.Forms.Screen.AllScreens.Length
        If NumMonitors = 0 Then NumMonitors = 1
	End Function
	
	''' <summary>
	''' Returns the index in Screen.AllScreens. An unmatched name also returns 0, which cannot be
	''' told apart from a real match at index 0.
	''' </summary>
	Public Function MonitorNumber(ByVal deviceName As String) As Integer
		Dim index As Integer
        Dim screens As System.Windows.Forms.Screen()
		'loop through the screens, returning the
		'index of the screen whose device name
		'matches deviceName
        screens = System.Windows.Forms.Screen.AllScreens()
		For index = 0 To screens.Length - 1
            If screens(index).DeviceName = deviceName Then
                Return index
            End If
		Next 
		MonitorNumber = 0
	End Function
	
	Public Function GetMonitorFromForm(ByRef frm As System.Windows.Forms.Form, ByRef dwflags As Integer) As Integer
        Dim formScreen As Screen
        formScreen = Screen.FromControl(frm)
        GetMonitorFromForm = MonitorNumber(formScreen.DeviceName)
	End Function
	
	''' <summary>
	''' A monitorIndex of -1 marks the first call. The cache is reloaded then, and again whenever
	''' the form's screen index changes. monitorIndex is updated on every call.
	''' </summary>
	Public Sub CheckMonitors(ByRef frm As System.Windows.Forms.Form, ByRef monitorIndex As Integer)
		Dim NewMonitor As Integer
		
		NewMonitor = MonitorNumber(System.Windows.Forms.Screen.FromHandle(frm.Handle).DeviceName)
		
		If monitorIndex = -1 Then
			'first time thru, so load up the
			'Monitors() array and get the current monitor
            Monitors = System.Windows.Forms.Screen.AllScreens
			monitorIndex = MonitorNumber(System.Windows.Forms.Screen.FromHandle(frm.Handle).DeviceName)
		Else
			If NewMonitor <> monitorIndex Then
				'form is on another monitor
                Monitors = System.Windows.Forms.Screen.AllScreens
			End If
			monitorIndex = MonitorNumber(System.Windows.Forms.Screen.FromHandle(frm.Handle).DeviceName)
		End If
	End Sub
	
	Public Sub LoadMonitors()
		Dim lMonitor As Integer
        Dim cMon As System.Windows.Forms.Screen
		Dim y, x As Integer
		Dim TotalMonitors As Integer
		Dim xStep, yStep As Integer
		
		'redim the Monitors() array according
		'to the number of monitors found
        TotalMonitors = NumMonitors()
		' ReDim takes an upper bound, so 2 screens give slots 0..2. The extra slot stays Nothing.
		ReDim Monitors(TotalMonitors)
        nextMonitor = 0

        ' Probes the centre of each 640x480 cell. On a 0,0,1920x1080 desktop, x probes 320, 960,
        ' 1600 and 2240, and y probes 240, 720 and 1200.
        xStep = 640
        yStep = 480
        For y = ExDesktopTop() To ExDesktopHeight() Step yStep
            For x = ExDesktopLeft() To ExDesktopWidth() Step xStep
                lMonitor = GetMonitorFromXYPoint(x + (xStep / 2), y + (yStep / 2), 0)
                cMon = System.Windows.Forms.Screen.AllScreens(lMonitor)

                Dim m As Integer
                Dim isStored As Boolean = False
                For m = 0 To nextMonitor - 1
                    If MonitorNumber(Monitors(m).DeviceName) = lMonitor Then
                        isStored = True
                        Exit For
                    End If
                Next
                If Not isStored Then
                    Monitors(nextMonitor) = cMon
                    nextMonitor = nextMonitor + 1
                    ' Stops once every screen is stored.
                    If nextMonitor = TotalMonitors Then Exit Sub
                End If

            Next
        Next
	End Sub
	
	''' <summary>
	''' The point's screen is compared with the cached slots of the same AllScreens index. A match
	''' returns a cache slot. After a reload it returns an AllScreens index instead.
	''' </summary>
	Public Function GetMonitorFromPoint(ByRef X As Integer, ByRef Y As Integer, ByRef dwflags As Integer) As Integer
		Dim lMonitor, i As Integer
		Dim cMon As System.Windows.Forms.Screen
		
		cMon = Nothing
		'get the monitor number for this point
		lMonitor = GetMonitorFromXYPoint(X, Y, dwflags)
		
		'get the screen for the monitor
		GetMonitorInformation(lMonitor, cMon)
		
		'now loop through the monitors element of the array
		'and match the monitor number of each. If the
		'working area values match, then return this array
		'element as this is our monitor
		For i = 0 To nextMonitor - 1
			If MonitorNumber(Monitors(i).DeviceName) = lMonitor Then
                If Monitors(i).WorkingArea.Left = cMon.WorkingArea.Left And Monitors(i).WorkingArea.Top = cMon.WorkingArea.Top And Monitors(i).WorkingArea.Width = cMon.WorkingArea.Width And Monitors(i).WorkingArea.Height = cMon.WorkingArea.Height Then
					GetMonitorFromPoint = i
					Exit Function
                Else
                    ' Only the first entry with the same index is compared. A mismatch forces a
                    ' reload.
                    Exit For
                End If
			End If
		Next 
		'MonitorInformation is wrong, reload
		LoadMonitors()
		
		GetMonitorFromPoint = MonitorNumber(cMon.DeviceName)
		
	End Function
	
	Private Function GetMonitorFromXYPoint(ByRef X As Integer, ByRef Y As Integer, ByRef dwflags As Integer) As Integer
        Dim pointRect As Rectangle
        Dim rc As Integer

        pointRect.Y = Y
        pointRect.X = X
        pointRect.Width = 1
        pointRect.Height = 1
        ' On an error rc stays 0, so the first screen is returned.
        On Error Resume Next
        rc = MonitorNumber(Screen.FromRectangle(pointRect).DeviceName)
        GetMonitorFromXYPoint = rc


    End Function
	
	''' <summary>
	''' Always returns -1. lMonitor is an index in Screen.AllScreens, not a cache slot.
	''' </summary>
	Private Function GetMonitorInformation(ByVal lMonitor As Integer, ByRef cMon As System.Windows.Forms.Screen) As Integer
        cMon = System.Windows.Forms.Screen.AllScreens(lMonitor)
		GetMonitorInformation = -1
	End Function
	
	''' <summary>
	''' Searches the cache, reloads once, then falls back to 0.
	''' </summary>
	Private Function GetIndex(ByRef lMonitor As Integer) As Short
		Dim cMon As Integer
		
		For cMon = 0 To NumMonitors() - 1
			If MonitorNumber(Monitors(cMon).DeviceName) = lMonitor Then
				GetIndex = cMon
				Exit Function
			End If
		Next 
		
		'None found
		LoadMonitors()
		For cMon = 0 To NumMonitors() - 1
			If MonitorNumber(Monitors(cMon).DeviceName) = lMonitor Then
				GetIndex = cMon
				Exit Function
			End If
		Next 
		
		GetIndex = 0
	End Function
End Module
