<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSetSensitivity
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	Public WithEvents tmrTracker As System.Windows.Forms.Timer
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
    Public WithEvents Start As System.Windows.Forms.Button
    Public WithEvents tmrHover As System.Windows.Forms.Timer
    Public WithEvents hscSensitivity As System.Windows.Forms.HScrollBar
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdOk As System.Windows.Forms.Button
    Public WithEvents Target As System.Windows.Forms.PictureBox
    Public WithEvents lblInfo2 As System.Windows.Forms.Label
    Public WithEvents lblSensitivity As System.Windows.Forms.Label
    Public WithEvents lblInfo1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetSensitivity))
        Me.tmrTracker = New System.Windows.Forms.Timer(Me.components)
        Me.Start = New System.Windows.Forms.Button()
        Me.tmrHover = New System.Windows.Forms.Timer(Me.components)
        Me.hscSensitivity = New System.Windows.Forms.HScrollBar()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.Target = New System.Windows.Forms.PictureBox()
        Me.lblInfo2 = New System.Windows.Forms.Label()
        Me.lblSensitivity = New System.Windows.Forms.Label()
        Me.lblInfo1 = New System.Windows.Forms.Label()
        CType(Me.Target, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tmrTracker
        '
        Me.tmrTracker.Interval = 1
        '
        'Start
        '
        Me.Start.BackColor = System.Drawing.SystemColors.Control
        Me.Start.Cursor = System.Windows.Forms.Cursors.Default
        Me.Start.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Start.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Start.Location = New System.Drawing.Point(24, 144)
        Me.Start.Name = "Start"
        Me.Start.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Start.Size = New System.Drawing.Size(121, 41)
        Me.Start.TabIndex = 0
        Me.Start.Text = "Start Test"
        Me.Start.UseVisualStyleBackColor = False
        '
        'tmrHover
        '
        Me.tmrHover.Interval = 1000
        '
        'hscSensitivity
        '
        Me.hscSensitivity.Cursor = System.Windows.Forms.Cursors.Default
        Me.hscSensitivity.Location = New System.Drawing.Point(16, 264)
        Me.hscSensitivity.Maximum = 109
        Me.hscSensitivity.Minimum = 1
        Me.hscSensitivity.Name = "hscSensitivity"
        Me.hscSensitivity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.hscSensitivity.Size = New System.Drawing.Size(281, 17)
        Me.hscSensitivity.TabIndex = 3
        Me.hscSensitivity.TabStop = True
        Me.hscSensitivity.Value = 30
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(184, 296)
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
        Me.cmdOk.Location = New System.Drawing.Point(32, 296)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOk.Size = New System.Drawing.Size(77, 33)
        Me.cmdOk.TabIndex = 1
        Me.cmdOk.Text = "&Ok"
        Me.cmdOk.UseVisualStyleBackColor = False
        '
        'Target
        '
        Me.Target.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Target.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.Target.Image = CType(resources.GetObject("Target.Image"), System.Drawing.Image)
        Me.Target.Location = New System.Drawing.Point(168, 104)
        Me.Target.Name = "Target"
        Me.Target.Size = New System.Drawing.Size(116, 115)
        Me.Target.TabIndex = 4
        Me.Target.TabStop = False
        '
        'lblInfo2
        '
        Me.lblInfo2.BackColor = System.Drawing.SystemColors.Control
        Me.lblInfo2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInfo2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInfo2.Location = New System.Drawing.Point(168, 240)
        Me.lblInfo2.Name = "lblInfo2"
        Me.lblInfo2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInfo2.Size = New System.Drawing.Size(100, 13)
        Me.lblInfo2.TabIndex = 6
        Me.lblInfo2.Text = "Units"
        '
        'lblSensitivity
        '
        Me.lblSensitivity.BackColor = System.Drawing.SystemColors.Window
        Me.lblSensitivity.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSensitivity.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSensitivity.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSensitivity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSensitivity.Location = New System.Drawing.Point(136, 240)
        Me.lblSensitivity.Name = "lblSensitivity"
        Me.lblSensitivity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSensitivity.Size = New System.Drawing.Size(29, 17)
        Me.lblSensitivity.TabIndex = 5
        Me.lblSensitivity.Text = "1"
        Me.lblSensitivity.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblInfo1
        '
        Me.lblInfo1.BackColor = System.Drawing.SystemColors.Control
        Me.lblInfo1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInfo1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInfo1.Location = New System.Drawing.Point(9, 0)
        Me.lblInfo1.Name = "lblInfo1"
        Me.lblInfo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInfo1.Size = New System.Drawing.Size(289, 101)
        Me.lblInfo1.TabIndex = 4
        Me.lblInfo1.Text = " To begin the sensitivity test click START TEST and then place the mouse cursor ov" & _
    "er the target and hold it steady until you hear a beep.  The slider can then be u" & _
    "sed to make adjustments."
        '
        'frmSetSensitivity
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(314, 339)
        Me.Controls.Add(Me.Start)
        Me.Controls.Add(Me.hscSensitivity)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.Target)
        Me.Controls.Add(Me.lblInfo2)
        Me.Controls.Add(Me.lblSensitivity)
        Me.Controls.Add(Me.lblInfo1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetSensitivity"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Set Mouse Sensitivity"
        CType(Me.Target, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
