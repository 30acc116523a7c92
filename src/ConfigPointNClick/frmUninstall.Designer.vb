<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUninstall
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdRemove As System.Windows.Forms.Button
    Public WithEvents chkRemoveMessages As System.Windows.Forms.CheckBox
    Public WithEvents chkWillBeBack As System.Windows.Forms.CheckBox
    Public WithEvents fraRemovalOptions As System.Windows.Forms.GroupBox
    Public WithEvents cmdCancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUninstall))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdRemove = New System.Windows.Forms.Button()
        Me.fraRemovalOptions = New System.Windows.Forms.GroupBox()
        Me.chkRemoveMessages = New System.Windows.Forms.CheckBox()
        Me.chkWillBeBack = New System.Windows.Forms.CheckBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.fraRemovalOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdRemove
        '
        Me.cmdRemove.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemove.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRemove.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemove.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemove.Location = New System.Drawing.Point(8, 80)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRemove.Size = New System.Drawing.Size(257, 45)
        Me.cmdRemove.TabIndex = 3
        Me.cmdRemove.Text = "Remove Point-N-Click from my system"
        Me.cmdRemove.UseVisualStyleBackColor = False
        '
        'fraRemovalOptions
        '
        Me.fraRemovalOptions.BackColor = System.Drawing.SystemColors.Control
        Me.fraRemovalOptions.Controls.Add(Me.chkRemoveMessages)
        Me.fraRemovalOptions.Controls.Add(Me.chkWillBeBack)
        Me.fraRemovalOptions.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraRemovalOptions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraRemovalOptions.Location = New System.Drawing.Point(4, 8)
        Me.fraRemovalOptions.Name = "fraRemovalOptions"
        Me.fraRemovalOptions.Padding = New System.Windows.Forms.Padding(0)
        Me.fraRemovalOptions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraRemovalOptions.Size = New System.Drawing.Size(401, 65)
        Me.fraRemovalOptions.TabIndex = 1
        Me.fraRemovalOptions.TabStop = False
        Me.fraRemovalOptions.Text = "Removal Options"
        '
        'chkRemoveMessages
        '
        Me.chkRemoveMessages.BackColor = System.Drawing.SystemColors.Control
        Me.chkRemoveMessages.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkRemoveMessages.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRemoveMessages.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRemoveMessages.Location = New System.Drawing.Point(32, 168)
        Me.chkRemoveMessages.Name = "chkRemoveMessages"
        Me.chkRemoveMessages.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkRemoveMessages.Size = New System.Drawing.Size(361, 37)
        Me.chkRemoveMessages.TabIndex = 4
        Me.chkRemoveMessages.Text = "Remove Translation Text file from the Point-N-Click folder."
        Me.chkRemoveMessages.UseVisualStyleBackColor = False
        '
        'chkWillBeBack
        '
        Me.chkWillBeBack.BackColor = System.Drawing.SystemColors.Control
        Me.chkWillBeBack.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWillBeBack.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkWillBeBack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWillBeBack.Location = New System.Drawing.Point(12, 16)
        Me.chkWillBeBack.Name = "chkWillBeBack"
        Me.chkWillBeBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWillBeBack.Size = New System.Drawing.Size(385, 29)
        Me.chkWillBeBack.TabIndex = 2
        Me.chkWillBeBack.Text = "I intend to reinstall another version afterwards."
        Me.chkWillBeBack.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(272, 80)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(125, 45)
        Me.cmdCancel.TabIndex = 0
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'frmUninstall
        '
        Me.AcceptButton = Me.cmdCancel
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(408, 133)
        Me.Controls.Add(Me.cmdRemove)
        Me.Controls.Add(Me.fraRemovalOptions)
        Me.Controls.Add(Me.cmdCancel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUninstall"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Uninstall Point-N-Click"
        Me.fraRemovalOptions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
