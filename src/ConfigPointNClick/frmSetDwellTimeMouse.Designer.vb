<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetDwellTimeMouse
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
	Public WithEvents tmrTracker As System.Windows.Forms.Timer
	Public WithEvents _DTarget_1 As System.Windows.Forms.Button
	Public WithEvents _DTarget_0 As System.Windows.Forms.Button
	Public WithEvents Warning As System.Windows.Forms.Label
	Public WithEvents frmFrame As System.Windows.Forms.GroupBox
	Public WithEvents Start As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOk As System.Windows.Forms.Button
	Public WithEvents hscDwellTimeMouse As System.Windows.Forms.HScrollBar
	Public WithEvents lblInfo1 As System.Windows.Forms.Label
	Public WithEvents lblInfo2 As System.Windows.Forms.Label
	Public WithEvents lblDwellTimeMouse As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetDwellTimeMouse))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.frmFrame = New System.Windows.Forms.GroupBox()
        Me._DTarget_1 = New System.Windows.Forms.Button()
        Me._DTarget_0 = New System.Windows.Forms.Button()
        Me.Warning = New System.Windows.Forms.Label()
        Me.tmrTracker = New System.Windows.Forms.Timer(Me.components)
        Me.Start = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.hscDwellTimeMouse = New System.Windows.Forms.HScrollBar()
        Me.lblInfo1 = New System.Windows.Forms.Label()
        Me.lblInfo2 = New System.Windows.Forms.Label()
        Me.lblDwellTimeMouse = New System.Windows.Forms.Label()
        Me.frmFrame.SuspendLayout()
        Me.SuspendLayout()
        '
        'frmFrame
        '
        Me.frmFrame.BackColor = System.Drawing.SystemColors.Control
        Me.frmFrame.Controls.Add(Me._DTarget_1)
        Me.frmFrame.Controls.Add(Me._DTarget_0)
        Me.frmFrame.Controls.Add(Me.Warning)
        Me.frmFrame.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmFrame.Location = New System.Drawing.Point(16, 96)
        Me.frmFrame.Name = "frmFrame"
        Me.frmFrame.Padding = New System.Windows.Forms.Padding(0)
        Me.frmFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmFrame.Size = New System.Drawing.Size(521, 297)
        Me.frmFrame.TabIndex = 7
        Me.frmFrame.TabStop = False
        '
        '_DTarget_1
        '
        Me._DTarget_1.BackColor = System.Drawing.SystemColors.Control
        Me._DTarget_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._DTarget_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._DTarget_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._DTarget_1.Image = CType(resources.GetObject("_DTarget_1.Image"), System.Drawing.Image)
        Me._DTarget_1.Location = New System.Drawing.Point(488, 270)
        Me._DTarget_1.Name = "_DTarget_1"
        Me._DTarget_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._DTarget_1.Size = New System.Drawing.Size(33, 25)
        Me._DTarget_1.TabIndex = 9
        Me._DTarget_1.TabStop = False
        Me._DTarget_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._DTarget_1.UseVisualStyleBackColor = False
        Me._DTarget_1.Visible = False
        '
        '_DTarget_0
        '
        Me._DTarget_0.BackColor = System.Drawing.SystemColors.Control
        Me._DTarget_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._DTarget_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._DTarget_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._DTarget_0.Image = CType(resources.GetObject("_DTarget_0.Image"), System.Drawing.Image)
        Me._DTarget_0.Location = New System.Drawing.Point(2, 6)
        Me._DTarget_0.Name = "_DTarget_0"
        Me._DTarget_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._DTarget_0.Size = New System.Drawing.Size(33, 25)
        Me._DTarget_0.TabIndex = 8
        Me._DTarget_0.TabStop = False
        Me._DTarget_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._DTarget_0.UseVisualStyleBackColor = False
        Me._DTarget_0.Visible = False
        '
        'Warning
        '
        Me.Warning.BackColor = System.Drawing.SystemColors.Control
        Me.Warning.Cursor = System.Windows.Forms.Cursors.Default
        Me.Warning.Font = New System.Drawing.Font("Arial", 24!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Warning.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Warning.Location = New System.Drawing.Point(48, 88)
        Me.Warning.Name = "Warning"
        Me.Warning.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Warning.Size = New System.Drawing.Size(433, 97)
        Me.Warning.TabIndex = 10
        Me.Warning.Text = "DO NOT RUSH"
        Me.Warning.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'tmrTracker
        '
        Me.tmrTracker.Interval = 50
        '
        'Start
        '
        Me.Start.BackColor = System.Drawing.SystemColors.Control
        Me.Start.Cursor = System.Windows.Forms.Cursors.Default
        Me.Start.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Start.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Start.Location = New System.Drawing.Point(8, 400)
        Me.Start.Name = "Start"
        Me.Start.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Start.Size = New System.Drawing.Size(97, 33)
        Me.Start.TabIndex = 0
        Me.Start.Text = "Start Test"
        Me.Start.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(472, 400)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(77, 33)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdOk
        '
        Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOk.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOk.Location = New System.Drawing.Point(392, 400)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOk.Size = New System.Drawing.Size(77, 33)
        Me.cmdOk.TabIndex = 1
        Me.cmdOk.Text = "&Ok"
        Me.cmdOk.UseVisualStyleBackColor = False
        '
        'hscDwellTimeMouse
        '
        Me.hscDwellTimeMouse.Cursor = System.Windows.Forms.Cursors.Default
        Me.hscDwellTimeMouse.LargeChange = 250
        Me.hscDwellTimeMouse.Location = New System.Drawing.Point(112, 416)
        Me.hscDwellTimeMouse.Maximum = 5249
        Me.hscDwellTimeMouse.Minimum = 1
        Me.hscDwellTimeMouse.Name = "hscDwellTimeMouse"
        Me.hscDwellTimeMouse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.hscDwellTimeMouse.Size = New System.Drawing.Size(273, 17)
        Me.hscDwellTimeMouse.SmallChange = 10
        Me.hscDwellTimeMouse.TabIndex = 4
        Me.hscDwellTimeMouse.TabStop = True
        Me.hscDwellTimeMouse.Value = 500
        '
        'lblInfo1
        '
        Me.lblInfo1.BackColor = System.Drawing.SystemColors.Control
        Me.lblInfo1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInfo1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInfo1.Location = New System.Drawing.Point(8, 8)
        Me.lblInfo1.Name = "lblInfo1"
        Me.lblInfo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInfo1.Size = New System.Drawing.Size(539, 89)
        Me.lblInfo1.TabIndex = 6
        Me.lblInfo1.Text = resources.GetString("lblInfo1.Text")
        '
        'lblInfo2
        '
        Me.lblInfo2.BackColor = System.Drawing.SystemColors.Control
        Me.lblInfo2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInfo2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInfo2.Location = New System.Drawing.Point(240, 392)
        Me.lblInfo2.Name = "lblInfo2"
        Me.lblInfo2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInfo2.Size = New System.Drawing.Size(121, 17)
        Me.lblInfo2.TabIndex = 2
        Me.lblInfo2.Text = "Seconds"
        '
        'lblDwellTimeMouse
        '
        Me.lblDwellTimeMouse.BackColor = System.Drawing.SystemColors.Window
        Me.lblDwellTimeMouse.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDwellTimeMouse.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDwellTimeMouse.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDwellTimeMouse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDwellTimeMouse.Location = New System.Drawing.Point(208, 392)
        Me.lblDwellTimeMouse.Name = "lblDwellTimeMouse"
        Me.lblDwellTimeMouse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDwellTimeMouse.Size = New System.Drawing.Size(29, 17)
        Me.lblDwellTimeMouse.TabIndex = 5
        Me.lblDwellTimeMouse.Text = "0.00"
        Me.lblDwellTimeMouse.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmSetDwellTimeMouse
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(554, 438)
        Me.Controls.Add(Me.frmFrame)
        Me.Controls.Add(Me.Start)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.hscDwellTimeMouse)
        Me.Controls.Add(Me.lblInfo1)
        Me.Controls.Add(Me.lblInfo2)
        Me.Controls.Add(Me.lblDwellTimeMouse)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetDwellTimeMouse"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Set AutoMouse Delay Time"
        Me.frmFrame.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
