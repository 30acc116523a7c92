Option Strict Off
Option Explicit On

' Layout of the keyboard shortcuts in the registry, as this form writes them and PointNClick reads
' them into its ShortCuts list (all values are text, as SetValue stores them):
'   HKCU\software\Point-N-Click\Shortcuts (S_SHORTCUTS)
'     Count       the number of shortcuts, n
'     FKey<i>     1 to 12 for F1 to F12 (i runs from 0 to n - 1)
'     Shift<i>    True or False: Shift held with the key (fshift)
'     Ctrl<i>     True or False: Ctrl held (fctrl)
'     Alt<i>      True or False: Alt held (falt)
'     Type<i>     0 click button, 1 shift box, 2 option
'     Index<i>    the control's position: type 0 in CommandKeyControls (its ImageIndex, 0 help to
'                 14 exit), type 1 in chkShift (0 Shift to 7 macros), type 2 in chkOption (0 to 2)
'   HKCU\software\Point-N-Click\Settings\KEYBOARD (K_KEYBOARD)  True turns the shortcuts on.

''' <summary>
''' Modeless editor of the F1 to F12 shortcuts of PointNClick. OK saves them and tells PointNClick
''' to reload; Cancel leaves MakeKeysCanceled set.
''' </summary>
Friend Class frmKeyboard
    Inherits System.Windows.Forms.Form

    Private Structure ShortCut
        Dim fkey As Short
        Dim fshift As Boolean
        Dim fctrl As Boolean
        Dim falt As Boolean
        Dim type As Short
        Dim Index As Short
    End Structure

    Private KeyList As New List(Of ShortCut)
    ''' <summary>
    ''' Where each type's controls start in cboFunction: 15 buttons, then 8 shift boxes, then 3
    ''' options.
    ''' </summary>
    Private ReadOnly FirstOfType() As Short = {0, 15, 23}

    Private Sub XltDesignConstants()
        chkKeyboard.Text = XltTxt("Keyboard.Use", chkKeyboard.Text)
        cmdAdd.Text = XltTxt("Keyboard.Add", cmdAdd.Text)
        cmdRemove.Text = XltTxt("Keyboard.Remove", cmdRemove.Text)
        cmdOk.Text = XltTxt("General.OK", cmdOk.Text)
        cmdCancel.Text = XltTxt("General.Cancel", cmdCancel.Text)
        Text = XltTxt("Keyboard.FormName", Text)
    End Sub

    Private Function KeyText(ByVal sc As ShortCut) As String
        KeyText = If(sc.fshift, "Shift+", "") & If(sc.fctrl, "Ctrl+", "") & If(sc.falt, "Alt+", "") &
            "F" & sc.fkey & "  " & cboFunction.Items(FirstOfType(sc.type) + sc.Index)
    End Function

    Private Sub ShowKeys()
        lstKeys.Items.Clear()
        For Each sc As ShortCut In KeyList
            lstKeys.Items.Add(KeyText(sc))
        Next
    End Sub

    Private Sub frmKeyboard_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        MakeKeysCanceled = True
        XltDesignConstants()
        KV_KEYBOARD = XBool(GetValue(S_SETTINGS, K_KEYBOARD, False))
        chkKeyboard.Checked = KV_KEYBOARD
        KeyList.Clear()
        For i As Short = 0 To CShort(GetValue(S_SHORTCUTS, "Count", 0)) - 1
            Dim sc As ShortCut
            sc.fkey = CShort(GetValue(S_SHORTCUTS, "FKey" & i, 1))
            sc.fshift = XBool(GetValue(S_SHORTCUTS, "Shift" & i, False))
            sc.fctrl = XBool(GetValue(S_SHORTCUTS, "Ctrl" & i, False))
            sc.falt = XBool(GetValue(S_SHORTCUTS, "Alt" & i, False))
            sc.type = CShort(GetValue(S_SHORTCUTS, "Type" & i, 0))
            sc.Index = CShort(GetValue(S_SHORTCUTS, "Index" & i, 0))
            KeyList.Add(sc)
        Next
        ShowKeys()
        cboKey.SelectedIndex = 0
        cboFunction.SelectedIndex = 0
        CenterForm(Me)
    End Sub

    Private Sub cmdAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAdd.Click
        Dim sc As ShortCut
        sc.fkey = cboKey.SelectedIndex + 1
        sc.fshift = chkShift.Checked
        sc.fctrl = chkCtrl.Checked
        sc.falt = chkAlt.Checked
        sc.type = If(cboFunction.SelectedIndex < FirstOfType(1), 0, If(cboFunction.SelectedIndex < FirstOfType(2), 1, 2))
        sc.Index = cboFunction.SelectedIndex - FirstOfType(sc.type)
        ' PointNClick runs only the first shortcut that matches a key, so a new one replaces any
        ' with the same key and modifiers.
        KeyList.RemoveAll(Function(k) k.fkey = sc.fkey And k.fshift = sc.fshift And k.fctrl = sc.fctrl And k.falt = sc.falt)
        KeyList.Add(sc)
        ShowKeys()
    End Sub

    Private Sub cmdRemove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemove.Click
        If lstKeys.SelectedIndex = -1 Then Exit Sub
        KeyList.RemoveAt(lstKeys.SelectedIndex)
        ShowKeys()
    End Sub

    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        MakeKeysCanceled = False
        ' The old list goes first so that a shorter list leaves no entries behind.
        DeleteSection(S_SHORTCUTS)
        SetValue(S_SHORTCUTS, "Count", KeyList.Count)
        For i As Short = 0 To KeyList.Count - 1
            SetValue(S_SHORTCUTS, "FKey" & i, KeyList(i).fkey)
            SetValue(S_SHORTCUTS, "Shift" & i, KeyList(i).fshift)
            SetValue(S_SHORTCUTS, "Ctrl" & i, KeyList(i).fctrl)
            SetValue(S_SHORTCUTS, "Alt" & i, KeyList(i).falt)
            SetValue(S_SHORTCUTS, "Type" & i, KeyList(i).type)
            SetValue(S_SHORTCUTS, "Index" & i, KeyList(i).Index)
        Next
        KV_KEYBOARD = chkKeyboard.Checked
        SetValue(S_SETTINGS, K_KEYBOARD, KV_KEYBOARD)
        ' Saves the other settings as they are and tells PointNClick to reload.
        RegistryPut()
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
