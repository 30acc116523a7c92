' A dialog that lets the user pick one of ten keys, a repeat option and a shift option, then
' stores the choice in the shared values KV_CMDKEY, KV_CMDREPEAT and KV_CMDSHIFT and calls
' RegistryPut. On load it gathers the designer check boxes into three ArrayLists, fills keylist
' with one key code per key box, and sets every box from the current shared values. Each check box
' handler clears its whole group and then restores its own box, so each group keeps at most one
' box checked. OK reads the boxes back in list order and Cancel closes without writing anything.
Option Strict Off
Option Explicit On

Friend Class frmSelectInitial
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Re-entry guard shared by all sixteen handlers: while one handler is clearing and restoring
	''' boxes, the change events it causes return at once instead of clearing the group again.
	''' </summary>
	Private Inchkfunc As Boolean
	
	''' <summary>
	''' Maps key box position to a key code: box i in chkFunc selects keylist(i), both when reading
	''' on OK and when checking a box on load.
	''' </summary>
	Private keylist(9) As Short
	''' <summary>
	''' Filled on load in box order 0 to 9, so list index equals keylist index; the handlers rely on
	''' that order, and so do OK and load.
	''' </summary>
	Private chkFunc As ArrayList
	Private chkOpt As ArrayList
	Private chkShift As ArrayList
	
	''' <summary>
	''' Each key handler saves its own new state, unchecks every key box, then puts its own state
	''' back. Checking a box therefore clears the others, and unchecking it leaves the group empty.
	''' </summary>
	Private Sub chkfunc_CheckStateChanged_0(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkfunc_0.CheckStateChanged
		Dim Index As Short
		If Inchkfunc Then Exit Sub
		Inchkfunc = True
        Dim oldval As Boolean = Me._chkfunc_0.Checked
		For Index = 0 To chkFunc.Count - 1
			' Late-bound assignment under Option Strict Off: CheckState.Unchecked is zero and
			' converts to False for the Boolean Checked property.
			chkFunc.Item(Index).Checked = CheckState.Unchecked
		Next 
        ' Restoring after the loop is what keeps the clicked box checked; without it every click
        ' would leave the whole group unchecked.
        Me._chkfunc_0.Checked = oldval
		Inchkfunc = False
	End Sub
	
	Private Sub chkfunc_CheckStateChanged_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkfunc_1.CheckStateChanged
		Dim Index As Short
		If Inchkfunc Then Exit Sub
		Inchkfunc = True
        Dim oldval As Boolean = Me._chkfunc_1.Checked
		For Index = 0 To chkFunc.Count - 1
			chkFunc.Item(Index).Checked = CheckState.Unchecked
		Next 
        Me._chkfunc_1.Checked = oldval
		Inchkfunc = False
	End Sub
	
	Private Sub chkfunc_CheckStateChanged_2(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkfunc_2.CheckStateChanged
		Dim Index As Short
		If Inchkfunc Then Exit Sub
		Inchkfunc = True
        Dim oldval As Boolean = Me._chkfunc_2.Checked
		For Index = 0 To chkFunc.Count - 1
			chkFunc.Item(Index).Checked = CheckState.Unchecked
		Next 
        Me._chkfunc_2.Checked = oldval
		Inchkfunc = False
	End Sub
	
	Private Sub chkfunc_CheckStateChanged_3(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkfunc_3.CheckStateChanged
		Dim Index As Short
		If Inchkfunc Then Exit Sub
		Inchkfunc = True
        Dim oldval As Boolean = Me._chkfunc_3.Checked
		For Index = 0 To chkFunc.Count - 1
			chkFunc.Item(Index).Checked = CheckState.Unchecked
		Next 
        Me._chkfunc_3.Checked = oldval
		Inchkfunc = False
	End Sub
	
	Private Sub chkfunc_CheckStateChanged_4(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkfunc_4.CheckStateChanged
		Dim Index As Short
		If Inchkfunc Then Exit Sub
		Inchkfunc = True
        Dim oldval As Boolean = Me._chkfunc_4.Checked
		For Index = 0 To chkFunc.Count - 1
			chkFunc.Item(Index).Checked = CheckState.Unchecked
		Next 
        Me._chkfunc_4.Checked = oldval
		Inchkfunc = False
	End Sub
	
	Private Sub chkfunc_CheckStateChanged_5(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkfunc_5.CheckStateChanged
		Dim Index As Short
		If Inchkfunc Then Exit Sub
		Inchkfunc = True
        Dim oldval As Boolean = Me._chkfunc_5.Checked
		For Index = 0 To chkFunc.Count - 1
			chkFunc.Item(Index).Checked = CheckState.Unchecked
		Next 
        Me._chkfunc_5.Checked = oldval
		Inchkfunc = False
	End Sub
	
	Private Sub chkfunc_CheckStateChanged_6(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkfunc_6.CheckStateChanged
		Dim Index As Short
		If Inchkfunc Then Exit Sub
		Inchkfunc = True
        Dim oldval As Boolean = Me._chkfunc_6.Checked
		For Index = 0 To chkFunc.Count - 1
			chkFunc.Item(Index).Checked = CheckState.Unchecked
		Next 
        Me._chkfunc_6.Checked = oldval
		Inchkfunc = False
	End Sub
	
	Private Sub chkfunc_CheckStateChanged_7(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkfunc_7.CheckStateChanged
		Dim Index As Short
		If Inchkfunc Then Exit Sub
		Inchkfunc = True
        Dim oldval As Boolean = Me._chkfunc_7.Checked
		For Index = 0 To chkFunc.Count - 1
			chkFunc.Item(Index).Checked = CheckState.Unchecked
		Next 
        Me._chkfunc_7.Checked = oldval
		Inchkfunc = False
	End Sub
	
	Private Sub chkfunc_CheckStateChanged_8(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkfunc_8.CheckStateChanged
		Dim Index As Short
		If Inchkfunc Then Exit Sub
		Inchkfunc = True
        Dim oldval As Boolean = Me._chkfunc_8.Checked
		For Index = 0 To chkFunc.Count - 1
			chkFunc.Item(Index).Checked = CheckState.Unchecked
		Next 
        Me._chkfunc_8.Checked = oldval
		Inchkfunc = False
	End Sub
	
	Private Sub chkfunc_CheckStateChanged_9(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkfunc_9.CheckStateChanged
		Dim Index As Short
		If Inchkfunc Then Exit Sub
		Inchkfunc = True
        Dim oldval As Boolean = Me._chkfunc_9.Checked
		For Index = 0 To chkFunc.Count - 1
			chkFunc.Item(Index).Checked = CheckState.Unchecked
		Next 
        Me._chkfunc_9.Checked = oldval
		Inchkfunc = False
	End Sub
	
	''' <summary>
	''' Same clear-then-restore pattern for the three repeat boxes, so at most one repeat option is
	''' ever checked.
	''' </summary>
	Private Sub chkOpt_CheckStateChanged_0(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkOpt_0.CheckStateChanged
		Dim Index As Short
		If Inchkfunc Then Exit Sub
		Inchkfunc = True
        Dim oldval As Boolean = Me._chkOpt_0.Checked
		For Index = 0 To chkOpt.Count - 1
			chkOpt.Item(Index).Checked = CheckState.Unchecked
		Next 
        Me._chkOpt_0.Checked = oldval
		Inchkfunc = False
	End Sub
	
	Private Sub chkOpt_CheckStateChanged_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkOpt_1.CheckStateChanged
		Dim Index As Short
		If Inchkfunc Then Exit Sub
		Inchkfunc = True
        Dim oldval As Boolean = Me._chkOpt_1.Checked
		For Index = 0 To chkOpt.Count - 1
			chkOpt.Item(Index).Checked = CheckState.Unchecked
		Next 
        Me._chkOpt_1.Checked = oldval
		Inchkfunc = False
	End Sub
	
	Private Sub chkOpt_CheckStateChanged_2(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkOpt_2.CheckStateChanged
		Dim Index As Short
		If Inchkfunc Then Exit Sub
		Inchkfunc = True
        Dim oldval As Boolean = Me._chkOpt_2.Checked
		For Index = 0 To chkOpt.Count - 1
			chkOpt.Item(Index).Checked = CheckState.Unchecked
		Next 
        Me._chkOpt_2.Checked = oldval
		Inchkfunc = False
	End Sub
	
	''' <summary>
	''' The shift boxes also use the clear-then-restore pattern, so the dialog leaves at most one
	''' shift box checked even though OK combines them as bits.
	''' </summary>
	Private Sub chkshift_CheckStateChanged_0(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkShift_0.CheckStateChanged
		Dim Index As Short
		If Inchkfunc Then Exit Sub
		Inchkfunc = True
        Dim oldval As Boolean = Me._chkShift_0.Checked
		For Index = 0 To chkShift.Count - 1
			chkShift.Item(Index).Checked = CheckState.Unchecked
		Next 
        Me._chkShift_0.Checked = oldval
		Inchkfunc = False
	End Sub
	
	Private Sub chkshift_CheckStateChanged_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkShift_1.CheckStateChanged
		Dim Index As Short
		If Inchkfunc Then Exit Sub
		Inchkfunc = True
        Dim oldval As Boolean = Me._chkShift_1.Checked
		For Index = 0 To chkShift.Count - 1
			chkShift.Item(Index).Checked = CheckState.Unchecked
		Next 
        Me._chkShift_1.Checked = oldval
		Inchkfunc = False
	End Sub
	
	Private Sub chkshift_CheckStateChanged_2(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkShift_2.CheckStateChanged
		Dim Index As Short
		If Inchkfunc Then Exit Sub
		Inchkfunc = True
        Dim oldval As Boolean = Me._chkShift_2.Checked
		For Index = 0 To chkShift.Count - 1
			chkShift.Item(Index).Checked = CheckState.Unchecked
		Next 
        Me._chkShift_2.Checked = oldval
		Inchkfunc = False
	End Sub
	
    ''' <summary>
    ''' Closing without touching the shared values discards every box change made in the dialog.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub
	
    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' Defaults: -1 means no key and no repeat option is chosen, and 0 means no shift bits.
        ' They remain if the matching group has no checked box.
        KV_CMDKEY = -1
        KV_CMDSHIFT = 0
        KV_CMDREPEAT = -1
		Dim Index As Short
		' The first checked box in list order wins; with an empty group KV_CMDKEY stays -1.
		For Index = 0 To chkFunc.Count - 1
			If chkFunc.Item(Index).CheckState = CheckState.Checked Then
                KV_CMDKEY = keylist(Index)
				Exit For
			End If
		Next 
		
        ' CheckState is used as a Boolean here: any nonzero state counts as set. If more than one
        ' were set, the later test would win.
        If chkOpt.Item(0).CheckState Then
            KV_CMDREPEAT = 0
        End If
        If chkOpt.Item(1).CheckState Then
            KV_CMDREPEAT = 1
        End If
        If chkOpt.Item(2).CheckState Then
            KV_CMDREPEAT = 2
        End If
		' Boxes 0, 1 and 2 add bits 1, 2 and 4; with the dialog's one-box rule the result is 0, 1,
		' 2 or 4.
		If chkShift.Item(0).CheckState Then
            KV_CMDSHIFT = 1
		End If
		If chkShift.Item(1).CheckState Then
            KV_CMDSHIFT = KV_CMDSHIFT Or 2
		End If
		If chkShift.Item(2).CheckState Then
            KV_CMDSHIFT = KV_CMDSHIFT Or 4
		End If
        ' Runs only after all three shared values are set, so the stored values come from this
        ' dialog.
        RegistryPut()
        Me.Close()
    End Sub
	''' <summary>
	''' The lists must be built before any box state is set below, because the handlers that fire
	''' from those changes loop over them.
	''' </summary>
	Private Sub frmSelectInitial_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		chkFunc = New ArrayList
        chkOpt = New ArrayList
		chkShift = New ArrayList
		chkFunc.Add(_chkfunc_0)
		chkFunc.Add(_chkfunc_1)
		chkFunc.Add(_chkfunc_2)
		chkFunc.Add(_chkfunc_3)
		chkFunc.Add(_chkfunc_4)
		chkFunc.Add(_chkfunc_5)
		chkFunc.Add(_chkfunc_6)
		chkFunc.Add(_chkfunc_7)
		chkFunc.Add(_chkfunc_8)
        chkFunc.Add(_chkfunc_9)
        chkOpt.Add(_chkOpt_0)
        chkOpt.Add(_chkOpt_1)
        chkOpt.Add(_chkOpt_2)
		chkShift.Add(_chkShift_0)
		chkShift.Add(_chkShift_1)
		chkShift.Add(_chkShift_2)
		
		Inchkfunc = False
		' Entries are in box order; reordering them changes which key each box stands for.
		keylist(0) = 3
		keylist(1) = 4
		keylist(2) = 5
		keylist(3) = 10
		keylist(4) = 13
		keylist(5) = 11
		keylist(6) = 6
		keylist(7) = 12
		keylist(8) = 7
		keylist(9) = 8
		
        ' Translates the caption and button texts, keeping the designer text when XltTxt is given
        ' it as the default.
        XltDesignConstants()

		Dim Index As Short
		' If KV_CMDKEY matches no keylist entry, for example -1, no key box ends up checked.
		For Index = 0 To chkFunc.Count - 1
            If KV_CMDKEY = keylist(Index) Then
                chkFunc.Item(Index).CheckState = CheckState.Checked
            Else
                chkFunc.Item(Index).CheckState = CheckState.Unchecked
            End If
		Next 
		chkOpt.Item(0).CheckState = CheckState.Unchecked
        chkOpt.Item(1).CheckState = CheckState.Unchecked
        chkOpt.Item(2).CheckState = CheckState.Unchecked

        ' KV_CMDREPEAT is used directly as a list index, so it must be -1 or 0 to 2; any other
        ' value makes ArrayList.Item throw.
        If KV_CMDREPEAT <> -1 Then
            chkOpt.Item(KV_CMDREPEAT).CheckState = CheckState.Checked
        End If

		chkShift.Item(0).CheckState = CheckState.Unchecked
		chkShift.Item(1).CheckState = CheckState.Unchecked
		chkShift.Item(2).CheckState = CheckState.Unchecked
		
        ' The bits are applied in order and each Checked change runs the shift handler. For
        ' KV_CMDSHIFT = 5, box 0 is checked first, then checking box 2 clears the group and
        ' restores only box 2, so bit 1 is not shown.
        If (KV_CMDSHIFT And 1) Then
			chkShift.Item(0).CheckState = CheckState.Checked
		End If
        If (KV_CMDSHIFT And 2) Then
			chkShift.Item(1).CheckState = CheckState.Checked
		End If
        If (KV_CMDSHIFT And 4) Then
			chkShift.Item(2).CheckState = CheckState.Checked
		End If
		
        ' Positions the dialog with CenterForm once all box states are set.
        CenterForm(Me)
		
	End Sub

    ''' <summary>
    ''' Only the caption and the two button texts are translated here; the check box captions keep
    ''' their designer text.
    ''' </summary>
    Private Sub XltDesignConstants()
        Text = XltTxt("Select.Initial", Text)
        cmdOK.Text = XltTxt("General.OK", cmdOK.Text)
        cmdCancel.Text = XltTxt("General.Cancel", cmdCancel.Text)
    End Sub

End Class
