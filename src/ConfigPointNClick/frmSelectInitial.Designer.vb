<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectInitial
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
	Public WithEvents _chkfunc_9 As System.Windows.Forms.CheckBox
	Public WithEvents _chkfunc_8 As System.Windows.Forms.CheckBox
	Public WithEvents _chkfunc_7 As System.Windows.Forms.CheckBox
	Public WithEvents _chkfunc_6 As System.Windows.Forms.CheckBox
	Public WithEvents _chkfunc_5 As System.Windows.Forms.CheckBox
	Public WithEvents _chkfunc_4 As System.Windows.Forms.CheckBox
	Public WithEvents _chkfunc_3 As System.Windows.Forms.CheckBox
	Public WithEvents _chkfunc_2 As System.Windows.Forms.CheckBox
	Public WithEvents _chkfunc_1 As System.Windows.Forms.CheckBox
	Public WithEvents _chkfunc_0 As System.Windows.Forms.CheckBox
	Public WithEvents _chkOpt_2 As System.Windows.Forms.CheckBox
	Public WithEvents _chkOpt_0 As System.Windows.Forms.CheckBox
	Public WithEvents _chkOpt_1 As System.Windows.Forms.CheckBox
	Public WithEvents _chkShift_0 As System.Windows.Forms.CheckBox
	Public WithEvents _chkShift_1 As System.Windows.Forms.CheckBox
	Public WithEvents _chkShift_2 As System.Windows.Forms.CheckBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents Image1 As System.Windows.Forms.PictureBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectInitial))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._chkfunc_9 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_8 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_7 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_6 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_5 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_4 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_3 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_2 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_1 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_0 = New System.Windows.Forms.CheckBox()
        Me._chkOpt_2 = New System.Windows.Forms.CheckBox()
        Me._chkOpt_0 = New System.Windows.Forms.CheckBox()
        Me._chkOpt_1 = New System.Windows.Forms.CheckBox()
        Me._chkShift_0 = New System.Windows.Forms.CheckBox()
        Me._chkShift_1 = New System.Windows.Forms.CheckBox()
        Me._chkShift_2 = New System.Windows.Forms.CheckBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_chkfunc_9
        '
        Me._chkfunc_9.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_9.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_9.Image = CType(resources.GetObject("_chkfunc_9.Image"), System.Drawing.Image)
        Me._chkfunc_9.Location = New System.Drawing.Point(8, 152)
        Me._chkfunc_9.Name = "_chkfunc_9"
        Me._chkfunc_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_9.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_9.TabIndex = 17
        Me._chkfunc_9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_9.UseVisualStyleBackColor = False
        '
        '_chkfunc_8
        '
        Me._chkfunc_8.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_8.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_8.Image = CType(resources.GetObject("_chkfunc_8.Image"), System.Drawing.Image)
        Me._chkfunc_8.Location = New System.Drawing.Point(136, 104)
        Me._chkfunc_8.Name = "_chkfunc_8"
        Me._chkfunc_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_8.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_8.TabIndex = 16
        Me._chkfunc_8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_8.UseVisualStyleBackColor = False
        '
        '_chkfunc_7
        '
        Me._chkfunc_7.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_7.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_7.Image = CType(resources.GetObject("_chkfunc_7.Image"), System.Drawing.Image)
        Me._chkfunc_7.Location = New System.Drawing.Point(72, 104)
        Me._chkfunc_7.Name = "_chkfunc_7"
        Me._chkfunc_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_7.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_7.TabIndex = 15
        Me._chkfunc_7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_7.UseVisualStyleBackColor = False
        '
        '_chkfunc_6
        '
        Me._chkfunc_6.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_6.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_6.Image = CType(resources.GetObject("_chkfunc_6.Image"), System.Drawing.Image)
        Me._chkfunc_6.Location = New System.Drawing.Point(8, 104)
        Me._chkfunc_6.Name = "_chkfunc_6"
        Me._chkfunc_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_6.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_6.TabIndex = 14
        Me._chkfunc_6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_6.UseVisualStyleBackColor = False
        '
        '_chkfunc_5
        '
        Me._chkfunc_5.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_5.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_5.Image = CType(resources.GetObject("_chkfunc_5.Image"), System.Drawing.Image)
        Me._chkfunc_5.Location = New System.Drawing.Point(136, 56)
        Me._chkfunc_5.Name = "_chkfunc_5"
        Me._chkfunc_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_5.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_5.TabIndex = 13
        Me._chkfunc_5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_5.UseVisualStyleBackColor = False
        '
        '_chkfunc_4
        '
        Me._chkfunc_4.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_4.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_4.Image = CType(resources.GetObject("_chkfunc_4.Image"), System.Drawing.Image)
        Me._chkfunc_4.Location = New System.Drawing.Point(72, 56)
        Me._chkfunc_4.Name = "_chkfunc_4"
        Me._chkfunc_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_4.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_4.TabIndex = 12
        Me._chkfunc_4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_4.UseVisualStyleBackColor = False
        '
        '_chkfunc_3
        '
        Me._chkfunc_3.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_3.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_3.Image = CType(resources.GetObject("_chkfunc_3.Image"), System.Drawing.Image)
        Me._chkfunc_3.Location = New System.Drawing.Point(8, 56)
        Me._chkfunc_3.Name = "_chkfunc_3"
        Me._chkfunc_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_3.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_3.TabIndex = 11
        Me._chkfunc_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_3.UseVisualStyleBackColor = False
        '
        '_chkfunc_2
        '
        Me._chkfunc_2.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_2.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_2.Image = CType(resources.GetObject("_chkfunc_2.Image"), System.Drawing.Image)
        Me._chkfunc_2.Location = New System.Drawing.Point(136, 8)
        Me._chkfunc_2.Name = "_chkfunc_2"
        Me._chkfunc_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_2.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_2.TabIndex = 10
        Me._chkfunc_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_2.UseVisualStyleBackColor = False
        '
        '_chkfunc_1
        '
        Me._chkfunc_1.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_1.Image = CType(resources.GetObject("_chkfunc_1.Image"), System.Drawing.Image)
        Me._chkfunc_1.Location = New System.Drawing.Point(72, 8)
        Me._chkfunc_1.Name = "_chkfunc_1"
        Me._chkfunc_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_1.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_1.TabIndex = 9
        Me._chkfunc_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_1.UseVisualStyleBackColor = False
        '
        '_chkfunc_0
        '
        Me._chkfunc_0.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_0.Image = CType(resources.GetObject("_chkfunc_0.Image"), System.Drawing.Image)
        Me._chkfunc_0.Location = New System.Drawing.Point(8, 8)
        Me._chkfunc_0.Name = "_chkfunc_0"
        Me._chkfunc_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_0.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_0.TabIndex = 8
        Me._chkfunc_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_0.UseVisualStyleBackColor = False
        '
        '_chkOpt_2
        '
        Me._chkOpt_2.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkOpt_2.BackColor = System.Drawing.SystemColors.Control
        Me._chkOpt_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOpt_2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOpt_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkOpt_2.Image = CType(resources.GetObject("_chkOpt_2.Image"), System.Drawing.Image)
        Me._chkOpt_2.Location = New System.Drawing.Point(336, 8)
        Me._chkOpt_2.Name = "_chkOpt_2"
        Me._chkOpt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOpt_2.Size = New System.Drawing.Size(61, 40)
        Me._chkOpt_2.TabIndex = 7
        Me._chkOpt_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkOpt_2.UseVisualStyleBackColor = False
        '
        '_chkOpt_0
        '
        Me._chkOpt_0.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkOpt_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkOpt_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOpt_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOpt_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkOpt_0.Image = CType(resources.GetObject("_chkOpt_0.Image"), System.Drawing.Image)
        Me._chkOpt_0.Location = New System.Drawing.Point(272, 8)
        Me._chkOpt_0.Name = "_chkOpt_0"
        Me._chkOpt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOpt_0.Size = New System.Drawing.Size(61, 40)
        Me._chkOpt_0.TabIndex = 6
        Me._chkOpt_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkOpt_0.UseVisualStyleBackColor = False
        '
        '_chkOpt_1
        '
        Me._chkOpt_1.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkOpt_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkOpt_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOpt_1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOpt_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkOpt_1.Image = CType(resources.GetObject("_chkOpt_1.Image"), System.Drawing.Image)
        Me._chkOpt_1.Location = New System.Drawing.Point(208, 8)
        Me._chkOpt_1.Name = "_chkOpt_1"
        Me._chkOpt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOpt_1.Size = New System.Drawing.Size(61, 40)
        Me._chkOpt_1.TabIndex = 5
        Me._chkOpt_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkOpt_1.UseVisualStyleBackColor = False
        '
        '_chkShift_0
        '
        Me._chkShift_0.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkShift_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkShift_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkShift_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkShift_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkShift_0.Image = CType(resources.GetObject("_chkShift_0.Image"), System.Drawing.Image)
        Me._chkShift_0.Location = New System.Drawing.Point(208, 56)
        Me._chkShift_0.Name = "_chkShift_0"
        Me._chkShift_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkShift_0.Size = New System.Drawing.Size(61, 40)
        Me._chkShift_0.TabIndex = 4
        Me._chkShift_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkShift_0.UseVisualStyleBackColor = False
        '
        '_chkShift_1
        '
        Me._chkShift_1.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkShift_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkShift_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkShift_1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkShift_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkShift_1.Image = CType(resources.GetObject("_chkShift_1.Image"), System.Drawing.Image)
        Me._chkShift_1.Location = New System.Drawing.Point(272, 56)
        Me._chkShift_1.Name = "_chkShift_1"
        Me._chkShift_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkShift_1.Size = New System.Drawing.Size(61, 40)
        Me._chkShift_1.TabIndex = 3
        Me._chkShift_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkShift_1.UseVisualStyleBackColor = False
        '
        '_chkShift_2
        '
        Me._chkShift_2.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkShift_2.BackColor = System.Drawing.SystemColors.Control
        Me._chkShift_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkShift_2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkShift_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkShift_2.Image = CType(resources.GetObject("_chkShift_2.Image"), System.Drawing.Image)
        Me._chkShift_2.Location = New System.Drawing.Point(336, 56)
        Me._chkShift_2.Name = "_chkShift_2"
        Me._chkShift_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkShift_2.Size = New System.Drawing.Size(61, 40)
        Me._chkShift_2.TabIndex = 2
        Me._chkShift_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkShift_2.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(104, 208)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 33)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(232, 208)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
        Me.cmdCancel.TabIndex = 0
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'Image1
        '
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(16, 208)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(32, 32)
        Me.Image1.TabIndex = 18
        Me.Image1.TabStop = False
        '
        'frmSelectInitial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(403, 248)
        Me.Controls.Add(Me._chkfunc_9)
        Me.Controls.Add(Me._chkfunc_8)
        Me.Controls.Add(Me._chkfunc_7)
        Me.Controls.Add(Me._chkfunc_6)
        Me.Controls.Add(Me._chkfunc_5)
        Me.Controls.Add(Me._chkfunc_4)
        Me.Controls.Add(Me._chkfunc_3)
        Me.Controls.Add(Me._chkfunc_2)
        Me.Controls.Add(Me._chkfunc_1)
        Me.Controls.Add(Me._chkfunc_0)
        Me.Controls.Add(Me._chkOpt_2)
        Me.Controls.Add(Me._chkOpt_0)
        Me.Controls.Add(Me._chkOpt_1)
        Me.Controls.Add(Me._chkShift_0)
        Me.Controls.Add(Me._chkShift_1)
        Me.Controls.Add(Me._chkShift_2)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.Image1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelectInitial"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Initial Automouse Setting"
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
