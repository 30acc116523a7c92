<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSelectRAMB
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
	Public WithEvents hscTransparency As System.Windows.Forms.HScrollBar
	Public WithEvents _chkfunc_23 As System.Windows.Forms.CheckBox
	Public WithEvents _chkfunc_18 As System.Windows.Forms.CheckBox
	Public WithEvents _chkfunc_19 As System.Windows.Forms.CheckBox
	Public WithEvents _chkfunc_21 As System.Windows.Forms.CheckBox
	Public WithEvents _chkfunc_16 As System.Windows.Forms.CheckBox
	Public WithEvents _chkfunc_17 As System.Windows.Forms.CheckBox
	Public WithEvents _chkfunc_20 As System.Windows.Forms.CheckBox
	Public WithEvents _chkfunc_22 As System.Windows.Forms.CheckBox
	Public WithEvents _chkfunc_9 As System.Windows.Forms.CheckBox
	Public WithEvents _chkfunc_10 As System.Windows.Forms.CheckBox
	Public WithEvents _chkfunc_11 As System.Windows.Forms.CheckBox
	Public WithEvents _chkfunc_8 As System.Windows.Forms.CheckBox
	Public WithEvents _chkfunc_7 As System.Windows.Forms.CheckBox
	Public WithEvents _chkfunc_6 As System.Windows.Forms.CheckBox
	Public WithEvents _chkfunc_2 As System.Windows.Forms.CheckBox
	Public WithEvents _chkfunc_3 As System.Windows.Forms.CheckBox
	Public WithEvents _chkfunc_5 As System.Windows.Forms.CheckBox
	Public WithEvents _chkfunc_4 As System.Windows.Forms.CheckBox
	Public WithEvents _chkfunc_0 As System.Windows.Forms.CheckBox
	Public WithEvents _chkfunc_1 As System.Windows.Forms.CheckBox
	Public WithEvents _chkfunc_12 As System.Windows.Forms.CheckBox
	Public WithEvents _chkfunc_13 As System.Windows.Forms.CheckBox
	Public WithEvents _chkfunc_14 As System.Windows.Forms.CheckBox
	Public WithEvents _chkfunc_15 As System.Windows.Forms.CheckBox
	Public WithEvents Cancel As System.Windows.Forms.Button
	Public WithEvents OK As System.Windows.Forms.Button
	Public WithEvents lblTransparent As System.Windows.Forms.Label
	Public WithEvents lblOpaque As System.Windows.Forms.Label
	Public WithEvents Image1 As System.Windows.Forms.PictureBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectRAMB))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.hscTransparency = New System.Windows.Forms.HScrollBar()
        Me._chkfunc_23 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_18 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_19 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_21 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_16 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_17 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_20 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_22 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_9 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_10 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_11 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_8 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_7 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_6 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_2 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_3 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_5 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_4 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_0 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_1 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_12 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_13 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_14 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_15 = New System.Windows.Forms.CheckBox()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.OK = New System.Windows.Forms.Button()
        Me.lblTransparent = New System.Windows.Forms.Label()
        Me.lblOpaque = New System.Windows.Forms.Label()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'hscTransparency
        '
        Me.hscTransparency.Cursor = System.Windows.Forms.Cursors.Default
        Me.hscTransparency.LargeChange = 30
        Me.hscTransparency.Location = New System.Drawing.Point(40, 232)
        Me.hscTransparency.Maximum = 284
        Me.hscTransparency.Minimum = 30
        Me.hscTransparency.Name = "hscTransparency"
        Me.hscTransparency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.hscTransparency.Size = New System.Drawing.Size(329, 17)
        Me.hscTransparency.TabIndex = 26
        Me.hscTransparency.TabStop = True
        Me.hscTransparency.Value = 255
        '
        '_chkfunc_23
        '
        Me._chkfunc_23.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_23.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_23.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_23.Enabled = False
        Me._chkfunc_23.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_23.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_23.Image = CType(resources.GetObject("_chkfunc_23.Image"), System.Drawing.Image)
        Me._chkfunc_23.Location = New System.Drawing.Point(72, 152)
        Me._chkfunc_23.Name = "_chkfunc_23"
        Me._chkfunc_23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_23.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_23.TabIndex = 25
        Me._chkfunc_23.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_23.UseVisualStyleBackColor = False
        '
        '_chkfunc_18
        '
        Me._chkfunc_18.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_18.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_18.Enabled = False
        Me._chkfunc_18.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_18.Location = New System.Drawing.Point(280, 152)
        Me._chkfunc_18.Name = "_chkfunc_18"
        Me._chkfunc_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_18.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_18.TabIndex = 24
        Me._chkfunc_18.Text = "?"
        Me._chkfunc_18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._chkfunc_18.UseVisualStyleBackColor = False
        '
        '_chkfunc_19
        '
        Me._chkfunc_19.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_19.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_19.Enabled = False
        Me._chkfunc_19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_19.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_19.Image = CType(resources.GetObject("_chkfunc_19.Image"), System.Drawing.Image)
        Me._chkfunc_19.Location = New System.Drawing.Point(216, 152)
        Me._chkfunc_19.Name = "_chkfunc_19"
        Me._chkfunc_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_19.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_19.TabIndex = 23
        Me._chkfunc_19.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_19.UseVisualStyleBackColor = False
        '
        '_chkfunc_21
        '
        Me._chkfunc_21.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_21.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_21.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_21.Enabled = False
        Me._chkfunc_21.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_21.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_21.Image = CType(resources.GetObject("_chkfunc_21.Image"), System.Drawing.Image)
        Me._chkfunc_21.Location = New System.Drawing.Point(344, 152)
        Me._chkfunc_21.Name = "_chkfunc_21"
        Me._chkfunc_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_21.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_21.TabIndex = 22
        Me._chkfunc_21.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_21.UseVisualStyleBackColor = False
        '
        '_chkfunc_16
        '
        Me._chkfunc_16.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_16.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_16.Enabled = False
        Me._chkfunc_16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_16.Image = CType(resources.GetObject("_chkfunc_16.Image"), System.Drawing.Image)
        Me._chkfunc_16.Location = New System.Drawing.Point(280, 104)
        Me._chkfunc_16.Name = "_chkfunc_16"
        Me._chkfunc_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_16.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_16.TabIndex = 21
        Me._chkfunc_16.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_16.UseVisualStyleBackColor = False
        '
        '_chkfunc_17
        '
        Me._chkfunc_17.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_17.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_17.Enabled = False
        Me._chkfunc_17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._chkfunc_17.Image = CType(resources.GetObject("_chkfunc_17.Image"), System.Drawing.Image)
        Me._chkfunc_17.Location = New System.Drawing.Point(216, 104)
        Me._chkfunc_17.Name = "_chkfunc_17"
        Me._chkfunc_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_17.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_17.TabIndex = 20
        Me._chkfunc_17.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_17.UseVisualStyleBackColor = False
        '
        '_chkfunc_20
        '
        Me._chkfunc_20.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_20.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_20.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_20.Enabled = False
        Me._chkfunc_20.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_20.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_20.Image = CType(resources.GetObject("_chkfunc_20.Image"), System.Drawing.Image)
        Me._chkfunc_20.Location = New System.Drawing.Point(344, 104)
        Me._chkfunc_20.Name = "_chkfunc_20"
        Me._chkfunc_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_20.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_20.TabIndex = 19
        Me._chkfunc_20.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_20.UseVisualStyleBackColor = False
        '
        '_chkfunc_22
        '
        Me._chkfunc_22.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_22.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_22.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_22.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_22.Image = CType(resources.GetObject("_chkfunc_22.Image"), System.Drawing.Image)
        Me._chkfunc_22.Location = New System.Drawing.Point(136, 152)
        Me._chkfunc_22.Name = "_chkfunc_22"
        Me._chkfunc_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_22.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_22.TabIndex = 18
        Me._chkfunc_22.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_22.UseVisualStyleBackColor = False
        '
        '_chkfunc_9
        '
        Me._chkfunc_9.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_9.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_9.Image = CType(resources.GetObject("_chkfunc_9.Image"), System.Drawing.Image)
        Me._chkfunc_9.Location = New System.Drawing.Point(344, 56)
        Me._chkfunc_9.Name = "_chkfunc_9"
        Me._chkfunc_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_9.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_9.TabIndex = 17
        Me._chkfunc_9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_9.UseVisualStyleBackColor = False
        '
        '_chkfunc_10
        '
        Me._chkfunc_10.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_10.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_10.Image = CType(resources.GetObject("_chkfunc_10.Image"), System.Drawing.Image)
        Me._chkfunc_10.Location = New System.Drawing.Point(280, 56)
        Me._chkfunc_10.Name = "_chkfunc_10"
        Me._chkfunc_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_10.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_10.TabIndex = 16
        Me._chkfunc_10.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_10.UseVisualStyleBackColor = False
        '
        '_chkfunc_11
        '
        Me._chkfunc_11.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_11.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_11.Image = CType(resources.GetObject("_chkfunc_11.Image"), System.Drawing.Image)
        Me._chkfunc_11.Location = New System.Drawing.Point(216, 56)
        Me._chkfunc_11.Name = "_chkfunc_11"
        Me._chkfunc_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_11.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_11.TabIndex = 15
        Me._chkfunc_11.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_11.UseVisualStyleBackColor = False
        '
        '_chkfunc_8
        '
        Me._chkfunc_8.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_8.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_8.Image = CType(resources.GetObject("_chkfunc_8.Image"), System.Drawing.Image)
        Me._chkfunc_8.Location = New System.Drawing.Point(344, 8)
        Me._chkfunc_8.Name = "_chkfunc_8"
        Me._chkfunc_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_8.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_8.TabIndex = 14
        Me._chkfunc_8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_8.UseVisualStyleBackColor = False
        '
        '_chkfunc_7
        '
        Me._chkfunc_7.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_7.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_7.Image = CType(resources.GetObject("_chkfunc_7.Image"), System.Drawing.Image)
        Me._chkfunc_7.Location = New System.Drawing.Point(280, 8)
        Me._chkfunc_7.Name = "_chkfunc_7"
        Me._chkfunc_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_7.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_7.TabIndex = 13
        Me._chkfunc_7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_7.UseVisualStyleBackColor = False
        '
        '_chkfunc_6
        '
        Me._chkfunc_6.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_6.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_6.Image = CType(resources.GetObject("_chkfunc_6.Image"), System.Drawing.Image)
        Me._chkfunc_6.Location = New System.Drawing.Point(216, 8)
        Me._chkfunc_6.Name = "_chkfunc_6"
        Me._chkfunc_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_6.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_6.TabIndex = 12
        Me._chkfunc_6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_6.UseVisualStyleBackColor = False
        '
        '_chkfunc_2
        '
        Me._chkfunc_2.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_2.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_2.ForeColor = System.Drawing.SystemColors.Control
        Me._chkfunc_2.Image = CType(resources.GetObject("_chkfunc_2.Image"), System.Drawing.Image)
        Me._chkfunc_2.Location = New System.Drawing.Point(136, 56)
        Me._chkfunc_2.Name = "_chkfunc_2"
        Me._chkfunc_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_2.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_2.TabIndex = 11
        Me._chkfunc_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_2.UseVisualStyleBackColor = False
        '
        '_chkfunc_3
        '
        Me._chkfunc_3.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_3.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_3.ForeColor = System.Drawing.SystemColors.ControlDark
        Me._chkfunc_3.Image = CType(resources.GetObject("_chkfunc_3.Image"), System.Drawing.Image)
        Me._chkfunc_3.Location = New System.Drawing.Point(72, 104)
        Me._chkfunc_3.Name = "_chkfunc_3"
        Me._chkfunc_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_3.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_3.TabIndex = 10
        Me._chkfunc_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_3.UseVisualStyleBackColor = False
        '
        '_chkfunc_5
        '
        Me._chkfunc_5.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_5.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_5.Image = CType(resources.GetObject("_chkfunc_5.Image"), System.Drawing.Image)
        Me._chkfunc_5.Location = New System.Drawing.Point(8, 152)
        Me._chkfunc_5.Name = "_chkfunc_5"
        Me._chkfunc_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_5.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_5.TabIndex = 9
        Me._chkfunc_5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_5.UseVisualStyleBackColor = False
        '
        '_chkfunc_4
        '
        Me._chkfunc_4.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_4.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_4.Image = CType(resources.GetObject("_chkfunc_4.Image"), System.Drawing.Image)
        Me._chkfunc_4.Location = New System.Drawing.Point(136, 104)
        Me._chkfunc_4.Name = "_chkfunc_4"
        Me._chkfunc_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_4.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_4.TabIndex = 8
        Me._chkfunc_4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_4.UseVisualStyleBackColor = False
        '
        '_chkfunc_0
        '
        Me._chkfunc_0.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_0.ForeColor = System.Drawing.SystemColors.Control
        Me._chkfunc_0.Image = CType(resources.GetObject("_chkfunc_0.Image"), System.Drawing.Image)
        Me._chkfunc_0.Location = New System.Drawing.Point(8, 56)
        Me._chkfunc_0.Name = "_chkfunc_0"
        Me._chkfunc_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_0.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_0.TabIndex = 7
        Me._chkfunc_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_0.UseVisualStyleBackColor = False
        '
        '_chkfunc_1
        '
        Me._chkfunc_1.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_1.ForeColor = System.Drawing.SystemColors.Control
        Me._chkfunc_1.Image = CType(resources.GetObject("_chkfunc_1.Image"), System.Drawing.Image)
        Me._chkfunc_1.Location = New System.Drawing.Point(72, 56)
        Me._chkfunc_1.Name = "_chkfunc_1"
        Me._chkfunc_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_1.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_1.TabIndex = 6
        Me._chkfunc_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_1.UseVisualStyleBackColor = False
        '
        '_chkfunc_12
        '
        Me._chkfunc_12.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_12.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_12.ForeColor = System.Drawing.SystemColors.Control
        Me._chkfunc_12.Image = CType(resources.GetObject("_chkfunc_12.Image"), System.Drawing.Image)
        Me._chkfunc_12.Location = New System.Drawing.Point(8, 8)
        Me._chkfunc_12.Name = "_chkfunc_12"
        Me._chkfunc_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_12.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_12.TabIndex = 5
        Me._chkfunc_12.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_12.UseVisualStyleBackColor = False
        '
        '_chkfunc_13
        '
        Me._chkfunc_13.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_13.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_13.ForeColor = System.Drawing.SystemColors.Control
        Me._chkfunc_13.Image = CType(resources.GetObject("_chkfunc_13.Image"), System.Drawing.Image)
        Me._chkfunc_13.Location = New System.Drawing.Point(136, 8)
        Me._chkfunc_13.Name = "_chkfunc_13"
        Me._chkfunc_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_13.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_13.TabIndex = 4
        Me._chkfunc_13.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_13.UseVisualStyleBackColor = False
        '
        '_chkfunc_14
        '
        Me._chkfunc_14.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_14.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_14.ForeColor = System.Drawing.SystemColors.Control
        Me._chkfunc_14.Image = CType(resources.GetObject("_chkfunc_14.Image"), System.Drawing.Image)
        Me._chkfunc_14.Location = New System.Drawing.Point(8, 104)
        Me._chkfunc_14.Name = "_chkfunc_14"
        Me._chkfunc_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_14.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_14.TabIndex = 3
        Me._chkfunc_14.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_14.UseVisualStyleBackColor = False
        '
        '_chkfunc_15
        '
        Me._chkfunc_15.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_15.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_15.ForeColor = System.Drawing.SystemColors.Control
        Me._chkfunc_15.Image = CType(resources.GetObject("_chkfunc_15.Image"), System.Drawing.Image)
        Me._chkfunc_15.Location = New System.Drawing.Point(72, 8)
        Me._chkfunc_15.Name = "_chkfunc_15"
        Me._chkfunc_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_15.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_15.TabIndex = 2
        Me._chkfunc_15.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_15.UseVisualStyleBackColor = False
        '
        'Cancel
        '
        Me.Cancel.BackColor = System.Drawing.SystemColors.Control
        Me.Cancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cancel.Location = New System.Drawing.Point(216, 256)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cancel.Size = New System.Drawing.Size(89, 41)
        Me.Cancel.TabIndex = 1
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = False
        '
        'OK
        '
        Me.OK.BackColor = System.Drawing.SystemColors.Control
        Me.OK.Cursor = System.Windows.Forms.Cursors.Default
        Me.OK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OK.Location = New System.Drawing.Point(112, 256)
        Me.OK.Name = "OK"
        Me.OK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OK.Size = New System.Drawing.Size(89, 41)
        Me.OK.TabIndex = 0
        Me.OK.Text = "OK"
        Me.OK.UseVisualStyleBackColor = False
        '
        'lblTransparent
        '
        Me.lblTransparent.BackColor = System.Drawing.SystemColors.Control
        Me.lblTransparent.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTransparent.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTransparent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTransparent.Location = New System.Drawing.Point(40, 208)
        Me.lblTransparent.Name = "lblTransparent"
        Me.lblTransparent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTransparent.Size = New System.Drawing.Size(161, 25)
        Me.lblTransparent.TabIndex = 28
        Me.lblTransparent.Text = "Transparent"
        '
        'lblOpaque
        '
        Me.lblOpaque.BackColor = System.Drawing.SystemColors.Control
        Me.lblOpaque.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOpaque.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOpaque.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOpaque.Location = New System.Drawing.Point(208, 208)
        Me.lblOpaque.Name = "lblOpaque"
        Me.lblOpaque.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOpaque.Size = New System.Drawing.Size(161, 25)
        Me.lblOpaque.TabIndex = 27
        Me.lblOpaque.Text = "Opaque"
        Me.lblOpaque.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Image1
        '
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(16, 264)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(32, 32)
        Me.Image1.TabIndex = 29
        Me.Image1.TabStop = False
        '
        'frmSelectRAMB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(412, 305)
        Me.Controls.Add(Me.hscTransparency)
        Me.Controls.Add(Me._chkfunc_23)
        Me.Controls.Add(Me._chkfunc_18)
        Me.Controls.Add(Me._chkfunc_19)
        Me.Controls.Add(Me._chkfunc_21)
        Me.Controls.Add(Me._chkfunc_16)
        Me.Controls.Add(Me._chkfunc_17)
        Me.Controls.Add(Me._chkfunc_20)
        Me.Controls.Add(Me._chkfunc_22)
        Me.Controls.Add(Me._chkfunc_9)
        Me.Controls.Add(Me._chkfunc_10)
        Me.Controls.Add(Me._chkfunc_11)
        Me.Controls.Add(Me._chkfunc_8)
        Me.Controls.Add(Me._chkfunc_7)
        Me.Controls.Add(Me._chkfunc_6)
        Me.Controls.Add(Me._chkfunc_2)
        Me.Controls.Add(Me._chkfunc_3)
        Me.Controls.Add(Me._chkfunc_5)
        Me.Controls.Add(Me._chkfunc_4)
        Me.Controls.Add(Me._chkfunc_0)
        Me.Controls.Add(Me._chkfunc_1)
        Me.Controls.Add(Me._chkfunc_12)
        Me.Controls.Add(Me._chkfunc_13)
        Me.Controls.Add(Me._chkfunc_14)
        Me.Controls.Add(Me._chkfunc_15)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.lblTransparent)
        Me.Controls.Add(Me.lblOpaque)
        Me.Controls.Add(Me.Image1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelectRAMB"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Select and Position Remote Automouse Areas"
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
