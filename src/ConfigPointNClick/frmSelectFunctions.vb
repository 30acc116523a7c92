' Shows 26 check boxes, each tied to one Boolean flag in mCnfgPNCcommon, and lets the user turn
' those flags on and off. On load, the flags are copied into the boxes and the captions are
' translated. OK and Apply copy the boxes back into the flags and call RegistryPut to store them.
' Cancel only clears KV_FORM and closes. The list chkfunc links each flag to its box by position,
' and isChecked tracks whether any box was ticked during a save.
Option Explicit On 

Friend Class frmSelectFunctions
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Position in this list equals the numeric suffix of the check box, because SetKV and SetCheck
    ''' find boxes by that index. Entries must therefore be added in order 0 to 25.
    ''' </summary>
    Public chkfunc As New ArrayList
    ''' <summary>
    ''' SetCheck sets this when it finds any ticked box. Apply and OK reset it before each save so
    ''' that SetValues can tell whether the first 25 boxes were all clear.
    ''' </summary>
    Dim isChecked As Boolean
	
	
	''' <summary>
	''' Replaces each caption with XltTxt's result for a key, passing the designer caption as the
	''' second argument.
	''' </summary>
	Private Sub XltDesignConstants()
		
		Me.Text = mCnfgPNCcommon.XltTxt("SelectFunctions", Me.Text)
		OK.Text = mCnfgPNCcommon.XltTxt("General.OK", OK.Text)
		Apply.Text = mCnfgPNCcommon.XltTxt("General.Apply", Apply.Text)
		Cancel.Text = mCnfgPNCcommon.XltTxt("General.Cancel", Cancel.Text)
		
	End Sub

    ''' <summary>
    ''' Saves the same way as OK but leaves the form open for more changes.
    ''' </summary>
    Private Sub Apply_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Apply.Click
        isChecked = False
        Call SetValues()
    End Sub
	
    ''' <summary>
    ''' Writes no flags and does not call RegistryPut, so edits made since the last Apply are lost.
    ''' </summary>
    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
        mCnfgPNCcommon.KV_FORM = False
        Me.Close()
    End Sub
	
    Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click
        isChecked = False
        Call SetValues()
        Me.Close()
    End Sub

    Private Sub frmSelectFunctions_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' The list must be filled before the SetKV calls below, which look up boxes by index.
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
        chkfunc.Add(_chkfunc_24)
        chkfunc.Add(_chkfunc_25)

        ' Each call ticks or clears one box from its flag; for example, if KV_ALT is True, box 9
        ' is ticked.
        Call Me.SetKV(mCnfgPNCcommon.KV_RIGHT2, 3)
        Call Me.SetKV(mCnfgPNCcommon.KV_RIGHT, 14)
        Call Me.SetKV(mCnfgPNCcommon.KV_ALT, 9)
        Call Me.SetKV(mCnfgPNCcommon.KV_TARGET, 21)
        Call Me.SetKV(mCnfgPNCcommon.KV_TIMER, 20)
        Call Me.SetKV(mCnfgPNCcommon.KV_SHIFT, 11)
        Call Me.SetKV(mCnfgPNCcommon.KV_CTRL, 10)
        Call Me.SetKV(mCnfgPNCcommon.KV_DOCK, 17)
        Call Me.SetKV(mCnfgPNCcommon.KV_HIDE, 16)
        Call Me.SetKV(mCnfgPNCcommon.KV_HELP, 18)
        Call Me.SetKV(mCnfgPNCcommon.KV_CONFIGURE, 19)
        Call Me.SetKV(mCnfgPNCcommon.KV_REPEATFAST, 8)
        Call Me.SetKV(mCnfgPNCcommon.KV_REPEATNOMOVE, 7)
        Call Me.SetKV(mCnfgPNCcommon.KV_REPEATMOVE, 6)
        Call Me.SetKV(mCnfgPNCcommon.KV_RIGHTLEFT, 5)
        Call Me.SetKV(mCnfgPNCcommon.KV_RIGHTDRAG, 4)
        Call Me.SetKV(mCnfgPNCcommon.KV_MIDDLEDRAG, 2)
        Call Me.SetKV(mCnfgPNCcommon.KV_MIDDLE, 0)
        Call Me.SetKV(mCnfgPNCcommon.KV_MIDDLE2, 1)
        Call Me.SetKV(mCnfgPNCcommon.KV_LEFTDRAG, 13)
        Call Me.SetKV(mCnfgPNCcommon.KV_LEFT, 12)
        Call Me.SetKV(mCnfgPNCcommon.KV_LEFT2, 15)
        Call Me.SetKV(mCnfgPNCcommon.KV_MOVE, 23)
        Call Me.SetKV(mCnfgPNCcommon.KV_CANCEL, 22)
        Call Me.SetKV(mCnfgPNCcommon.KV_MacroButton, 25)
        Call Me.SetKV(mCnfgPNCcommon.KV_EXIT, 24)

        Call XltDesignConstants()
        Call mCnfgPNCcommon.CenterForm(Me)

    End Sub
	
    ''' <summary>
    ''' Each SetCheck writes a box's state back into its flag through ByRef, and RegistryPut runs
    ''' only after every flag is updated.
    ''' </summary>
    Private Sub SetValues()
        mCnfgPNCcommon.KV_FORM = True

        Call SetCheck(mCnfgPNCcommon.KV_DOCK, 17)
        Call SetCheck(mCnfgPNCcommon.KV_HIDE, 16)
        Call SetCheck(mCnfgPNCcommon.KV_HELP, 18)
        Call SetCheck(mCnfgPNCcommon.KV_CONFIGURE, 19)
        Call SetCheck(mCnfgPNCcommon.KV_RIGHT2, 3)
        Call SetCheck(mCnfgPNCcommon.KV_ALT, 9)
        Call SetCheck(mCnfgPNCcommon.KV_TARGET, 21)
        Call SetCheck(mCnfgPNCcommon.KV_TIMER, 20)
        Call SetCheck(mCnfgPNCcommon.KV_SHIFT, 11)
        Call SetCheck(mCnfgPNCcommon.KV_CTRL, 10)
        Call SetCheck(mCnfgPNCcommon.KV_REPEATFAST, 8)
        Call SetCheck(mCnfgPNCcommon.KV_REPEATNOMOVE, 7)
        Call SetCheck(mCnfgPNCcommon.KV_REPEATMOVE, 6)
        Call SetCheck(mCnfgPNCcommon.KV_RIGHTLEFT, 5)
        Call SetCheck(mCnfgPNCcommon.KV_RIGHTDRAG, 4)
        Call SetCheck(mCnfgPNCcommon.KV_RIGHT, 14)
        Call SetCheck(mCnfgPNCcommon.KV_MIDDLEDRAG, 2)
        Call SetCheck(mCnfgPNCcommon.KV_MIDDLE, 0)
        Call SetCheck(mCnfgPNCcommon.KV_MIDDLE2, 1)
        Call SetCheck(mCnfgPNCcommon.KV_LEFTDRAG, 13)
        Call SetCheck(mCnfgPNCcommon.KV_LEFT2, 15)
        Call SetCheck(mCnfgPNCcommon.KV_MacroButton, 25)
        Call SetCheck(mCnfgPNCcommon.KV_LEFT, 12)
        Call SetCheck(mCnfgPNCcommon.KV_MOVE, 23)
        Call SetCheck(mCnfgPNCcommon.KV_CANCEL, 22)
        ' If none of the 25 earlier boxes was ticked, box 24 is forced on. So if the user clears
        ' every box, KV_EXIT is still saved as True.
        If Not isChecked Then
            chkfunc.Item(24).CheckState = CheckState.Checked
        End If
        Call SetCheck(mCnfgPNCcommon.KV_EXIT, 24)
        Call mCnfgPNCcommon.RegistryPut()

    End Sub

    ''' <summary>
    ''' Any state other than Unchecked counts as on, so an Indeterminate box sets the flag True.
    ''' </summary>
    Private Sub SetCheck(ByRef KV As Boolean, ByRef Index As Short)
        If chkfunc(Index).CheckState <> CheckState.Unchecked Then
            KV = True
            isChecked = True
        Else
            KV = False
        End If
    End Sub
	
    ''' <summary>
    ''' The ArrayList holds plain objects, so each item is cast to CheckBox before its CheckState is
    ''' set.
    ''' </summary>
    Private Sub SetKV(ByRef KV As Boolean, ByRef Index As Short)

        If KV = True Then
            CType(chkfunc(Index), CheckBox).CheckState = CheckState.Checked
        Else
            CType(chkfunc(Index), CheckBox).CheckState = CheckState.Unchecked
        End If

    End Sub
	
End Class
