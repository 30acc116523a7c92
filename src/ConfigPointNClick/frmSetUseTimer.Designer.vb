<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetUseTimer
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
	Public WithEvents hscUseTimeReset As System.Windows.Forms.HScrollBar
	Public WithEvents hscUseTime As System.Windows.Forms.HScrollBar
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOk As System.Windows.Forms.Button
    Public WithEvents Image1 As System.Windows.Forms.PictureBox
    Public WithEvents lblInfo3 As System.Windows.Forms.Label
    Public WithEvents _lblInfo2_1 As System.Windows.Forms.Label
    Public WithEvents _lblUseTimer_1 As System.Windows.Forms.Label
    Public WithEvents _lblInfo2_0 As System.Windows.Forms.Label
    Public WithEvents _lblUseTimer_0 As System.Windows.Forms.Label
    Public WithEvents lblInfo1 As System.Windows.Forms.Label
#End Region
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetUseTimer))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.hscUseTimeReset = New System.Windows.Forms.HScrollBar()
        Me.hscUseTime = New System.Windows.Forms.HScrollBar()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me.lblInfo3 = New System.Windows.Forms.Label()
        Me._lblInfo2_1 = New System.Windows.Forms.Label()
        Me._lblUseTimer_1 = New System.Windows.Forms.Label()
        Me._lblInfo2_0 = New System.Windows.Forms.Label()
        Me._lblUseTimer_0 = New System.Windows.Forms.Label()
        Me.lblInfo1 = New System.Windows.Forms.Label()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'hscUseTimeReset
        '
        Me.hscUseTimeReset.Cursor = System.Windows.Forms.Cursors.Default
        Me.hscUseTimeReset.LargeChange = 5
        Me.hscUseTimeReset.Location = New System.Drawing.Point(8, 192)
        Me.hscUseTimeReset.Maximum = 64
        Me.hscUseTimeReset.Name = "hscUseTimeReset"
        Me.hscUseTimeReset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.hscUseTimeReset.Size = New System.Drawing.Size(281, 17)
        Me.hscUseTimeReset.TabIndex = 8
        Me.hscUseTimeReset.TabStop = True
        Me.hscUseTimeReset.Value = 30
        '
        'hscUseTime
        '
        Me.hscUseTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.hscUseTime.LargeChange = 5
        Me.hscUseTime.Location = New System.Drawing.Point(8, 80)
        Me.hscUseTime.Maximum = 184
        Me.hscUseTime.Minimum = 1
        Me.hscUseTime.Name = "hscUseTime"
        Me.hscUseTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.hscUseTime.Size = New System.Drawing.Size(281, 17)
        Me.hscUseTime.TabIndex = 0
        Me.hscUseTime.TabStop = True
        Me.hscUseTime.Value = 30
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(184, 224)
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
        Me.cmdOk.Location = New System.Drawing.Point(72, 224)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOk.Size = New System.Drawing.Size(77, 33)
        Me.cmdOk.TabIndex = 1
        Me.cmdOk.Text = "&Ok"
        Me.cmdOk.UseVisualStyleBackColor = False
        '
        'Image1
        '
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(16, 224)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(32, 32)
        Me.Image1.TabIndex = 9
        Me.Image1.TabStop = False
        '
        'lblInfo3
        '
        Me.lblInfo3.BackColor = System.Drawing.SystemColors.Control
        Me.lblInfo3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInfo3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInfo3.Location = New System.Drawing.Point(8, 112)
        Me.lblInfo3.Name = "lblInfo3"
        Me.lblInfo3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInfo3.Size = New System.Drawing.Size(283, 53)
        Me.lblInfo3.TabIndex = 9
        Me.lblInfo3.Text = "Set the number of minutes before the alarm will reset.  A value of zero will caus" &
    "e the alarm to ring continuously until  it is manually reset."
        '
        '_lblInfo2_1
        '
        Me._lblInfo2_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblInfo2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInfo2_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfo2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblInfo2_1.Location = New System.Drawing.Point(144, 168)
        Me._lblInfo2_1.Name = "_lblInfo2_1"
        Me._lblInfo2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInfo2_1.Size = New System.Drawing.Size(140, 13)
        Me._lblInfo2_1.TabIndex = 7
        Me._lblInfo2_1.Text = "Minutes"
        '
        '_lblUseTimer_1
        '
        Me._lblUseTimer_1.BackColor = System.Drawing.SystemColors.Window
        Me._lblUseTimer_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblUseTimer_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblUseTimer_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUseTimer_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblUseTimer_1.Location = New System.Drawing.Point(108, 168)
        Me._lblUseTimer_1.Name = "_lblUseTimer_1"
        Me._lblUseTimer_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblUseTimer_1.Size = New System.Drawing.Size(29, 17)
        Me._lblUseTimer_1.TabIndex = 6
        Me._lblUseTimer_1.Text = "0"
        Me._lblUseTimer_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblInfo2_0
        '
        Me._lblInfo2_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblInfo2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInfo2_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfo2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblInfo2_0.Location = New System.Drawing.Point(144, 56)
        Me._lblInfo2_0.Name = "_lblInfo2_0"
        Me._lblInfo2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInfo2_0.Size = New System.Drawing.Size(140, 13)
        Me._lblInfo2_0.TabIndex = 5
        Me._lblInfo2_0.Text = "Minutes"
        '
        '_lblUseTimer_0
        '
        Me._lblUseTimer_0.BackColor = System.Drawing.SystemColors.Window
        Me._lblUseTimer_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblUseTimer_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblUseTimer_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUseTimer_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblUseTimer_0.Location = New System.Drawing.Point(108, 56)
        Me._lblUseTimer_0.Name = "_lblUseTimer_0"
        Me._lblUseTimer_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblUseTimer_0.Size = New System.Drawing.Size(29, 17)
        Me._lblUseTimer_0.TabIndex = 3
        Me._lblUseTimer_0.Text = "0"
        Me._lblUseTimer_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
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
        Me.lblInfo1.Text = "Set the number of minutes for the break timer alarm.  The alarm will ring after t" &
    "he specified number of minutes."
        '
        'frmSetUseTimer
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(298, 265)
        Me.Controls.Add(Me.hscUseTimeReset)
        Me.Controls.Add(Me.hscUseTime)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.Image1)
        Me.Controls.Add(Me.lblInfo3)
        Me.Controls.Add(Me._lblInfo2_1)
        Me.Controls.Add(Me._lblUseTimer_1)
        Me.Controls.Add(Me._lblInfo2_0)
        Me.Controls.Add(Me._lblUseTimer_0)
        Me.Controls.Add(Me.lblInfo1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetUseTimer"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Set Break Timer Interval"
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
