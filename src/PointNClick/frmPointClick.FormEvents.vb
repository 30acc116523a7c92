' Runs the main form as a single instance and answers commands sent to it by other processes. On
' load, if another process with the same name is already running, the form sends that copy's
' window a WM_COPYDATA message carrying command 3 and ends at once. Otherwise it collects its
' buttons and check boxes into lists, resets shared state, reads registry settings, loads macros
' and starts its timers. WndProc reads WM_COPYDATA messages tagged with the registered UWM_PNC
' value and treats cbData as a command code from 0 to 7. CheckSize swaps between large and small
' image lists using thresholds computed during load. FormClosing stops timers and releases
' resources, and saves settings only while Kill_Flag is clear.
Partial Public Class frmPointClick
    Inherits System.Windows.Forms.Form

    Private NotMe As Boolean 'True: WndProc ignores the restore request (command 3)
    Dim Clicked As Boolean
    Dim SendResult As Integer 'Return Values
    Dim hCursor As Long
    Dim hOldCursor As Long
    Dim ShortCutName As String

    Private Sub frmPointClick_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        'Set up global (public) variables
        UWM_PNC = RegisterWindowMessage("UWM_PointNClick")
        Dim AL_Handle As Integer
        Dim PncProcs() As Process 'Find out if a copy is already running
        Dim Procs() As Process
        Dim PncName As String = System.Diagnostics.Process.GetCurrentProcess.ProcessName 'This process name
        ' The result includes this process, so UBound > 0 means at least one other copy; with one
        ' other copy the array has two entries and UBound is 1.
        Procs = Process.GetProcessesByName(PncName) 'Find other process with same name
        If UBound(Procs) > 0 Then 'a copy is already running
