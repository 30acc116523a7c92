Imports System.Reflection
Imports Microsoft.Win32
Imports PointNClick

''' <summary>
''' Dwell clicks as the panel's own timers send them: a button is armed, the pointer rests off the
''' panel, and the click reaches a window of the test through the X display.
''' </summary>
Public Class PointNClickClickTests
    Private Declare Function GetAsyncKeyState Lib "user32" (ByVal vKey As Integer) As Short

    ''' <summary>
    ''' xUnit builds a new instance for every test, so this runs before each one: the whole settings
    ''' key is removed (the False argument means no error if it is absent), BaselineFlags is set to
    ''' 3, and StopTimers is cleared before any panel is created.
    ''' </summary>
    Public Sub New()
        Registry.CurrentUser.DeleteSubKeyTree("software\Point-N-Click", False)
        SetValue("Settings", "BaselineFlags", 3)
        StopTimers = False
    End Sub

    ''' <summary>A window that records the mouse events it gets, with their screen points.</summary>
    Private Class Target
        Inherits Form
        ''' <summary>
        ''' Entries come in arrival order, as "down Button Clicks x,y" or "up Button x,y". Each test
        ''' clears the list before the events it checks.
        ''' </summary>
        Public Events As New List(Of String)

        Public Sub New()
            StartPosition = FormStartPosition.Manual
            ' The window covers screen x 500 to 899 and y 300 to 699. Every point the click tests
            ' rest at, from 550,450 to 760,600, falls inside it, so each synthetic click lands on
            ' this window.
            Bounds = New Rectangle(500, 300, 400, 400)
            ' The location is turned back into screen coordinates, so entries compare directly
            ' with the points the tests rest at. e.Clicks is 2 for the second press of a double
            ' click.
            AddHandler MouseDown, Sub(s, e) Events.Add("down " & e.Button.ToString & " " & e.Clicks & " " & Pt(PointToScreen(e.Location)))
            AddHandler MouseUp, Sub(s, e) Events.Add("up " & e.Button.ToString & " " & Pt(PointToScreen(e.Location)))
            Show()
        End Sub

        ''' <summary>Pumps messages until n events have come, or two seconds have passed.</summary>
        Public Function WaitFor(ByVal n As Integer) As List(Of String)
            Dim until As Date = Now.AddSeconds(2)
            ' Both conditions are always evaluated, and that is harmless here. On timeout the
            ' short list is still returned, so the failing assertion shows what did arrive.
            Do While Events.Count < n And Now < until
                ' The mouse handlers run on this thread, so messages must be pumped for Events to
                ' fill.
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            Loop
            ' The live list is returned, not a copy, so later events keep appearing in it.
            Return Events
        End Function
    End Class

    ''' <summary>
    ''' For example, Point(550, 450) gives "550,450".
    ''' </summary>
    Private Shared Function Pt(ByVal p As Point) As String
        Return p.X & "," & p.Y
    End Function

    Private Function Start() As frmPointClick
        Dim f As New frmPointClick
        ' Show raises the form's Load, so the panel is laid out before a test calls its handlers.
        f.Show()
        Return f
    End Function

    ''' <summary>Dwells on the control: the click timer sees it, the dwell timer arms it.</summary>
    Private Sub Arm(ByVal f As frmPointClick, ByVal c As Control)
        ' The pointer goes to the control's centre in screen coordinates. A 60×40 button gets
        ' client point 30,20.
        Cursor.Position = c.PointToScreen(New Point(c.Width \ 2, c.Height \ 2))
        ' The ticks are called by hand, so the timers' intervals and enabled states play no part
        ' in when they run.
        Fire(f, "tmrClick_Tick")
        Fire(f, "tmrDwell_Tick")
    End Sub

    ''' <summary>Moves off the panel to p and rests there until the mouse dwell fires.</summary>
    Private Sub RestAt(ByVal f As frmPointClick, ByVal p As Point)
        ' The tracker first sees a point 10 px up and left of p, then p itself, before the mouse
        ' dwell tick. For p = 550,450 it sees 540,440 and then 550,450.
        Cursor.Position = New Point(p.X - 10, p.Y - 10)
        Fire(f, "tmrTracker_Tick")
        Cursor.Position = p
        Fire(f, "tmrTracker_Tick")
        Fire(f, "tmrDwellMouse_Tick")
    End Sub

    Private Function HeldCursor(ByVal f As frmPointClick) As Long
        ' The private field is read by reflection. The tests treat zero as no cursor held and
        ' non-zero as one held.
        Return CLng(GetType(frmPointClick).GetField("hOldCursor", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f))
    End Function

    ''' <summary>Shift, Ctrl and Alt as the X display has them now.</summary>
    Private Function ModifiersDown() As Boolean()
        ' &H10, &H11 and &H12 are the virtual keys for Shift, Ctrl and Alt. A key that is down
        ' sets the high bit of the Short, which makes it negative.
        Return {GetAsyncKeyState(&H10) < 0, GetAsyncKeyState(&H11) < 0, GetAsyncKeyState(&H12) < 0}
    End Function

    <Fact>
    Public Sub EachClickReachesTheWindowWhereThePointerRestsAndTheButtonIsReleased()
        ' Keys and names pair up by position. Entries at odd positions (keys 4, 12 and 13) are
        ' expected to give double clicks, as the expected list below shows.
        Dim keys() As Integer = {3, 4, 6, 12, 10, 13}
        Dim names() As String = {"Left", "Left", "Right", "Right", "Middle", "Middle"}
        Using f = Start(), t As New Target
            For i As Integer = 0 To 5
                ' A new point each time, so no click pairs with the one before into a double.
                Dim p As New Point(550 + 40 * i, 450)
                Dim b As Button = CType(f.CommandKeyControls(keys(i)), Button)
                Dim want As New List(Of String) From {"down " & names(i) & " 1 " & Pt(p), "up " & names(i) & " " & Pt(p)}
                ' For i = 1 at 590,450 the expected list is down Left 1, up Left, down Left 2, up
                ' Left, all at 590,450.
                If i Mod 2 = 1 Then want.AddRange({"down " & names(i) & " 2 " & Pt(p), "up " & names(i) & " " & Pt(p)})
                t.Events.Clear()
                Arm(f, b)
                ' KV_Red is an OLE colour, so it is converted before being compared with
                ' BackColor.
                Assert.Equal(ColorTranslator.FromOle(KV_Red), b.BackColor)
                RestAt(f, p)
                Assert.Equal(want, t.WaitFor(want.Count))
                ' After the click the button is back to the control colour and the tracker is off,
                ' so nothing stays armed for the next case.
                Assert.Equal(SystemColors.Control, b.BackColor)
                Assert.False(f.tmrTracker.Enabled)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub AHoldPressesAtTheFirstRestAndReleasesAtTheNextAndRightLeftClicksBoth()
        ' Both points lie inside the target and differ, so an up at b shows that the release
        ' followed the pointer.
        Dim a As New Point(560, 420), b As New Point(760, 600)
        Using f = Start(), t As New Target
            ' The key at each position holds the button named at the same index: the first rest
            ' presses it and the next rest releases it.
            Dim keys() As Integer = {5, 7, 11}
            For i As Integer = 0 To 2
                Dim name As String = {"Left", "Right", "Middle"}(i)
                t.Events.Clear()
                Arm(f, CType(f.CommandKeyControls(keys(i)), Button))
                RestAt(f, a)
                Assert.Equal({"down " & name & " 1 " & Pt(a)}, t.WaitFor(1))
                RestAt(f, b)
                Assert.Equal({"down " & name & " 1 " & Pt(a), "up " & name & " " & Pt(b)}, t.WaitFor(2))
            Next
            t.Events.Clear()
            ' This key is expected to right-click at the first rest and left-click at the next.
            Arm(f, f._cmdKeys_8)
            RestAt(f, a)
            ' The right click reaches the display before the pointer moves on.
            t.WaitFor(2)
            RestAt(f, b)
            Assert.Equal({"down Right 1 " & Pt(a), "up Right " & Pt(a), "down Left 1 " & Pt(b), "up Left " & Pt(b)}, t.WaitFor(4))
        End Using
    End Sub

    <Fact>
    Public Sub CheckedShiftCtrlAndAltAreDownWhileTheButtonIsAndUpAfter()
        Using f = Start(), t As New Target
            Try
                ' Checking _chkShift_0, _1 and _2 is expected to hold Shift, Ctrl and Alt for as
                ' long as the held left button stays down.
                f.DoShift(f._chkShift_0)
                f.DoShift(f._chkShift_1)
                f.DoShift(f._chkShift_2)
                Arm(f, f._cmdKeys_5)
                RestAt(f, New Point(600, 450))
                Assert.Single(t.WaitFor(1))
                Assert.Equal({True, True, True}, ModifiersDown())
                RestAt(f, New Point(700, 500))
                Assert.Equal(2, t.WaitFor(2).Count)
                Assert.Equal({False, False, False}, ModifiersDown())
            Finally
                ' This runs even when an assertion fails, so the cancel path is always reached
                ' before the window is disposed.
                f.DoCancel(True)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub TheRepeatOptionsReArmTheClickAsTheirCodeSays()
        Dim opts() As RadioButton
        Using f = Start(), t As New Target
            opts = {f._chkOption_0, f._chkOption_1, f._chkOption_2}
            ' 0 repeats where the pointer rests, 1 only after it moves, 2 at the double-click time.
            For i As Integer = 0 To 2
                ' Each round starts by cancelling, so the previous option's re-armed click does
                ' not carry over.
                f.DoCancel(True)
                t.Events.Clear()
                f.DoOptions(opts(i))
                Arm(f, f._cmdKeys_3)
                Dim p As New Point(560 + 100 * i, 450)
                RestAt(f, p)
                Assert.Equal(2, t.WaitFor(2).Count)
                ' After the first click the button is red again: the option has re-armed it.
                Assert.Equal(ColorTranslator.FromOle(KV_Red), f._cmdKeys_3.BackColor)
                Fire(f, "tmrTracker_Tick")
                If i = 1 Then
                    ' Under option 1 the mouse dwell stays off until the pointer moves. The 20 px
                    ' move and the tracker tick then turn it on.
                    Assert.False(f.tmrDwellMouse.Enabled)
                    Cursor.Position = New Point(p.X + 20, p.Y)
                    Fire(f, "tmrTracker_Tick")
                End If
                Assert.True(f.tmrDwellMouse.Enabled)
                ' Option 2 waits the system double-click time; options 0 and 1 wait
                ' KV_DwellTimeMouse.
                Assert.Equal(If(i = 2, SystemInformation.DoubleClickTime, CInt(KV_DwellTimeMouse)), f.tmrDwellMouse.Interval)
                Fire(f, "tmrDwellMouse_Tick")
                ' At least four events, down and up twice, are required; any extras are tolerated.
                Assert.True(t.WaitFor(4).Count >= 4)
            Next
            f.DoCancel(True)
        End Using
    End Sub

    <Fact>
    Public Sub CancelReleasesAHeldButtonAndItsModifier()
        Using f = Start(), t As New Target
            f.DoShift(f._chkShift_0)
            Arm(f, f._cmdKeys_5)
            RestAt(f, New Point(600, 450))
            Assert.Single(t.WaitFor(1))
            Assert.True(ModifiersDown()(0))
            ' _cmdKeys_9 is expected to release the held button where it was pressed, lift Shift,
            ' uncheck its box and stop the tracker.
            f.DoClicks(f._cmdKeys_9)
            Try
                ' If the release never arrives, the catch sends a left-up of its own and then
                ' rethrows, so the failure is still reported.
                Assert.Equal(2, t.WaitFor(2).Count)
            Catch
                mouse_event(4, 0, 0, 0, 0) ' no button left down for the tests that follow
                Throw
            End Try
            ' The second entry is the release, at the point of the press, because the pointer has
            ' not moved.
            Assert.Equal("up Left 600,450", t.Events(1))
            Assert.False(ModifiersDown()(0))
            Assert.Equal(CheckState.Unchecked, f._chkShift_0.CheckState)
            Assert.False(f.tmrTracker.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub MoveShowsItsCursorAndTheNextRestMovesThePanelThereAndSavesIt()
        Using f = Start()
            ' Arming the move key holds a cursor, and the following rest places the panel's corner
            ' there, writes FormLeft and FormTop as strings, and drops the cursor.
            Arm(f, f._cmdKeys_2)
            Assert.NotEqual(0L, HeldCursor(f))
            RestAt(f, New Point(300, 200))
            Assert.Equal(New Point(300, 200), f.Location)
            Assert.Equal("300", GetValue("Positions", "FormLeft", ""))
            Assert.Equal("200", GetValue("Positions", "FormTop", ""))
            Assert.Equal(0L, HeldCursor(f))
        End Using
    End Sub

    <Fact>
    Public Sub LeavingTheHiddenPanelSlidesItToTheEdgeOrShowsTheIconAndComingBackRestoresIt()
        Using f = Start()
            ' _chkShift_4 is the docking box, as the comment further down confirms. With both
            ' boxes on and the pointer at 600,600, four dock ticks leave the panel's right edge 1
            ' to 40 px from the screen's left.
            f.DoShift(f._chkShift_4)
            f.DoShift(f._chkShift_5)
            Cursor.Position = New Point(600, 600)
            For i As Integer = 0 To 3 : Fire(f, "tmrDockHide_Tick") : Next
            Assert.InRange(f.Right, 1, 40)
            ' Pointing 2 px inside that edge, one tick brings the panel back to Left 0.
            Cursor.Position = New Point(f.Right - 2, f.Top + 50)
            Fire(f, "tmrDockHide_Tick")
            Assert.Equal(0, f.Left)
            ' Docking off: the panel gives way to the icon form at its corner.
            f.DoShift(f._chkShift_4)
            Cursor.Position = New Point(600, 600)
            Fire(f, "tmrDockHide_Tick")
            Assert.False(f.Visible)
            Assert.True(frmIcon.Visible)
            ' The icon form is 21×21 at the panel's own location.
            Assert.Equal(New Rectangle(f.Location, New Size(21, 21)), frmIcon.Bounds)
            Cursor.Position = New Point(frmIcon.Left + 8, frmIcon.Top + 8)
            Dim until As Date = Now.AddSeconds(2)
            ' No tick is called by hand here. The loop only pumps messages for up to two seconds,
            ' so the restore must come from work done in the message loop.
            Do Until f.Visible Or Now > until
                Application.DoEvents()
            Loop
            Assert.True(f.Visible)
            Assert.False(frmIcon.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub HelpRunsItsPathAndLeavesThePanelReady()
        Using f = Start()
            f.DoClicks(f._cmdKeys_0)
            Assert.Equal(SystemColors.Control, f._cmdKeys_0.BackColor)
            Assert.True(f.tmrClick.Enabled)
            Assert.True(f.TopMost)
        End Using
    End Sub

    <Fact>
    Public Sub ConfigureStartsTheSettingsToolAndStopsRemoteAreasAndAutoHideUntilItCloses()
        ' With RAMBLON set, checking _chkShift_6 gives one remote area, as the count asserted
        ' below shows.
        SetValue("RAMBSettings", "RAMBLON", True)
        ' The process id keeps the folder apart from other concurrent runs.
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "pnc-configure-" & Process.GetCurrentProcess().Id)
        IO.Directory.CreateDirectory(dir)
        ' A stand-in settings tool that only shows it was started.
        IO.File.WriteAllText(IO.Path.Combine(dir, "ConfigPointNClick.exe"), "#!/bin/sh" & vbLf & "touch ""$0.ran""" & vbLf)
        ' WaitForExit ensures the script is executable before the panel can start it.
        Process.Start("chmod", "+x " & IO.Path.Combine(dir, "ConfigPointNClick.exe")).WaitForExit()
        Using f = Start()
            ' APLdir ends in a separator; the marker file checked below appears directly in dir.
            APLdir = dir & IO.Path.DirectorySeparatorChar
            f.DoShift(f._chkShift_6)
            f.DoShift(f._chkShift_5)
            Assert.Equal(1S, RAMBCount)
            f.DoClicks(f._cmdKeys_1)
            Dim until As Date = Now.AddSeconds(2)
            ' Only the file system is polled here; the tool is a separate process, so no messages
            ' need pumping.
            Do Until IO.File.Exists(IO.Path.Combine(dir, "ConfigPointNClick.exe.ran")) Or Now > until
                Threading.Thread.Sleep(20)
            Loop
            Assert.True(IO.File.Exists(IO.Path.Combine(dir, "ConfigPointNClick.exe.ran")))
            Assert.True(CPNC_Active)
            Assert.Equal(0S, RAMBCount)
            Assert.Equal(CheckState.Unchecked, f._chkShift_6.CheckState)
            Assert.Equal(CheckState.Unchecked, f._chkShift_5.CheckState)
            ' Command 1 restores remote areas at once but leaves auto-hide off until the dock
            ' ticks below.
            SendCopyData(f, UWM_PNC, 1)
            Assert.False(CPNC_Active)
            Assert.Equal(CheckState.Checked, f._chkShift_6.CheckState)
            Assert.Equal(1S, RAMBCount)
            ' The dock timer turns auto-hide back on once its start-up delay has run out.
            For i As Integer = 1 To 5 : Fire(f, "tmrDockHide_Tick") : Next
            Assert.Equal(CheckState.Checked, f._chkShift_5.CheckState)
            f.Close()
        End Using
        ' True deletes the folder with its script and marker file.
        IO.Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub AudioAndVisualFeedbackSwitchTheToneAndTheTargetCursor()
        SetValue("Settings", "AUDIO", True)
        SetValue("Settings", "VISUAL", True)
        Using f = Start()
            ' With both feedback settings on, StartCursor turns on the tone flag and holds a
            ' cursor; StopCursor clears both.
            f.StartCursor(3S)
            Assert.True(SoundON)
            Assert.NotEqual(0L, HeldCursor(f))
            f.StopCursor()
            Assert.False(SoundON)
            Assert.Equal(0L, HeldCursor(f))
            SetValue("Settings", "AUDIO", False)
            SetValue("Settings", "VISUAL", False)
            ' The changed settings take effect only after this message and the registry tick.
            SendCopyData(f, UWM_PNC, 0)
            Fire(f, "tmrRegistry_Tick")
            f.StartCursor(3S)
            Assert.False(SoundON)
            Assert.Equal(0L, HeldCursor(f))
        End Using
    End Sub

    <Fact>
    Public Sub AShiftShortcutRecoloursTheHotSpotOfItsOwnBox()
        SetValue("RAMBSettings", "RAMBSON", True)
        SetValue("RAMBSettings", "RAMBCON", True)
        Using f = Start()
            f.DoShift(f._chkShift_6)
            ' Shortcut 0 is made a box shortcut for index 0, and KBCommand 0 hands it to the
            ' key-hook tick.
            ShortCuts(0).type = 1
            ShortCuts(0).Index = 0
            KBCommand = 0
            Fire(f, "tmrKeyHook_Tick")
            ' KBCommand is module-level state that outlives this test, so it is set back to -1
            ' right after the tick.
            KBCommand = -1
            ' RAMBSON and RAMBCON add a second remote area, giving two boxes.
            Assert.Equal(2S, RAMBCount)
            Assert.Equal(CheckState.Checked, f._chkShift_0.CheckState)
            For i As Integer = 0 To RAMBCount - 1
                ' Only the hot spot whose CArray is _chkShift_0 should turn red; every other hot
                ' spot keeps the control colour.
                Dim want As Color = If(RAMBArray(i).CArray Is f._chkShift_0, ColorTranslator.FromOle(KV_Red), SystemColors.Control)
                Assert.Equal(want, RAMBArray(i).frmHotSpot.BackColor)
            Next
            f.Close()
        End Using
    End Sub
End Class
