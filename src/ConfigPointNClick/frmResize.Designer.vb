<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmResize
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public WithEvents vscHeight As System.Windows.Forms.VScrollBar
	Public WithEvents cmdOk As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents hscWidth As System.Windows.Forms.HScrollBar
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblInfo2 As System.Windows.Forms.Label
	Public WithEvents lblInfo4 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmResize))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.vscHeight = New System.Windows.Forms.VScrollBar()
		Me.cmdOk = New System.Windows.Forms.Button()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.hscWidth = New System.Windows.Forms.HScrollBar()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.lblInfo2 = New System.Windows.Forms.Label()
		Me.lblInfo4 = New System.Windows.Forms.Label()
		Me.SuspendLayout()
		'
		'vscHeight
		'
		Me.vscHeight.Cursor = System.Windows.Forms.Cursors.Default
		Me.vscHeight.LargeChange = 100
		Me.vscHeight.Location = New System.Drawing.Point(120, 74)
		Me.vscHeight.Maximum = 199
		Me.vscHeight.Name = "vscHeight"
		Me.vscHeight.Size = New System.Drawing.Size(17, 168)
		Me.vscHeight.SmallChange = 10
		Me.vscHeight.TabIndex = 5
		Me.vscHeight.TabStop = True
		Me.vscHeight.Value = 5
		'
		'cmdOk
		'
		Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOk.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOk.Location = New System.Drawing.Point(24, 248)
		Me.cmdOk.Name = "cmdOk"
		Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOk.Size = New System.Drawing.Size(77, 33)
		Me.cmdOk.TabIndex = 2
		Me.cmdOk.Text = "&Ok"
		Me.cmdOk.UseVisualStyleBackColor = False
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(160, 248)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(77, 33)
		Me.cmdCancel.TabIndex = 1
		Me.cmdCancel.Text = "&Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'hscWidth
		'
		Me.hscWidth.Cursor = System.Windows.Forms.Cursors.Default
		Me.hscWidth.LargeChange = 100
		Me.hscWidth.Location = New System.Drawing.Point(28, 32)
		Me.hscWidth.Maximum = 199
		Me.hscWidth.Name = "hscWidth"
		Me.hscWidth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.hscWidth.Size = New System.Drawing.Size(201, 17)
		Me.hscWidth.SmallChange = 10
		Me.hscWidth.TabIndex = 0
		Me.hscWidth.TabStop = True
		Me.hscWidth.Value = 50
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(112, 72)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(13, 18)
		Me.Label3.TabIndex = 9
		Me.Label3.Text = "-"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(109, 224)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(17, 18)
		Me.Label4.TabIndex = 8
		Me.Label4.Text = "+"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(232, 32)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(17, 18)
		Me.Label2.TabIndex = 7
		Me.Label2.Text = "+"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(16, 32)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(13, 18)
		Me.Label1.TabIndex = 6
		Me.Label1.Text = "-"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblInfo2
		'
		Me.lblInfo2.BackColor = System.Drawing.SystemColors.Control
		Me.lblInfo2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInfo2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblInfo2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInfo2.Location = New System.Drawing.Point(15, 8)
		Me.lblInfo2.Name = "lblInfo2"
		Me.lblInfo2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInfo2.Size = New System.Drawing.Size(228, 13)
		Me.lblInfo2.TabIndex = 4
		Me.lblInfo2.Text = "Form Width"
		Me.lblInfo2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblInfo4
		'
		Me.lblInfo4.BackColor = System.Drawing.SystemColors.Control
		Me.lblInfo4.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInfo4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblInfo4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInfo4.Location = New System.Drawing.Point(15, 56)
		Me.lblInfo4.Name = "lblInfo4"
		Me.lblInfo4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInfo4.Size = New System.Drawing.Size(228, 13)
		Me.lblInfo4.TabIndex = 3
		Me.lblInfo4.Text = "Form Height"
		Me.lblInfo4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'frmResize
		'
		Me.AcceptButton = Me.cmdOk
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(263, 286)
		Me.Controls.Add(Me.vscHeight)
		Me.Controls.Add(Me.cmdOk)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.hscWidth)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.lblInfo2)
		Me.Controls.Add(Me.lblInfo4)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmResize"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Change Form Size"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
End Class
