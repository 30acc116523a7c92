<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectFunctions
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
    Public WithEvents _chkfunc_25 As System.Windows.Forms.CheckBox
    Public WithEvents _chkfunc_24 As System.Windows.Forms.CheckBox
    Public WithEvents _chkfunc_23 As System.Windows.Forms.CheckBox
    Public WithEvents _chkfunc_22 As System.Windows.Forms.CheckBox
    Public WithEvents _chkfunc_21 As System.Windows.Forms.CheckBox
    Public WithEvents _chkfunc_20 As System.Windows.Forms.CheckBox
    Public WithEvents _chkfunc_19 As System.Windows.Forms.CheckBox
    Public WithEvents _chkfunc_18 As System.Windows.Forms.CheckBox
    Public WithEvents _chkfunc_17 As System.Windows.Forms.CheckBox
    Public WithEvents _chkfunc_16 As System.Windows.Forms.CheckBox
    Public WithEvents _chkfunc_15 As System.Windows.Forms.CheckBox
    Public WithEvents _chkfunc_14 As System.Windows.Forms.CheckBox
    Public WithEvents _chkfunc_13 As System.Windows.Forms.CheckBox
    Public WithEvents _chkfunc_12 As System.Windows.Forms.CheckBox
    Public WithEvents _chkfunc_1 As System.Windows.Forms.CheckBox
    Public WithEvents _chkfunc_0 As System.Windows.Forms.CheckBox
    Public WithEvents Apply As System.Windows.Forms.Button
    Public WithEvents _chkfunc_6 As System.Windows.Forms.CheckBox
    Public WithEvents _chkfunc_7 As System.Windows.Forms.CheckBox
    Public WithEvents _chkfunc_8 As System.Windows.Forms.CheckBox
    Public WithEvents _chkfunc_9 As System.Windows.Forms.CheckBox
    Public WithEvents _chkfunc_10 As System.Windows.Forms.CheckBox
    Public WithEvents _chkfunc_11 As System.Windows.Forms.CheckBox
    Public WithEvents _chkfunc_4 As System.Windows.Forms.CheckBox
    Public WithEvents _chkfunc_5 As System.Windows.Forms.CheckBox
    Public WithEvents _chkfunc_3 As System.Windows.Forms.CheckBox
    Public WithEvents _chkfunc_2 As System.Windows.Forms.CheckBox
    Public WithEvents Cancel As System.Windows.Forms.Button
    Public WithEvents OK As System.Windows.Forms.Button
    Public WithEvents Image1 As System.Windows.Forms.PictureBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectFunctions))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._chkfunc_25 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_24 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_23 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_22 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_21 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_20 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_19 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_18 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_17 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_16 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_15 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_14 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_13 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_12 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_1 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_0 = New System.Windows.Forms.CheckBox()
        Me.Apply = New System.Windows.Forms.Button()
        Me._chkfunc_6 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_7 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_8 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_9 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_10 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_11 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_4 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_5 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_3 = New System.Windows.Forms.CheckBox()
        Me._chkfunc_2 = New System.Windows.Forms.CheckBox()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.OK = New System.Windows.Forms.Button()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_chkfunc_25
        '
        Me._chkfunc_25.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_25.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_25.Checked = True
        Me._chkfunc_25.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkfunc_25.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_25.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_25.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_25.Image = CType(resources.GetObject("_chkfunc_25.Image"), System.Drawing.Image)
        Me._chkfunc_25.Location = New System.Drawing.Point(136, 168)
        Me._chkfunc_25.Name = "_chkfunc_25"
        Me._chkfunc_25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_25.Size = New System.Drawing.Size(61, 32)
        Me._chkfunc_25.TabIndex = 28
        Me._chkfunc_25.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_25.UseVisualStyleBackColor = False
        '
        '_chkfunc_24
        '
        Me._chkfunc_24.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_24.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_24.Checked = True
        Me._chkfunc_24.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkfunc_24.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_24.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_24.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_24.Image = CType(resources.GetObject("_chkfunc_24.Image"), System.Drawing.Image)
        Me._chkfunc_24.Location = New System.Drawing.Point(344, 168)
        Me._chkfunc_24.Name = "_chkfunc_24"
        Me._chkfunc_24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_24.Size = New System.Drawing.Size(61, 32)
        Me._chkfunc_24.TabIndex = 27
        Me._chkfunc_24.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_24.UseVisualStyleBackColor = False
        '
        '_chkfunc_23
        '
        Me._chkfunc_23.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_23.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_23.Checked = True
        Me._chkfunc_23.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkfunc_23.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_23.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_23.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_23.Image = CType(resources.GetObject("_chkfunc_23.Image"), System.Drawing.Image)
        Me._chkfunc_23.Location = New System.Drawing.Point(216, 168)
        Me._chkfunc_23.Name = "_chkfunc_23"
        Me._chkfunc_23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_23.Size = New System.Drawing.Size(61, 32)
        Me._chkfunc_23.TabIndex = 26
        Me._chkfunc_23.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_23.UseVisualStyleBackColor = False
        '
        '_chkfunc_22
        '
        Me._chkfunc_22.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_22.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_22.Checked = True
        Me._chkfunc_22.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkfunc_22.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_22.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_22.Image = CType(resources.GetObject("_chkfunc_22.Image"), System.Drawing.Image)
        Me._chkfunc_22.Location = New System.Drawing.Point(280, 168)
        Me._chkfunc_22.Name = "_chkfunc_22"
        Me._chkfunc_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_22.Size = New System.Drawing.Size(61, 32)
        Me._chkfunc_22.TabIndex = 25
        Me._chkfunc_22.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_22.UseVisualStyleBackColor = False
        '
        '_chkfunc_21
        '
        Me._chkfunc_21.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_21.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_21.Checked = True
        Me._chkfunc_21.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkfunc_21.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_21.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_21.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_21.Image = CType(resources.GetObject("_chkfunc_21.Image"), System.Drawing.Image)
        Me._chkfunc_21.Location = New System.Drawing.Point(344, 128)
        Me._chkfunc_21.Name = "_chkfunc_21"
        Me._chkfunc_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_21.Size = New System.Drawing.Size(61, 32)
        Me._chkfunc_21.TabIndex = 24
        Me._chkfunc_21.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_21.UseVisualStyleBackColor = False
        '
        '_chkfunc_20
        '
        Me._chkfunc_20.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_20.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_20.Checked = True
        Me._chkfunc_20.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkfunc_20.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_20.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_20.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_20.Image = CType(resources.GetObject("_chkfunc_20.Image"), System.Drawing.Image)
        Me._chkfunc_20.Location = New System.Drawing.Point(344, 88)
        Me._chkfunc_20.Name = "_chkfunc_20"
        Me._chkfunc_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_20.Size = New System.Drawing.Size(61, 32)
        Me._chkfunc_20.TabIndex = 23
        Me._chkfunc_20.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_20.UseVisualStyleBackColor = False
        '
        '_chkfunc_19
        '
        Me._chkfunc_19.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_19.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_19.Checked = True
        Me._chkfunc_19.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkfunc_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_19.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_19.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_19.Image = CType(resources.GetObject("_chkfunc_19.Image"), System.Drawing.Image)
        Me._chkfunc_19.Location = New System.Drawing.Point(216, 128)
        Me._chkfunc_19.Name = "_chkfunc_19"
        Me._chkfunc_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_19.Size = New System.Drawing.Size(61, 32)
        Me._chkfunc_19.TabIndex = 22
        Me._chkfunc_19.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_19.UseVisualStyleBackColor = False
        '
        '_chkfunc_18
        '
        Me._chkfunc_18.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_18.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_18.Checked = True
        Me._chkfunc_18.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkfunc_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_18.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_18.Location = New System.Drawing.Point(280, 128)
        Me._chkfunc_18.Name = "_chkfunc_18"
        Me._chkfunc_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_18.Size = New System.Drawing.Size(61, 32)
        Me._chkfunc_18.TabIndex = 21
        Me._chkfunc_18.Text = "?"
        Me._chkfunc_18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._chkfunc_18.UseVisualStyleBackColor = False
        '
        '_chkfunc_17
        '
        Me._chkfunc_17.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_17.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_17.Checked = True
        Me._chkfunc_17.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkfunc_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_17.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._chkfunc_17.Image = CType(resources.GetObject("_chkfunc_17.Image"), System.Drawing.Image)
        Me._chkfunc_17.Location = New System.Drawing.Point(216, 88)
        Me._chkfunc_17.Name = "_chkfunc_17"
        Me._chkfunc_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_17.Size = New System.Drawing.Size(61, 32)
        Me._chkfunc_17.TabIndex = 20
        Me._chkfunc_17.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_17.UseVisualStyleBackColor = False
        '
        '_chkfunc_16
        '
        Me._chkfunc_16.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_16.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_16.Checked = True
        Me._chkfunc_16.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkfunc_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_16.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_16.Image = CType(resources.GetObject("_chkfunc_16.Image"), System.Drawing.Image)
        Me._chkfunc_16.Location = New System.Drawing.Point(280, 88)
        Me._chkfunc_16.Name = "_chkfunc_16"
        Me._chkfunc_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_16.Size = New System.Drawing.Size(61, 32)
        Me._chkfunc_16.TabIndex = 19
        Me._chkfunc_16.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_16.UseVisualStyleBackColor = False
        '
        '_chkfunc_15
        '
        Me._chkfunc_15.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_15.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_15.Checked = True
        Me._chkfunc_15.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkfunc_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_15.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_15.ForeColor = System.Drawing.SystemColors.Control
        Me._chkfunc_15.Image = CType(resources.GetObject("_chkfunc_15.Image"), System.Drawing.Image)
        Me._chkfunc_15.Location = New System.Drawing.Point(72, 8)
        Me._chkfunc_15.Name = "_chkfunc_15"
        Me._chkfunc_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_15.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_15.TabIndex = 18
        Me._chkfunc_15.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_15.UseVisualStyleBackColor = False
        '
        '_chkfunc_14
        '
        Me._chkfunc_14.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_14.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_14.Checked = True
        Me._chkfunc_14.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkfunc_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_14.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_14.ForeColor = System.Drawing.SystemColors.Control
        Me._chkfunc_14.Image = CType(resources.GetObject("_chkfunc_14.Image"), System.Drawing.Image)
        Me._chkfunc_14.Location = New System.Drawing.Point(8, 104)
        Me._chkfunc_14.Name = "_chkfunc_14"
        Me._chkfunc_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_14.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_14.TabIndex = 17
        Me._chkfunc_14.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_14.UseVisualStyleBackColor = False
        '
        '_chkfunc_13
        '
        Me._chkfunc_13.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_13.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_13.Checked = True
        Me._chkfunc_13.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkfunc_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_13.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_13.ForeColor = System.Drawing.SystemColors.Control
        Me._chkfunc_13.Image = CType(resources.GetObject("_chkfunc_13.Image"), System.Drawing.Image)
        Me._chkfunc_13.Location = New System.Drawing.Point(136, 8)
        Me._chkfunc_13.Name = "_chkfunc_13"
        Me._chkfunc_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_13.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_13.TabIndex = 16
        Me._chkfunc_13.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_13.UseVisualStyleBackColor = False
        '
        '_chkfunc_12
        '
        Me._chkfunc_12.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_12.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_12.Checked = True
        Me._chkfunc_12.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkfunc_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_12.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_12.ForeColor = System.Drawing.SystemColors.Control
        Me._chkfunc_12.Image = CType(resources.GetObject("_chkfunc_12.Image"), System.Drawing.Image)
        Me._chkfunc_12.Location = New System.Drawing.Point(8, 8)
        Me._chkfunc_12.Name = "_chkfunc_12"
        Me._chkfunc_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_12.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_12.TabIndex = 15
        Me._chkfunc_12.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_12.UseVisualStyleBackColor = False
        '
        '_chkfunc_1
        '
        Me._chkfunc_1.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_1.Checked = True
        Me._chkfunc_1.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkfunc_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_1.ForeColor = System.Drawing.SystemColors.Control
        Me._chkfunc_1.Image = CType(resources.GetObject("_chkfunc_1.Image"), System.Drawing.Image)
        Me._chkfunc_1.Location = New System.Drawing.Point(72, 56)
        Me._chkfunc_1.Name = "_chkfunc_1"
        Me._chkfunc_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_1.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_1.TabIndex = 2
        Me._chkfunc_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_1.UseVisualStyleBackColor = False
        '
        '_chkfunc_0
        '
        Me._chkfunc_0.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_0.Checked = True
        Me._chkfunc_0.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkfunc_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_0.ForeColor = System.Drawing.SystemColors.Control
        Me._chkfunc_0.Image = CType(resources.GetObject("_chkfunc_0.Image"), System.Drawing.Image)
        Me._chkfunc_0.Location = New System.Drawing.Point(8, 56)
        Me._chkfunc_0.Name = "_chkfunc_0"
        Me._chkfunc_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_0.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_0.TabIndex = 1
        Me._chkfunc_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_0.UseVisualStyleBackColor = False
        '
        'Apply
        '
        Me.Apply.BackColor = System.Drawing.SystemColors.Control
        Me.Apply.Cursor = System.Windows.Forms.Cursors.Default
        Me.Apply.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Apply.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Apply.Location = New System.Drawing.Point(168, 208)
        Me.Apply.Name = "Apply"
        Me.Apply.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Apply.Size = New System.Drawing.Size(89, 41)
        Me.Apply.TabIndex = 13
        Me.Apply.Text = "Apply"
        Me.Apply.UseVisualStyleBackColor = False
        '
        '_chkfunc_6
        '
        Me._chkfunc_6.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_6.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_6.Checked = True
        Me._chkfunc_6.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkfunc_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_6.Image = CType(resources.GetObject("_chkfunc_6.Image"), System.Drawing.Image)
        Me._chkfunc_6.Location = New System.Drawing.Point(216, 8)
        Me._chkfunc_6.Name = "_chkfunc_6"
        Me._chkfunc_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_6.Size = New System.Drawing.Size(61, 32)
        Me._chkfunc_6.TabIndex = 7
        Me._chkfunc_6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_6.UseVisualStyleBackColor = False
        '
        '_chkfunc_7
        '
        Me._chkfunc_7.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_7.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_7.Checked = True
        Me._chkfunc_7.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkfunc_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_7.Image = CType(resources.GetObject("_chkfunc_7.Image"), System.Drawing.Image)
        Me._chkfunc_7.Location = New System.Drawing.Point(280, 8)
        Me._chkfunc_7.Name = "_chkfunc_7"
        Me._chkfunc_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_7.Size = New System.Drawing.Size(61, 32)
        Me._chkfunc_7.TabIndex = 8
        Me._chkfunc_7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_7.UseVisualStyleBackColor = False
        '
        '_chkfunc_8
        '
        Me._chkfunc_8.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_8.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_8.Checked = True
        Me._chkfunc_8.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkfunc_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_8.Image = CType(resources.GetObject("_chkfunc_8.Image"), System.Drawing.Image)
        Me._chkfunc_8.Location = New System.Drawing.Point(344, 8)
        Me._chkfunc_8.Name = "_chkfunc_8"
        Me._chkfunc_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_8.Size = New System.Drawing.Size(61, 32)
        Me._chkfunc_8.TabIndex = 9
        Me._chkfunc_8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_8.UseVisualStyleBackColor = False
        '
        '_chkfunc_9
        '
        Me._chkfunc_9.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_9.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_9.Checked = True
        Me._chkfunc_9.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkfunc_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_9.Image = CType(resources.GetObject("_chkfunc_9.Image"), System.Drawing.Image)
        Me._chkfunc_9.Location = New System.Drawing.Point(344, 48)
        Me._chkfunc_9.Name = "_chkfunc_9"
        Me._chkfunc_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_9.Size = New System.Drawing.Size(61, 32)
        Me._chkfunc_9.TabIndex = 10
        Me._chkfunc_9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_9.UseVisualStyleBackColor = False
        '
        '_chkfunc_10
        '
        Me._chkfunc_10.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_10.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_10.Checked = True
        Me._chkfunc_10.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkfunc_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_10.Image = CType(resources.GetObject("_chkfunc_10.Image"), System.Drawing.Image)
        Me._chkfunc_10.Location = New System.Drawing.Point(280, 48)
        Me._chkfunc_10.Name = "_chkfunc_10"
        Me._chkfunc_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_10.Size = New System.Drawing.Size(61, 32)
        Me._chkfunc_10.TabIndex = 11
        Me._chkfunc_10.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_10.UseVisualStyleBackColor = False
        '
        '_chkfunc_11
        '
        Me._chkfunc_11.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_11.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_11.Checked = True
        Me._chkfunc_11.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkfunc_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_11.Image = CType(resources.GetObject("_chkfunc_11.Image"), System.Drawing.Image)
        Me._chkfunc_11.Location = New System.Drawing.Point(216, 48)
        Me._chkfunc_11.Name = "_chkfunc_11"
        Me._chkfunc_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_11.Size = New System.Drawing.Size(61, 32)
        Me._chkfunc_11.TabIndex = 12
        Me._chkfunc_11.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_11.UseVisualStyleBackColor = False
        '
        '_chkfunc_4
        '
        Me._chkfunc_4.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_4.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_4.Checked = True
        Me._chkfunc_4.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkfunc_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_4.Image = CType(resources.GetObject("_chkfunc_4.Image"), System.Drawing.Image)
        Me._chkfunc_4.Location = New System.Drawing.Point(136, 104)
        Me._chkfunc_4.Name = "_chkfunc_4"
        Me._chkfunc_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_4.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_4.TabIndex = 5
        Me._chkfunc_4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_4.UseVisualStyleBackColor = False
        '
        '_chkfunc_5
        '
        Me._chkfunc_5.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_5.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_5.Checked = True
        Me._chkfunc_5.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkfunc_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkfunc_5.Image = CType(resources.GetObject("_chkfunc_5.Image"), System.Drawing.Image)
        Me._chkfunc_5.Location = New System.Drawing.Point(8, 152)
        Me._chkfunc_5.Name = "_chkfunc_5"
        Me._chkfunc_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_5.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_5.TabIndex = 6
        Me._chkfunc_5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_5.UseVisualStyleBackColor = False
        '
        '_chkfunc_3
        '
        Me._chkfunc_3.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_3.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_3.Checked = True
        Me._chkfunc_3.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkfunc_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_3.ForeColor = System.Drawing.SystemColors.ControlDark
        Me._chkfunc_3.Image = CType(resources.GetObject("_chkfunc_3.Image"), System.Drawing.Image)
        Me._chkfunc_3.Location = New System.Drawing.Point(72, 104)
        Me._chkfunc_3.Name = "_chkfunc_3"
        Me._chkfunc_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_3.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_3.TabIndex = 4
        Me._chkfunc_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_3.UseVisualStyleBackColor = False
        '
        '_chkfunc_2
        '
        Me._chkfunc_2.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkfunc_2.BackColor = System.Drawing.SystemColors.Control
        Me._chkfunc_2.Checked = True
        Me._chkfunc_2.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkfunc_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkfunc_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkfunc_2.ForeColor = System.Drawing.SystemColors.Control
        Me._chkfunc_2.Image = CType(resources.GetObject("_chkfunc_2.Image"), System.Drawing.Image)
        Me._chkfunc_2.Location = New System.Drawing.Point(136, 56)
        Me._chkfunc_2.Name = "_chkfunc_2"
        Me._chkfunc_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkfunc_2.Size = New System.Drawing.Size(61, 40)
        Me._chkfunc_2.TabIndex = 3
        Me._chkfunc_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._chkfunc_2.UseVisualStyleBackColor = False
        '
        'Cancel
        '
        Me.Cancel.BackColor = System.Drawing.SystemColors.Control
        Me.Cancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cancel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cancel.Location = New System.Drawing.Point(280, 208)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cancel.Size = New System.Drawing.Size(89, 41)
        Me.Cancel.TabIndex = 14
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = False
        '
        'OK
        '
        Me.OK.BackColor = System.Drawing.SystemColors.Control
        Me.OK.Cursor = System.Windows.Forms.Cursors.Default
        Me.OK.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OK.Location = New System.Drawing.Point(56, 208)
        Me.OK.Name = "OK"
        Me.OK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OK.Size = New System.Drawing.Size(89, 41)
        Me.OK.TabIndex = 0
        Me.OK.Text = "OK"
        Me.OK.UseVisualStyleBackColor = False
        '
        'Image1
        '
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(8, 200)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(32, 32)
        Me.Image1.TabIndex = 29
        Me.Image1.TabStop = False
        '
        'frmSelectFunctions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(412, 255)
        Me.Controls.Add(Me._chkfunc_25)
        Me.Controls.Add(Me._chkfunc_24)
        Me.Controls.Add(Me._chkfunc_23)
        Me.Controls.Add(Me._chkfunc_22)
        Me.Controls.Add(Me._chkfunc_21)
        Me.Controls.Add(Me._chkfunc_20)
        Me.Controls.Add(Me._chkfunc_19)
        Me.Controls.Add(Me._chkfunc_18)
        Me.Controls.Add(Me._chkfunc_17)
        Me.Controls.Add(Me._chkfunc_16)
        Me.Controls.Add(Me._chkfunc_15)
        Me.Controls.Add(Me._chkfunc_14)
        Me.Controls.Add(Me._chkfunc_13)
        Me.Controls.Add(Me._chkfunc_12)
        Me.Controls.Add(Me._chkfunc_1)
        Me.Controls.Add(Me._chkfunc_0)
        Me.Controls.Add(Me.Apply)
        Me.Controls.Add(Me._chkfunc_6)
        Me.Controls.Add(Me._chkfunc_7)
        Me.Controls.Add(Me._chkfunc_8)
        Me.Controls.Add(Me._chkfunc_9)
        Me.Controls.Add(Me._chkfunc_10)
        Me.Controls.Add(Me._chkfunc_11)
        Me.Controls.Add(Me._chkfunc_4)
        Me.Controls.Add(Me._chkfunc_5)
        Me.Controls.Add(Me._chkfunc_3)
        Me.Controls.Add(Me._chkfunc_2)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.Image1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelectFunctions"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Select AutoMouse Functions"
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
