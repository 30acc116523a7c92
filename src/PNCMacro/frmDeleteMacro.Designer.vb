<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeleteMacro
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.lblDeleteMacro = New System.Windows.Forms.Label
        Me.cboMacro = New System.Windows.Forms.ComboBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.lblDeleteMacro.Location = New System.Drawing.Point(12, 12)
        Me.lblDeleteMacro.Size = New System.Drawing.Size(260, 20)
        Me.lblDeleteMacro.Text = "Macro to delete:"
        Me.cboMacro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMacro.Location = New System.Drawing.Point(12, 36)
        Me.cboMacro.Size = New System.Drawing.Size(260, 21)
        Me.cboMacro.Sorted = False
        Me.cmdOK.Location = New System.Drawing.Point(116, 68)
        Me.cmdOK.Size = New System.Drawing.Size(75, 28)
        Me.cmdOK.Text = "OK"
        Me.cmdCancel.Location = New System.Drawing.Point(197, 68)
        Me.cmdCancel.Size = New System.Drawing.Size(75, 28)
        Me.cmdCancel.Text = "Cancel"
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(284, 108)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblDeleteMacro, Me.cboMacro, Me.cmdOK, Me.cmdCancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDeleteMacro"
        Me.Text = "Delete Macro"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents lblDeleteMacro As System.Windows.Forms.Label
    Friend WithEvents cboMacro As System.Windows.Forms.ComboBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
