Partial Public Class frmPointClick
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads every setting the panel uses, with the keys and defaults ConfigPointNClick writes, the
    ''' exclude list and the keyboard shortcuts, sets the transparency and hooks the keyboard while
    ''' shortcuts are on, so a reload (message 0) applies them to the running panel. The parameter
    ''' is never read.
    ''' </summary>
    Public Sub RegistryGet(ByVal all As Boolean)
        ' The application's assembly version as a string, read fresh on each reload.
        KV_Version = My.Application.Info.Version.ToString
        ' Val turns a stored value that is not numeric into 0, and so does a missing key.
        ' Load_Form treats a width or height of 0 as unset and falls back to the default size.
        KV_FormTop = Val(GetValue("Positions", "FormTop", 0))
        KV_FormLeft = Val(GetValue("Positions", "FormLeft", 0))
        ' The height is kept under the key "FormHeight2.11", not "FormHeight". A height saved
        ' under another key reads as 0 here, so the default height is used.
        KV_FormHeight = Val(GetValue("Positions", "FormHeight2.11", 0))
        KV_FormWidth = Val(GetValue("Positions", "FormWidth", 0))
        KV_FORM = CBool(GetValue("Settings", "Form", False))
        KV_AUTOHIDE = CBool(GetValue("Settings", "AutoHide", False))
        KV_AUTODOCK = CBool(GetValue("Settings", "AutoDock", False))
        KV_RAMB = CBool(GetValue("RAMBSettings", "RAMB", False))
        ' -1 is the default when no command key has been stored.
        KV_CMDKEY = Val(GetValue("Settings", "CMDKEY", -1))
        KV_CMDSHIFT = Val(GetValue("Settings", "CMDSHIFT", 0))
        KV_CMDREPEAT = Val(GetValue("Settings", "CMDREPEAT", -1))
        KV_STARTLEFT = CBool(GetValue("Settings", "DefaultLeft", False))
        ' CByte raises an overflow error for a stored value outside 0 to 255, so only that range
        ' loads.
        KV_GHOST = CByte(GetValue("Settings", "Transparency", 255))
        ' Opacity runs from 0 to 1. For example, 255 gives fully opaque and 128 gives about 0.50.
        Opacity = KV_GHOST / 255
        KV_ACTIVEHIDE = CBool(GetValue("Settings", "ActiveHide", True))
        KV_MACROHIDE = CBool(GetValue("Settings", "MacroHide", True))
        ' Timer intervals stay at least 1 ms; the click timer runs at half the tracker interval.
        KV_DwellTime = Math.Max(CShort(GetValue("Settings", "DwellTime", 1500)), 1S)
        KV_DwellTimeExit = Math.Max(CShort(GetValue("Settings", "DwellTimeExit", 1500)), 1S)
        KV_DwellTimeMouse = Math.Max(CShort(GetValue("Settings", "DwellTimeMouse", 1000)), 1S)
        ' Clamped to 2 to 200 ms. A stored 500 becomes 200 and a stored 0 becomes 2. The lower
        ' bound of 2 keeps the halved click interval at 1 ms or more.
        KV_TrackerInterval = Math.Min(Math.Max(CShort(GetValue("Settings", "TrackerInterval", 100)), 2S), 200S)
        KV_Sensitivity = CShort(GetValue("Settings", "SensitivityV2", 3))
        KV_BaselineFlags = CByte(GetValue("Settings", "BaselineFlags", 0))
        KV_LEFT = CBool(GetValue("Settings", "Left", True))
        KV_LEFT2 = CBool(GetValue("Settings", "Left2", True))
        KV_LEFTDRAG = CBool(GetValue("Settings", "LeftDrag", True))
        KV_RIGHT = CBool(GetValue("Settings", "Right", True))
        KV_RIGHT2 = CBool(GetValue("Settings", "RightDouble", True))
        KV_RIGHTDRAG = CBool(GetValue("Settings", "RightDrag", True))
        KV_MIDDLE2 = CBool(GetValue("Settings", "Middle2", True))
        KV_MIDDLE = CBool(GetValue("Settings", "Middle", True))
        KV_MIDDLEDRAG = CBool(GetValue("Settings", "MiddleDrag", True))
        KV_RIGHTLEFT = CBool(GetValue("Settings", "RightLeft", True))
        KV_REPEATMOVE = CBool(GetValue("Settings", "RepeatMove", True))
        KV_REPEATNOMOVE = CBool(GetValue("Settings", "RepeatNoMove", True))
        KV_REPEATFAST = CBool(GetValue("Settings", "FastRepeat", True))
        KV_TARGET = CBool(GetValue("Settings", "Target", True))
        KV_TIMER = CBool(GetValue("Settings", "Timer", True))
        KV_EXIT = CBool(GetValue("Settings", "EXIT", True))
        KV_AutoCancel = CBool(GetValue("Settings", "AutoCancel", True))
        KV_SINGLEROW = CBool(GetValue("Settings", "SINGLEROW", False))
        KV_MOVE = CBool(GetValue("Settings", "MOVE", True))
        KV_CANCEL = CBool(GetValue("Settings", "CANCEL", True))
        KV_MACRO = CBool(GetValue("Settings", "MACRO", True))
        KV_ALT = CBool(GetValue("Settings", "ALT", True))
        KV_SHIFT = CBool(GetValue("Settings", "SHIFT", True))
        KV_CTRL = CBool(GetValue("Settings", "CTRL", True))
        KV_DOCK = CBool(GetValue("Settings", "DOCK", True))
        KV_HIDE = CBool(GetValue("Settings", "HIDE", True))
        KV_HELP = CBool(GetValue("Settings", "HELP", True))
        KV_MACROBUTTON = CBool(GetValue("Settings", "MacroButton", False))
        KV_CONFIGURE = CBool(GetValue("Settings", "CONFIGURE", True))
        KV_VISUAL = CBool(GetValue("Settings", "VISUAL", False))
        KV_AUDIO = CBool(GetValue("Settings", "AUDIO", False))
        KV_RAMBVisual = CBool(GetValue("Settings", "RAMBVisual", False))
        KV_SelectSound = CBool(GetValue("Settings", "SelectSound", False))
        KV_ClickSound = CBool(GetValue("Settings", "ClickSound", False))
        ' Colours are stored as OLE colour integers, and ColorTranslator.FromOle turns them back
        ' when a checkbox or option is highlighted.
        KV_Red = CInt(GetValue("Settings", "RedColor", ColorTranslator.ToOle(Color.Red)))
        KV_Yellow = CInt(GetValue("Settings", "YellowColor", ColorTranslator.ToOle(Color.Yellow)))

        KV_RAMBGHOST = CByte(GetValue("RAMBSettings", "RAMBTransparency", 255))
        ' Each call fills the top, left, height, width and on flag of one remote area through its
        ' ByRef arguments. The code string k picks the registry keys.
        RAMBGet("L", KV_LT, KV_LL, KV_LHgt, KV_LWid, KV_LON)
        RAMBGet("L2", KV_L2T, KV_L2L, KV_L2Hgt, KV_L2Wid, KV_L2ON)
        RAMBGet("LD", KV_LDT, KV_LDL, KV_LDHgt, KV_LDWid, KV_LDON)
        RAMBGet("R", KV_RT, KV_RL, KV_RHgt, KV_RWid, KV_RON)
        RAMBGet("R2", KV_R2T, KV_R2L, KV_R2Hgt, KV_R2Wid, KV_R2ON)
        RAMBGet("RD", KV_RDT, KV_RDL, KV_RDHgt, KV_RDWid, KV_RDON)
        RAMBGet("RL", KV_RLT, KV_RLL, KV_RLHgt, KV_RLWid, KV_RLON)
        RAMBGet("M", KV_MT, KV_ML, KV_MHgt, KV_MWid, KV_MON)
        RAMBGet("M2", KV_M2T, KV_M2L, KV_M2Hgt, KV_M2Wid, KV_M2ON)
        RAMBGet("MD", KV_MDT, KV_MDL, KV_MDHgt, KV_MDWid, KV_MDON)
        RAMBGet("S", KV_ST, KV_SL, KV_SHgt, KV_SWid, KV_SON)
        RAMBGet("A", KV_AT, KV_AL, KV_AHgt, KV_AWid, KV_AON)
        RAMBGet("C", KV_CT, KV_CL, KV_CHgt, KV_CWid, KV_CON)
        RAMBGet("RF", KV_RFT, KV_RFL, KV_RFHgt, KV_RFWid, KV_RFON)
        RAMBGet("RM", KV_RMT, KV_RML, KV_RMHgt, KV_RMWid, KV_RMON)
        RAMBGet("RNM", KV_RNMT, KV_RNML, KV_RNMHgt, KV_RNMWid, KV_RNMON)
        RAMBGet("X", KV_XT, KV_XL, KV_XHgt, KV_XWid, KV_XON)

        ' The exclude list runs FILE0, FILE1, … up to the first missing or empty value.
        KV_FileCount = 0
        ' Without a FILE0 value the array keeps one empty slot. KV_FileCount, not the array
        ' length, tells how many names are valid.
        ReDim KV_File(0)
        Dim f As String = GetValue("ExcludePrograms", "FILE0", "")
        ' For example, FILE0 = "a", FILE1 = "b" and no FILE2 gives two names and a count of 2. If
        ' FILE1 is empty, a FILE2 value is never read.
        Do Until f = ""
            ReDim Preserve KV_File(KV_FileCount)
            KV_File(KV_FileCount) = f
            KV_FileCount += 1S
            f = GetValue("ExcludePrograms", "FILE" & KV_FileCount, "")
        Loop

        ' The F1 to F12 shortcuts, as ConfigPointNClick's keyboard dialog stores them; Settings\KEYBOARD
        ' turns them on.
        KV_KEYBOARD = CBool(GetValue("Settings", "KEYBOARD", False))
        nShortCuts = CShort(GetValue(S_SHORTCUTS, "Count", 0))
        ' Math.Max keeps at least one element, so ShortCuts(0) exists even when Count is 0. In
        ' that case the loop below does not run.
        ReDim ShortCuts(Math.Max(nShortCuts - 1, 0))
        For i As Integer = 0 To nShortCuts - 1
            ShortCuts(i).fkey = CShort(GetValue(S_SHORTCUTS, "FKey" & i, 1))
            ShortCuts(i).fshift = CBool(GetValue(S_SHORTCUTS, "Shift" & i, False))
            ShortCuts(i).fctrl = CBool(GetValue(S_SHORTCUTS, "Ctrl" & i, False))
            ShortCuts(i).falt = CBool(GetValue(S_SHORTCUTS, "Alt" & i, False))
            ShortCuts(i).type = CShort(GetValue(S_SHORTCUTS, "Type" & i, 0))
            ShortCuts(i).Index = CShort(GetValue(S_SHORTCUTS, "Index" & i, 0))
        Next
        ' Hooks only when shortcuts are on and at least one is stored. Any other state unhooks, so
        ' turning shortcuts off and reloading releases the hook.
        If KV_KEYBOARD And nShortCuts > 0 Then HookKB() Else UnHookKB()
    End Sub

    ''' <summary>
    ''' One remote area's placement ("RAMB" &amp; k &amp; "T", "L", "Hgt", "Wid", "ON"), kept on the
    ''' desktop as ConfigPointNClick keeps it.
    ''' </summary>
    Private Sub RAMBGet(ByVal k As String, ByRef T As Single, ByRef L As Single, ByRef Hgt As Short, ByRef Wid As Short, ByRef OnOff As Boolean)
        Hgt = CShort(GetValue("RAMBSettings", "RAMB" & k & "Hgt", 50S))
        Wid = CShort(GetValue("RAMBSettings", "RAMB" & k & "Wid", 50S))
        ' Clamped so the whole area stays on the desktop. With desktop left 0, width 1920 and Wid
        ' 50, a stored 1900 becomes 1870 and a stored -10 becomes 0. If Wid exceeds the desktop
        ' width, Min wins and the area starts left of the desktop.
        L = Math.Min(Math.Max(CSng(GetValue("RAMBSettings", "RAMB" & k & "L", 0)), ExDesktopLeft()), ExDesktopLeft() + ExDesktopWidth() - Wid)
        T = Math.Min(Math.Max(CSng(GetValue("RAMBSettings", "RAMB" & k & "T", 0)), ExDesktopTop()), ExDesktopTop() + ExDesktopHeight() - Hgt)
        OnOff = CBool(GetValue("RAMBSettings", "RAMB" & k & "ON", False))
    End Sub

    ''' <summary>
    ''' Shows the buttons, checkboxes and options that ConfigPointNClick's function selection turned
    ''' on, lays them out and sizes the form from Positions. The parameter is never read.
    ''' </summary>
    Public Sub Load_Form(ByVal all As Boolean)
        ' In the order of CommandKeyControls, chkshift and chkoption.
        Dim shown() As Boolean = {KV_HELP, KV_CONFIGURE, KV_MOVE, KV_LEFT, KV_LEFT2, KV_LEFTDRAG, KV_RIGHT, KV_RIGHTDRAG, KV_RIGHTLEFT,
            KV_CANCEL, KV_MIDDLE, KV_MIDDLEDRAG, KV_RIGHT2, KV_MIDDLE2, KV_EXIT,
            KV_SHIFT, KV_CTRL, KV_ALT, KV_TIMER, KV_DOCK, KV_HIDE, KV_TARGET, KV_MACROBUTTON,
            KV_REPEATNOMOVE, KV_REPEATMOVE, KV_REPEATFAST}
        ' The three collections together must hold exactly as many controls as shown has entries,
        ' in the same order, because shown(i) is indexed by position in ctls.
        Dim ctls As New ArrayList(CommandKeyControls)
        ctls.AddRange(chkshift)
        ctls.AddRange(chkoption)
        Dim keys As New List(Of Control), toggles As New List(Of Control)
        For i As Integer = 0 To ctls.Count - 1
            CType(ctls(i), Control).Visible = shown(i)
            If Not shown(i) Then Continue For
            ' Positions below CommandKeyControls.Count are buttons. Later positions are the
            ' checkboxes and options.
            If i < CommandKeyControls.Count Then keys.Add(ctls(i)) Else toggles.Add(ctls(i))
        Next
        ' The checkboxes and options fill the top rows (tlpTop), the buttons the rows below, five
        ' cells a row; in a single row they all stand side by side.
        Dim cols As Integer = If(KV_SINGLEROW, Math.Max(keys.Count + toggles.Count, 1), 5)
        Dim topCols As Integer = If(KV_SINGLEROW, toggles.Count, cols)
        ' -Int(-x) rounds up. For example, 7 toggles over 5 columns gives -Int(-1.4) = 2 rows.
        Dim topRows As Integer = If(toggles.Count = 0, 0, If(KV_SINGLEROW, 1, -Int(-toggles.Count / cols)))
        ' Layout is suspended so the many cell and control changes below lay out once, at
        ' ResumeLayout.
        pnlPNC.SuspendLayout()
        ' Clearing removes every control, shown or not. Only the visible ones are added back, so
        ' hidden controls take no cell.
        pnlPNC.Controls.Clear()
        tlpTop.Controls.Clear()
        SetCells(tlpTop, Math.Max(topCols, 1), Math.Max(topRows, 1))
        tlpTop.Controls.AddRange(toggles.ToArray())
        ' Total rows are the toggle rows plus the button rows, rounded up. For example, 7 toggles
        ' and 12 buttons give 2 + 3 = 5 rows. A single row always has 1 row.
        SetCells(pnlPNC, cols, Math.Max(If(KV_SINGLEROW, 1, topRows - Int(-keys.Count / cols)), 1))
        ' tlpTop spans the first topRows rows and topCols columns. The buttons added next fill the
        ' free cells after it in order. In a single row that means straight after the toggles.
        If topRows > 0 Then
            pnlPNC.Controls.Add(tlpTop, 0, 0)
            pnlPNC.SetColumnSpan(tlpTop, topCols)
            pnlPNC.SetRowSpan(tlpTop, topRows)
        End If
        pnlPNC.Controls.AddRange(keys.ToArray())
        pnlPNC.ResumeLayout()

        If KV_FormWidth <= 0 Or KV_FormHeight <= 0 Then
            ' For a single row the width scales with the control count. For example, 12 controls
            ' give 12 * Default_Width / 5 and a height of Default_Height / 5.
            KV_FormWidth = If(KV_SINGLEROW, cols * Default_Width / 5, Default_Width)
            KV_FormHeight = If(KV_SINGLEROW, Default_Height / 5, Default_Height)
        End If
        Me.Size = New Size(KV_FormWidth, KV_FormHeight)
        ' Runs after the size is set, so it sees the size just applied.
        CheckSize()
    End Sub

    ''' <summary>
    ''' Equal columns and rows.
    ''' </summary>
    Private Sub SetCells(ByVal tlp As TableLayoutPanel, ByVal cols As Integer, ByVal rows As Integer)
        tlp.ColumnCount = cols
        tlp.RowCount = rows
        tlp.ColumnStyles.Clear()
        tlp.RowStyles.Clear()
        ' Every column and row gets the same percent weight of 1, so each takes an equal share,
        ' 1/n of the panel.
        For i As Integer = 1 To cols : tlp.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 1)) : Next
        For i As Integer = 1 To rows : tlp.RowStyles.Add(New RowStyle(SizeType.Percent, 1)) : Next
    End Sub

    Public Sub HookKB()
        ' A zero result from HookKeyboard leaves KBHooked False, so a later call tries again. A
        ' hook already in place is not set twice.
        If Not KBHooked Then KBHooked = (HookKeyboard(Me.Handle, IntPtr.Zero) <> 0)
    End Sub

    Public Sub UnHookKB()
        ' Called whether or not a hook is in place, and always leaves KBHooked False.
        UnHookKeyboard()
        KBHooked = False
    End Sub
End Class
