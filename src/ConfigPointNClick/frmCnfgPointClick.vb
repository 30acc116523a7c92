' Settings window for a separate pointing program. On load it reads every stored option into
' shared KV_ variables, clamps saved window and button positions to the screen, ticks the matching
' menu items and places itself beside the saved main-window position. Most menu items either flip
' a check mark and write all settings back through RegistryPut, or open a settings form between
' NotOnTop and OnTop so that form is not hidden behind this topmost window. RegistryGet must run
' before RegistryApply, because RegistryApply positions the form from the KV_Form values that
' RegistryGet reads. Closing or exiting goes through GoAway, which saves, sends a WM_COPYDATA
' message carrying a registered message number to the main program's window, and ends the process.
Imports System.Runtime.InteropServices
Imports IWshRuntimeLibrary

Partial Friend Class frmCnfgPointClick
#Region "Form Declarations"

	Dim RV As Integer
    Dim savecapture As Integer
    ''' <summary>
    ''' Window handle of the running main program, looked up in GoAway. A value of zero means no
    ''' window was found and no message is sent.
    ''' </summary>
    Dim hPNC As Integer
	''' <summary>
	''' File name of the desktop shortcut. The Load handler assigns it twice, and the second, fixed
	''' name is the one that mnuOptionsDesktop_Click deletes and tests for.
	''' </summary>
	Dim ShortCutName As String
	
	Const S_OK As Short = 0
	Private Declare Sub mouse_event Lib "user32"  (ByVal dwflags As Integer, ByVal dx As Integer, ByVal dy As Integer, ByVal cButtons As Integer, ByVal dwExtraInfo As Integer)
	
	
	Private StartupDir As String
	Private ProgramsDir As String
	Private StartupFromPrograms As String
	''' <summary>
	''' Folder that holds the desktop shortcut, filled by GetDesktopDir before each use.
	''' </summary>
	Private DesktopDir As String
    Private BackToRoot As String
    Private DesktopFromWin As String
    Private BackToWin As String

    ''' <summary>
    ''' RegisterWindowMessage returns the same number to every process that registers the same
    ''' string, so the value stored from it can be matched by another program without a shared
    ''' constant.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="RegisterWindowMessage", CharSet:=CharSet.Auto)>
    Private Shared Function RegisterWindowMessage(ByVal lpString As String) As UInteger
    End Function

    ''' <summary>
    ''' The main entry point for the application.
    ''' </summary>
    <STAThread()>
    Shared Sub Main()
        ' Runs the default form instance's message loop. In practice the process ends through the
        ' End statement in GoAway, not by this loop returning.
        Application.Run(frmCnfgPointClick)
    End Sub
    ''' <summary>
    ''' Drops this window's topmost state so the modal uninstall form can come to the front, then
    ''' restores topmost after the dialog closes.
    ''' </summary>
    Private Sub LoadRemoveUs()
        NotOnTop(Me)
        frmUninstall.ShowDialog()
        OnTop(Me)

    End Sub

    ''' <summary>
    ''' Replaces each caption with translated text looked up by key, passing the designer text as
    ''' the second argument. Some keys differ from the control names, for example mnuSelectRAMB uses
    ''' "mnuSelectRemote" and mnuOptionsUseTImer uses "mnuOptionsBreakTimer", so any key change must
    ''' match the message table. The Load handler calls this after LoadMessages.
    ''' </summary>
    Private Sub XltDesignConstants()
        Text = XltTxt("ConfigurePNC", Text)

        mnuFile.Text = XltTxt("mnuFile", mnuFile.Text)
        mnuFileExit.Text = XltTxt("mnuFileExit", mnuFileExit.Text)

        mnuOptions.Text = XltTxt("mnuOptions", mnuOptions.Text)

        mnuOptionsJoystick.Text = XltTxt("mnuOptionsJoystick", mnuOptionsJoystick.Text)
        mnuOptionsBootUp.Text = XltTxt("mnuOptionsBootUp", mnuOptionsBootUp.Text)
        mnuOptionsDesktop.Text = XltTxt("mnuOptionsDesktop", mnuOptionsDesktop.Text)
        mnuOptionsVisible.Text = XltTxt("mnuOptionsVisible", mnuOptionsVisible.Text)
        mnuOptionsVisualFeedback.Text = XltTxt("mnuOptionsVisualFeedback", mnuOptionsVisualFeedback.Text)
        mnuOptionsAudioFeedback.Text = XltTxt("mnuOptionsAudioFeedback", mnuOptionsAudioFeedback.Text)
        mnuOptionsLeft.Text = XltTxt("mnuOptionsStartLeft", mnuOptionsLeft.Text)

        mnuSelect.Text = XltTxt("mnuSelect", mnuSelect.Text)
        mnuSelectFunctions.Text = XltTxt("mnuSelectFunctions", mnuSelectFunctions.Text)
        mnuSelectRAMB.Text = XltTxt("mnuSelectRemote", mnuSelectRAMB.Text)
        mnuSelectInitial.Text = XltTxt("mnuSelectInitial", mnuSelectInitial.Text)
        mnuSelectColors.Text = XltTxt("mnuSelectColors", mnuSelectColors.Text)
        mnuSelectExclude.Text = XltTxt("mnuSelectExclude", mnuSelectExclude.Text)
        mnuSelectKeyboard.Text = XltTxt("mnuSelectKeyboard", mnuSelectKeyboard.Text)

        mnuOptionsAutoselectDelay.Text = XltTxt("mnuOptionsAutoSelectDelay", mnuOptionsAutoselectDelay.Text)
        mnuOptionsSensitivity.Text = XltTxt("mnuOptionsSensitivity", mnuOptionsSensitivity.Text)
        mnuOptionsAutomouseDelay.Text = XltTxt("mnuOptionsAutomouseDelay", mnuOptionsAutomouseDelay.Text)
        mnuOptionsUseTImer.Text = XltTxt("mnuOptionsBreakTimer", mnuOptionsUseTImer.Text)
        mnuOptionsVisualRemoteFeedback.Text = XltTxt("mnuOptionsShowRemote", mnuOptionsVisualRemoteFeedback.Text)



        mnuHelp.Text = XltTxt("mnuHelp", mnuHelp.Text)
        mnuHelpHelp.Text = XltTxt("mnuHelpHelp", mnuHelpHelp.Text)
        mnuHelpAbout.Text = XltTxt("mnuHelpAboutPNC", mnuHelpAbout.Text)


        mnuOptionsSelect.Text = XltTxt("mnuOptionsSelect", mnuOptionsSelect.Text)
        mnuOptionsClick.Text = XltTxt("mnuOptionsClick", mnuOptionsClick.Text)
        mnuOptionsTransparency.Text = XltTxt("mnuOptionsTransparency", mnuOptionsTransparency.Text)
        mnuOptionsAutoCancel.Text = XltTxt("mnuOptionsAutoCancel", mnuOptionsAutoCancel.Text)
        mnuOptionsSingleRow.Text = XltTxt("mnuOptionsSingleRow", mnuOptionsSingleRow.Text)
        mnuOptionsResize.Text = XltTxt("mnuOptionsResize", mnuOptionsResize.Text)

        mnuMacrosOn.Text = XltTxt("Macro.Enable", mnuMacrosOn.Text)
        mnuMacrosHide.Text = XltTxt("General.Hide", mnuMacrosHide.Text)
        mnuMacros.Text = XltTxt("Macros", mnuMacros.Text)
        mnuMacrosSelect.Text = XltTxt("Macro.Default", mnuMacrosSelect.Text)

    End Sub

    ''' <summary>
    ''' FileDelete Function
    ''' </summary>

    Private Sub FileDelete(ByRef sFile As String)
        ' Errors such as a missing or locked file are ignored. The caller in
        ' mnuOptionsDesktop_Click checks FileExists afterwards to learn whether the delete took
        ' effect.
        On Error Resume Next
        Kill(sFile)
    End Sub

    ''' <summary>
    ''' FileExists Function 
    ''' </summary>

    Private Function FileExists(ByRef sFile As String) As Boolean
        ' Dir returns the first matching name, or an empty string when nothing matches. With no
        ' attribute argument it matches only normal files, so a hidden file counts as missing, and
        ' wildcards in sFile match any such file.
        If Dir(sFile) <> "" Then
            FileExists = True
        Else
            FileExists = False
        End If
    End Function

    ''' <summary>
    ''' Prefers the shell's desktop folder and falls back to WinDir plus "\Desktop" only when that
    ''' lookup returns an empty string.
    ''' </summary>
    Private Sub GetDesktopDir()
        Dim s As String

        s = ""

        'if the special dir is not an empty string
        s = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        If s <> "" Then
            DesktopDir = s
        Else
            DesktopDir = WinDir & "\Desktop"
        End If

    End Sub

    Private Sub GetStartUpDir()
    End Sub
    ''' <summary>
    ''' loadform routines
    ''' </summary>
    Private Sub LoadSensitivity()
        NotOnTop(Me)
        frmSetSensitivity.ShowDialog()
        OnTop(Me)
        RegistryPut()
    End Sub
    ''' <summary>
    ''' loadform routines
    ''' </summary>
    Private Sub LoadMacroSelect()
        NotOnTop(Me)
        frmMacroSelect.ShowDialog()
        OnTop(Me)
        RegistryPut()
    End Sub
    ''' <summary>
    ''' loadform routines
    ''' </summary>
    Private Sub LoadTransparency()
        NotOnTop(Me)
        frmSetTransparency.Show()
        RegistryPut()
    End Sub
    ''' <summary>
    ''' loadform routines
    ''' </summary>
    Private Sub LoadKeyboard()
        NotOnTop(Me)
        frmKeyboard.Show()
        OnTop(Me)
    End Sub
    ''' <summary>
    ''' loadform routines
    ''' </summary>
    Private Sub LoadSetUseTimer()
        NotOnTop(Me)
        frmSetUseTimer.ShowDialog()
        OnTop(Me)
        RegistryPut()
    End Sub
    ''' <summary>
    ''' loadform routines
    ''' </summary>
    Private Sub LoadSetDwellTime()
        NotOnTop(Me)
        frmSetDwellTime.ShowDialog()
        OnTop(Me)
        RegistryPut()
    End Sub

    ''' <summary>
    ''' loadform routines
    ''' </summary>
    Private Sub LoadResize()
        RegistryGet()
        RegistryApply()

        NotOnTop(Me)
        frmResize.ShowDialog()
        OnTop(Me)
    End Sub

    ''' <summary>
    ''' loadform routines
    ''' </summary>
    Private Sub LoadSetDwellTimeMouse()
        NotOnTop(Me)
        frmSetDwellTimeMouse.ShowDialog()
        OnTop(Me)
        RegistryPut()
    End Sub

    ''' <summary>
    ''' Reads every option through GetValue(section, name, default) from the Settings, Positions,
    ''' RAMBSettings and ExcludePrograms sections, converts each one and stores it in a shared KV_
    ''' variable, then mirrors the booleans into menu check marks. CShort, CByte and CSng throw on
    ''' text that is not numeric or is out of range, for example a stored Transparency of 300, while
    ''' Val returns 0 for non-numeric text.
    ''' </summary>
    Private Sub RegistryGet()

        Dim iDesktopWidth As Integer
        Dim iDesktopHeight As Integer
        Dim iDesktopLeft As Integer
        Dim iDesktopTop As Integer

        ' Desktop rectangle used below to keep every on-screen button fully visible.
        iDesktopWidth = ExDesktopWidth()
        iDesktopHeight = ExDesktopHeight()
        iDesktopLeft = ExDesktopLeft()
        iDesktopTop = ExDesktopTop()


        KV_FontName = GetValue("Settings", "FontName", D_FONTNAME)
        KV_FontBold = XBool(GetValue("Settings", "FontBold", D_FONTBOLD))
        KV_FontItalic = XBool(GetValue("Settings", "FontItalic", D_FONTITALIC))
        KV_FontSize = CShort(GetValue("Settings", "FontSize", D_FONTSIZE))
        ' Val is used for these keys, so bad text yields 0 instead of an exception. A missing key
        ' gives the default of -1 or 0.
        KV_CMDKEY = Val(GetValue("Settings", "CMDKEY", -1))
        KV_CMDSHIFT = Val(GetValue("Settings", "CMDSHIFT", 0))
        KV_CMDREPEAT = Val(GetValue("Settings", "CMDREPEAT", -1))
        KV_STARTLEFT = XBool(GetValue("Settings", "DefaultLeft", False))
        KV_USEJOYSTICK = XBool(GetValue("Settings", "UseJoyStick", False))
        ' This menu is synced here. The remaining check marks are synced at the end of the method.
        mnuOptionsJoystick.Checked = KV_USEJOYSTICK

        KV_FormTop = Val(GetValue("Positions", "FormTop", 0))
        KV_FormLeft = Val(GetValue("Positions", "FormLeft", 0))
        ' Uses the same section and value names that mnuOptionsSingleRow_Click deletes. Once those
        ' names are deleted, these reads fall back to 0.
        KV_FormHeight = Val(GetValue(S_POSITIONS, K_HEIGHT, 0))
        KV_FormWidth = Val(GetValue(S_POSITIONS, K_WIDTH, 0))

        ' Opacity is stored as a byte from 0 to 255, with 255 as the default.
        KV_GHOST = CByte(GetValue("Settings", "Transparency", 255))
        KV_ACTIVEHIDE = XBool(GetValue("Settings", "ActiveHide", True))
        KV_MacroHide = XBool(GetValue("Settings", "MacroHide", True))
        KV_DwellTime = CShort(GetValue("Settings", "DwellTime", 1500))
        KV_DwellTimeExit = CShort(GetValue("Settings", "DwellTimeExit", 1500))
        KV_UseTimer = CShort(GetValue("Settings", "UseTimer", 30))
        KV_UseTimerReset = CShort(GetValue("Settings", "UseTimerReset", 10))
        KV_DwellTimeMouse = CShort(GetValue("Settings", "DwellTimeMouse", 1000))
        KV_TrackerInterval = CShort(GetValue("Settings", "TrackerInterval", 100))
        ' Caps the tracker interval at TrackerMax. No lower bound is applied.
        If KV_TrackerInterval > TrackerMax Then KV_TrackerInterval = TrackerMax
        ' Migrates the sensitivity setting. If SensitivityV2 is absent (-1), the old Sensitivity
        ' value is used, clamped to 1..30, or 3 when that is absent too. Examples: old 45 gives
        ' 30, old 0 gives 1, neither key present gives 3. A stored V2 value is used as is, without
        ' clamping.
        KV_Sensitivity = CShort(GetValue("Settings", "SensitivityV2", -1))
        If KV_Sensitivity = -1 Then
            KV_Sensitivity = 3
            KV_Sensitivityold = CShort(GetValue("Settings", "Sensitivity", -1))
            If KV_Sensitivityold <> -1 Then
                KV_Sensitivity = KV_Sensitivityold
                If KV_Sensitivity < 1 Then KV_Sensitivity = 1
                If KV_Sensitivity > 30 Then KV_Sensitivity = 30
            End If
        End If


        ' Version strings fall back to "UnKnown" when the key is missing.
        KV_Version = GetValue("Settings", "Version", "UnKnown")
        KV_VersionBT = GetValue("Settings", "VersionBT", "UnKnown")
        KV_VersionM = GetValue("Settings", "VersionM", "UnKnown")
        KV_DwellTime = CShort(GetValue("Settings", "DwellTime", 1500))
        ' Bit mask tested in the Load handler to decide which first-run calibration dialogs to
        ' open.
        KV_BaselineFlags = CByte(GetValue("Settings", "BaselineFlags", 0))
        KV_AverageVelocity = CSng(GetValue("Settings", "AverageVelocity", 5))
        ' A zero or negative stored velocity is replaced by the default of 5.
        If KV_AverageVelocity <= 0 Then KV_AverageVelocity = 5
        '  0 = nothing
        '  1 = Sensitivity
        '  2 = AutoMouse Delay
        '
        KV_FORM = False
        ' Per-function enable switches. Most default to True; SINGLEROW, MacroButton, VISUAL,
        ' AUDIO and the sounds default to False.
        KV_LEFT = XBool(GetValue("Settings", "Left", True))
        KV_LEFT2 = XBool(GetValue("Settings", "Left2", True))
        KV_LEFTDRAG = XBool(GetValue("Settings", "LeftDrag", True))
        KV_RIGHT = XBool(GetValue("Settings", "Right", True))
        KV_RIGHT2 = XBool(GetValue("Settings", "RightDouble", True))
        KV_RIGHTDRAG = XBool(GetValue("Settings", "RightDrag", True))
        KV_MIDDLE2 = XBool(GetValue("Settings", "Middle2", True))
        KV_MIDDLE = XBool(GetValue("Settings", "Middle", True))
        KV_MIDDLEDRAG = XBool(GetValue("Settings", "MiddleDrag", True))
        KV_RIGHTLEFT = XBool(GetValue("Settings", "RightLeft", True))
        KV_REPEATMOVE = XBool(GetValue("Settings", "RepeatMove", True))
        KV_REPEATNOMOVE = XBool(GetValue("Settings", "RepeatNoMove", True))
        KV_REPEATFAST = XBool(GetValue("Settings", "FastRepeat", True))
        KV_TARGET = XBool(GetValue("Settings", "Target", True))
        KV_TIMER = XBool(GetValue("Settings", "Timer", True))
        KV_EXIT = XBool(GetValue("Settings", "EXIT", True))
        KV_AutoCancel = XBool(GetValue("Settings", "AutoCancel", True))
        KV_SINGLEROW = XBool(GetValue("Settings", "SINGLEROW", False))
        KV_MOVE = XBool(GetValue("Settings", "MOVE", True))
        KV_CANCEL = XBool(GetValue("Settings", "CANCEL", True))
        KV_MACRO = XBool(GetValue("Settings", "MACRO", True))
        KV_ALT = XBool(GetValue("Settings", "ALT", True))
        KV_SHIFT = XBool(GetValue("Settings", "SHIFT", True))
        KV_CTRL = XBool(GetValue("Settings", "CTRL", True))
        KV_DOCK = XBool(GetValue("Settings", "DOCK", True))
        KV_HIDE = XBool(GetValue("Settings", "HIDE", True))
        KV_HELP = XBool(GetValue("Settings", "HELP", True))
        KV_MacroButton = XBool(GetValue("Settings", "MacroButton", False))
        KV_CONFIGURE = XBool(GetValue("Settings", "CONFIGURE", True))
        KV_VISUAL = XBool(GetValue("Settings", "VISUAL", False))
        KV_AUDIO = XBool(GetValue("Settings", "AUDIO", False))
        KV_RAMBVisual = XBool(GetValue("Settings", "RAMBVisual", False))
        KV_SelectSound = XBool(GetValue("Settings", "SelectSound", False))
        KV_ClickSound = XBool(GetValue("Settings", "ClickSound", False))
        ' The on/off state read below is per button (the ...ON values). KV_RAMB itself is reset on
        ' every read rather than loaded.
        KV_RAMB = False

        'LEFT
        KV_LHgt = CShort(GetValue("RAMBSettings", "RAMBLHgt", RAMBHeight))
        ' Each button block reads a size (default RAMBHeight by RAMBWidth) and a position (default
        ' 0,0), then clamps the position so the whole button lies on the desktop. Example: desktop
        ' left 0, width 1920, button width 60, stored left 1900, so the limit is 1920+0-60=1860
        ' and left becomes 1860; a stored left of -50 becomes 0.
        KV_LWid = CShort(GetValue("RAMBSettings", "RAMBLWid", RAMBWidth))
        KV_LT = CSng(GetValue("RAMBSettings", "RAMBLT", 0))
        KV_LL = CSng(GetValue("RAMBSettings", "RAMBLL", 0))
        ' The lower bound is applied before the upper bound, so a button wider than the desktop
        ' ends up with its left edge off-screen to the left.
        If KV_LL < iDesktopLeft Then KV_LL = iDesktopLeft
        If KV_LL > iDesktopWidth + iDesktopLeft - KV_LWid Then
            KV_LL = iDesktopWidth + iDesktopLeft - KV_LWid
        End If

        ' Vertical clamp, same rule as the left edge, using the desktop top and height and the
        ' button's height.
        If KV_LT < iDesktopTop Then KV_LT = iDesktopTop
        If KV_LT > iDesktopHeight + iDesktopTop - KV_LHgt Then
            KV_LT = iDesktopHeight + iDesktopTop - KV_LHgt
        End If
        ' Whether this button is shown, off by default.
        KV_LON = XBool(GetValue("RAMBSettings", "RAMBLON", False))


        'LEFT2
        KV_L2Hgt = CShort(GetValue("RAMBSettings", "RAMBL2Hgt", RAMBHeight))
        ' Same read-and-clamp pattern as the block above, keyed by the RAMBL2 prefix.
        KV_L2Wid = CShort(GetValue("RAMBSettings", "RAMBL2Wid", RAMBWidth))
        KV_L2T = CSng(GetValue("RAMBSettings", "RAMBL2T", 0))
        KV_L2L = CSng(GetValue("RAMBSettings", "RAMBL2L", 0))
        If KV_L2L < iDesktopLeft Then KV_L2L = iDesktopLeft
        If KV_L2L > iDesktopWidth + iDesktopLeft - KV_L2Wid Then
            KV_L2L = iDesktopWidth + iDesktopLeft - KV_L2Wid
        End If
        If KV_L2T < iDesktopTop Then KV_L2T = iDesktopTop
        If KV_L2T > iDesktopHeight + iDesktopTop - KV_L2Hgt Then
            KV_L2T = iDesktopHeight + iDesktopTop - KV_L2Hgt
        End If
        KV_L2ON = XBool(GetValue("RAMBSettings", "RAMBL2ON", False))

        'LEFTDRAG
        KV_LDHgt = CShort(GetValue("RAMBSettings", "RAMBLDHgt", RAMBHeight))
        ' Same pattern, keyed by the RAMBLD prefix.
        KV_LDWid = CShort(GetValue("RAMBSettings", "RAMBLDWid", RAMBWidth))
        KV_LDT = CSng(GetValue("RAMBSettings", "RAMBLDT", 0))
        KV_LDL = CSng(GetValue("RAMBSettings", "RAMBLDL", 0))
        If KV_LDL < iDesktopLeft Then KV_LDL = iDesktopLeft
        If KV_LDL > iDesktopWidth + iDesktopLeft - KV_LDWid Then
            KV_LDL = iDesktopWidth + iDesktopLeft - KV_LDWid
        End If
        If KV_LDT < iDesktopTop Then KV_LDT = iDesktopTop
        If KV_LDT > iDesktopHeight + iDesktopTop - KV_LDHgt Then
            KV_LDT = iDesktopHeight + iDesktopTop - KV_LDHgt
        End If
        KV_LDON = XBool(GetValue("RAMBSettings", "RAMBLDON", False))

        'RIGHT
        KV_RHgt = CShort(GetValue("RAMBSettings", "RAMBRHgt", RAMBHeight))
        ' Same pattern for the RAMBR prefix. Every block follows this layout, so a new button
        ' needs its own block here.
        KV_RWid = CShort(GetValue("RAMBSettings", "RAMBRWid", RAMBWidth))
        KV_RT = CSng(GetValue("RAMBSettings", "RAMBRT", 0))
        KV_RL = CSng(GetValue("RAMBSettings", "RAMBRL", 0))
        If KV_RL < iDesktopLeft Then KV_RL = iDesktopLeft
        If KV_RL > iDesktopWidth + iDesktopLeft - KV_RWid Then
            KV_RL = iDesktopWidth + iDesktopLeft - KV_RWid
        End If
        If KV_RT < iDesktopTop Then KV_RT = iDesktopTop
        If KV_RT > iDesktopHeight + iDesktopTop - KV_RHgt Then
            KV_RT = iDesktopHeight + iDesktopTop - KV_RHgt
        End If
        KV_RON = XBool(GetValue("RAMBSettings", "RAMBRON", False))

        'RIGHT2
        KV_R2Hgt = CShort(GetValue("RAMBSettings", "RAMBR2Hgt", RAMBHeight))
        KV_R2Wid = CShort(GetValue("RAMBSettings", "RAMBR2Wid", RAMBWidth))
        KV_R2T = CSng(GetValue("RAMBSettings", "RAMBR2T", 0))
        KV_R2L = CSng(GetValue("RAMBSettings", "RAMBR2L", 0))
        If KV_R2L < iDesktopLeft Then KV_R2L = iDesktopLeft
        If KV_R2L > iDesktopWidth + iDesktopLeft - KV_R2Wid Then
            KV_R2L = iDesktopWidth + iDesktopLeft - KV_R2Wid
        End If
        If KV_R2T < iDesktopTop Then KV_R2T = iDesktopTop
        If KV_R2T > iDesktopHeight + iDesktopTop - KV_R2Hgt Then
            KV_R2T = iDesktopHeight + iDesktopTop - KV_R2Hgt
        End If
        KV_R2ON = XBool(GetValue("RAMBSettings", "RAMBR2ON", False))


        'RIGHTDRAG
        KV_RDHgt = CShort(GetValue("RAMBSettings", "RAMBRDHgt", RAMBHeight))
        KV_RDWid = CShort(GetValue("RAMBSettings", "RAMBRDWid", RAMBWidth))
        KV_RDT = CSng(GetValue("RAMBSettings", "RAMBRDT", 0))
        KV_RDL = CSng(GetValue("RAMBSettings", "RAMBRDL", 0))
        If KV_RDL < iDesktopLeft Then KV_RDL = iDesktopLeft
        If KV_RDL > iDesktopWidth + iDesktopLeft - KV_RDWid Then
            KV_RDL = iDesktopWidth + iDesktopLeft - KV_RDWid
        End If
        If KV_RDT < iDesktopTop Then KV_RDT = iDesktopTop
        If KV_RDT > iDesktopHeight + iDesktopTop - KV_RDHgt Then
            KV_RDT = iDesktopHeight + iDesktopTop - KV_RDHgt
        End If
        KV_RDON = XBool(GetValue("RAMBSettings", "RAMBRDON", False))


        'RIGHTLEFT
        KV_RLHgt = CShort(GetValue("RAMBSettings", "RAMBRLHgt", RAMBHeight))
        KV_RLWid = CShort(GetValue("RAMBSettings", "RAMBRLWid", RAMBWidth))
        KV_RLT = CSng(GetValue("RAMBSettings", "RAMBRLT", 0))
        KV_RLL = CSng(GetValue("RAMBSettings", "RAMBRLL", 0))
        If KV_RLL < iDesktopLeft Then KV_RLL = iDesktopLeft
        If KV_RLL > iDesktopWidth + iDesktopLeft - KV_RLWid Then
            KV_RLL = iDesktopWidth + iDesktopLeft - KV_RLWid
        End If
        If KV_RLT < iDesktopTop Then KV_RLT = iDesktopTop
        If KV_RLT > iDesktopHeight + iDesktopTop - KV_RLHgt Then
            KV_RLT = iDesktopHeight + iDesktopTop - KV_RLHgt
        End If
        KV_RLON = XBool(GetValue("RAMBSettings", "RAMBRLON", False))

        'MIDDLE
        KV_MHgt = CShort(GetValue("RAMBSettings", "RAMBMHgt", RAMBHeight))
        KV_MWid = CShort(GetValue("RAMBSettings", "RAMBMWid", RAMBWidth))
        KV_MT = CSng(GetValue("RAMBSettings", "RAMBMT", 0))
        KV_ML = CSng(GetValue("RAMBSettings", "RAMBML", 0))
        If KV_ML < iDesktopLeft Then KV_ML = iDesktopLeft
        If KV_ML > iDesktopWidth + iDesktopLeft - KV_MWid Then
            KV_ML = iDesktopWidth + iDesktopLeft - KV_MWid
        End If
        If KV_MT < iDesktopTop Then KV_MT = iDesktopTop
        If KV_MT > iDesktopHeight + iDesktopTop - KV_MHgt Then
            KV_MT = iDesktopHeight + iDesktopTop - KV_MHgt
        End If
        KV_MON = XBool(GetValue("RAMBSettings", "RAMBMON", False))

        'MIDDLE2
        KV_M2Hgt = CShort(GetValue("RAMBSettings", "RAMBM2Hgt", RAMBHeight))
        KV_M2Wid = CShort(GetValue("RAMBSettings", "RAMBM2Wid", RAMBWidth))
        KV_M2T = CSng(GetValue("RAMBSettings", "RAMBM2T", 0))
        KV_M2L = CSng(GetValue("RAMBSettings", "RAMBM2L", 0))
        If KV_M2L < iDesktopLeft Then KV_M2L = iDesktopLeft
        If KV_M2L > iDesktopWidth + iDesktopLeft - KV_M2Wid Then
            KV_M2L = iDesktopWidth + iDesktopLeft - KV_M2Wid
        End If
        If KV_M2T < iDesktopTop Then KV_M2T = iDesktopTop
        If KV_M2T > iDesktopHeight + iDesktopTop - KV_M2Hgt Then
            KV_M2T = iDesktopHeight + iDesktopTop - KV_M2Hgt
        End If
        KV_M2ON = XBool(GetValue("RAMBSettings", "RAMBM2ON", False))


        'MIDDLEDRAG
        KV_MDHgt = CShort(GetValue("RAMBSettings", "RAMBMDHgt", RAMBHeight))
        KV_MDWid = CShort(GetValue("RAMBSettings", "RAMBMDWid", RAMBWidth))
        KV_MDT = CSng(GetValue("RAMBSettings", "RAMBMDT", 0))
        KV_MDL = CSng(GetValue("RAMBSettings", "RAMBMDL", 0))
        If KV_MDL < iDesktopLeft Then KV_MDL = iDesktopLeft
        If KV_MDL > iDesktopWidth + iDesktopLeft - KV_MDWid Then
            KV_MDL = iDesktopWidth + iDesktopLeft - KV_MDWid
        End If
        If KV_MDT < iDesktopTop Then KV_MDT = iDesktopTop
        If KV_MDT > iDesktopHeight + iDesktopTop - KV_MDHgt Then
            KV_MDT = iDesktopHeight + iDesktopTop - KV_MDHgt
        End If
        KV_MDON = XBool(GetValue("RAMBSettings", "RAMBMDON", False))

        'MOVE
        KV_SHgt = CShort(GetValue("RAMBSettings", "RAMBSHgt", RAMBHeight))
        ' Same pattern for the RAMBS prefix.
        KV_SWid = CShort(GetValue("RAMBSettings", "RAMBSWid", RAMBWidth))
        KV_ST = CSng(GetValue("RAMBSettings", "RAMBST", 0))
        KV_SL = CSng(GetValue("RAMBSettings", "RAMBSL", 0))
        If KV_SL < iDesktopLeft Then KV_SL = iDesktopLeft
        If KV_SL > iDesktopWidth + iDesktopLeft - KV_SWid Then
            KV_SL = iDesktopWidth + iDesktopLeft - KV_SWid
        End If
        If KV_ST < iDesktopTop Then KV_ST = iDesktopTop
        If KV_ST > iDesktopHeight + iDesktopTop - KV_SHgt Then
            KV_ST = iDesktopHeight + iDesktopTop - KV_SHgt
        End If
        KV_SON = XBool(GetValue("RAMBSettings", "RAMBSON", False))

        'ARROWS
        KV_AHgt = CShort(GetValue("RAMBSettings", "RAMBAHgt", RAMBHeight))
        ' Same pattern for the RAMBA prefix.
        KV_AWid = CShort(GetValue("RAMBSettings", "RAMBAWid", RAMBWidth))
        KV_AT = CSng(GetValue("RAMBSettings", "RAMBAT", 0))
        KV_AL = CSng(GetValue("RAMBSettings", "RAMBAL", 0))
        If KV_AL < iDesktopLeft Then KV_AL = iDesktopLeft
        If KV_AL > iDesktopWidth + iDesktopLeft - KV_AWid Then
            KV_AL = iDesktopWidth + iDesktopLeft - KV_AWid
        End If
        If KV_AT < iDesktopTop Then KV_AT = iDesktopTop
        If KV_AT > iDesktopHeight + iDesktopTop - KV_AHgt Then
            KV_AT = iDesktopHeight + iDesktopTop - KV_AHgt
        End If
        KV_AON = XBool(GetValue("RAMBSettings", "RAMBAON", False))

        'CONFIGURE
        KV_CHgt = CShort(GetValue("RAMBSettings", "RAMBCHgt", RAMBHeight))
        ' Same pattern for the RAMBC prefix.
        KV_CWid = CShort(GetValue("RAMBSettings", "RAMBCWid", RAMBWidth))
        KV_CT = CSng(GetValue("RAMBSettings", "RAMBCT", 0))
        KV_CL = CSng(GetValue("RAMBSettings", "RAMBCL", 0))
        If KV_CL < iDesktopLeft Then KV_CL = iDesktopLeft
        If KV_CL > iDesktopWidth + iDesktopLeft - KV_CWid Then
            KV_CL = iDesktopWidth + iDesktopLeft - KV_CWid
        End If
        If KV_CT < iDesktopTop Then KV_CT = iDesktopTop
        If KV_CT > iDesktopHeight + iDesktopTop - KV_CHgt Then
            KV_CT = iDesktopHeight + iDesktopTop - KV_CHgt
        End If
        KV_CON = XBool(GetValue("RAMBSettings", "RAMBCON", False))

        'RALT
        KV_RFHgt = CShort(GetValue("RAMBSettings", "RAMBRFHgt", RAMBHeight))
        KV_RFWid = CShort(GetValue("RAMBSettings", "RAMBRFWid", RAMBWidth))
        KV_RFT = CSng(GetValue("RAMBSettings", "RAMBRFT", 0))
        KV_RFL = CSng(GetValue("RAMBSettings", "RAMBRFL", 0))
        If KV_RFL < iDesktopLeft Then KV_RFL = iDesktopLeft
        If KV_RFL > iDesktopWidth + iDesktopLeft - KV_RFWid Then
            KV_RFL = iDesktopWidth + iDesktopLeft - KV_RFWid
        End If
        If KV_RFT < iDesktopTop Then KV_RFT = iDesktopTop
        If KV_RFT > iDesktopHeight + iDesktopTop - KV_RFHgt Then
            KV_RFT = iDesktopHeight + iDesktopTop - KV_RFHgt
        End If
        KV_RFON = XBool(GetValue("RAMBSettings", "RAMBRFON", False))

        'RMID 
        KV_RMHgt = CShort(GetValue("RAMBSettings", "RAMBRMHgt", RAMBHeight))
        KV_RMWid = CShort(GetValue("RAMBSettings", "RAMBRMWid", RAMBWidth))
        KV_RMT = CSng(GetValue("RAMBSettings", "RAMBRMT", 0))
        KV_RML = CSng(GetValue("RAMBSettings", "RAMBRML", 0))
        If KV_RML < iDesktopLeft Then KV_RML = iDesktopLeft
        If KV_RML > iDesktopWidth + iDesktopLeft - KV_RMWid Then
            KV_RML = iDesktopWidth + iDesktopLeft - KV_RMWid
        End If
        If KV_RMT < iDesktopTop Then KV_RMT = iDesktopTop
        If KV_RMT > iDesktopHeight + iDesktopTop - KV_RMHgt Then
            KV_RMT = iDesktopHeight + iDesktopTop - KV_RMHgt
        End If
        KV_RMON = XBool(GetValue("RAMBSettings", "RAMBRMON", False))

        'RNM
        KV_RNMHgt = CShort(GetValue("RAMBSettings", "RAMBRNMHgt", RAMBHeight))
        ' Same pattern for the RAMBRNM prefix. The longer prefix still yields value names such as
        ' RAMBRNMHgt.
        KV_RNMWid = CShort(GetValue("RAMBSettings", "RAMBRNMWid", RAMBWidth))
        KV_RNMT = CSng(GetValue("RAMBSettings", "RAMBRNMT", 0))
        KV_RNML = CSng(GetValue("RAMBSettings", "RAMBRNML", 0))
        If KV_RNML < iDesktopLeft Then KV_RNML = iDesktopLeft
        If KV_RNML > iDesktopWidth + iDesktopLeft - KV_RNMWid Then
            KV_RNML = iDesktopWidth + iDesktopLeft - KV_RNMWid
        End If
        If KV_RNMT < iDesktopTop Then KV_RNMT = iDesktopTop
        If KV_RNMT > iDesktopHeight + iDesktopTop - KV_RNMHgt Then
            KV_RNMT = iDesktopHeight + iDesktopTop - KV_RNMHgt
        End If
        KV_RNMON = XBool(GetValue("RAMBSettings", "RAMBRNMON", False))

        'EXIT
        KV_XHgt = CShort(GetValue("RAMBSettings", "RAMBXHgt", RAMBHeight))
        ' Last button block, with the RAMBX prefix.
        KV_XWid = CShort(GetValue("RAMBSettings", "RAMBXWid", RAMBWidth))
        KV_XT = CSng(GetValue("RAMBSettings", "RAMBXT", 0))
        KV_XL = CSng(GetValue("RAMBSettings", "RAMBXL", 0))
        If KV_XL < iDesktopLeft Then KV_XL = iDesktopLeft
        If KV_XL > iDesktopWidth + iDesktopLeft - KV_XWid Then
            KV_XL = iDesktopWidth + iDesktopLeft - KV_XWid
        End If
        If KV_XT < iDesktopTop Then KV_XT = iDesktopTop
        If KV_XT > iDesktopHeight + iDesktopTop - KV_XHgt Then
            KV_XT = iDesktopHeight + iDesktopTop - KV_XHgt
        End If
        KV_XON = XBool(GetValue("RAMBSettings", "RAMBXON", False))

        'TRANSPARENCY
        KV_RAMBGHOST = CByte(GetValue("RAMBSettings", "RAMBTransparency", 255))


        ' Colors are stored as OLE color integers. ColorTranslator.ToOle turns a Color into that
        ' integer form, so the defaults are plain red and yellow.
        KV_Red = CInt(GetValue("Settings", "RedColor", ColorTranslator.ToOle(Color.Red)))
        KV_Yellow = CInt(GetValue("Settings", "YellowColor", ColorTranslator.ToOle(Color.Yellow)))

        ' Size limits for the main window, read here but not used to clamp anything in this
        ' method.
        MinWidth = CShort(GetValue("Positions", "MinWidth", 71))
        MinHeight = CShort(GetValue("Positions", "MinHeight", 67))
        MaxWidth = CShort(GetValue("Positions", "MaxWidth", 300))
        MaxHeight = CShort(GetValue("Positions", "MaxHeight", 280))


        KV_FileCount = 0
        KV_FileMax = 5
        ' Reads FILE0, FILE1, ... until the first empty value, growing the array by 5 whenever the
        ' count reaches the upper bound. Example: FILE0 and FILE1 set, FILE2 missing: three reads,
        ' the count ends at 3 and drops to 2, and KV_File(2) holds the empty end marker. A gap in
        ' the numbering ends the list, so later entries are ignored.
        ReDim KV_File(KV_FileMax)
        Do
            If KV_FileCount >= KV_FileMax Then
                KV_FileMax = KV_FileMax + 5
                ReDim Preserve KV_File(KV_FileMax)
            End If
            KV_File(KV_FileCount) = GetValue("ExcludePrograms", "FILE" & CStr(KV_FileCount), "")
            KV_FileCount = KV_FileCount + 1
        Loop Until KV_File(KV_FileCount - 1) = ""
        KV_FileCount = KV_FileCount - 1

        ' Menus show the values just read, so toggling them later starts from the stored state.
        mnuOptionsVisible.Checked = KV_ACTIVEHIDE
        mnuOptionsVisualFeedback.Checked = KV_VISUAL
        mnuOptionsAudioFeedback.Checked = KV_AUDIO
        mnuOptionsVisualRemoteFeedback.Checked = KV_RAMBVisual
        mnuMacrosHide.Checked = KV_MacroHide
        mnuMacrosOn.Checked = KV_MACRO
        mnuOptionsLeft.Checked = KV_STARTLEFT
        mnuOptionsAutoCancel.Checked = KV_AutoCancel
        mnuOptionsSingleRow.Checked = KV_SINGLEROW
        mnuOptionsSelect.Checked = KV_SelectSound
        mnuOptionsClick.Checked = KV_ClickSound


    End Sub

    ''' <summary>
    ''' Saves settings, tells the main program's window, if one exists, by WM_COPYDATA, then ends
    ''' the process with End. Every close path (the form's close and File &gt; Exit) goes through
    ''' here.
    ''' </summary>
    Private Sub GoAway()
        Dim CDS As COPYDATASTRUCT
        Dim pCDS As IntPtr
        Dim P() As Process

        KillRAMB = True
        ' Saves before the process ends, so any change not yet written is stored.
        RegistryPut()
        ' send the termination message to main program if it exists
        P = Process.GetProcessesByName("PointNClick")
        ' Goes on only when at least one process with that name is running.
        If P IsNot Nothing And P.Length > 0 Then
            ' Finds the window by process and caption. A nonzero handle is treated as True by the
            ' If test.
            hPNC = GetHandleByName("PointNClick", "Point-N-Click")
            If hPNC Then
                'Initialize the struct
                With CDS
                    ' dwData carries the registered message number from the Load handler, so the
                    ' receiver can recognise the request by comparing it with its own registration
                    ' of the same string.
                    .dwData = UWM_PNC
                    .cbData = 1
                    .lpData = 0

                    'Allocate memory
                    pCDS = Marshal.AllocHGlobal(Marshal.SizeOf(CDS))

                    'Copies the struct into the unmanaged memory
                    Marshal.StructureToPtr(CDS, pCDS, False)

                    'sends the message
                    RV = SendMessage(hPNC, WM_COPYDATA, meHandle, pCDS)

                    'Frees the unmanaged memory
                    Marshal.FreeHGlobal(pCDS)

                End With
            End If
        End If
        End
    End Sub
#End Region

#Region "Events"
    ''' <summary>
    ''' Startup order matters. Handles and the registered message come first, then paths, messages
    ''' and translated captions; a second copy ends itself unless started for uninstall (more than
    ''' one process with this name); then settings are read and applied, menu states set, uninstall
    ''' mode handled, first-run dialogs opened and the width fixed.
    ''' </summary>
    Private Sub frmCnfgPointClick_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim menuWidth As Integer
        Installer = False
        ' Stored for GoAway, which passes it as the sender handle.
        meHandle = Handle
        ' Must run before GoAway can send anything, since dwData carries this number.
        UWM_PNC = RegisterWindowMessage("UWM_PointNClick")
        ' APLdir always ends with a separator, so callers can append a file name directly.
        If Not My.Application.Info.DirectoryPath.EndsWith(IO.Path.DirectorySeparatorChar) Then
            ' Example: "C:\App" becomes "C:\App\" while "C:\App\" is kept, so a file name can
            ' always be appended directly.
            APLdir = My.Application.Info.DirectoryPath & IO.Path.DirectorySeparatorChar
        Else
            APLdir = My.Application.Info.DirectoryPath
        End If

        WinDir = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)

        ShortCutName = My.Application.Info.Title & "NET.lnk"
        PNCDataPath = GetAppDataPath()
        LoadMessages()

        CM_Uninstall = False
        ' The first argument after the program path is searched case-insensitively anywhere, so
        ' "/uninstall", "-UNINSTALL" and "Uninstall" all turn on uninstall mode.
        If Environment.GetCommandLineArgs().Length > 1 Then
            If InStr(1, Environment.GetCommandLineArgs()(1), "Uninstall", CompareMethod.Text) Then
                CM_Uninstall = True
            End If
        End If


        XltDesignConstants()

        'see if it is already running 
        If Not CM_Uninstall And UBound(Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)) > 0 Then
            End
        End If

        '4/6/09
        KV_FileMax = 0
        'see what is active to begin
        CheckMonitors(Me, -1)
        'get saved settings
        '4/6/09
        RegistryGet()
        ' Places this window next to the main window position just read by RegistryGet.
        RegistryApply()
        ' Lets pending move and paint messages run before further startup work.
        Application.DoEvents()


        WinDir = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)

        ' This fixed name replaces the title-based one set earlier. It matches the file that
        ' mnuOptionsDesktop_Click creates and deletes.
        ShortCutName = "Point-N-ClickNET.lnk"

        ' The check mark reflects the current startup registration, not a stored KV_ value.
        mnuOptionsBootUp.Checked = IsRunAtBootUp("Point-N-ClickNET")
        GetDesktopDir()
        ' The check mark is set only when the shortcut file is found. Otherwise it keeps its
        ' designer state.
        If FileExists(DesktopDir & "\" & ShortCutName) Then
            mnuOptionsDesktop.Checked = True
        End If
        ' When SafeOSVersion(False) is False, the transparency and on-screen keyboard items are
        ' disabled.
        If Not SafeOSVersion(False) Then
            mnuOptionsTransparency.Enabled = False
            mnuSelectKeyboard.Enabled = False
        Else
            mnuOptionsTransparency.Enabled = True
            mnuSelectKeyboard.Enabled = True
        End If

        ' In uninstall mode only the uninstall dialog runs, and End stops the process before this
        ' form is ever shown.
        If CM_Uninstall = True Then
            frmUninstall.ShowDialog()
            End
        End If

        ' Opens a calibration dialog for each baseline bit that is not set. Example: with only the
        ' auto-mouse bit set, the sensitivity dialog opens and the auto-mouse one does not.
        If (KV_BaselineFlags And BASELINE_Sensitivity) <> BASELINE_Sensitivity Then
            Call mnuOptionsSensitivity_Click(mnuOptionsSensitivity, New System.EventArgs())
        End If

        If (KV_BaselineFlags And BASELINE_AutoMouseDelay) <> BASELINE_AutoMouseDelay Then
            Call mnuOptionsAutomouseDelay_Click(mnuOptionsAutomouseDelay, New System.EventArgs())
        End If

        ' Total width of the top-level menu items plus their padding. Example: five items of 50
        ' pixels with 12 of padding give 310, so a 250-pixel form is widened to 310 and the menu
        ' bar fits on one row.
        menuWidth = mnuFile.Width + mnuFile.Padding.Size.Width + _
                mnuOptions.Width + mnuOptions.Padding.Size.Width + _
                mnuSelect.Width + mnuSelect.Padding.Size.Width + _
                mnuMacros.Width + mnuMacros.Padding.Size.Width + _
                mnuHelp.Width + mnuHelp.Padding.Size.Width
        If Me.Width < menuWidth Then
            Me.Width = menuWidth
        End If

        ' Made topmost last, after any startup dialogs have closed.
        OnTop(Me)
    End Sub
    ''' <summary>
    ''' Strips the last folder from the common application data path and keeps the trailing
    ''' separator. Example: "X\Y\Z" becomes "X\Y\". If the path has no separator, lastPos is -1 and
    ''' the result is an empty string.
    ''' </summary>
    Public Function GetAppDataPath() As String
        Dim thePath As String = Application.CommonAppDataPath
        Dim lastPos As Integer = thePath.LastIndexOf(IO.Path.DirectorySeparatorChar)
        GetAppDataPath = thePath.Substring(0, lastPos + 1)
    End Function

    ''' <summary>
    ''' Clamps the saved main-window rectangle to its screen, then puts this window beside it on the
    ''' left, or on the right when there is no room on the left. KV_FormLeft and KV_FormTop are
    ''' overwritten, so afterwards they hold this window's position, not the stored one.
    ''' </summary>
    Public Sub RegistryApply()
        Dim iDesktopHeight As Integer
        Dim iDesktopWidth As Integer
        Dim iDesktopLeft As Integer
        Dim iDesktopTop As Integer
        Dim formScreen As Windows.Forms.Screen

        ' The monitor is the one holding the saved top-left corner, so KV_FormLeft and KV_FormTop
        ' must already have been read by RegistryGet.
        formScreen = Windows.Forms.Screen.FromPoint(New Point(CInt(KV_FormLeft), CInt(KV_FormTop)))
        ' Records which monitor the saved position falls on.
        CurrentMonitor = MonitorNumber(formScreen.DeviceName)

        iDesktopLeft = formScreen.Bounds.X
        iDesktopTop = formScreen.Bounds.Y
        iDesktopWidth = formScreen.Bounds.Width
        iDesktopHeight = formScreen.Bounds.Height

        ' Keeps the saved main window fully inside the screen bounds, using the saved width and
        ' height.
        If KV_FormLeft < iDesktopLeft Then KV_FormLeft = iDesktopLeft
        If KV_FormLeft > (iDesktopLeft + iDesktopWidth) - KV_FormWidth Then
            KV_FormLeft = (iDesktopLeft + iDesktopWidth) - KV_FormWidth
        End If
        If KV_FormTop < iDesktopTop Then KV_FormTop = iDesktopTop
        If KV_FormTop > (iDesktopTop + iDesktopHeight) - KV_FormHeight Then
            KV_FormTop = (iDesktopTop + iDesktopHeight) - KV_FormHeight
        End If
        ' Example: working area left 0, this form 200 wide, saved left 150: 150-200-1=-51 is less
        ' than 0, so with a saved width of 300 the new left is 150+300+5=455. With a saved left of
        ' 800 it becomes 800-200-5=595.
        If KV_FormLeft - Width - 1 < formScreen.WorkingArea.Left Then
            KV_FormLeft = KV_FormLeft + KV_FormWidth + 5
        Else
            KV_FormLeft = KV_FormLeft - Width - 5
        End If

        ' Keeps this form's own height inside the working area, which leaves out the taskbar.
        If KV_FormTop < formScreen.WorkingArea.Top Then KV_FormTop = formScreen.WorkingArea.Top
        If KV_FormTop > formScreen.WorkingArea.Bottom - Height _
                Then KV_FormTop = formScreen.WorkingArea.Bottom - Height

        ' Only X and Y are specified, so the zero width and height are ignored and the size is
        ' unchanged.
        SetBounds(CInt(KV_FormLeft), CInt(KV_FormTop), 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)

    End Sub
    ''' <summary>
    ''' GoAway ends the process, so no close logic after this call runs.
    ''' </summary>
    Private Sub frmCnfgPointClick_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        eventArgs.Cancel = False
        GoAway()
    End Sub

    ''' <summary>
    ''' Exit goes through the same save-and-notify path as closing the window.
    ''' </summary>
    Public Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Click
        GoAway()
    End Sub

    Public Sub mnuHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAbout.Click
        'Brings up the About form modally
        NotOnTop(Me)
        frmAbout.ShowDialog()
        OnTop(Me)
    End Sub

    Public Sub mnuHelpHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpHelp.Click

        Dim FullPath As String

        ' The help file is looked for next to the executable. Any exception from ShowHelp is shown
        ' in a message box instead of escaping.
        FullPath = System.Windows.Forms.Application.StartupPath & "\Point-N-Click.chm"
        Try
            Help.ShowHelp(Me, FullPath, HelpNavigator.TableOfContents)
        Catch ex As Exception
            MsgBox("Help file not found." & vbCrLf & ex.Message, vbOKOnly, "Help")
        End Try
    End Sub

    ''' <summary>
    ''' Toggle pattern used by most option items: flip the check mark, copy it into the shared KV_
    ''' variable, then RegistryPut writes all settings at once.
    ''' </summary>
    Public Sub mnuMacrosHide_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMacrosHide.Click
        mnuMacrosHide.Checked = Not (mnuMacrosHide.Checked)
        KV_MacroHide = mnuMacrosHide.Checked
        RegistryPut()
    End Sub

    Public Sub mnuMacrosOn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMacrosOn.Click
        mnuMacrosOn.Checked = Not (mnuMacrosOn.Checked)
        KV_MACRO = mnuMacrosOn.Checked
        RegistryPut()
    End Sub

    Public Sub mnuMacrosSelect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMacrosSelect.Click
        LoadMacroSelect()
    End Sub

    Public Sub mnuOptionsJoystick_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOptionsJoystick.Click
        mnuOptionsJoystick.Checked = Not (mnuOptionsJoystick.Checked)
        KV_USEJOYSTICK = mnuOptionsJoystick.Checked
        RegistryPut()
    End Sub

    Public Sub mnuOptionsLeft_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOptionsLeft.Click
        mnuOptionsLeft.Checked = Not mnuOptionsLeft.Checked
        KV_STARTLEFT = mnuOptionsLeft.Checked
        RegistryPut()
    End Sub
    Public Sub mnuOptionsAutoCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOptionsAutoCancel.Click
        mnuOptionsAutoCancel.Checked = Not mnuOptionsAutoCancel.Checked
        KV_AutoCancel = mnuOptionsAutoCancel.Checked
        RegistryPut()
    End Sub

    Public Sub mnuOptionsResize_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOptionsResize.Click
        LoadResize()
    End Sub

    Public Sub mnuOptionsSingleRow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOptionsSingleRow.Click
        ' This is to keep form from being pushed up
        mnuOptionsSingleRow.Checked = Not mnuOptionsSingleRow.Checked
        KV_SINGLEROW = mnuOptionsSingleRow.Checked
        ' RegistryGet resets this flag to False, so it stays True only until the next read.
        KV_FORM = True
        ' Opened writable. When the key does not exist, OpenSubKey returns Nothing and the deletes
        ' are skipped.
        Dim pnc As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Point-N-Click\Positions", True)

        If pnc IsNot Nothing Then
            pnc.DeleteValue(K_WIDTH, False)
            ' These are the same value names RegistryGet reads at FormWidth and FormHeight2.11.
            ' Deleting them makes the next read fall back to 0 for the form size. A value that
            ' does not exist yet is passed over.
            pnc.DeleteValue(K_HEIGHT, False)
            pnc.Close()
        End If
        ' Saves the new row setting and the other current values.
        RegistryPut()


    End Sub
    Public Sub mnuOptionsTransparency_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOptionsTransparency.Click
        LoadTransparency()
    End Sub

    Public Sub mnuOptionsSelect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOptionsSelect.Click
        mnuOptionsSelect.Checked = Not mnuOptionsSelect.Checked
        KV_SelectSound = mnuOptionsSelect.Checked
        RegistryPut()
    End Sub

    Public Sub mnuOptionsClick_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOptionsClick.Click
        mnuOptionsClick.Checked = Not mnuOptionsClick.Checked
        KV_ClickSound = mnuOptionsClick.Checked
        RegistryPut()
    End Sub
    Public Sub mnuOptionsSensitivity_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOptionsSensitivity.Click
        LoadSensitivity()
    End Sub
    Public Sub mnuOptionsAutoselectDelay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOptionsAutoselectDelay.Click
        LoadSetDwellTime()
    End Sub

    Public Sub mnuOptionsAutomouseDelay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOptionsAutomouseDelay.Click
        LoadSetDwellTimeMouse()

    End Sub
    ''' <summary>
    ''' Not saved through RegistryPut. RunAtBootUp sets the startup entry itself, and the Load
    ''' handler reads it back with IsRunAtBootUp.
    ''' </summary>
    Public Sub mnuOptionsBootUp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOptionsBootUp.Click
        mnuOptionsBootUp.Checked = Not mnuOptionsBootUp.Checked
        RunAtBootUp("Point-N-ClickNET", mnuOptionsBootUp.Checked)
    End Sub

    ''' <summary>
    ''' With the item unchecked it creates the shortcut through the Windows Script Host object
    ''' model; Save overwrites an existing file. With the item checked it deletes the file. The
    ''' check mark changes only when the create succeeds or the file is really gone.
    ''' </summary>
    Public Sub mnuOptionsDesktop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOptionsDesktop.Click
        ' adds a shortcut on the desktop for running the pgm
        GetDesktopDir()
        Dim sAns As String
        sAns = ""


        If Not mnuOptionsDesktop.Checked Then

            Try
                Dim myWshShell As WshShell = New WshShell()
                Dim desktopShortcut As IWshShortcut
                Dim desktopPath As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
                desktopShortcut = CType(myWshShell.CreateShortcut(desktopPath & "\Point-N-ClickNET.lnk"), IWshShortcut)
                desktopShortcut.TargetPath = Application.StartupPath & IO.Path.DirectorySeparatorChar & "PointNClick.exe"
                desktopShortcut.Save()
                mnuOptionsDesktop.Checked = True
            Catch ex As Exception
                ' On any failure the check mark stays cleared.
                MessageBox.Show("Could not create desktop shortcut", "Error")
            End Try

        Else
            ' FileDelete ignores errors, so the FileExists test decides whether the check mark is
            ' cleared.
            FileDelete(DesktopDir & "\" & ShortCutName)
            If Not FileExists(DesktopDir & "\" & ShortCutName) Then
                mnuOptionsDesktop.Checked = False
            End If
        End If
    End Sub
    Private Sub mnuOptionsUninstall_Click()
        LoadRemoveUs()
    End Sub
    ''' <summary>
    ''' Opens the modal break-timer form, which is saved when it closes.
    ''' </summary>
    Public Sub mnuOptionsUseTimer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOptionsUseTImer.Click
        LoadSetUseTimer()
    End Sub
    Public Sub mnuOptionsVisible_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOptionsVisible.Click
        mnuOptionsVisible.Checked = Not mnuOptionsVisible.Checked
        KV_ACTIVEHIDE = mnuOptionsVisible.Checked
        RegistryPut()
    End Sub

    Public Sub mnuOptionsVisualFeedback_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOptionsVisualFeedback.Click
        mnuOptionsVisualFeedback.Checked = Not mnuOptionsVisualFeedback.Checked
        KV_VISUAL = mnuOptionsVisualFeedback.Checked
        RegistryPut()
    End Sub

    Public Sub mnuOptionsAudioFeedback_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOptionsAudioFeedback.Click
        mnuOptionsAudioFeedback.Checked = Not mnuOptionsAudioFeedback.Checked
        KV_AUDIO = mnuOptionsAudioFeedback.Checked
        RegistryPut()
    End Sub
    Public Sub mnuOptionsVisualRemoteFeedback_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOptionsVisualRemoteFeedback.Click
        mnuOptionsVisualRemoteFeedback.Checked = Not mnuOptionsVisualRemoteFeedback.Checked
        KV_RAMBVisual = mnuOptionsVisualRemoteFeedback.Checked
        RegistryPut()
    End Sub

    ''' <summary>
    ''' Modal color selection. This window is not topmost while it is open.
    ''' </summary>
    Public Sub mnuSelectColors_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectColors.Click
        NotOnTop(Me)
        frmColors.ShowDialog()
        OnTop(Me)
    End Sub

    ''' <summary>
    ''' Modal form for the list of excluded programs.
    ''' </summary>
    Public Sub mnuSelectExclude_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectExclude.Click
        NotOnTop(Me)
        frmTaskList.ShowDialog()
        OnTop(Me)
    End Sub

    ''' <summary>
    ''' Modal form for choosing which functions are enabled.
    ''' </summary>
    Public Sub mnuSelectFunctions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectFunctions.Click
        NotOnTop(Me)
        frmSelectFunctions.ShowDialog()
        OnTop(Me)
    End Sub


    ''' <summary>
    ''' Modal form for the initial selection.
    ''' </summary>
    Public Sub mnuSelectInitial_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectInitial.Click
        NotOnTop(Me)
        frmSelectInitial.ShowDialog()
        OnTop(Me)
    End Sub

    Public Sub mnuSelectKeyboard_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectKeyboard.Click
        LoadKeyboard()
    End Sub

    ''' <summary>
    ''' The remote-button form is modeless and OnTop is not called, so this window stays non-topmost
    ''' while that form is open.
    ''' </summary>
    Public Sub mnuSelectRAMB_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectRAMB.Click
        NotOnTop(Me)
        frmSelectRAMB.Show()
    End Sub


#End Region

End Class
