' Calls OnTop on this form when it loads, and cancels every attempt to close it unless
' frmSetTransparency.killSwitch is True.
Option Strict Off
Option Explicit On
Friend Class frmForeground
	
  Private Sub frmForeground_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    OnTop(Me)
  End Sub
  
  Private Sub frmForeground_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    If frmSetTransparency.killSwitch = True Then
      Exit Sub
    Else
      ' Setting Cancel keeps the form open whatever the close request came from, including the
      ' user.
      eventArgs.Cancel = True
    End If
  End Sub
  
End Class
