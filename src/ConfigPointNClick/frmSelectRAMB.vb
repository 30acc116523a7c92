' Lets the user pick which of 24 floating panel forms in the shared RAMB array stay on screen, and
' how transparent they are. Load builds each panel from stored KV_ settings, clamped to the
' desktop, and ticks the matching checkbox. Checkbox handlers then show or hide panels live, and
' the scrollbar sets their opacity. OK reads each panel's current geometry back into the KV_
' settings and writes the registry. Every exit path runs through FormClosed, which closes all 24
' panels.
Option Strict Off
Option Explicit On
Friend Class frmSelectRAMB
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds the 24 checkboxes in index order, so item K pairs with RAMB(K). It is filled in Load
    ''' and must be complete before SetKV, SetCheck or hscTransparency_Change index into it. Items
    ''' come back as Object, so calls such as .CheckState and .Image are late-bound, which Option
    ''' Strict Off permits.
    ''' </summary>
    Public chkfunc As New System.Collections.ArrayList


    ''' <summary>
    ''' Passes each caption's lookup key to XltTxt together with the caption's current designer
    ''' text.
    ''' </summary>
    Private Sub XltDesignConstants()
        Me.Text = mCnfgPNCcommon.XltTxt("SelectRemote", Me.Text)
        OK.Text = mCnfgPNCcommon.XltTxt("General.OK", OK.Text)
        Cancel.Text = mCnfgPNCcommon.XltTxt("General.Cancel", Cancel.Text)
        lblTransparent.Text = mCnfgPNCcommon.XltTxt("Transparency.Transparent", lblTransparent.Text)
        lblOpaque.Text = mCnfgPNCcommon.XltTxt("Transparency.Opaque", lblOpaque.Text)

    End Sub
    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
        ' Clearing KV_RAMB marks the selection as not accepted; OK sets it to True through
        ' SetValues.
        KV_RAMB = False
        ' Closing raises FormClosed, so the panels are closed on Cancel as well as on OK.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes all 24 slots, so every RAMB entry from 0 to 23 must hold a form by then. An empty
    ''' slot would throw at Close. KillRAMB is set first so it already reads True while the
    ''' panels close.
    ''' </summary>
    Private Sub UnloadRAMB()
        KillRAMB = True
        Dim loopIndex As Short
        For loopIndex = 0 To 23
            RAMB(loopIndex).Close()
        Next loopIndex
        OnTop(frmCnfgPointClick)
    End Sub
    ''' <summary>
    ''' Each of the 24 handlers repeats this pattern for its own index. Checking applies the
    ''' scrollbar opacity before showing the panel, so it never appears at a stale opacity.
    ''' Unchecking only hides the panel, leaving it alive for reuse. This handler also fires when
    ''' SetKV sets the checkbox to Checked during Load, but only after RAMB(0) has been assigned.
    ''' </summary>
    Private Sub chkfunc_CheckStateChanged_0(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkfunc_0.CheckStateChanged
        If _chkfunc_0.CheckState = CheckState.Checked Then
            RAMB(0).Opacity = (hscTransparency.Value) / 255
            RAMB(0).Show()
        Else
            RAMB(0).Hide()
        End If
    End Sub
    Private Sub chkfunc_CheckStateChanged_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkfunc_1.CheckStateChanged
        If _chkfunc_1.CheckState = CheckState.Checked Then
            RAMB(1).Opacity = (hscTransparency.Value) / 255
            RAMB(1).Show()
        Else
            RAMB(1).Hide()
        End If
    End Sub
    Private Sub chkfunc_CheckStateChanged_2(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkfunc_2.CheckStateChanged
        If _chkfunc_2.CheckState = CheckState.Checked Then
            RAMB(2).Opacity = (hscTransparency.Value) / 255
            RAMB(2).Show()
        Else
            RAMB(2).Hide()
        End If
    End Sub
    Private Sub chkfunc_CheckStateChanged_3(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkfunc_3.CheckStateChanged
        If _chkfunc_3.CheckState = CheckState.Checked Then
            RAMB(3).Opacity = (hscTransparency.Value) / 255
            RAMB(3).Show()
        Else
            RAMB(3).Hide()
        End If
    End Sub
    Private Sub chkfunc_CheckStateChanged_4(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkfunc_4.CheckStateChanged
        If _chkfunc_4.CheckState = CheckState.Checked Then
            RAMB(4).Opacity = (hscTransparency.Value) / 255
            RAMB(4).Show()
        Else
            RAMB(4).Hide()
        End If
    End Sub
    Private Sub chkfunc_CheckStateChanged_5(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkfunc_5.CheckStateChanged
        If _chkfunc_5.CheckState = CheckState.Checked Then
            RAMB(5).Opacity = (hscTransparency.Value) / 255
            RAMB(5).Show()
        Else
            RAMB(5).Hide()
        End If
    End Sub
    Private Sub chkfunc_CheckStateChanged_6(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkfunc_6.CheckStateChanged
        If _chkfunc_6.CheckState = CheckState.Checked Then
            RAMB(6).Opacity = (hscTransparency.Value) / 255
            RAMB(6).Show()
        Else
            RAMB(6).Hide()
        End If
    End Sub
    Private Sub chkfunc_CheckStateChanged_7(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkfunc_7.CheckStateChanged
        If _chkfunc_7.CheckState = CheckState.Checked Then
            RAMB(7).Opacity = (hscTransparency.Value) / 255
            RAMB(7).Show()
        Else
            RAMB(7).Hide()
        End If
    End Sub
    Private Sub chkfunc_CheckStateChanged_8(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkfunc_8.CheckStateChanged
        If _chkfunc_8.CheckState = CheckState.Checked Then
            RAMB(8).Opacity = (hscTransparency.Value) / 255
            RAMB(8).Show()
        Else
            RAMB(8).Hide()
        End If
    End Sub
    Private Sub chkfunc_CheckStateChanged_9(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkfunc_9.CheckStateChanged
        If _chkfunc_9.CheckState = CheckState.Checked Then
            RAMB(9).Opacity = (hscTransparency.Value) / 255
            RAMB(9).Show()
        Else
            RAMB(9).Hide()
        End If
    End Sub
    Private Sub chkfunc_CheckStateChanged_10(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkfunc_10.CheckStateChanged
        If _chkfunc_10.CheckState = CheckState.Checked Then
            RAMB(10).Opacity = (hscTransparency.Value) / 255
            RAMB(10).Show()
        Else
            RAMB(10).Hide()
        End If
    End Sub
    Private Sub chkfunc_CheckStateChanged_11(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkfunc_11.CheckStateChanged
        If _chkfunc_11.CheckState = CheckState.Checked Then
            RAMB(11).Opacity = (hscTransparency.Value) / 255
            RAMB(11).Show()
        Else
            RAMB(11).Hide()
        End If
    End Sub
    Private Sub chkfunc_CheckStateChanged_12(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkfunc_12.CheckStateChanged
        If _chkfunc_12.CheckState = CheckState.Checked Then
            RAMB(12).Opacity = (hscTransparency.Value) / 255
            RAMB(12).Show()
        Else
            RAMB(12).Hide()
        End If
    End Sub
    Private Sub chkfunc_CheckStateChanged_13(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkfunc_13.CheckStateChanged
        If _chkfunc_13.CheckState = CheckState.Checked Then
            RAMB(13).Opacity = (hscTransparency.Value) / 255
            RAMB(13).Show()
        Else
            RAMB(13).Hide()
        End If
    End Sub
    Private Sub chkfunc_CheckStateChanged_14(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkfunc_14.CheckStateChanged
        If _chkfunc_14.CheckState = CheckState.Checked Then
            RAMB(14).Opacity = (hscTransparency.Value) / 255
            RAMB(14).Show()
        Else
            RAMB(14).Hide()
        End If
    End Sub
    Private Sub chkfunc_CheckStateChanged_15(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkfunc_15.CheckStateChanged
        If _chkfunc_15.CheckState = CheckState.Checked Then
            RAMB(15).Opacity = (hscTransparency.Value) / 255
            RAMB(15).Show()
        Else
            RAMB(15).Hide()
        End If
    End Sub
    Private Sub chkfunc_CheckStateChanged_16(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkfunc_16.CheckStateChanged
        If _chkfunc_16.CheckState = CheckState.Checked Then
            RAMB(16).Opacity = (hscTransparency.Value) / 255
            RAMB(16).Show()
        Else
            RAMB(16).Hide()
        End If
    End Sub
    Private Sub chkfunc_CheckStateChanged_17(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkfunc_17.CheckStateChanged
        If _chkfunc_17.CheckState = CheckState.Checked Then
            RAMB(17).Opacity = (hscTransparency.Value) / 255
            RAMB(17).Show()
        Else
            RAMB(17).Hide()
        End If
    End Sub
    Private Sub chkfunc_CheckStateChanged_18(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkfunc_18.CheckStateChanged
        If _chkfunc_18.CheckState = CheckState.Checked Then
            RAMB(18).Opacity = (hscTransparency.Value) / 255
            RAMB(18).Show()
        Else
            RAMB(18).Hide()
        End If
    End Sub
    Private Sub chkfunc_CheckStateChanged_19(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkfunc_19.CheckStateChanged
        If _chkfunc_19.CheckState = CheckState.Checked Then
            RAMB(19).Opacity = (hscTransparency.Value) / 255
            RAMB(19).Show()
        Else
            RAMB(19).Hide()
        End If
    End Sub
    Private Sub chkfunc_CheckStateChanged_20(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkfunc_20.CheckStateChanged
        If _chkfunc_20.CheckState = CheckState.Checked Then
            RAMB(20).Opacity = (hscTransparency.Value) / 255
            RAMB(20).Show()
        Else
            RAMB(20).Hide()
        End If
    End Sub
    Private Sub chkfunc_CheckStateChanged_21(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkfunc_21.CheckStateChanged
        If _chkfunc_21.CheckState = CheckState.Checked Then
            RAMB(21).Opacity = (hscTransparency.Value) / 255
            RAMB(21).Show()
        Else
            RAMB(21).Hide()
        End If
    End Sub
    Private Sub chkfunc_CheckStateChanged_22(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkfunc_22.CheckStateChanged
        If _chkfunc_22.CheckState = CheckState.Checked Then
            RAMB(22).Opacity = (hscTransparency.Value) / 255
            RAMB(22).Show()
        Else
            RAMB(22).Hide()
        End If
    End Sub
    ''' <summary>
    ''' Slot 23 is filled in Load only as a bare frm, with no background image or position from
    ''' SetKV, so showing it displays the default form.
    ''' </summary>
    Private Sub chkfunc_CheckStateChanged_23(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkfunc_23.CheckStateChanged
        If _chkfunc_23.CheckState = CheckState.Checked Then
            RAMB(23).Opacity = (hscTransparency.Value) / 255
            RAMB(23).Show()
        Else
            RAMB(23).Hide()
        End If
    End Sub

    ''' <summary>
    ''' Runs after Cancel, after OK, or when the window is closed directly, so the panels are torn
    ''' down on every path.
    ''' </summary>
    Private Sub frmSelectRAMB_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        UnloadRAMB()

    End Sub

    '===============================================================================
    Private Sub hscTransparency_Change(ByVal newScrollValue As Integer)
        '===============================================================================
        Dim K As Short
        ' Walks chkfunc in index order so that K names both the checkbox and its panel. Unchecked
        ' panels keep their old opacity until they are checked again, when the handler reapplies
        ' the current value.
        For K = 0 To chkfunc.Count - 1
            If chkfunc.Item(K).CheckState = CheckState.Checked Then
                ' Maps the 0–255 scrollbar range onto Opacity's 0.0–1.0 range. For example,
                ' 128/255 gives about 0.502, 255 gives fully opaque, and 0 gives fully
                ' transparent.
                RAMB(K).Opacity = (newScrollValue) / 255
            End If
        Next K
    End Sub

    Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click
        ' CByte throws if the value is outside 0–255, so the scrollbar range must stay within a
        ' byte.
        KV_RAMBGHOST = CByte(hscTransparency.Value)
        ' SetValues captures each panel's live position and size while the panels still exist.
        ' This must happen before Close, because FormClosed disposes them.
        SetValues()
        RegistryPut()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Order matters here. The scrollbar value is set first so that SetKV's opacity uses the stored
    ''' value. chkfunc is filled before any SetKV call indexes it. All 24 RAMB slots are assigned
    ''' before the form can close, as UnloadRAMB requires.
    ''' </summary>
    Private Sub frmSelectRAMB_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' KV_RAMBGHOST is the saved opacity byte, the same value OK_Click writes back.
        hscTransparency.Value = KV_RAMBGHOST

        chkfunc.Add(_chkfunc_0)
        chkfunc.Add(_chkfunc_1)
        chkfunc.Add(_chkfunc_2)
        chkfunc.Add(_chkfunc_3)
        chkfunc.Add(_chkfunc_4)
        chkfunc.Add(_chkfunc_5)
        chkfunc.Add(_chkfunc_6)
        chkfunc.Add(_chkfunc_7)
        chkfunc.Add(_chkfunc_8)
        chkfunc.Add(_chkfunc_9)
        chkfunc.Add(_chkfunc_10)
        chkfunc.Add(_chkfunc_11)
        chkfunc.Add(_chkfunc_12)
        chkfunc.Add(_chkfunc_13)
        chkfunc.Add(_chkfunc_14)
        chkfunc.Add(_chkfunc_15)
        chkfunc.Add(_chkfunc_16)
        chkfunc.Add(_chkfunc_17)
        chkfunc.Add(_chkfunc_18)
        chkfunc.Add(_chkfunc_19)
        chkfunc.Add(_chkfunc_20)
        chkfunc.Add(_chkfunc_21)
        chkfunc.Add(_chkfunc_22)
        chkfunc.Add(_chkfunc_23)

        ' Reset to False because UnloadRAMB sets it True during an earlier close of this dialog.
        KillRAMB = False

        ' Each call pairs one group of KV_ settings with a panel index, for example the KV_L*
        ' group with slot 12. SetCheck must use the same pairings, or geometry would be saved to
        ' the wrong settings. Seventeen slots are built here; the rest are created below.
        SetKV(KV_LON, KV_LL, KV_LT, KV_LHgt, KV_LWid, 12)
        SetKV(KV_L2ON, KV_L2L, KV_L2T, KV_L2Hgt, KV_L2Wid, 15)
        SetKV(KV_LDON, KV_LDL, KV_LDT, KV_LDHgt, KV_LDWid, 13)
        SetKV(KV_RON, KV_RL, KV_RT, KV_RHgt, KV_RWid, 14)
        SetKV(KV_R2ON, KV_R2L, KV_R2T, KV_R2Hgt, KV_R2Wid, 3)
        SetKV(KV_RDON, KV_RDL, KV_RDT, KV_RDHgt, KV_RDWid, 4)
        SetKV(KV_MON, KV_ML, KV_MT, KV_MHgt, KV_MWid, 0)
        SetKV(KV_M2ON, KV_M2L, KV_M2T, KV_M2Hgt, KV_M2Wid, 1)
        SetKV(KV_MDON, KV_MDL, KV_MDT, KV_MDHgt, KV_MDWid, 2)
        SetKV(KV_AON, KV_AL, KV_AT, KV_AHgt, KV_AWid, 9)
        SetKV(KV_SON, KV_SL, KV_ST, KV_SHgt, KV_SWid, 11)
        SetKV(KV_CON, KV_CL, KV_CT, KV_CHgt, KV_CWid, 10)
        SetKV(KV_RFON, KV_RFL, KV_RFT, KV_RFHgt, KV_RFWid, 8)
        SetKV(KV_RNMON, KV_RNML, KV_RNMT, KV_RNMHgt, KV_RNMWid, 7)
        SetKV(KV_RMON, KV_RML, KV_RMT, KV_RMHgt, KV_RMWid, 6)
        SetKV(KV_RLON, KV_RLL, KV_RLT, KV_RLHgt, KV_RLWid, 5)
        SetKV(KV_XON, KV_XL, KV_XT, KV_XHgt, KV_XWid, 22)
        XltDesignConstants()
        ' These seven slots (16–21 and 23) get no stored geometry or image. Together with the 17
        ' built by SetKV, they fill all 24 indices, so UnloadRAMB can close every slot.
        RAMB(18) = New frm
        RAMB(17) = New frm
        RAMB(16) = New frm
        RAMB(23) = New frm
        RAMB(21) = New frm
        RAMB(20) = New frm
        RAMB(19) = New frm
        ' When SafeOSVersion(False) returns False, the transparency controls are hidden. The
        ' scrollbar keeps the value loaded from KV_RAMBGHOST, so panels still use that opacity.
        If SafeOSVersion(False) = False Then
            hscTransparency.Visible = False
            lblTransparent.Visible = False
            lblOpaque.Visible = False
        End If
        CenterForm(Me)
    End Sub
    '===============================================================================
    Private Sub SetValues()
        '===============================================================================
        'SET THE KEY VALUES TO CHECK STATES
        KV_RAMB = True
        ' Uses the same setting-to-index pairings as Load, so each panel's geometry is saved back
        ' into the settings it was built from.
        SetCheck(KV_LON, KV_LL, KV_LT, KV_LHgt, KV_LWid, 12)
        SetCheck(KV_L2ON, KV_L2L, KV_L2T, KV_L2Hgt, KV_L2Wid, 15)
        SetCheck(KV_LDON, KV_LDL, KV_LDT, KV_LDHgt, KV_LDWid, 13)
        SetCheck(KV_RON, KV_RL, KV_RT, KV_RHgt, KV_RWid, 14)
        SetCheck(KV_R2ON, KV_R2L, KV_R2T, KV_R2Hgt, KV_R2Wid, 3)
        SetCheck(KV_RDON, KV_RDL, KV_RDT, KV_RDHgt, KV_RDWid, 4)
        SetCheck(KV_MON, KV_ML, KV_MT, KV_MHgt, KV_MWid, 0)
        SetCheck(KV_M2ON, KV_M2L, KV_M2T, KV_M2Hgt, KV_M2Wid, 1)
        SetCheck(KV_MDON, KV_MDL, KV_MDT, KV_MDHgt, KV_MDWid, 2)
        SetCheck(KV_AON, KV_AL, KV_AT, KV_AHgt, KV_AWid, 9)
        SetCheck(KV_SON, KV_SL, KV_ST, KV_SHgt, KV_SWid, 11)
        SetCheck(KV_CON, KV_CL, KV_CT, KV_CHgt, KV_CWid, 10)
        SetCheck(KV_RFON, KV_RFL, KV_RFT, KV_RFHgt, KV_RFWid, 8)
        SetCheck(KV_RNMON, KV_RNML, KV_RNMT, KV_RNMHgt, KV_RNMWid, 7)
        SetCheck(KV_RMON, KV_RML, KV_RMT, KV_RMHgt, KV_RMWid, 6)
        SetCheck(KV_RLON, KV_RLL, KV_RLT, KV_RLHgt, KV_RLWid, 5)
        SetCheck(KV_XON, KV_XL, KV_XT, KV_XHgt, KV_XWid, 22)
        ' OK_Click calls RegistryPut again right after this returns.
        RegistryPut()
    End Sub
    '===============================================================================
    Private Sub SetCheck(ByRef KV_on As Boolean, ByRef KV_l As Single, ByRef KV_t As Single, ByRef KV_hgt As Short, ByRef KV_wid As Short, ByRef Index As Short)
        '===============================================================================
        Dim MW, MH, ML As Integer
        
        ' Desktop bounds are read on every call, so clamping follows the current desktop layout
        ' rather than the one in use at Load.
        MW = ExDesktopWidth()
        MH = ExDesktopHeight()
        ML = ExDesktopLeft()
        Dim MT As Integer = ExDesktopTop()
        ' Only checked panels have their geometry captured. For an unchecked panel, KV_on becomes
        ' False and the left, top, width and height settings keep their previous values.
        If chkfunc.Item(Index).CheckState = CheckState.Checked Then
            ' Width and height are stored before the position is clamped, because the far-edge
            ' clamps below subtract them.
            KV_wid = CShort(RAMB(Index).Width)
            KV_hgt = CShort(RAMB(Index).Height)
            KV_on = True
            KV_l = RAMB(Index).Left
            If KV_l < ML Then KV_l = ML
            ' Keeps the right edge on the desktop. For example, with ML = 0, MW = 1920 and a width
            ' of 200, a left of 1800 becomes 1720. The lower-bound check runs first, so a panel
            ' wider than the desktop ends up with a left of MW + ML − width, below ML.
            If KV_l > (MW + ML - KV_wid) Then KV_l = MW + ML - KV_wid
            KV_t = RAMB(Index).Top
            If KV_t < MT Then KV_t = MT
            ' Applies the same clamp vertically. With MT = 0, MH = 1080 and a height of 150, a top
            ' of 1000 becomes 930.
            If KV_t > (MH + MT - KV_hgt) Then KV_t = MH + MT - KV_hgt
        Else
            KV_on = False
        End If
    End Sub
    '===============================================================================
    Private Sub SetKV(ByRef KV_on As Boolean, ByRef KV_l As Single, ByRef KV_t As Single, ByRef KV_hgt As Short, ByRef KV_wid As Short, ByRef Index As Short)
        '===============================================================================
        Dim MW, MH, ML As Integer
        MW = ExDesktopWidth()
        MH = ExDesktopHeight()
        ML = ExDesktopLeft()
        Dim MT As Integer = ExDesktopTop()
        ' Clamps the stored position before the panel is built, so saved coordinates from a larger
        ' or rearranged desktop still open on screen.
        If KV_l < ML Then KV_l = ML
        If KV_l > (MW + ML - KV_wid) Then KV_l = MW + ML - KV_wid
        If KV_t < MT Then KV_t = MT
        If KV_t > (MH + MT - KV_hgt) Then KV_t = MH + MT - KV_hgt
        ' RAMB(Index) is assigned before the checkbox state changes, so the CheckStateChanged
        ' handler acts on this new form.
        RAMB(Index) = New frm
        RAMB(Index).BackgroundImageLayout = ImageLayout.None
        ' The panel shows its checkbox's image unscaled, because the layout is ImageLayout.None.
        RAMB(Index).BackgroundImage = chkfunc.Item(Index).Image
        RAMB(Index).Width = KV_wid
        RAMB(Index).Height = KV_hgt
        ' Only X and Y are applied. The width and height of 0 are ignored because of the
        ' BoundsSpecified flags, so the size set just above is kept.
        RAMB(Index).SetBounds(CInt(KV_l), CInt(KV_t), 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)
        If KV_on Then
            ' If the box is already checked, no CheckStateChanged event fires, so opacity and Show
            ' are applied explicitly on the next lines either way.
            chkfunc.Item(Index).CheckState = System.Windows.Forms.CheckState.Checked
            RAMB(Index).Opacity = (hscTransparency.Value) / 255
            RAMB(Index).Show()
        Else
            ' Likewise, Hide is called directly because no event fires when the box is already
            ' unchecked.
            chkfunc.Item(Index).CheckState = System.Windows.Forms.CheckState.Unchecked
            RAMB(Index).Hide()
        End If
    End Sub

   
    Private Sub hscTransparency_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles hscTransparency.Scroll
        ' Opacity is applied only on EndScroll, when the thumb is released, rather than for every
        ' intermediate scroll step.
        Select Case eventArgs.Type
            Case System.Windows.Forms.ScrollEventType.EndScroll
                hscTransparency_Change(eventArgs.NewValue)
        End Select
    End Sub

End Class
