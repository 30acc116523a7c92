<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetDwellTime
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents hscDwellTimeExit As System.Windows.Forms.HScrollBar
	Public WithEvents hscDwellTime As System.Windows.Forms.HScrollBar
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOk As System.Windows.Forms.Button
	Public WithEvents lblInfo3 As System.Windows.Forms.Label
	Public WithEvents lblDwellTimeExit As System.Windows.Forms.Label
	Public WithEvents lblInfo4 As System.Windows.Forms.Label
	Public WithEvents lblInfo2 As System.Windows.Forms.Label
	Public WithEvents lblDwellTime As System.Windows.Forms.Label
	Public WithEvents lblInfo1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetDwellTime))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.hscDwellTimeExit = New System.Windows.Forms.HScrollBar()
		Me.hscDwellTime = New System.Windows.Forms.HScrollBar()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.cmdOk = New System.Windows.Forms.Button()
		Me.lblInfo3 = New System.Windows.Forms.Label()
		Me.lblDwellTimeExit = New System.Windows.Forms.Label()
		Me.lblInfo4 = New System.Windows.Forms.Label()
		Me.lblInfo2 = New System.Windows.Forms.Label()
		Me.lblDwellTime = New System.Windows.Forms.Label()
		Me.lblInfo1 = New System.Windows.Forms.Label()
		Me.SuspendLayout()
		'
		'hscDwellTimeExit
		'
		Me.hscDwellTimeExit.Cursor = System.Windows.Forms.Cursors.Default
		Me.hscDwellTimeExit.LargeChange = 250
		Me.hscDwellTimeExit.Location = New System.Drawing.Point(8, 192)
		Me.hscDwellTimeExit.Maximum = 5249
		Me.hscDwellTimeExit.Minimum = 100
		Me.hscDwellTimeExit.Name = "hscDwellTimeExit"
		Me.hscDwellTimeExit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.hscDwellTimeExit.Size = New System.Drawing.Size(281, 17)
		Me.hscDwellTimeExit.SmallChange = 10
		Me.hscDwellTimeExit.TabIndex = 6
		Me.hscDwellTimeExit.TabStop = True
		Me.hscDwellTimeExit.Value = 300
		'
		'hscDwellTime
		'
		Me.hscDwellTime.Cursor = System.Windows.Forms.Cursors.Default
		Me.hscDwellTime.LargeChange = 250
		Me.hscDwellTime.Location = New System.Drawing.Point(8, 80)
		Me.hscDwellTime.Maximum = 5249
		Me.hscDwellTime.Minimum = 100
		Me.hscDwellTime.Name = "hscDwellTime"
		Me.hscDwellTime.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.hscDwellTime.Size = New System.Drawing.Size(281, 17)
		Me.hscDwellTime.SmallChange = 10
		Me.hscDwellTime.TabIndex = 0
		Me.hscDwellTime.TabStop = True
		Me.hscDwellTime.Value = 300
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(176, 224)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(77, 33)
		Me.cmdCancel.TabIndex = 2
		Me.cmdCancel.Text = "&Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'cmdOk
		'
		Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOk.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOk.Location = New System.Drawing.Point(48, 224)
		Me.cmdOk.Name = "cmdOk"
		Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOk.Size = New System.Drawing.Size(77, 33)
		Me.cmdOk.TabIndex = 1
		Me.cmdOk.Text = "&Ok"
		Me.cmdOk.UseVisualStyleBackColor = False
		'
		'lblInfo3
		'
		Me.lblInfo3.BackColor = System.Drawing.SystemColors.Control
		Me.lblInfo3.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInfo3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblInfo3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInfo3.Location = New System.Drawing.Point(8, 120)
		Me.lblInfo3.Name = "lblInfo3"
		Me.lblInfo3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInfo3.Size = New System.Drawing.Size(283, 45)
		Me.lblInfo3.TabIndex = 9
		Me.lblInfo3.Text = "Set the time the cursor must dwell over the Exit button before it is selected."
		'
		'lblDwellTimeExit
		'
		Me.lblDwellTimeExit.BackColor = System.Drawing.SystemColors.Window
		Me.lblDwellTimeExit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblDwellTimeExit.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDwellTimeExit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDwellTimeExit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDwellTimeExit.Location = New System.Drawing.Point(112, 168)
		Me.lblDwellTimeExit.Name = "lblDwellTimeExit"
		Me.lblDwellTimeExit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDwellTimeExit.Size = New System.Drawing.Size(29, 17)
		Me.lblDwellTimeExit.TabIndex = 8
		Me.lblDwellTimeExit.Text = "0.00"
		Me.lblDwellTimeExit.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblInfo4
		'
		Me.lblInfo4.BackColor = System.Drawing.SystemColors.Control
		Me.lblInfo4.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInfo4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblInfo4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInfo4.Location = New System.Drawing.Point(144, 168)
		Me.lblInfo4.Name = "lblInfo4"
		Me.lblInfo4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInfo4.Size = New System.Drawing.Size(140, 13)
		Me.lblInfo4.TabIndex = 7
		Me.lblInfo4.Text = "Seconds"
		'
		'lblInfo2
		'
		Me.lblInfo2.BackColor = System.Drawing.SystemColors.Control
		Me.lblInfo2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInfo2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblInfo2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInfo2.Location = New System.Drawing.Point(144, 56)
		Me.lblInfo2.Name = "lblInfo2"
		Me.lblInfo2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInfo2.Size = New System.Drawing.Size(140, 13)
		Me.lblInfo2.TabIndex = 5
		Me.lblInfo2.Text = "Seconds"
		'
		'lblDwellTime
		'
		Me.lblDwellTime.BackColor = System.Drawing.SystemColors.Window
		Me.lblDwellTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblDwellTime.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDwellTime.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDwellTime.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDwellTime.Location = New System.Drawing.Point(108, 56)
		Me.lblDwellTime.Name = "lblDwellTime"
		Me.lblDwellTime.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDwellTime.Size = New System.Drawing.Size(29, 17)
		Me.lblDwellTime.TabIndex = 3
		Me.lblDwellTime.Text = "0.00"
		Me.lblDwellTime.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblInfo1
		'
		Me.lblInfo1.BackColor = System.Drawing.SystemColors.Control
		Me.lblInfo1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInfo1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblInfo1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInfo1.Location = New System.Drawing.Point(8, 8)
		Me.lblInfo1.Name = "lblInfo1"
		Me.lblInfo1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInfo1.Size = New System.Drawing.Size(283, 45)
		Me.lblInfo1.TabIndex = 4
		Me.lblInfo1.Text = "Set the time the cursor must dwell over a button before it is selected."
		'
		'frmSetDwellTime
		'
		Me.AcceptButton = Me.cmdOk
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(298, 265)
		Me.Controls.Add(Me.hscDwellTimeExit)
		Me.Controls.Add(Me.hscDwellTime)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdOk)
		Me.Controls.Add(Me.lblInfo3)
		Me.Controls.Add(Me.lblDwellTimeExit)
		Me.Controls.Add(Me.lblInfo4)
		Me.Controls.Add(Me.lblInfo2)
		Me.Controls.Add(Me.lblDwellTime)
		Me.Controls.Add(Me.lblInfo1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmSetDwellTime"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Set AutoSelect Delay Time"
		Me.ResumeLayout(False)

End Sub
#End Region 
End Class
