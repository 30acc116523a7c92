Imports Microsoft.Win32
Imports PointNClick

''' <summary>
''' These tests check loading, layout, hover dwell, keyboard shortcuts and saving on close, each on
''' a fresh panel.
''' </summary>
Public Class PointNClickTests
    ''' <summary>Each test starts from empty settings, past the first-run setup (BaselineFlags 3).</summary>
    Public Sub New()
        ' False means no error when the key is already gone.
        Registry.CurrentUser.DeleteSubKeyTree("software\Point-N-Click", False)
        SetValue("Settings", "BaselineFlags", 3)
        StopTimers = False
    End Sub

    ''' <summary>Starts the panel as the program does: its Load reads the settings and lays it out.</summary>
    Private Function Start() As frmPointClick
        Dim f As New frmPointClick
        f.Show()
        Return f
    End Function

    ''' <summary>
    ''' A running panel re-reads settings only after the UWM_PNC command 0 message and a registry
    ''' tick, so the tests always send both together.
    ''' </summary>
    Private Sub Reload(ByVal f As frmPointClick)
        SendCopyData(f, UWM_PNC, 0)
        Fire(f, "tmrRegistry_Tick")
    End Sub

    <Fact>
    Public Sub LoadReadsTheSettingsConfigPointNClickWrites()
        ' Out-of-range values are corrected on load: DwellTime 0 comes back as 1, TrackerInterval
        ' 1 as 2, and RAMBXL -500 as ExDesktopLeft().
        SetValue("Settings", "DwellTime", 0)
        SetValue("Settings", "DwellTimeExit", 2500)
        SetValue("Settings", "TrackerInterval", 1)
        SetValue("Settings", "RedColor", ColorTranslator.ToOle(Color.Blue))
        SetValue("Settings", "AutoHide", True)
        SetValue("Positions", "FormWidth", 300)
        SetValue("Positions", "FormHeight2.11", 200)
        ' FILE2 is missing, so reading stops there: KV_FileCount is 2 and "after the gap" is never
        ' read.
        SetValue("ExcludePrograms", "FILE0", "gedit")
        SetValue("ExcludePrograms", "FILE1", "xterm")
        SetValue("ExcludePrograms", "FILE3", "after the gap")
        SetValue("RAMBSettings", "RAMBXL", -500)
        Using f = Start()
            Assert.Equal(1S, KV_DwellTime)
            Assert.Equal(2500S, KV_DwellTimeExit)
            Assert.Equal(2S, KV_TrackerInterval)
            ' No mouse dwell time is set, so 1000 is the value used when the setting is absent.
            Assert.Equal(1000S, KV_DwellTimeMouse)
            Assert.Equal(2S, KV_FileCount)
            Assert.Equal("xterm", KV_File(1))
            Assert.Equal(CSng(ExDesktopLeft()), KV_XL)
            Assert.Equal(New Size(300, 200), f.Size)
            Assert.Equal(CheckState.Checked, f._chkShift_5.CheckState)
            Assert.Equal(Color.Blue.ToArgb(), f._chkShift_5.BackColor.ToArgb())
            Assert.Equal("Point-N-Click", f.Text)
            Assert.True(f.TrayIcon.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub LoadShowsOnlyTheSelectedFunctions()
        ' The assertions pair Left with _cmdKeys_3, SHIFT with _chkShift_0, FastRepeat with
        ' _chkOption_2 and MacroButton with _chkShift_7. Unselected controls lose their parent as
        ' well as being hidden.
        SetValue("Settings", "Left", False)
        SetValue("Settings", "SHIFT", False)
        SetValue("Settings", "FastRepeat", False)
        SetValue("Settings", "MacroButton", True)
        Using f = Start()
            Assert.Null(f._cmdKeys_3.Parent)
            Assert.False(f._cmdKeys_3.Visible)
            Assert.Null(f._chkShift_0.Parent)
            Assert.Null(f._chkOption_2.Parent)
            Assert.Same(f.pnlPNC, f._cmdKeys_4.Parent)
            Assert.True(f._cmdKeys_4.Visible)
            Assert.Same(f.tlpTop, f._chkShift_7.Parent)
            Assert.Same(f.tlpTop, f._chkOption_1.Parent)
            ' 9 checkboxes and options fill two rows of five, the 14 buttons three more.
            Assert.Equal(5, f.pnlPNC.RowCount)
            ' Rows 0 and 1 hold the boxes, so the first button begins row 2.
            Assert.Equal(2, f.pnlPNC.GetPositionFromControl(f._cmdKeys_0).Row)
            Assert.Equal(New Size(Default_Width, Default_Height), f.Size)
        End Using
    End Sub

    <Fact>
    Public Sub SingleRowSetsEveryControlSideBySideWithSmallIcons()
        SetValue("Settings", "SINGLEROW", True)
        Using f = Start()
            Assert.Equal(1, f.pnlPNC.RowCount)
            Assert.Equal(25, f.pnlPNC.ColumnCount)
            Assert.Equal(10, f.tlpTop.ColumnCount)
            ' The width is multiplied before the integer division, so the whole row is 25 columns
            ' at a fifth of the default width each.
            Assert.Equal(25 * Default_Width \ 5, f.Width)
            Assert.Same(f.CmdImageSmall, f._cmdKeys_0.ImageList)
        End Using
    End Sub

    <Fact>
    Public Sub AChangedSelectionIsLaidOutOnTheNextDockTick()
        Using f = Start()
            SetValue("Settings", "Left", False)
            SetValue("Settings", "Form", True)
            Reload(f)
            ' Reload alone changes no layout; the removal waits for the dock tick, which also
            ' writes Form back as False.
            Assert.Same(f.pnlPNC, f._cmdKeys_3.Parent)
            Fire(f, "tmrDockHide_Tick")
            Assert.Null(f._cmdKeys_3.Parent)
            Assert.Equal("False", GetValue("Settings", "Form", ""))
        End Using
    End Sub

    <Fact>
    Public Sub HoverTurnsAButtonYellowAndTheDwellArmsIt()
        SetValue("Settings", "DwellTime", 700)
        SetValue("Settings", "DwellTimeExit", 2500)
        Using f = Start()
            Dim b As Button = f._cmdKeys_3
            Cursor.Position = b.PointToScreen(New Point(b.Width \ 2, b.Height \ 2))
            Fire(f, "tmrClick_Tick")
            Assert.Equal(ColorTranslator.FromOle(KV_Yellow), b.BackColor)
            Assert.True(f.tmrDwell.Enabled)
            ' The dwell interval is the DwellTime setting, here 700 ms.
            Assert.Equal(700, f.tmrDwell.Interval)
            Fire(f, "tmrDwell_Tick")
            Assert.Equal(ColorTranslator.FromOle(KV_Red), b.BackColor)
            ' Armed: the tracker now waits for the pointer to rest off the panel.
            Assert.True(f.tmrTracker.Enabled)
            f.DoCancel(True)
            Assert.Equal(SystemColors.Control, b.BackColor)
            ' The exit key waits the longer exit dwell.
            b = f._cmdKeys_14
            Cursor.Position = b.PointToScreen(New Point(b.Width \ 2, b.Height \ 2))
            Fire(f, "tmrClick_Tick")
            ' The timer is stopped so the exit key is never pressed; only its 2500 ms interval is
            ' checked.
            f.tmrDwell.Enabled = False
            Assert.Equal(2500, f.tmrDwell.Interval)
        End Using
    End Sub

    <Fact>
    Public Sub AnFKeyShortcutPressesItsCheckboxAndSwitchingShortcutsOffUnhooks()
        SetValue("Settings", "KEYBOARD", True)
        SetValue(S_SHORTCUTS, "Count", 1)
        SetValue(S_SHORTCUTS, "FKey0", 5)
        SetValue(S_SHORTCUTS, "Type0", 1)
        SetValue(S_SHORTCUTS, "Index0", 0)
        Using f = Start()
            Assert.True(KBHooked)
            ' FKey0 = 5 maps to F1 + 4. The hook returns -1 for this key, and the tick then checks
            ' box 0.
            Dim kb As New KBDLLHOOKSTRUCT With {.vkCode = F1 + 4}
            Assert.Equal(-1, KeyboardHookProc(HC_ACTION, WM_KEYDOWN, kb))
            Fire(f, "tmrKeyHook_Tick")
            Assert.Equal(CheckState.Checked, f._chkShift_0.CheckState)
            SetValue("Settings", "KEYBOARD", False)
            Reload(f)
            Assert.False(KBHooked)
            ' A second unhook after the reload has already unhooked still leaves KBHooked False.
            f.UnHookKB()
            Assert.False(KBHooked)
        End Using
    End Sub

    <Fact>
    Public Sub ClosingSavesThePanelPosition()
        Using f = Start()
            f.Location = New Point(123, 45)
            f.Close()
        End Using
        ' The values are read after the Using block, because Close wrote them as the panel shut.
        Assert.Equal("123", GetValue("Positions", "FormLeft", ""))
        Assert.Equal("45", GetValue("Positions", "FormTop", ""))
    End Sub
End Class