POPuP:      PncProcs = Process.GetProcessesByName("PointNClick")
            AL_Handle = GetHandleByName("PointNClick", "Point-N-Click") 'Get AL_Handle of main Form
            If AL_Handle <> Nothing Then
                Dim copyData As COPYDATASTRUCT
                Dim copyDataPtr As IntPtr
                copyData.dwData = UWM_PNC
                ' cbData is not a byte count here: it carries command 3, which the receiving
                ' WndProc treats as a restore request, and lpData stays empty because that command
                ' needs no payload.
                copyData.cbData = 3
                copyData.lpData = Nothing
                ' SendMessage needs a pointer in LParam, so the structure is copied into unmanaged
                ' memory; SendMessage waits for the receiver, so freeing the block right after the
                ' call is done after it has been read.
                copyDataPtr = Runtime.InteropServices.Marshal.AllocHGlobal(Runtime.InteropServices.Marshal.SizeOf(copyData))
                Runtime.InteropServices.Marshal.StructureToPtr(copyData, copyDataPtr, False)
                SendResult = SendMessage(AL_Handle, WM_COPYDATA, Me.Handle, copyDataPtr)
                Runtime.InteropServices.Marshal.FreeHGlobal(copyDataPtr)
            End If
            ' End stops the process immediately without running the rest of Load, so the tray icon
            ' is disposed first to take it out of the notification area.
            TrayIcon.Dispose()
            End
        End If
        NotMe = False
        meHandle = Me.Handle
        frmcaller = Me

        ' The order of Add sets each control's index; later code reaches shift boxes 3, 5, 6 and 7
        ' and WndProc checks Count > 5, so this order must be kept.
        chkshift.Add(_chkShift_0)
        chkshift.Add(_chkShift_1)
        chkshift.Add(_chkShift_2)
        chkshift.Add(_chkShift_3)
        chkshift.Add(_chkShift_4)
        chkshift.Add(_chkShift_5)
        chkshift.Add(_chkShift_6)
        chkshift.Add(_chkShift_7)
        chkoption.Add(_chkOption_0)
        chkoption.Add(_chkOption_1)
        chkoption.Add(_chkOption_2)
        CommandKeyControls.Add(_cmdKeys_0)
        CommandKeyControls.Add(_cmdKeys_1)
        CommandKeyControls.Add(_cmdKeys_2)
        CommandKeyControls.Add(_cmdKeys_3)
        CommandKeyControls.Add(_cmdKeys_4)
        CommandKeyControls.Add(_cmdKeys_5)
        CommandKeyControls.Add(_cmdKeys_6)
        CommandKeyControls.Add(_cmdKeys_7)
        CommandKeyControls.Add(_cmdKeys_8)
        CommandKeyControls.Add(_cmdKeys_9)
        CommandKeyControls.Add(_cmdKeys_10)
        CommandKeyControls.Add(_cmdKeys_11)
        CommandKeyControls.Add(_cmdKeys_12)
        CommandKeyControls.Add(_cmdKeys_13)
        CommandKeyControls.Add(_cmdKeys_14)

        MacroCancel = 15 ' ImageIndex of the macro cancel image
        'Continue setting up the Form
        CurCtrl = Nothing
        Hover = Nothing
        InRAMB = False
        inShift = False
        inOption = False
        LastCountMonitors = -1
        HoverLstIndex = -1
        CA_LstIndex = -1
        PlayHover = Nothing
        inAutoHide = False
        inClick = False
        Clicked = False
        Playback = False
        Recording = False
        KV_FileMax = 0
        KV_FileCount = 0
        UseLargeIcons = True
        Kill_Flag = False
        NoResize = True
        PNCBreakTimer = False
        PNCMacro = False
        RAMBMoveFlag = -1
        RAMBFlag = False
        RAMBDwell = False
        RAMBCount = 0
        KV_FORM = False
        InAction = False 'Working with files
        'Initialize cursor settings
        hCursor = 0
        hOldCursor = 0
        'Get the application path, see if you have a valid path
        If Not My.Application.Info.DirectoryPath.EndsWith(IO.Path.DirectorySeparatorChar) Then APLdir = My.Application.Info.DirectoryPath & IO.Path.DirectorySeparatorChar Else APLdir = My.Application.Info.DirectoryPath
        PNCDataPath = GetAppDataPath()
        'Help file
        HelpFile = APLdir & "Point-N-Click.chm"
        'Set up registry for 3rd party use
        SetValue("Settings", "PNCPath", APLdir)
        frmIcon = New frmHide
        frmIcon.Visible = False
        CheckMonitors(Me, -1)
        KBHooked = False
        RegistryGet(True)
        Def_Height = Default_Height
        Def_Width = Default_Width
        HideFactor = 6
        RegistryApply() 'Apply acquired settings
        ' The resize limits are derived after the settings are applied; for example Def_Height 400
        ' and Def_Width 200 give MinHeight 300, SwitchHeight 360, MinWidth 100 and SwitchWidth
        ' 160, and CheckSize compares against the Switch values.
        MinHeight = (Def_Height * 0.75)
        MinWidth = (Def_Width * 0.5)
        SwitchHeight = (Def_Height * 0.9)
        SwitchWidth = (Def_Width * 0.8)
        System.Windows.Forms.Application.DoEvents()
        showstate = True
        inFlash = False
        CPNC_Active = False
        RestoreHide = 0
        Mouse_Active = False
        WaitForMove = True
        RepeatFirstMove = True
        DelayHide = 3
        WasLeftForm = False
        WinDir = System.Environment.GetFolderPath(Environment.SpecialFolder.Windows)
        ShortCutName = My.Application.Info.Title & "NET.lnk"
        Action = -1 'checking for RAMB Move
        OnTop(Me)
        hOldCursor = 0
        DoubleClickTimeMax = SystemInformation.DoubleClickTime
        ' Outer height minus client height gives the height of the title bar and borders; a
        ' 300-pixel form with a 270-pixel client area gives 30.
        TitleBarHeight = Me.Height - Me.ClientRectangle.Height
        Load_Form(False)
        ' The Form flag is cleared after Load_Form and written back, so a saved Form setting is
        ' reset on every start.
        KV_FORM = False
        SetValue("Settings", "Form", KV_FORM) 'Reset the saved Form setting

        'PNCBreakTimer reset
        Procs = Process.GetProcessesByName("PNCBreakTimer")
        ' If a PNCBreakTimer process is already running, shift box 3 is shown checked in red and
        ' PNCBreakTimer is set, the same state that command 4 produces in WndProc.
        If Not Procs Is Nothing And Procs.Length > 0 Then
            AL_Handle = Procs(0).Handle
            If AL_Handle <> Nothing Then
                CType(chkshift(3), CheckBox).BackColor = ColorTranslator.FromOle(KV_Red)
                CType(chkshift(3), CheckBox).CheckState = CheckState.Checked
                PNCBreakTimer = True
            End If
        End If
        PNCMacro = False
        MaxList = 0
        MaxClick = 0
        MacroCount = 0
        LoadMacros()
        playindex = 0
        CA_LstIndex = -1
        HoverLstIndex = -1
        ' Box 7 is checked only when both KV_MACROBUTTON and KV_MACRO are true; if either is false
        ' it is left unchecked with its colour untouched.
        If Not KV_MACROBUTTON Or Not KV_MACRO Then
            CType(chkshift(7), CheckBox).CheckState = CheckState.Unchecked
        Else
            CType(chkshift(7), CheckBox).BackColor = ColorTranslator.FromOle(KV_Red)
            CType(chkshift(7), CheckBox).CheckState = CheckState.Checked
        End If
        FormLeft = Me.Left + 10
        'Start the Timers
        tmrDockHide.Enabled = True
        ' Integer division halves the tracker interval, so 250 gives 125 and 251 also gives 125.
        tmrClick.Interval = KV_TrackerInterval \ 2
        tmrClick.Enabled = True
        tmr_InitialClick.Interval = 100
        tmr_InitialClick.Enabled = True
    End Sub

    Private Sub frmPointClick_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        Dim X As Single = CSng(eventArgs.X)
        ' The tray click handler runs only when the pointer's X coordinate is exactly one of these
        ' values; every other position does nothing.
        Select Case CInt(X)
            Case 512, 514, 517
                TrayIcon_Click()
        End Select
    End Sub

    Private Sub frmPointClick_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        eventArgs.Cancel = False
        ' Timers are halted first so their handlers stop acting while the cursor, sound, break
        ' timer, registry and keyboard hook are being released.
        StopTimers = True 'Now Halt timer activities
        TrayIcon.Dispose()
        StopCursor() 'Restore cursor
        WaveStop()
        KillBreakTimer()
        ' Errors after this point are ignored, but only for the remaining calls; failures in the
        ' earlier calls are not covered.
        On Error Resume Next 'In case we were not hooked
        ' Settings are saved only while Kill_Flag is clear; command 2 in WndProc sets it, so a
        ' close after that command skips the save.
        If Not Kill_Flag Then
            RegistryPut(True) 'Save registry items
        End If
        KillRAMB()
        UnHookKB()
    End Sub

    Private Sub TrayIcon_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrayIcon.MouseMove
        TrayIcon_Click()
    End Sub

    Private Sub TrayIcon_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrayIcon.MouseDoubleClick
        ' Double-clicking the tray icon unchecks shift box 5 and restores its default colour, the
        ' same change command 3 makes in WndProc.
        If CType(frmcaller.chkshift(5), CheckBox).CheckState = CheckState.Checked Then
            CType(frmcaller.chkshift(5), CheckBox).BackColor = SystemColors.Control
            CType(frmcaller.chkshift(5), CheckBox).CheckState = CheckState.Unchecked
        End If
    End Sub
    Public Sub CheckSize()
        Dim curr As Integer
        ' Small icons are used when either dimension is at or below its threshold, and large icons
        ' only when both are above it; with SwitchHeight 360 and SwitchWidth 160, a 400 by 150
        ' form gets small icons and a 400 by 200 form gets large ones.
        If Me.Height <= SwitchHeight Or Me.Width <= SwitchWidth Then
            ' UseLargeIcons records the current set, so the image lists are reassigned only when
            ' the size crosses a threshold rather than on every call.
            If UseLargeIcons Then
                For curr = 0 To CommandKeyControls.Count - 1
                    CType(CommandKeyControls.Item(curr), Button).ImageList = CmdImageSmall
                Next
                For curr = 0 To chkshift.Count - 1
                    CType(chkshift.Item(curr), CheckBox).ImageList = ShiftImageSmall
                Next
                For curr = 0 To chkoption.Count - 1
                    CType(chkoption.Item(curr), RadioButton).ImageList = OptoinImageSmall
                Next
                UseLargeIcons = False
            End If
        ElseIf Me.Height > SwitchHeight And Me.Width > SwitchWidth Then
            If Not UseLargeIcons Then
                For curr = 0 To CommandKeyControls.Count - 1
                    CType(CommandKeyControls.Item(curr), Button).ImageList = CmdImage
                Next
                For curr = 0 To chkshift.Count - 1
                    CType(chkshift.Item(curr), CheckBox).ImageList = ShiftImage
                Next
                For curr = 0 To chkoption.Count - 1
                    CType(chkoption.Item(curr), RadioButton).ImageList = OptionImage
                Next
                UseLargeIcons = True
            End If
        End If
        KV_FormHeight = Me.Height
        KV_FormWidth = Me.Width
        ' A maximized window is put back to Normal, so the form cannot stay maximized once this
        ' has run.
        If Me.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Normal
        End If
        If UseLargeIcons Then
            pbMacro.Width = 7
        Else
            pbMacro.Width = 5
        End If
    End Sub
    Protected Overrides Sub WndProc(ByRef uMsg As Message)
        Select Case uMsg.Msg
            Case UWM_PNC
                ' The registered message sent on its own is dropped; commands arrive only inside
                ' WM_COPYDATA payloads.
                Exit Sub
            Case WM_COPYDATA
                Dim TheData As COPYDATASTRUCT
                ' The sender's COPYDATASTRUCT is read from the pointer in LParam; only payloads
                ' whose dwData equals UWM_PNC are handled as commands, and others go to the base
                ' handler.
                TheData = CType(System.Runtime.InteropServices.Marshal.PtrToStructure(uMsg.LParam, GetType(COPYDATASTRUCT)), COPYDATASTRUCT)
                If CInt(TheData.dwData) = UWM_PNC Then
                    ' The command code is stored globally before dispatch, so other code can see
                    ' which command arrived last.
                    Wndproc_function = TheData.cbData
                    Select Case TheData.cbData
                        Case 0
                            ' Commands 0 and 7 both start tmrRegistry with a 20 ms interval, so
                            ' the registry work runs shortly after the message returns instead of
                            ' inside it.
                            tmrRegistry.Interval = 20
                            tmrRegistry.Enabled = True
                        Case 1
                            CPNC_Active = False
                            ' Command 1 clears CPNC_Active and shows shift box 6 checked in red
                            ' only when SaveRAMB is set; otherwise the box is left unchanged.
                            If SaveRAMB Then
                                CType(chkshift(6), CheckBox).BackColor = ColorTranslator.FromOle(KV_Red)
                                CType(chkshift(6), CheckBox).CheckState = CheckState.Checked
                            End If
                        Case 2
                            Kill_Flag = True
                        Case 3
                            ' While NotMe is true the restore request returns without any change.
                            If NotMe Then Exit Sub
                            If Me.WindowState = FormWindowState.Minimized Then
                                Me.WindowState = FormWindowState.Normal
                            End If
                            ' The count check guards the index-5 access, so the command does
                            ' nothing to the box if fewer than six shift boxes have been added.
                            If chkshift.Count > 5 Then
                                If CType(chkshift(5), CheckBox).CheckState = CheckState.Checked Then CType(chkshift(5), CheckBox).BackColor = SystemColors.Control : CType(chkshift(5), CheckBox).CheckState = CheckState.Unchecked
                            End If
                        Case 4
                            ' Command 4 uses only whether lpData is null: a null pointer turns the
                            ' break-timer box and flag off, and any other value turns them on.
                            If TheData.lpData = Nothing Then
                                CType(chkshift(3), CheckBox).BackColor = SystemColors.Control
                                CType(chkshift(3), CheckBox).CheckState = CheckState.Unchecked
                                PNCBreakTimer = False
                            Else
                                CType(chkshift(3), CheckBox).BackColor = ColorTranslator.FromOle(KV_Red)
                                CType(chkshift(3), CheckBox).CheckState = CheckState.Checked
                                PNCBreakTimer = True
                            End If
                        Case 5
                            frmcaller.ActionTime(150, -3, 0)
                        Case 6
                            frmcaller.ActionTime(150, -2, 0)
                        Case 7
                            frmcaller.tmrRegistry.Interval = 20
                            frmcaller.tmrRegistry.Enabled = True
                    End Select
                Else
                    MyBase.WndProc(uMsg)
                End If
                ' A WM_COPYDATA carrying one of our commands returns here without reaching the
                ' base handler, including command codes that match no case.
                Exit Sub
            Case 123
                Exit Sub
            Case 274
                ' WParam is masked with &HFFF0 before the comparison, so its low four bits do not
                ' affect the match; only SC_MOUSEMENU is dropped and every other value goes to the
                ' base handler.
                Select Case CInt(uMsg.WParam) And &HFFF0
                    Case &HF090 'SC_MOUSEMENU
                        Exit Sub
                    Case Else
                        MyBase.WndProc(uMsg)
                End Select
            Case Else
                MyBase.WndProc(uMsg)
        End Select
    End Sub
End Class
