Imports ConfigPointNClick
Imports System.Reflection

''' <summary>
''' ConfigPointNClick: each menu item and dialog saves what it sets under HKCU\software\Point-N-Click.
''' Dialogs are opened modeless and driven through their own handlers; where the main form saves
''' after a dialog (RegistryPut), the test does the same.
''' </summary>
Public Class ConfigPointNClickTests
    ''' <summary>
    ''' The project's default instance of the main form, driven directly by the tests rather than
    ''' built anew.
    ''' </summary>
    Private ReadOnly Main As frmCnfgPointClick = ConfigPointNClick.My.MyProject.Forms.frmCnfgPointClick

    Public Sub New()
        CheckMonitors(Main, -1)
        ' The folder of the config assembly, with a trailing separator.
        APLdir = IO.Path.GetDirectoryName(GetType(frmCnfgPointClick).Assembly.Location) & IO.Path.DirectorySeparatorChar
        ' The test class is built anew for each test, so these shared flags are reset before every
        ' one.
        KV_FORM = False : KV_RAMB = False
    End Sub

    ''' <summary>
    ''' An absent value comes back as "", so asserts can check that a value was removed.
    ''' </summary>
    Private Shared Function Reg(ByVal section As String, ByVal key As String) As String
        Return CStr(GetValue(section, key, ""))
    End Function

    ''' <summary>
    ''' Only the handler is run; ScrollEventArgs does not move the bar, so a test that needs the
    ''' bar's own Value sets it first.
    ''' </summary>
    Private Shared Sub Scroll(ByVal form As Form, ByVal handler As String, ByVal bar As ScrollBar, ByVal value As Integer, Optional ByVal kind As ScrollEventType = ScrollEventType.EndScroll)
        CallPrivate(form, handler, bar, New ScrollEventArgs(kind, value))
    End Sub

    ' --- menu items ---

    <Fact>
    Public Sub MenuTogglesSaveAndShowAgainAfterARestart()
        ' Each item is set to the opposite of what the test expects, then clicked: select sound
        ' goes from off to a saved True and visual feedback from on to a saved False.
        Main.mnuOptionsSelect.Checked = False
        Main.mnuOptionsSelect_Click(Nothing, EventArgs.Empty)
        Main.mnuOptionsVisualFeedback.Checked = True
        Main.mnuOptionsVisualFeedback_Click(Nothing, EventArgs.Empty)
        Assert.Equal("True", Reg("Settings", "SelectSound"))
        Assert.Equal("False", Reg("Settings", "VISUAL"))
        ' Not closed or disposed: closing the main form ends the process (GoAway).
        Dim restarted As New frmCnfgPointClick
        ' RegistryGet on a new form reads back what was saved, as a restart would.
        CallPrivate(restarted, "RegistryGet")
        Assert.True(restarted.mnuOptionsSelect.Checked)
        Assert.False(restarted.mnuOptionsVisualFeedback.Checked)
    End Sub

    <Fact>
    Public Sub SingleRowSavesTheLayoutEvenWithNoSavedSize()
        ' Only a width is saved; turning single row on must save SINGLEROW and remove that width.
        DeleteSection("Positions")
        SetValue("Positions", "FormWidth", 200)
        Main.mnuOptionsSingleRow.Checked = False
        Main.mnuOptionsSingleRow_Click(Nothing, EventArgs.Empty)
        Assert.Equal("True", Reg("Settings", "SINGLEROW"))
        Assert.Equal("", Reg("Positions", "FormWidth"))
    End Sub

    <Fact>
    Public Sub RunAtBootUpAddsAndRemovesTheRunValue()
        ' A fixed APLdir makes the Run value predictable: the quoted path
        ' "/opt/pnc/PointNClick.exe".
        APLdir = "/opt/pnc/"
        Main.mnuOptionsBootUp.Checked = False
        Main.mnuOptionsBootUp_Click(Nothing, EventArgs.Empty)
        Dim run = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
        Assert.Equal("""/opt/pnc/PointNClick.exe""", run.GetValue("Point-N-ClickNET"))
        Assert.True(IsRunAtBootUp("Point-N-ClickNET"))
        ' The first click left the item checked, so this second click must remove the Run value.
        Main.mnuOptionsBootUp_Click(Nothing, EventArgs.Empty)
        Assert.False(IsRunAtBootUp("Point-N-ClickNET"))
    End Sub

    <Fact>
    Public Sub DesktopShortcutIsWrittenWithItsTargetThenDeleted()
        Dim desktop As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        IO.Directory.CreateDirectory(desktop)
        Dim lnk As String = IO.Path.Combine(desktop, "Point-N-ClickNET.lnk")
        ' The private ShortCutName is set by reflection so the file lands under a name the test
        ' knows.
        Main.GetType().GetField("ShortCutName", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Main, "Point-N-ClickNET.lnk")
        Main.mnuOptionsDesktop.Checked = False
        Main.mnuOptionsDesktop_Click(Nothing, EventArgs.Empty)
        Assert.True(Main.mnuOptionsDesktop.Checked)
        ' The target comes from Application.StartupPath plus PointNClick.exe, not from APLdir.
        Assert.Contains("Exec=" & Application.StartupPath & IO.Path.DirectorySeparatorChar & "PointNClick.exe", IO.File.ReadAllText(lnk))
        ' With the item now checked, a second click must delete the file and uncheck it.
        Main.mnuOptionsDesktop_Click(Nothing, EventArgs.Empty)
        Assert.False(IO.File.Exists(lnk))
        Assert.False(Main.mnuOptionsDesktop.Checked)
    End Sub

    ' --- dialogs ---

    <Fact>
    Public Sub FunctionsDialogSavesTheButtonSet()
        ' Both start on; unchecking box 12 must save Left as False while Right stays True.
        KV_LEFT = True : KV_RIGHT = True
        Using d As New frmSelectFunctions
            d.Show()
            d._chkfunc_12.Checked = False
            Fire(d, "OK_Click")
        End Using
        Assert.Equal("False", Reg("Settings", "Left"))
        Assert.Equal("True", Reg("Settings", "Right"))
    End Sub

    <Fact>
    Public Sub FunctionsDialogKeepsExitWhenEverythingIsOff()
        ' Even with every box unchecked, EXIT must still be saved as True.
        Using d As New frmSelectFunctions
            d.Show()
            For Each c As CheckBox In d.chkfunc
                c.Checked = False
            Next
            Fire(d, "OK_Click")
        End Using
        Assert.Equal("True", Reg("Settings", "EXIT"))
    End Sub

    <Fact>
    Public Sub RemoteAreasDialogSavesThePlacedAreaAndTransparency()
        ' Area L starts off at full opacity; checking box 12 and placing area 12 must save it as
        ' on, with its left edge and the new transparency.
        KV_RAMBGHOST = 255 : KV_LON = False
        Dim d = ConfigPointNClick.My.MyProject.Forms.frmSelectRAMB
        d.Show()
        d.hscTransparency.Value = 128
        d._chkfunc_12.CheckState = CheckState.Checked
        ' SetBounds takes left, top, width, height, so the left edge of 100 becomes RAMBLL.
        RAMB(12).SetBounds(100, 120, 60, 60)
        Fire(d, "OK_Click")
        Assert.Equal("True", Reg("RAMBSettings", "RAMBLON"))
        Assert.Equal("100", Reg("RAMBSettings", "RAMBLL"))
        Assert.Equal("128", Reg("RAMBSettings", "RAMBTransparency"))
        ' After OK the placed area must be hidden again.
        Assert.False(RAMB(12).Visible)
    End Sub

    <Fact>
    Public Sub InitialSettingSavesOneKeyTheRepeatAndTheModifiers()
        ' No start-up key, repeat or modifier is set beforehand.
        KV_CMDKEY = -1 : KV_CMDREPEAT = -1 : KV_CMDSHIFT = 0
        Using d As New frmSelectInitial
            d.Show()
            ' CheckState, as a click sets it (under Mono, setting Checked raises no CheckStateChanged).
            d._chkfunc_4.CheckState = CheckState.Checked
            ' Two key boxes are checked, yet one CMDKEY value must be saved.
            d._chkfunc_5.CheckState = CheckState.Checked
            d._chkOpt_2.CheckState = CheckState.Checked
            d._chkShift_1.CheckState = CheckState.Checked
            Fire(d, "cmdOk_Click")
        End Using
        Assert.Equal("11", Reg("Settings", "CMDKEY"))
        Assert.Equal("2", Reg("Settings", "CMDREPEAT"))
        Assert.Equal("2", Reg("Settings", "CMDSHIFT"))
    End Sub

    <Fact>
    Public Sub KeyboardShortcutsAreSavedInTheDocumentedLayout()
        ' The section is cleared so the saved count comes only from this test's adds.
        DeleteSection("Shortcuts")
        Using d As New frmKeyboard
            d.Show()
            ' The F-key list starts at F1, so index 2 is F3; with Ctrl and function 3 it must be
            ' saved as type 1, index 1.
            d.cboKey.SelectedIndex = 2 : d.chkCtrl.Checked = True : d.cboFunction.SelectedIndex = 3
            Fire(d, "cmdAdd_Click")
            ' Same key and modifier again with a different function: the asserts keep only the
            ' first, so the count stays 2.
            d.cboFunction.SelectedIndex = 16
            Fire(d, "cmdAdd_Click")
            ' Index 11 is F12; function 25 must be saved as type 2, index 2 and shown as "Fast
            ' repeat".
            d.cboKey.SelectedIndex = 11 : d.chkCtrl.Checked = False : d.cboFunction.SelectedIndex = 25
            Fire(d, "cmdAdd_Click")
            d.chkKeyboard.Checked = True
            Fire(d, "cmdOk_Click")
        End Using
        ' OK must leave MakeKeysCanceled False; after Cancel below it must be True.
        Assert.False(MakeKeysCanceled)
        Assert.Equal("True", Reg("Settings", "KEYBOARD"))
        Assert.Equal({"2", "3", "True", "False", "1", "1", "12", "False", "2", "2"},
                     {Reg("Shortcuts", "Count"), Reg("Shortcuts", "FKey0"), Reg("Shortcuts", "Ctrl0"), Reg("Shortcuts", "Shift0"), Reg("Shortcuts", "Type0"), Reg("Shortcuts", "Index0"),
                      Reg("Shortcuts", "FKey1"), Reg("Shortcuts", "Ctrl1"), Reg("Shortcuts", "Type1"), Reg("Shortcuts", "Index1")})
        Using again As New frmKeyboard
            again.Show()
            ' Sized to the item count so CopyTo fills it exactly.
            Dim shown(again.lstKeys.Items.Count - 1) As Object
            again.lstKeys.Items.CopyTo(shown, 0)
            Assert.Equal(New Object() {"Ctrl+F3  Ctrl", "F12  Fast repeat"}, shown)
            again.lstKeys.SelectedIndex = 0
            ' The removal is followed by Cancel, so the saved count must stay 2.
            Fire(again, "cmdRemove_Click")
            Fire(again, "cmdCancel_Click")
        End Using
        Assert.True(MakeKeysCanceled)
        Assert.Equal("2", Reg("Shortcuts", "Count"))
    End Sub

    <Fact>
    Public Sub ExcludeProgramsListsTheProgramsWithAWindowAndSavesTheOneAdded()
        ' The shared count starts at zero so the added program is saved as FILE0.
        KV_FileCount = 0
        ' xev opens a window of its own; its output is redirected so it stays off the test's
        ' console.
        Using xev As Process = Process.Start(New ProcessStartInfo("xev") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim until As Date = Now.AddSeconds(5)
            ' Waits up to 5 seconds, in 50 ms steps, until xev has a window the dialog can list.
            Do While GetOpenWindowsFromPID(xev.Id).Count = 0 And Now < until
                Threading.Thread.Sleep(50)
            Loop
            Using d As New frmTaskList
                d.Show()
                d.lstTasks.SelectedItem = "xev"
                Fire(d, "cmdAdd_Click")
                Fire(d, "cmdOk_Click")
            End Using
            xev.Kill()
        End Using
        Assert.Equal("xev", Reg("ExcludePrograms", "FILE0"))
        ' Only the one added program is saved; FILE1 is absent.
        Assert.Equal("", Reg("ExcludePrograms", "FILE1"))
    End Sub

    <Fact>
    Public Sub ColoursDialogSavesBothColours()
        ' Both colours are set beforehand; only the red button changes, so yellow must be saved
        ' unchanged as its OLE value in text.
        KV_Red = ColorTranslator.ToOle(Color.Red) : KV_Yellow = ColorTranslator.ToOle(Color.Yellow)
        Using d As New frmColors
            d.Show()
            d.cmdRed.BackColor = Color.Blue
            Fire(d, "cmdOk_Click")
        End Using
        Assert.Equal(CStr(ColorTranslator.ToOle(Color.Blue)), Reg("Settings", "RedColor"))
        Assert.Equal(CStr(ColorTranslator.ToOle(Color.Yellow)), Reg("Settings", "YellowColor"))
    End Sub

    <Fact>
    Public Sub AutoSelectDelaySavesOnOkOnly()
        KV_DwellTime = 1500 : KV_DwellTimeExit = 1500
        Using d As New frmSetDwellTime
            d.Show()
            ' The slider moves to 2000 and the dialog is cancelled, so the shared value must stay
            ' 1500.
            Scroll(d, "hscDwellTime_Scroll", d.hscDwellTime, 2000)
            Fire(d, "cmdCancel_Click")
        End Using
        Assert.Equal(1500S, KV_DwellTime)
        Using d As New frmSetDwellTime
            d.Show()
            ' The exit delay moves to 900 and is confirmed with OK.
            Scroll(d, "hscDwellTimeexit_Scroll", d.hscDwellTimeExit, 900)
            Fire(d, "cmdOk_Click")
        End Using
        RegistryPut()
        Assert.Equal("900", Reg("Settings", "DwellTimeExit"))
    End Sub

    <Fact>
    Public Sub AutoMouseDelayTestMeasuresTheSlowestLegAndSetsItsFlag()
        ' Only the sensitivity flag is set, so the delay slider starts disabled until a test has
        ' run.
        KV_BaselineFlags = BASELINE_Sensitivity : KV_Sensitivity = 10 : KV_AverageVelocity = 5 : KV_TrackerInterval = 100 : KV_DwellTimeMouse = 1000
        Using d As New frmSetDwellTimeMouse
            d.Show()
            Assert.False(d.hscDwellTimeMouse.Enabled)
            Fire(d, "Start_Click")
            ' Each leg: rest on the shown target, after some 50 ms ticks of the leg timer.
            For leg As Integer = 0 To 5
                Dim target As Button = If(leg Mod 2 = 0, d._DTarget_0, d._DTarget_1)
                ' Leg 0 gets 4 ticks and each later leg 4 more, up to 24 for leg 5, so the last
                ' leg is the slowest.
                For t As Integer = 1 To 4 + leg * 4
                    Fire(d, "tmrTracker_Tick")
                Next
                CallPrivate(d, target.Name & "_MouseMove", target, New MouseEventArgs(MouseButtons.None, 0, target.Width \ 2, target.Height \ 2, 0))
            Next
            Fire(d, "cmdOk_Click")
        End Using
        RegistryPut()
        Assert.Equal(BASELINE_Sensitivity Or BASELINE_AutoMouseDelay, CInt(KV_BaselineFlags))
        ' The slower legs must bring the average velocity below its starting 5 but keep it above
        ' zero.
        Assert.True(KV_AverageVelocity > 0 And KV_AverageVelocity < 5)
        ' The saved delay is Int(interval × sensitivity ÷ velocity): with interval 100 and
        ' sensitivity 10, a velocity of 2.5 gives Int(1000 / 2.5) = 400.
        Assert.Equal(CStr(Int(100 * 10 / KV_AverageVelocity)), Reg("Settings", "DwellTimeMouse"))
    End Sub

    <Fact>
    Public Sub AutoMouseDelaySliderSavesOnceATestHasRun()
        ' Both flags are set, as after a delay test, so the slider is enabled and its value is
        ' saved.
        KV_BaselineFlags = BASELINE_Sensitivity Or BASELINE_AutoMouseDelay : KV_Sensitivity = 10 : KV_AverageVelocity = 5 : KV_DwellTimeMouse = 1000
        Using d As New frmSetDwellTimeMouse
            d.Show()
            ' A ThumbTrack event, as when dragging, must be enough to save 700.
            Scroll(d, "hscDwellTimeMouse_Scroll", d.hscDwellTimeMouse, 700, ScrollEventType.ThumbTrack)
            Fire(d, "cmdOk_Click")
        End Using
        RegistryPut()
        Assert.Equal("700", Reg("Settings", "DwellTimeMouse"))
    End Sub

    <Fact>
    Public Sub SensitivityTestTakesHalfTheWanderAndSetsItsFlag()
        KV_BaselineFlags = 0 : KV_Sensitivity = 3 : KV_AverageVelocity = 5
        Using d As New frmSetSensitivity
            d.Show()
            Fire(d, "Start_Click")
            Fire(d, "tmrHover_Tick")
            ' The pointer wanders between x = 500 and x = 520, 20 pixels; half of that is the 10
            ' expected below.
            For Each x As Integer In {500, 500, 520, 510}
                Cursor.Position = New Point(x, 400)
                Fire(d, "tmrTracker_Tick")
            Next
            Fire(d, "tmrHover_Tick")
            Fire(d, "cmdOk_Click")
        End Using
        RegistryPut()
        Assert.Equal("10", Reg("Settings", "SensitivityV2"))
        ' The sensitivity flag must be set after the test, whatever the other flags are.
        Assert.Equal(BASELINE_Sensitivity, CShort(KV_BaselineFlags And BASELINE_Sensitivity))
    End Sub

    <Fact>
    Public Sub BreakTimerIntervalsSave()
        KV_UseTimer = 30 : KV_UseTimerReset = 10
        Using d As New frmSetUseTimer
            d.Show()
            Scroll(d, "hscUseTime_Scroll", d.hscUseTime, 45)
            ' A reset interval of zero must still be saved, as "0".
            Scroll(d, "hscUseTimereset_Scroll", d.hscUseTimeReset, 0)
            Fire(d, "cmdOk_Click")
        End Using
        RegistryPut()
        Assert.Equal("45", Reg("Settings", "UseTimer"))
        Assert.Equal("0", Reg("Settings", "UseTimerReset"))
    End Sub

    <Fact>
    Public Sub TransparencyPreviewsOnTheForegroundFormAndSaves()
        KV_GHOST = 255
        Dim d = ConfigPointNClick.My.MyProject.Forms.frmSetTransparency
        d.Show()
        ' The default foreground form is the preview whose opacity follows the slider.
        Dim preview = ConfigPointNClick.My.MyProject.Forms.frmForeground
        ' The bar's Value is set first, since the Scroll helper only runs the handler.
        d.hscTransparency.Value = 153
        Scroll(d, "hscTransparency_Scroll", d.hscTransparency, 153)
        ' 153 ÷ 255 = 0.6.
        Assert.Equal(0.6, preview.Opacity, 2)
        ' A Close while the dialog is open must leave the preview shown; OK below must dispose of
        ' it.
        preview.Close()
        Assert.True(preview.Visible)
        Fire(d, "cmdOk_Click")
        Assert.Equal("153", Reg("Settings", "Transparency"))
        Assert.True(preview.IsDisposed)
    End Sub

    <Fact>
    Public Sub FormSizeSavesEachStepAndCancelPutsTheOldSizeBack()
        ' Limits and a current size of 200 by 150 are set in the shared fields.
        MinHeight = 67 : MaxHeight = 280 : MinWidth = 71 : MaxWidth = 300 : KV_FormHeight = 150 : KV_FormWidth = 200
        Using d As New frmResize
            d.Show()
            ' Each scroll step must be saved at once, before OK or Cancel.
            Scroll(d, "hscWidth_Scroll", d.hscWidth, 220)
            Assert.Equal("220", Reg("Positions", "FormWidth"))
            ' Cancel must write the old width of 200 back.
            Fire(d, "cmdCancel_Click")
        End Using
        Assert.Equal("200", Reg("Positions", "FormWidth"))
        ' Single Row Form leaves no size: the dialog starts from the panel's default size.
        KV_FormHeight = 0 : KV_FormWidth = 0
        Using d As New frmResize
            d.Show()
            ' With no size saved the dialog starts from the default width, 210.
            Assert.Equal(210, d.hscWidth.Value)
            Scroll(d, "hscWidth_Scroll", d.hscWidth, 220)
            ' Moving the width also saves the default height, 280, so a full size is stored.
            Assert.Equal("280", Reg("Positions", "FormHeight2.11"))
        End Using
    End Sub

    <Fact>
    Public Sub DefaultMacroMovesTheStartUpMark()
        ' A folder with a fresh GUID in its name keeps the macro file apart from other runs.
        PNCDataPath = IO.Path.Combine(IO.Path.GetTempPath(), "cpnc" & Guid.NewGuid.ToString("N")) & IO.Path.DirectorySeparatorChar
        IO.Directory.CreateDirectory(PNCDataPath)
        ' Two macros: "Demo" with 2 clicks and start-up mark 2, "Second" with 1 click and -1; the
        ' asserts read a negative count as the start-up macro.
        IO.File.WriteAllText(PNCDataPath & "PNCMacro.cfg", "2" & vbLf & """Demo"",2" & vbLf & "3,0" & vbLf & "4,1" & vbLf & """Second"",-1" & vbLf & "6,0" & vbLf)
        Using d As New frmMacroSelect
            d.Show()
            d.lstSelectMacro.SetItemChecked(0, True)
            Fire(d, "cmdOk_Click")
        End Using
        ' Checking item 0 must flip the signs: Demo becomes -2 and Second 1. Line ends are
        ' normalised, since the saved file may use CRLF.
        Assert.Equal("2" & vbLf & """Demo"",-2" & vbLf & "3,0" & vbLf & "4,1" & vbLf & """Second"",1" & vbLf & "6,0" & vbLf,
                     IO.File.ReadAllText(PNCDataPath & "PNCMacro.cfg").Replace(vbCrLf, vbLf))
        ' A file it cannot read (a name with a comma) is left as it is; read again once it is
        ' mended, as the next opening of the dialog does, it is saved.
        Dim unreadable As String = "2" & vbLf & """Mail, reply"",1" & vbLf & "3,0" & vbLf & """Second"",1" & vbLf & "6,0" & vbLf
        IO.File.WriteAllText(PNCDataPath & "PNCMacro.cfg", unreadable)
        Using d As New frmMacroSelect
            d.Show()
            ' Saving must leave the unreadable file exactly as it was.
            d.SaveMacros()
            Assert.Equal(unreadable, IO.File.ReadAllText(PNCDataPath & "PNCMacro.cfg"))
            IO.File.WriteAllText(PNCDataPath & "PNCMacro.cfg", unreadable.Replace("Mail, reply", "Demo"))
            CallPrivate(d, "LoadMacros")
            ' After the reload Second is item 1; checking it must give Demo 1 and Second -1.
            d.lstSelectMacro.SetItemChecked(1, True)
            Fire(d, "cmdOk_Click")
        End Using
        Assert.Equal("2" & vbLf & """Demo"",1" & vbLf & "3,0" & vbLf & """Second"",-1" & vbLf & "6,0" & vbLf,
                     IO.File.ReadAllText(PNCDataPath & "PNCMacro.cfg").Replace(vbCrLf, vbLf))
    End Sub

    <Fact>
    Public Sub UninstallEndsTheRunningPanelWithoutItsSaveRemovesTheSettingsAndFindsTheProductCode()
        ' A value is written so there is a settings key for the uninstaller to remove.
        SetValue("Settings", "BaselineFlags", 3)
        Dim bin As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "bin")) & IO.Path.DirectorySeparatorChar
        Using panel As Process = Process.Start(New ProcessStartInfo(bin & "PointNClick.exe") With {.UseShellExecute = False})
            Dim until As Date = Now.AddSeconds(15)
            ' Waits up to 15 seconds for the panel's window before starting the uninstaller.
            Do While GetHandleByName("PointNClick", "Point-N-Click") = IntPtr.Zero And Now < until
                Threading.Thread.Sleep(100)
            Loop
            ' The uninstaller's command line, then "I intend to reinstall" unchecked and Remove.
            Using tool As Process = Process.Start(New ProcessStartInfo(bin & "ConfigPointNClick.exe", "Uninstall") With {.UseShellExecute = False, .RedirectStandardError = True})
                For Each control As String In {"^I intend", "^Remove Point"}
                    ' xdotool waits for a window whose name matches, moves the pointer 5 pixels
                    ' into it and clicks.
                    Using xdo As Process = Process.Start("xdotool", "search --sync --name """ & control & """ mousemove --window %1 5 5 click 1")
                        ' Killed after 10 seconds so a window that never shows cannot hang the
                        ' test.
                        If Not xdo.WaitForExit(10000) Then xdo.Kill()
                    End Using
                Next
                Assert.True(tool.WaitForExit(10000))
                ' The tool must report the MsiExec /X command on its standard error.
                Assert.Contains("MsiExec /X", tool.StandardError.ReadToEnd())
            End Using
            Assert.True(panel.WaitForExit(10000))
        End Using
        ' Mono keeps HKCU as folders under ~/.mono/registry with lower-case key names; that folder
        ' must be gone.
        Assert.False(IO.Directory.Exists(IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), ".mono", "registry", "CurrentUser", "software", "point-n-click")))
        Dim products = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Uninstall")
        ' Two made-up product entries; only the one whose DisplayName is exactly Point-N-Click
        ' must match, and a longer name finds none.
        products.CreateSubKey("{0F0E0D0C-1111-2222-3333-444455556666}").SetValue("DisplayName", "Point-N-Click")
        products.CreateSubKey("{AAAAAAAA-1111-2222-3333-444455556666}").SetValue("DisplayName", "Other")
        Assert.Equal("{0F0E0D0C-1111-2222-3333-444455556666}", UninstallerProductID("Point-N-Click", True), ignoreCase:=True)
        Assert.Equal("", UninstallerProductID("Point-N-Click Pro", True))
        ' The made-up entries are removed so they do not reach other tests.
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\Microsoft\Windows\CurrentVersion\Uninstall")
    End Sub
End Class
