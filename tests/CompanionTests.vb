Imports Microsoft.Win32
Imports PointNClick

''' <summary>
''' The panel with its companions: the break timer (a real PNCBreakTimer started from bin/), the
''' messages of the settings tool and of a second copy, the exclude list, the start-up setting and
''' the tray icon.
''' </summary>
Public Class CompanionTests
    Private Declare Function XOpenDisplay Lib "libX11.so.6" (ByVal name As IntPtr) As IntPtr
    Private Declare Function XDefaultRootWindow Lib "libX11.so.6" (ByVal display As IntPtr) As IntPtr
    Private Declare Function XInternAtom Lib "libX11.so.6" (ByVal display As IntPtr, ByVal name As String, ByVal onlyIfExists As Integer) As IntPtr
    Private Declare Function XChangeProperty Lib "libX11.so.6" (ByVal display As IntPtr, ByVal w As IntPtr, ByVal prop As IntPtr, ByVal type As IntPtr, ByVal format As Integer, ByVal mode As Integer, ByRef data As IntPtr, ByVal n As Integer) As Integer
    Private Declare Function XDeleteProperty Lib "libX11.so.6" (ByVal display As IntPtr, ByVal w As IntPtr, ByVal prop As IntPtr) As Integer
    Private Declare Function XCloseDisplay Lib "libX11.so.6" (ByVal display As IntPtr) As Integer

    Public Sub New()
        ' Each test gets a fresh instance, so every test starts with no saved Point-N-Click
        ' settings; the False argument lets the delete pass quietly when the key is absent.
        Registry.CurrentUser.DeleteSubKeyTree("software\Point-N-Click", False)
        SetValue("Settings", "BaselineFlags", 3)
        ' These are shared module fields that outlive a panel, so a flag left set by an earlier
        ' test would carry into this one.
        StopTimers = False
        mPNCcommon.Kill_Flag = False
    End Sub

    ''' <summary>
    ''' Show runs the panel's load, so any registry values a test writes before Start are read at
    ''' start-up.
    ''' </summary>
    Private Function Start() As frmPointClick
        Dim f As New frmPointClick
        f.Show()
        Return f
    End Function

    ''' <summary>
    ''' The registry-timer handler is run by hand right after the message, so the test does not wait
    ''' for the timer to tick.
    ''' </summary>
    Private Sub Reload(ByVal f As frmPointClick, ByVal command As Integer)
        SendCopyData(f, UWM_PNC, command)
        Fire(f, "tmrRegistry_Tick")
    End Sub

    ''' <summary>Marks the window as the one in front, as a window manager does (null: none).</summary>
    Private Shared Sub SetActiveWindow(ByVal w As IntPtr)
        ' A null display name opens the display named by the DISPLAY environment variable.
        Dim d As IntPtr = XOpenDisplay(IntPtr.Zero)
        Dim prop As IntPtr = XInternAtom(d, "_NET_ACTIVE_WINDOW", 0)
        If w = IntPtr.Zero Then
            XDeleteProperty(d, XDefaultRootWindow(d), prop)
        Else
            ' The window id is passed ByRef, so the property data is read from w's own storage as
            ' one 32-bit item on the root window.
            XChangeProperty(d, XDefaultRootWindow(d), prop, New IntPtr(33), 32, 0, w, 1) ' XA_WINDOW, replace
        End If
        ' Closing the connection also flushes the queued property change to the server before the
        ' test goes on.
        XCloseDisplay(d)
    End Sub

    <Fact>
    Public Sub BreakTimerBoxStartsTheBreakTimerAndUncheckingClosesIt()
        ' Processes already running are recorded, so the cleanup kills only break timers this test
        ' started.
        Dim before As New List(Of Integer)
        For Each p As Process In Process.GetProcesses() : before.Add(p.Id) : Next
        ' APLdir is shared module state, so its old value is kept and put back in the Finally
        ' block.
        Dim f As frmPointClick = Start(), g As frmPointClick = Nothing, oldDir As String = APLdir
        Try
            ' Two levels above the test's base directory, with a trailing separator, is the bin
            ' folder holding the real PNCBreakTimer executable.
            APLdir = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "bin")) & IO.Path.DirectorySeparatorChar
            f.DoShift(f._chkShift_3)
            Fire(f, "tmrDockHide_Tick")
            ' Polls every 100 ms for up to 15 seconds for the break timer's window; on a timeout
            ' the count check below still decides the outcome.
            Dim until As Date = Now.AddSeconds(15)
            Do While mHandles.GetHandleByName("PNCBreakTimer", "PNC Break Timer") = IntPtr.Zero And Now < until
                Threading.Thread.Sleep(100)
            Loop
            Dim running() As Process = Process.GetProcessesByName("PNCBreakTimer")
            ' Exactly one: a second copy would show that the break timer was started twice or left
            ' over from earlier.
            Assert.Equal(1, running.Length)
            ' A panel started while the break timer runs shows its box checked. Its start clears the
            ' shared flag and APLdir, so the first panel's own dock timer is stopped meanwhile; else
            ' it would start a second break timer, from the tests' folder, that outlives the test.
            f.tmrDockHide.Enabled = False
            g = Start()
            Assert.Equal(CheckState.Checked, g._chkShift_3.CheckState)
            ' Unchecking goes through the same path as checking, a DoShift and then a dock-timer
            ' tick, and must end the process within 10 seconds.
            f.DoShift(f._chkShift_3)
            Fire(f, "tmrDockHide_Tick")
            Assert.True(running(0).WaitForExit(10000))
            Assert.False(mPNCcommon.PNCBreakTimer)
        Finally
            ' g is only set once the second panel has started, so it may still be Nothing here.
            If g IsNot Nothing Then g.Dispose()
            f.Dispose()
            APLdir = oldDir
            ' Any PNCBreakTimer that is new since the start is killed, even when an assertion
            ' failed.
            For Each p As Process In Process.GetProcesses()
                Try
                    If p.ProcessName.EndsWith("PNCBreakTimer") And Not before.Contains(p.Id) Then p.Kill()
                Catch ex As InvalidOperationException ' it has ended meanwhile
                End Try
            Next
        End Try
    End Sub

    <Fact>
    Public Sub TheBreakTimersStartAndStopMessagesCheckAndUncheckTheBox()
        Using f = Start()
            ' Command 4 with 1 must check the box and set the shared flag; with 0 it must clear
            ' both.
            SendCopyData(f, UWM_PNC, 4, 1)
            Assert.Equal(CheckState.Checked, f._chkShift_3.CheckState)
            Assert.True(mPNCcommon.PNCBreakTimer)
            SendCopyData(f, UWM_PNC, 4, 0)
            Assert.Equal(CheckState.Unchecked, f._chkShift_3.CheckState)
            Assert.False(mPNCcommon.PNCBreakTimer)
        End Using
    End Sub

    <Fact>
    Public Sub AReloadAppliesTheSavedTransparencyColoursAndDwellTime()
        Using f = Start()
            ' The values are saved while the panel runs, so only the reload with command 0 can
            ' bring them in.
            SetValue("Settings", "Transparency", 128)
            SetValue("Settings", "YellowColor", ColorTranslator.ToOle(Color.Cyan))
            SetValue("Settings", "DwellTime", 700)
            Reload(f, 0)
            ' Transparency 128 on a 0 to 255 scale gives 128/255, about 0.502; this is compared to
            ' 3 decimal places.
            Assert.Equal(128 / 255, f.Opacity, 3)
            Dim b As Button = f._cmdKeys_3
            ' The pointer is put on the centre of button 3 so the click-timer tick sees it resting
            ' there and colours it in the saved yellow colour, here cyan.
            Cursor.Position = b.PointToScreen(New Point(b.Width \ 2, b.Height \ 2))
            Fire(f, "tmrClick_Tick")
            ' The dwell timer is switched off at once so it cannot act while the asserts run; its
            ' Interval is still read below.
            f.tmrDwell.Enabled = False
            Assert.Equal(Color.Cyan.ToArgb(), b.BackColor.ToArgb())
            Assert.Equal(700, f.tmrDwell.Interval)
        End Using
    End Sub

    <Fact>
    Public Sub AResizeMessageSizesThePanelAndSwitchesTheIconsAtTheSwitchSize()
        Using f = Start()
            ' At exactly SwitchWidth by Default_Height the panel must use the small image lists.
            SetValue("Positions", "FormWidth", SwitchWidth)
            SetValue("Positions", "FormHeight2.11", Default_Height)
            Reload(f, 7)
            Assert.Equal(New Size(SwitchWidth, Default_Height), f.Size)
            Assert.Same(f.CmdImageSmall, f._cmdKeys_0.ImageList)
            Assert.Same(f.ShiftImageSmall, f._chkShift_0.ImageList)
            ' One pixel past both switch sizes, the full-size image lists must come back.
            SetValue("Positions", "FormWidth", SwitchWidth + 1)
            SetValue("Positions", "FormHeight2.11", SwitchHeight + 1)
            Reload(f, 7)
            Assert.Equal(New Size(SwitchWidth + 1, SwitchHeight + 1), f.Size)
            Assert.Same(f.CmdImage, f._cmdKeys_0.ImageList)
            Assert.Same(f.OptionImage, f._chkOption_0.ImageList)
        End Using
    End Sub

    <Fact>
    Public Sub ASecondCopysMessageRestoresThePanelAndClearsAutoHide()
        Using f = Start()
            ' Checks box 5, auto-hide per the test's name, so the message below has something to
            ' clear.
            f.DoShift(f._chkShift_5)
            Assert.Equal(CheckState.Checked, f._chkShift_5.CheckState)
            ' Command 3 is what a second copy sends: the panel must be restored, with box 5
            ' unchecked and back to the plain control colour.
            SendCopyData(f, UWM_PNC, 3)
            Assert.Equal(FormWindowState.Normal, f.WindowState)
            Assert.Equal(CheckState.Unchecked, f._chkShift_5.CheckState)
            Assert.Equal(SystemColors.Control, f._chkShift_5.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub NoDwellClickWhileAnExcludedProgramIsInFront()
        ' The program in front is this test's own process, so its name goes on the list.
        SetValue("ExcludePrograms", "FILE0", Process.GetProcessById(Process.GetCurrentProcess().Id).ProcessName)
        Using f = Start()
            ' The panel's own window is marked as the one in front, so the program in front is the
            ' excluded one.
            SetActiveWindow(f.Handle)
            Try
                ' Arms a click on button 3 and runs one mouse-dwell tick by hand.
                f.DoClicks(f._cmdKeys_3)
                Fire(f, "tmrDwellMouse_Tick")
                ' Still armed and waiting: the click was held back.
                Assert.Equal(ColorTranslator.FromOle(KV_Red), f._cmdKeys_3.BackColor)
                Assert.True(f.tmrDwellMouse.Enabled)
            Finally
                ' The active-window mark is cleared and the armed click cancelled even on failure,
                ' so neither carries into later tests.
                SetActiveWindow(IntPtr.Zero)
                f.DoCancel(True)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub TheStartUpSettingArmsItsButtonWithItsOptionsAndDefaultLeftArmsTheLeftClick()
        ' Saved before Start so the panel reads them while loading; the asserts expect button 6
        ' armed, option 1 checked and modifier boxes 0 and 2 on, box 1 off.
        SetValue("Settings", "CMDKEY", 6)
        SetValue("Settings", "CMDREPEAT", 1)
        SetValue("Settings", "CMDSHIFT", 5)
        Using f = Start()
            IniMacro = -1
            Fire(f, "tmr_InitialClick_Tick")
            Assert.Equal(ColorTranslator.FromOle(KV_Red), f._cmdKeys_6.BackColor)
            Assert.True(f._chkOption_1.Checked)
            Assert.Equal(CheckState.Checked, f._chkShift_0.CheckState)
            Assert.Equal(CheckState.Unchecked, f._chkShift_1.CheckState)
            Assert.Equal(CheckState.Checked, f._chkShift_2.CheckState)
            f.DoCancel(True)
            ' This time the start-up key, repeat and modifiers are cleared in the shared fields
            ' directly, with default-left on, so DoFirstClicks has only the left click to arm.
            KV_CMDKEY = -1 : KV_CMDREPEAT = -1 : KV_CMDSHIFT = 0 : KV_STARTLEFT = True
            f.DoFirstClicks()
            Assert.Equal(ColorTranslator.FromOle(KV_Red), f._cmdKeys_3.BackColor)
            ' The shared flag is reset so later panels do not start with the left click armed.
            KV_STARTLEFT = False
            f.DoCancel(True)
        End Using
    End Sub

    <Fact>
    Public Sub HoveringTheTrayIconShowsTheHiddenPanelAndADoubleClickClearsAutoHide()
        Using f = Start()
            ' The macro list, when another test left it shown, keeps the panel from hiding.
            PointNClick.My.MyProject.Forms.frmSelectMacro.Hide()
            f.DoShift(f._chkShift_5)
            ' The pointer is put 300 pixels past the panel's bottom-right corner, away from it, so
            ' AutoHide hides it.
            Cursor.Position = New Point(f.Right + 300, f.Bottom + 300)
            CallPrivate(f, "AutoHide")
            Assert.False(f.Visible)
            ' Hovering the tray icon must bring the panel back and hide frmIcon.
            CallPrivate(f, "TrayIcon_MouseMove", f.TrayIcon, New MouseEventArgs(MouseButtons.None, 0, 0, 0, 0))
            Assert.True(f.Visible)
            Assert.False(frmIcon.Visible)
            ' A left double click, with a click count of 2, must leave box 5 unchecked.
            CallPrivate(f, "TrayIcon_MouseDoubleClick", f.TrayIcon, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
            Assert.Equal(CheckState.Unchecked, f._chkShift_5.CheckState)
        End Using
    End Sub
End Class
