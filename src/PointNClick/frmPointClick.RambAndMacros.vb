' Creates small hotspot windows ("RAMB") that copy the image and colour of selected keys, loads
' the macro list from a file, and drives the hover macro menu and the shift and option key
' handlers. Checking chkshift(6) calls StartRAMB, which calls StoreRAMBARRAY for each enabled key;
' StoreRAMBARRAY calls FindCtrlFromIndex to link each hotspot to its control. Unchecking it calls
' KillRAMB. GetRctl copies later colour changes onto the hotspots while KV_RAMB is set. LoadMacros
' fills MacroList and the menu's list box, which MacroWand and SetMacroIndex then show and
' highlight from the pointer position.
Imports VB = Microsoft.VisualBasic
Partial Public Class frmPointClick
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Win32 list box message sent in SetMacroIndex to ask which item lies under a client point
    ''' packed into lParam.
    ''' </summary>
    Const LB_ITEMFROMPOINT As Int32 = &H1A9

    Private Sub StoreRAMBARRAY(ByRef areaLeft As Single, ByRef areaTop As Single, ByRef areaHeight As Short, ByRef areaWidth As Short, ByRef Index As Short, ByRef ctlType As Short)
        ' ctlType selects the list: 0 is CommandKeyControls, 1 is chkshift and 2 is chkoption.
        ' Index is used both as an ImageIndex for FindCtrlFromIndex and as a list position for the
        ' image and colour below. Each control's ImageIndex must equal its position in its list,
        ' or the hotspot copies one control while tracking another.
        RAMBArray(RAMBCount).CtrlType = ctlType
        ' CArray lets GetRctl find this hotspot by control reference; it is Nothing when no
        ' control in the list has this ImageIndex.
        RAMBArray(RAMBCount).CArray = FindCtrlFromIndex(Index, ctlType)
        RAMBArray(RAMBCount).RAMBHeight = areaHeight
        RAMBArray(RAMBCount).RAMBWidth = areaWidth
        ' Each call creates a new window, which the entry owns until KillRAMB closes and disposes
        ' it.
        RAMBArray(RAMBCount).frmHotSpot = New HiddenToolWindow
        Select Case ctlType
            Case 0 'A command button
                RAMBArray(RAMBCount).frmHotSpot.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
                RAMBArray(RAMBCount).frmHotSpot.BackgroundImage = CType(CommandKeyControls.Item(Index), System.Windows.Forms.Button).Image
                RAMBArray(RAMBCount).frmHotSpot.BackColor = CType(CommandKeyControls.Item(Index), System.Windows.Forms.Button).BackColor
            Case 2
                RAMBArray(RAMBCount).frmHotSpot.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
                RAMBArray(RAMBCount).frmHotSpot.BackgroundImage = CType(chkoption.Item(Index), System.Windows.Forms.RadioButton).Image
                RAMBArray(RAMBCount).frmHotSpot.BackColor = CType(chkoption.Item(Index), System.Windows.Forms.RadioButton).BackColor
            Case 1
                RAMBArray(RAMBCount).frmHotSpot.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
                RAMBArray(RAMBCount).frmHotSpot.BackgroundImage = CType(chkshift.Item(Index), System.Windows.Forms.CheckBox).Image
                RAMBArray(RAMBCount).frmHotSpot.BackColor = CType(chkshift.Item(Index), System.Windows.Forms.CheckBox).BackColor
        End Select
        RAMBArray(RAMBCount).frmHotSpot.Left = areaLeft
        RAMBArray(RAMBCount).frmHotSpot.Top = areaTop
        RAMBArray(RAMBCount).frmHotSpot.Height = areaHeight
        RAMBArray(RAMBCount).frmHotSpot.Width = areaWidth

        ' Hotspots are always created and sized, but only visual mode shows them; KV_RAMBGHOST is
        ' scaled from 0–255 to 0–1 opacity, so 128 gives about 0.50.
        If KV_RAMBVisual = True Then
            RAMBArray(RAMBCount).frmHotSpot.Opacity = KV_RAMBGHOST / 255
            RAMBArray(RAMBCount).frmHotSpot.Show()
        End If
        ' The count rises only after the entry is filled, so the loops in KillRAMB and GetRctl
        ' cover only finished slots. StartRAMB can store up to 17 entries, so RAMBArray needs that
        ' many slots.
        RAMBCount = RAMBCount + 1
        Application.DoEvents()
    End Sub

    Private Sub StartRAMB()
        ' Runs only from a clean state: no hotspots stored, no build in progress and CPNC_Active
        ' off.
        If RAMBCount <> 0 Or InRAMB = True Or CPNC_Active = True Then Exit Sub
        ' StopTimers and InRAMB stay True for the whole build and are cleared on both outcomes at
        ' the end.
        StopTimers = True
        InRAMB = True

        'Open up the RAMB Keys
        Dim keyIndex, ctlType As Short
        ' Each enabled key adds one hotspot at its own saved left, top, height and width; the
        ' fixed keyIndex must equal the ImageIndex of the matching control, e.g. 3 for the KV_L
        ' command button.
        If KV_LON = True Then
            keyIndex = 3 : ctlType = 0
            StoreRAMBARRAY(KV_LL, KV_LT, KV_LHgt, KV_LWid, keyIndex, ctlType)
        End If
        If KV_L2ON = True Then
            keyIndex = 4 : ctlType = 0
            StoreRAMBARRAY(KV_L2L, KV_L2T, KV_L2Hgt, KV_L2Wid, keyIndex, ctlType)
        End If
        If KV_LDON = True Then
            keyIndex = 5 : ctlType = 0
            StoreRAMBARRAY(KV_LDL, KV_LDT, KV_LDHgt, KV_LDWid, keyIndex, ctlType)
        End If
        If KV_RON = True Then
            keyIndex = 6 : ctlType = 0
            StoreRAMBARRAY(KV_RL, KV_RT, KV_RHgt, KV_RWid, keyIndex, ctlType)
        End If
        If KV_R2ON = True Then
            keyIndex = 12 : ctlType = 0
            StoreRAMBARRAY(KV_R2L, KV_R2T, KV_R2Hgt, KV_R2Wid, keyIndex, ctlType)
        End If
        If KV_RDON = True Then
            keyIndex = 7 : ctlType = 0
            StoreRAMBARRAY(KV_RDL, KV_RDT, KV_RDHgt, KV_RDWid, keyIndex, ctlType)
        End If
        If KV_MON = True Then
            keyIndex = 10 : ctlType = 0
            StoreRAMBARRAY(KV_ML, KV_MT, KV_MHgt, KV_MWid, keyIndex, ctlType)
        End If
        If KV_M2ON = True Then
            keyIndex = 13 : ctlType = 0
            StoreRAMBARRAY(KV_M2L, KV_M2T, KV_M2Hgt, KV_M2Wid, keyIndex, ctlType)
        End If
        If KV_MDON = True Then
            keyIndex = 11 : ctlType = 0
            StoreRAMBARRAY(KV_MDL, KV_MDT, KV_MDHgt, KV_MDWid, keyIndex, ctlType)
        End If
        If KV_SON = True Then
            keyIndex = 0 : ctlType = 1
            StoreRAMBARRAY(KV_SL, KV_ST, KV_SHgt, KV_SWid, keyIndex, ctlType)
        End If
        If KV_AON = True Then
            keyIndex = 2 : ctlType = 1
            StoreRAMBARRAY(KV_AL, KV_AT, KV_AHgt, KV_AWid, keyIndex, ctlType)
        End If
        If KV_CON = True Then
            keyIndex = 1 : ctlType = 1
            StoreRAMBARRAY(KV_CL, KV_CT, KV_CHgt, KV_CWid, keyIndex, ctlType)
        End If
        If KV_RFON = True Then
            keyIndex = 2 : ctlType = 2
            StoreRAMBARRAY(KV_RFL, KV_RFT, KV_RFHgt, KV_RFWid, keyIndex, ctlType)
        End If
        If KV_RMON = True Then
            keyIndex = 1 : ctlType = 2
            StoreRAMBARRAY(KV_RML, KV_RMT, KV_RMHgt, KV_RMWid, keyIndex, ctlType)
        End If
        If KV_RNMON = True Then
            keyIndex = 0 : ctlType = 2
            StoreRAMBARRAY(KV_RNML, KV_RNMT, KV_RNMHgt, KV_RNMWid, keyIndex, ctlType)
        End If
        If KV_XON = True Then
            keyIndex = 9 : ctlType = 0
            StoreRAMBARRAY(KV_XL, KV_XT, KV_XHgt, KV_XWid, keyIndex, ctlType)
        End If
        If KV_RLON = True Then
            keyIndex = 8 : ctlType = 0
            StoreRAMBARRAY(KV_RLL, KV_RLT, KV_RLHgt, KV_RLWid, keyIndex, ctlType)
        End If

        'Figure out what to do to show user they are ready to RAMB
        If RAMBCount = 0 Then 'Then nothing was turned on
            ' With no key enabled, chkshift(6) is unchecked and set back to the default colour.
            ' When called from chkShift_CheckStateChanged, inShift is still True, so the event
            ' raised by this uncheck returns at once and does not call KillRAMB.
            Beep()
            tmrDockHide.Enabled = False
            CType(chkshift.Item(6), System.Windows.Forms.CheckBox).CheckState = System.Windows.Forms.CheckState.Unchecked
            CType(chkshift.Item(6), System.Windows.Forms.CheckBox).BackColor = System.Drawing.SystemColors.Control
            GetRctl(CType(chkshift.Item(6), System.Windows.Forms.Control), System.Drawing.SystemColors.Control.ToArgb)
            tmrDockHide.Enabled = True
        Else
            ' KV_RAMB is set only when at least one hotspot exists; until then GetRctl does
            ' nothing.
            KV_RAMB = True
        End If

        InRAMB = False
        StopTimers = False
    End Sub

    Private Sub KillRAMB() 'This is called to terminate RAMB by closing checkbox or turning off macro
        ' Cleared before the windows go, so GetRctl ignores colour updates from here on, even when
        ' no hotspot exists.
        KV_RAMB = False
        If RAMBCount = 0 Then Exit Sub
        Dim I As Short
        For I = 0 To RAMBCount - 1
            RAMBArray(I).frmHotSpot.Close()
            RAMBArray(I).frmHotSpot.Dispose()
            RAMBArray(I).frmHotSpot = Nothing
        Next
        ' Slots are reused from index 0 by the next StartRAMB.
        RAMBCount = 0
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' color is an OLE colour value; the hotspot is found by comparing ctl with CArray by
    ''' reference, and only the first match is changed. A key with no hotspot has no effect.
    ''' </summary>
    Private Sub GetRctl(ByRef ctl As System.Windows.Forms.Control, ByRef color As Integer)
        If KV_RAMB = True Then
            Dim I As Short
            For I = 0 To RAMBCount - 1
                If RAMBArray(I).CArray Is ctl Then
                    RAMBArray(I).frmHotSpot.BackColor = System.Drawing.ColorTranslator.FromOle(color)
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Linear search for the first control whose ImageIndex equals Index; type 0 holds Buttons, 1
    ''' CheckBoxes and 2 RadioButtons. Returns Nothing when no control matches or arrtype is not 0,
    ''' 1 or 2.
    ''' </summary>
    Private Function FindCtrlFromIndex(ByRef Index As Short, ByRef arrtype As Short) As System.Windows.Forms.Control
        Dim I As Short
        FindCtrlFromIndex = Nothing
        Select Case arrtype
            Case 0
                For I = 0 To CommandKeyControls.Count - 1
                    If CType(CommandKeyControls.Item(I), System.Windows.Forms.Button).ImageIndex = Index Then
                        FindCtrlFromIndex = CommandKeyControls.Item(I) : Exit Function
                    End If
                Next
            Case 2
                For I = 0 To chkoption.Count - 1
                    If CType(chkoption.Item(I), System.Windows.Forms.RadioButton).ImageIndex = Index Then
                        FindCtrlFromIndex = chkoption.Item(I) : Exit Function
                    End If
                Next
            Case 1
                For I = 0 To chkshift.Count - 1
                    If CType(chkshift.Item(I), System.Windows.Forms.CheckBox).ImageIndex = Index Then
                        FindCtrlFromIndex = chkshift.Item(I) : Exit Function
                    End If
                Next
        End Select
    End Function

    ''' <summary>
    ''' Matches the foreground window text exactly against the first KV_FileCount entries of
    ''' KV_File; the binary comparison is case-sensitive, so "Notepad" does not match "notepad". An
    ''' empty list returns False without reading the window.
    ''' </summary>
    Private Function TestExclude() As Boolean 'Determines if the current Foreground window is trapped by the Exclusion File list
        TestExclude = False
        If KV_FileCount = 0 Then Exit Function
        Dim WindowText As String
        WindowText = ForegroundWindow()
        For i As Integer = 0 To KV_FileCount - 1
            If StrComp(WindowText, KV_File(i), CompareMethod.Binary) = 0 Then
                TestExclude = True
                Exit Function
            End If
        Next
    End Function

    ''' <summary>
    ''' Expects a count line, then per macro a line of quoted name and click count followed by that
    ''' many key,code lines. For example 2 / "Open",-2 / 1,5 / 2,6 / "Close",1 / 3,7 gives Open with
    ''' two clicks and Close with one.
    ''' </summary>
    Public Sub LoadMacros()
        MacroCount = 0 : MaxList = 0 : IniMacro = -1
        Dim I, count As Short : Dim reader As System.IO.FileStream = Nothing
        Try 'Read and import Macros
            reader = New System.IO.FileStream(PNCDataPath & "PNCMacro.cfg", System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim sr As New System.IO.StreamReader(reader, System.Text.Encoding.Default, True)
            ' An empty file, a missing file, a short file or a bad number all end in the Catch
            ' block, which leaves zero macros and an empty list box.
            If reader.Length = 0 Then Throw New System.Exception("Empty file")
            frmSelectMacro.lstMacro.Items.Clear() 'Empty the List Box
            Dim Line As String = sr.ReadLine()
            MacroCount = Integer.Parse(Line)
            MaxList = MacroCount

            If MacroCount > 0 Then 'Read Lines for Macros
                ReDim MacroList(MaxList - 1)
                Dim parts() As String
                For I = 0 To MaxList - 1
                    Line = sr.ReadLine() : parts = Line.Split(","c)
                    MacroList(I).name = parts(0).Trim(Chr(34))
                    ' A negative count marks this macro as IniMacro and is stored as its absolute
                    ' value; if several are negative, the last one wins.
                    MacroList(I).count = Short.Parse(parts(1)) : If MacroList(I).count < 0 Then IniMacro = I : MacroList(I).count = -MacroList(I).count
                    ' ReDim takes an upper bound, so clicks gets count + 1 slots, of which only
                    ' the first count are filled.
                    ReDim MacroList(I).clicks(MacroList(I).count)
                    For count = 0 To MacroList(I).count - 1
                        Line = sr.ReadLine() : parts = Line.Split(","c)
                        MacroList(I).clicks(count).key = Integer.Parse(parts(0))
                        MacroList(I).clicks(count).code = Integer.Parse(parts(1))
                    Next
                    'Read count number of clicks into the click array
                    frmSelectMacro.lstMacro.Items.Add(MacroList(I).name)
                Next
            Else
                MaxList = 0
            End If

            reader.Close()
            ' tmrAttach is off while setsize adjusts the menu to the new list and is turned back
            ' on after.
            frmSelectMacro.tmrAttach.Enabled = False
            frmSelectMacro.setsize()
            frmSelectMacro.tmrAttach.Enabled = True
        Catch ex As Exception
            MacroCount = 0 : MaxList = 0
            frmSelectMacro.lstMacro.Items.Clear()
            If reader IsNot Nothing Then reader.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Highlights the list item under the screen point pt only while the menu is visible and no
    ''' playback or recording is running; outside the list box the selection is cleared.
    ''' </summary>
    Private Sub SetMacroIndex(ByRef pt As Point)
        If frmSelectMacro.Visible = True And Playback = False And Recording = False Then
            'Find the button that mouse is over
            Dim prcOld As Rectangle, xy, i As Integer
            ' Bounds is in the menu's client coordinates, so RectangleToScreen gives the list
            ' box's screen rectangle to compare with pt.
            prcOld = frmSelectMacro.RectangleToScreen(frmSelectMacro.lstMacro.Bounds)
            If pt.X >= prcOld.Left And pt.X <= prcOld.Right And pt.Y >= prcOld.Top And pt.Y <= prcOld.Bottom Then
                'we are inside the listbox
                xy = pt.Y - prcOld.Top
                ' Packs y into the high word and x into the low word, both relative to the list
                ' box: 5 pixels down and 20 across gives 5 * 65536 Or 20 = 327700.
                xy = xy * 65536 Or pt.X - prcOld.Left
                i = SendMessage(frmSelectMacro.lstMacro.Handle, LB_ITEMFROMPOINT, 0, xy)
                ' The reply has the item index in its low word and sets the high word for points
                ' outside the client area, which pushes i past Items.Count, so this range test
                ' rejects that case too.
                If i >= 0 And i < frmSelectMacro.lstMacro.Items.Count Then
                    If i <> frmSelectMacro.lstMacro.SelectedIndex Then
                        ' NoMacro is True only while SelectedIndex is assigned; the index is set
                        ' only when it differs, so hovering over one item raises no repeated
                        ' selection changes.
                        NoMacro = True : frmSelectMacro.lstMacro.SelectedIndex = i : NoMacro = False
                    End If
                End If
            Else
                'Here at the wand we are not inside the listbox
                NoMacro = True : frmSelectMacro.lstMacro.SelectedIndex = -1 : NoMacro = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' With KV_MACROHIDE off the menu is always shown; otherwise it opens over pbMacro and stays
    ''' open while pt is over the menu.
    ''' </summary>
    Private Sub MacroWand(ByRef pt As Point)
        'Do we need to show the Macro Menu if it is visible or about to be?
        If KV_MACROHIDE = False Then
            frmSelectMacro.MakeVisible(True) : Exit Sub
        End If

        Dim prcOld As Rectangle
        prcOld = pbMacro.RectangleToScreen(pbMacro.DisplayRectangle)
        If frmIcon.Visible = True Then GoTo chkfrmselect
        ' The picture-box test gains one pixel on the left when pbMacro.Left is under 10 and one
        ' on the right otherwise; the test is skipped while frmIcon is visible.
        If (pbMacro.Left < 10 And pt.X >= prcOld.Left - 1 And pt.X <= prcOld.Right) Or (pbMacro.Left >= 10 And pt.X >= prcOld.Left And pt.X <= prcOld.Right + 1) Then
            If pt.Y >= prcOld.Top And pt.Y <= prcOld.Bottom Then
                'We are in the picture box so display frmSelectMacro
                If Playback = False And Recording = False Then frmSelectMacro.MakeVisible(True)
                ' Inside the picture box during playback or recording, the method exits without
                ' showing or hiding, leaving the menu as it was.
                Exit Sub
            End If
        End If
        'We are not in the picture box so remove frmSelectMacro
chkfrmselect:
        If frmSelectMacro.Visible = True Then
            prcOld = frmSelectMacro.RectangleToScreen(frmSelectMacro.DisplayRectangle)
            ' The menu's hit area widens by 15 pixels, to the right when pbMacro.Left is under 10
            ' and to the left otherwise; with a menu from x 100 to 300 and pbMacro.Left 5, points
            ' from 100 to 315 keep it open.
            Dim offsetX1, offsetX2 As Integer : offsetX1 = 0 : offsetX2 = 0
            If pbMacro.Left < 10 Then
                offsetX2 = 15
            Else
                offsetX1 = -15
            End If
            If (pt.X >= prcOld.Left + offsetX1 And pt.X <= prcOld.Right + offsetX2) And pt.Y >= prcOld.Top And pt.Y <= prcOld.Bottom Then
                frmSelectMacro.MakeVisible(True)
            Else
                frmSelectMacro.MakeVisible(False)
            End If
        Else
            frmSelectMacro.MakeVisible(False)
        End If
    End Sub

    ''' <summary>
    ''' Only one key and code pair is held, so a second call overwrites the stored pair and restarts
    ''' the wait with its own delay in milliseconds, which must be at least 1.
    ''' </summary>
    Public Sub ActionTime(ByRef delay As Short, ByRef key As Short, ByRef code As Short)
        cmdkey = key : cmdCode = code
        tmrAction.Interval = delay
        tmrAction.Enabled = True
    End Sub

    Private Sub chkOption_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkOption_2.CheckedChanged, _chkOption_0.CheckedChanged, _chkOption_1.CheckedChanged
        Dim Index As Short
        ' Only the newly checked button does work; uncheck events return at once.
        If CType(eventSender, System.Windows.Forms.RadioButton).Checked Then
            Index = CType(eventSender, System.Windows.Forms.RadioButton).ImageIndex
        Else
            Exit Sub
        End If

        ' Setting Checked below raises this event again; inOption turns those nested calls away.
        If inOption = True Then Exit Sub 'Dont try to execute again while already executing
        inOption = True
        With CType(chkoption.Item(Index), System.Windows.Forms.RadioButton)
            If .BackColor <> System.Drawing.SystemColors.Control Then
                If .Checked = True And .BackColor <> System.Drawing.ColorTranslator.FromOle(KV_Red) Then
                    .Checked = Not .Checked
                End If
            Else
                .Checked = True
            End If

            Dim I As Short
            'Now go through the controls to see that everything matches. This should be the RED tests
            For I = 0 To chkoption.Count - 1
                With CType(chkoption.Item(I), System.Windows.Forms.RadioButton)
                    If .BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red) And .Checked = False Then
                        .Checked = True
                    End If
                    If .BackColor <> System.Drawing.ColorTranslator.FromOle(KV_Red) And .Checked = True Then
                        .Checked = False
                    End If
                End With
            Next
        End With
        inOption = False
    End Sub

    Private Sub chkShift_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkShift_4.CheckStateChanged, _chkShift_5.CheckStateChanged, _chkShift_7.CheckStateChanged, _chkShift_2.CheckStateChanged, _chkShift_1.CheckStateChanged, _chkShift_0.CheckStateChanged, _chkShift_3.CheckStateChanged, _chkShift_6.CheckStateChanged
        ' ImageIndex also serves as the position in chkshift, so the two must agree for each shift
        ' checkbox.
        Dim Index As Short = CType(eventSender, System.Windows.Forms.CheckBox).ImageIndex

        ' Setting Checked below, and the uncheck inside StartRAMB, raise this event again; inShift
        ' turns those nested calls away.
        If inShift = True Then Exit Sub
        inShift = True

        With CType(chkshift.Item(Index), System.Windows.Forms.CheckBox)
            ' Net effect: a box coloured KV_Red ends checked and any other box ends unchecked, so
            ' a grey box the user ticks is cleared at once.
            If .BackColor <> System.Drawing.SystemColors.Control Then
                If .Checked = True And .BackColor <> System.Drawing.ColorTranslator.FromOle(KV_Red) Then
                    If .Checked = False Then
                        .Checked = True
                    Else
                        .Checked = False
                    End If
                End If
            Else
                .Checked = False
            End If
            'Now test to see if state is correct
            If .Checked = False And .BackColor = System.Drawing.ColorTranslator.FromOle(KV_Red) Then
                .Checked = True
            End If
            ' Checkbox 6 starts or ends RAMB from its final state; a start with no keys enabled
            ' unchecks it again inside StartRAMB.
            If Index = 6 Then
                With CType(chkshift.Item(6), System.Windows.Forms.CheckBox)
                    If .Checked = True Then
                        StartRAMB()
                    Else
                        KillRAMB()
                    End If
                    System.Windows.Forms.Application.DoEvents()
                End With
            End If
        End With
        inShift = False
    End Sub

End Class
