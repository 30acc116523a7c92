Imports Microsoft.Win32
Imports PointNClick
Imports PM = PNCMacro.PNCMacroMain

''' <summary>
''' Macros (record, name, play back, delete, start-up macro), remote areas and F-key shortcuts as
''' the panel's own timers and handlers run them; the clicks reach a window of the test through the
''' X display. PNCMacro.cfg lives in a folder of the test, and the programs the panel starts there
''' (PNCMacro, the settings tool) are scripts that note their arguments.
''' </summary>
Public Class MacroAndRemoteTests
    Implements IDisposable
    Private ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "pncmr" & Guid.NewGuid.ToString("N")) & IO.Path.DirectorySeparatorChar
    Private ReadOnly P1 As New Point(560, 360), P2 As New Point(640, 420), P3 As New Point(720, 480)

    Public Sub New()
        Registry.CurrentUser.DeleteSubKeyTree("software\Point-N-Click", False)
        SetValue("Settings", "BaselineFlags", 3)
        ' No dwell of a test may reach the exit button.
        SetValue("Settings", "EXIT", False)
        StopTimers = False
        ' The panel's timers run while a test waits, so the pointer starts off the panel and its
        ' macro list, not where the test before left it.
        Cursor.Position = P3
        IO.Directory.CreateDirectory(Folder)
        For Each p As String In {"PNCMacro.exe", "ConfigPointNClick.exe"}
            IO.File.WriteAllText(Folder & p, "#!/bin/sh" & vbLf & "echo ""$@"" > ""$0.args""" & vbLf)
            Process.Start("chmod", "+x " & Folder & p).WaitForExit()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.Directory.Delete(Folder, True)
    End Sub

    ''' <summary>A window that notes the mouse buttons it gets and where.</summary>
    Private Class Target
        Inherits Form
        Public Events As New List(Of String)

        Public Sub New()
            StartPosition = FormStartPosition.Manual
            Bounds = New Rectangle(500, 300, 400, 300)
            AddHandler MouseUp, Sub(s, e) Events.Add(e.Button.ToString & " " & PointToScreen(e.Location).ToString)
            AddHandler MouseDoubleClick, Sub(s, e) Events.Add("double")
            Show()
        End Sub

        Public Function WaitFor(ByVal n As Integer) As String()
            Pump(Function() Events.Count >= n)
            Return Events.ToArray()
        End Function
    End Class

    ''' <summary>Handles messages until the condition holds or ms have passed.</summary>
    Private Shared Function Pump(ByVal done As Func(Of Boolean), Optional ByVal ms As Integer = 3000) As Boolean
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Do Until done() OrElse watch.ElapsedMilliseconds > ms
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
        Return done()
    End Function

    ''' <summary>
    ''' Starts the panel as the program does, then has it read the macro file of the test (the lines
    ''' given, if any); the start-up click is left to the test.
    ''' </summary>
    Private Function Start(ByVal ParamArray cfg() As String) As frmPointClick
        If cfg.Length > 0 Then IO.File.WriteAllText(Folder & "PNCMacro.cfg", Lines(cfg))
        Dim f As New frmPointClick
        f.Show()
        f.tmr_InitialClick.Enabled = False
        APLdir = Folder
        PNCDataPath = Folder
        f.LoadMacros()
        Return f
    End Function

    Private Shared Function Lines(ByVal ParamArray l() As String) As String
        Return String.Join(vbLf, l) & vbLf
    End Function

    Private Function Cfg() As String
        Return IO.File.ReadAllText(Folder & "PNCMacro.cfg").Replace(vbCrLf, vbLf)
    End Function

    ''' <summary>The arguments the program was started with from the test folder, Nothing if it was not.</summary>
    Private Function Started(ByVal program As String) As String
        If Not Pump(Function() IO.File.Exists(Folder & program & ".args") AndAlso IO.File.ReadAllText(Folder & program & ".args").EndsWith(vbLf), 5000) Then Return Nothing
        Return IO.File.ReadAllText(Folder & program & ".args").Trim()
    End Function

    Private Shared Function Centre(ByVal c As Control) As Point
        Return c.PointToScreen(New Point(c.Width \ 2, c.Height \ 2))
    End Function

    ''' <summary>Dwells at p: the click timer finds what is there, the dwell timer acts on it.</summary>
    Private Sub Arm(ByVal f As frmPointClick, ByVal p As Point)
        Cursor.Position = p
        Fire(f, "tmrClick_Tick")
        Fire(f, "tmrDwell_Tick")
    End Sub

    ''' <summary>
    ''' Moves to p and rests there until the mouse dwell does the armed action. The click reaches
    ''' the display on another connection than the pointer's moves, so a test waits for it before
    ''' moving on.
    ''' </summary>
    Private Sub RestAt(ByVal f As frmPointClick, ByVal p As Point)
        Cursor.Position = p - New Size(10, 10)
        Fire(f, "tmrTracker_Tick")
        Cursor.Position = p
        Fire(f, "tmrTracker_Tick")
        Due(f, "tmrDwellMouse")
    End Sub

    ''' <summary>Runs the timer's tick now, unless it ran already (each switches itself off).</summary>
    Private Sub Due(ByVal f As frmPointClick, ByVal timer As String)
        If CType(CallByName(f, timer, CallType.Get), Timer).Enabled Then Fire(f, timer & "_Tick")
    End Sub

    Private Shared Function Listed() As String()
        Return PointNClick.My.MyProject.Forms.frmSelectMacro.lstMacro.Items.Cast(Of String).ToArray()
    End Function

    ''' <summary>Records a left click at P1, stopped by Cancel.</summary>
    Private Sub RecordOne(ByVal f As frmPointClick)
        SendCopyData(f, UWM_PNC, 5)
        Due(f, "tmrAction")
        Arm(f, Centre(f._cmdKeys_3))
        RestAt(f, P1)
        Arm(f, Centre(f._cmdKeys_9))
        Due(f, "tmrAction")
    End Sub

    <Fact>
    Public Sub ARecordingIsSavedAfterTheListForPNCMacroToNameAndTheNameJoinsTheList()
        Using t As New Target, f As frmPointClick = Start("1", """First"",-1", "3,0")
            SendCopyData(f, UWM_PNC, 5)
            Due(f, "tmrAction")
            Assert.True(Recording)
            Arm(f, Centre(f._cmdKeys_3)) : RestAt(f, P1) : t.WaitFor(1)
            Arm(f, Centre(f._cmdKeys_6)) : RestAt(f, P2) : t.WaitFor(2)
            Arm(f, Centre(f._cmdKeys_4)) : RestAt(f, P3)
            Arm(f, Centre(f._cmdKeys_9))
            Due(f, "tmrAction")
            Assert.False(Recording)
            Assert.Equal({"Left " & P1.ToString, "Right " & P2.ToString, "Left " & P3.ToString, "double", "Left " & P3.ToString}, t.WaitFor(5))
            ' The start-up macro keeps its mark (the negative count).
            Assert.Equal(Lines("1", """First"",-1", "3,0", """"",3", "3,0", "6,0", "4,0"), Cfg())
            Assert.Equal("save", Started("PNCMacro.exe"))
            ' PNCMacro save names it, then asks for the reload (command 6).
            PM.PNCDataPath = Folder : PM.Action = "save" : PM.IniMacro = -1
            PM.LoadMacros()
            Global.PNCMacro.My.MyProject.Forms.frmSavemacro.tbSavemacro.Text = "Three"
            Fire(Global.PNCMacro.My.MyProject.Forms.frmSavemacro, "cmdOK_Click")
            SendCopyData(f, UWM_PNC, 6)
            Due(f, "tmrAction")
            Assert.Equal({"First", "Three"}, Listed())
        End Using
    End Sub

    <Fact>
    Public Sub AMacroChosenInTheListReplaysItsClicksWhereThePointerRestsThenTheMenuIconReturns()
        ' The macro list stays shown beside the panel.
        SetValue("Settings", "MacroHide", False)
        Using t As New Target, f As frmPointClick = Start("1", """Play"",3", "3,0", "6,0", "4,0")
            Dim list As ListBox = PointNClick.My.MyProject.Forms.frmSelectMacro.lstMacro
            Arm(f, list.PointToScreen(New Point(10, list.ItemHeight \ 2)))
            Due(f, "tmrAction")
            Assert.True(Playback)
            Assert.Equal(CInt(MacroCancel), f._cmdKeys_9.ImageIndex)
            For i As Integer = 0 To 2
                Due(f, "tmrAction")
                Due(f, "tmrPlayback")
                RestAt(f, {P1, P2, P3}(i))
                t.WaitFor(i + 1)
            Next
            Due(f, "tmrAction")
            Assert.False(Playback)
            Assert.Equal(9, f._cmdKeys_9.ImageIndex)
            Assert.Equal({"Left " & P1.ToString, "Right " & P2.ToString, "Left " & P3.ToString, "double", "Left " & P3.ToString}, t.WaitFor(5))
        End Using
    End Sub

    <Fact>
    Public Sub CancelStopsAPlayback()
        SetValue("Settings", "MacroHide", False)
        Using f = Start("1", """Play"",2", "3,0", "6,0")
            PointNClick.My.MyProject.Forms.frmSelectMacro.lstMacro.SelectedIndex = 0
            Due(f, "tmrAction")
            Due(f, "tmrAction")
            Due(f, "tmrPlayback")
            ' The first click waits with the pointer off the panel.
            Cursor.Position = P1
            Fire(f, "tmrTracker_Tick")
            Assert.True(Playback)
            Arm(f, Centre(f._cmdKeys_9))
            Due(f, "tmrAction")
            Assert.False(Playback)
            Assert.Equal(9, f._cmdKeys_9.ImageIndex)
        End Using
    End Sub

    <Fact>
    Public Sub TheShownMacroListKeepsItsHeightCapAndFollowsThePanelAndThePointerOffBothIsOffTheControls()
        SetValue("Settings", "MacroHide", False)
        Dim cfg As New List(Of String) From {"30"}
        For i As Integer = 1 To 30 : cfg.Add("""M" & i & """,1") : cfg.Add("3,0") : Next
        Using f = Start(cfg.ToArray())
            Dim m As frmSelectMacro = PointNClick.My.MyProject.Forms.frmSelectMacro
            Assert.True(MacroScroll)
            Assert.True(m.Height < f.Height)
            ' The list sits at the panel's right edge; a panel moved only down takes it along.
            m.Left = f.Right : m.locate()
            f.Top += 40 : m.locate()
            Assert.Equal(f.Bottom, m.Bottom)
            ' The pointer off the panel and off the list ends the hover of a button.
            Cursor.Position = Centre(f._cmdKeys_3)
            Fire(f, "tmrClick_Tick")
            Assert.Equal(ColorTranslator.FromOle(KV_Yellow), f._cmdKeys_3.BackColor)
            Cursor.Position = P3
            Fire(f, "tmrClick_Tick")
            Assert.Equal(SystemColors.Control, f._cmdKeys_3.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteInTheMacroPanelStartsPNCMacroDeleteAndTheMacroLeavesTheList()
        SetValue("Settings", "MacroHide", False)
        Using f = Start("2", """First"",1", "3,0", """Second"",1", "6,0")
            Arm(f, Centre(PointNClick.My.MyProject.Forms.frmSelectMacro.cmdDelete))
            Assert.Equal("delete", Started("PNCMacro.exe"))
            PM.PNCDataPath = Folder : PM.Action = "delete" : PM.IniMacro = -1
            PM.LoadMacros()
            Global.PNCMacro.My.MyProject.Forms.frmDeleteMacro.cboMacro.SelectedIndex = 0
            Fire(Global.PNCMacro.My.MyProject.Forms.frmDeleteMacro, "cmdOK_Click")
            SendCopyData(f, UWM_PNC, 6)
            Due(f, "tmrAction")
            Assert.Equal({"Second"}, Listed())
        End Using
    End Sub

    <Fact>
    Public Sub TheDefaultMacroOfTheSettingsToolOutlivesARecordingAndPlaysAtStart()
        Using t As New Target
            ' B stands first in the file and second in the sorted list.
            Using f = Start("2", """B"",1", "3,0", """A"",1", "6,0")
                ConfigPointNClick.mCnfgPNCcommon.PNCDataPath = Folder
                ConfigPointNClick.mMonitors.LoadMonitors()
                Using d As New ConfigPointNClick.frmMacroSelect
                    d.Show()
                    d.lstSelectMacro.SetItemChecked(1, True)
                    Fire(d, "cmdOk_Click")
                End Using
                ' The settings tool then has the panel reload its settings (command 0).
                SendCopyData(f, UWM_PNC, 0)
                Fire(f, "tmrRegistry_Tick")
                RecordOne(f)
                Assert.Equal("save", Started("PNCMacro.exe"))
                Assert.Equal(Lines("2", """B"",-1", "3,0", """A"",1", "6,0", """"",1", "3,0"), Cfg())
            End Using
            Using f = Start()
                Fire(f, "tmr_InitialClick_Tick")
                Due(f, "tmrAction")
                Assert.True(Playback)
                Assert.Equal("B", currentclick.name)
                f.DoCancel(True)
                Playback = False
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub PNCMacroRunsOnceAndWithoutAnArgumentEndsSilently()
        Dim exe As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "bin", "PNCMacro.exe"))
        Dim run = Function(arg As String) As Process
                      Dim p As Process = Process.Start(New ProcessStartInfo(exe, arg) With {.UseShellExecute = False, .RedirectStandardOutput = True})
                      Return p
                  End Function
        Using p As Process = run("")
            Assert.True(p.WaitForExit(5000))
            Assert.Equal(0, p.ExitCode)
            Assert.Equal("", p.StandardOutput.ReadToEnd())
        End Using
        ' A first copy waits in its delete dialog over a macro file in the common data folder (the
        ' test's own file, when there is none).
        Dim data As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "Point-N-Click", "Point-N-Click", "PNCMacro.cfg")
        Dim made As Boolean = Not IO.File.Exists(data)
        If made Then IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(data)) : IO.File.WriteAllText(data, Lines("1", """First"",1", "3,0"))
        Dim first As Process = run("delete")
        Try
            Assert.False(first.WaitForExit(1000))
            Using second As Process = run("delete")
                Assert.True(second.WaitForExit(3000))
            End Using
            Assert.False(first.HasExited)
        Finally
            If Not first.HasExited Then first.Kill()
            first.Dispose()
            If made Then IO.File.Delete(data)
        End Try
    End Sub

    ''' <summary>Saves a remote area for the button of key k at x,y, as frmSelectRAMB does.</summary>
    Private Sub SaveArea(ByVal k As String, ByVal x As Integer, ByVal y As Integer)
        SetValue("RAMBSettings", "RAMB" & k & "L", x)
        SetValue("RAMBSettings", "RAMB" & k & "T", y)
        SetValue("RAMBSettings", "RAMB" & k & "Wid", 120)
        SetValue("RAMBSettings", "RAMB" & k & "Hgt", 80)
        SetValue("RAMBSettings", "RAMB" & k & "ON", True)
    End Sub

    <Fact>
    Public Sub SavedAreasBecomeHotSpotsThatDoTheirButtonsAfterAReloadUntilTheBoxIsUnchecked()
        SetValue("Settings", "RAMBVisual", True)
        SaveArea("L", 900, 100)
        SaveArea("S", 900, 600)
        SaveArea("RL", 1060, 100)
        Using t As New Target, f As frmPointClick = Start()
            Arm(f, Centre(f._chkShift_6))
            Assert.Equal(3S, RAMBCount)
            Assert.Equal(New Point(900, 100), RAMBArray(0).frmHotSpot.Location)
            Assert.Equal(New Point(1060, 100), RAMBArray(2).frmHotSpot.Location)
            Assert.True(RAMBArray(2).frmHotSpot.Visible)
            ' The left click area (beside the Shift area), then the right-then-left one.
            Arm(f, New Point(950, 140)) : RestAt(f, P1) : t.WaitFor(1)
            Arm(f, New Point(1110, 140)) : RestAt(f, P2) : t.WaitFor(2) : RestAt(f, P3)
            Assert.Equal({"Left " & P1.ToString, "Right " & P2.ToString, "Left " & P3.ToString}, t.WaitFor(3))
            ' The settings tool moves the left click area and has the panel reload.
            SaveArea("L", 900, 300)
            SendCopyData(f, UWM_PNC, 0)
            Fire(f, "tmrRegistry_Tick")
            Arm(f, New Point(950, 340)) : RestAt(f, P1)
            Assert.Equal("Left " & P1.ToString, t.WaitFor(4)(3))
            Dim spot As Form = RAMBArray(0).frmHotSpot
            Arm(f, Centre(f._chkShift_6))
            Assert.Equal(0S, RAMBCount)
            Assert.True(spot.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub MoveCarriesAHotSpotToWhereThePointerRestsNext()
        SetValue("Settings", "RAMBVisual", True)
        ' With automatic cancel on, coming back onto a hot spot would cancel the move.
        SetValue("Settings", "AutoCancel", False)
        SaveArea("L", 900, 100)
        Using f = Start()
            Arm(f, Centre(f._chkShift_6))
            Arm(f, Centre(f._cmdKeys_2))
            ' Off the panel first, then onto the hot spot, then to its new place.
            Cursor.Position = New Point(690, 690)
            Fire(f, "tmrTracker_Tick")
            Cursor.Position = New Point(700, 700)
            Fire(f, "tmrTracker_Tick")
            RestAt(f, New Point(950, 140))
            RestAt(f, New Point(300, 600))
            Assert.Equal(New Point(300, 600), RAMBArray(0).frmHotSpot.Location)
        End Using
    End Sub

    <Fact>
    Public Sub StartingTheSettingsToolRemovesTheHotSpots()
        SetValue("Settings", "RAMBVisual", True)
        SaveArea("L", 900, 100)
        Using f = Start()
            Arm(f, Centre(f._chkShift_6))
            Assert.Equal(1S, RAMBCount)
            Arm(f, Centre(f._cmdKeys_1))
            Assert.Equal("", Started("ConfigPointNClick.exe"))
            Assert.Equal(0S, RAMBCount)
            Assert.Equal(CheckState.Unchecked, f._chkShift_6.CheckState)
        End Using
    End Sub

    ''' <summary>Types the key through the X display at once, as xdotool key does.</summary>
    Private Shared Sub Press(ByVal vk As Integer)
        keybd_event(CByte(vk), 0, 0, 0)
        keybd_event(CByte(vk), 0, 2, 0)
    End Sub

    <Fact>
    Public Sub ShiftF5ArmsTheLeftClickButtonAndF5AloneDoesNot()
        SetValue("Settings", "KEYBOARD", True)
        SetValue(S_SHORTCUTS, "Count", 1)
        SetValue(S_SHORTCUTS, "FKey0", 5)
        SetValue(S_SHORTCUTS, "Shift0", True)
        SetValue(S_SHORTCUTS, "Type0", 0)
        SetValue(S_SHORTCUTS, "Index0", 3)
        Using f = Start()
            Try
                Assert.True(KBHooked)
                Press(F1 + 4)
                Assert.False(Pump(Function() f._cmdKeys_3.BackColor = ColorTranslator.FromOle(KV_Red), 300))
                keybd_event(VK_SHIFT, 0, 0, 0)
                Press(F1 + 4)
                keybd_event(VK_SHIFT, 0, 2, 0)
                Assert.True(Pump(Function() f._cmdKeys_3.BackColor = ColorTranslator.FromOle(KV_Red)))
            Finally
                f.UnHookKB()
            End Try
        End Using
    End Sub
End Class
