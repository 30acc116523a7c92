<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSavemacro
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.lblSavemacro = New System.Windows.Forms.Label
        Me.tbSavemacro = New System.Windows.Forms.TextBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.lblSavemacro.Location = New System.Drawing.Point(12, 12)
        Me.lblSavemacro.Size = New System.Drawing.Size(260, 20)
        Me.lblSavemacro.Text = "Name of the new macro:"
        Me.tbSavemacro.Location = New System.Drawing.Point(12, 36)
        Me.tbSavemacro.Size = New System.Drawing.Size(260, 20)
        Me.cmdOK.Location = New System.Drawing.Point(116, 68)
        Me.cmdOK.Size = New System.Drawing.Size(75, 28)
        Me.cmdOK.Text = "OK"
        Me.cmdCancel.Location = New System.Drawing.Point(197, 68)
        Me.cmdCancel.Size = New System.Drawing.Size(75, 28)
        Me.cmdCancel.Text = "Cancel"
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(284, 108)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblSavemacro, Me.tbSavemacro, Me.cmdOK, Me.cmdCancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSavemacro"
        Me.Text = "Save Macro"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents lblSavemacro As System.Windows.Forms.Label
    Friend WithEvents tbSavemacro As System.Windows.Forms.TextBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
