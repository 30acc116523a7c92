Partial Friend Class frmHide
	Inherits System.Windows.Forms.Form
	
	
	Private Sub frmHide_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Me.Visible = False
		Me.Width = 21
		Me.Height = 21
	End Sub
	
	Private Sub picIcon_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picIcon.MouseMove
		
		' This form first moves to frmcaller's position, so both share the same spot when the
		' visibility swaps.
		Me.Left = mPNCcommon.frmcaller.Left
		Me.Top = mPNCcommon.frmcaller.Top
		mPNCcommon.frmcaller.Visible = True
		Me.Visible = False
	End Sub
End Class
