<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTimesUp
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
	Public WithEvents Configure As System.Windows.Forms.Button
	Public WithEvents tmrUseTimer As System.Windows.Forms.Timer
	Public WithEvents ResetUseTimer As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTimesUp))
        Me.Configure = New System.Windows.Forms.Button()
        Me.tmrUseTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ResetUseTimer = New System.Windows.Forms.Button()
        Me.TrayIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.SuspendLayout()
        '
        'Configure
        '
        Me.Configure.BackColor = System.Drawing.SystemColors.Control
        Me.Configure.Cursor = System.Windows.Forms.Cursors.Default
        Me.Configure.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Configure.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Configure.Image = CType(resources.GetObject("Configure.Image"), System.Drawing.Image)
        Me.Configure.Location = New System.Drawing.Point(0, 2)
        Me.Configure.Name = "Configure"
        Me.Configure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Configure.Size = New System.Drawing.Size(41, 61)
        Me.Configure.TabIndex = 1
        Me.Configure.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Configure.UseVisualStyleBackColor = False
        '
        'tmrUseTimer
        '
        Me.tmrUseTimer.Interval = 1
        '
        'ResetUseTimer
        '
        Me.ResetUseTimer.BackColor = System.Drawing.SystemColors.Control
        Me.ResetUseTimer.Cursor = System.Windows.Forms.Cursors.Default
        Me.ResetUseTimer.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetUseTimer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ResetUseTimer.Image = CType(resources.GetObject("ResetUseTimer.Image"), System.Drawing.Image)
        Me.ResetUseTimer.Location = New System.Drawing.Point(44, 2)
        Me.ResetUseTimer.Name = "ResetUseTimer"
        Me.ResetUseTimer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ResetUseTimer.Size = New System.Drawing.Size(134, 61)
        Me.ResetUseTimer.TabIndex = 0
        Me.ResetUseTimer.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ResetUseTimer.UseVisualStyleBackColor = False
        '
        'TrayIcon
        '
        Me.TrayIcon.Icon = CType(resources.GetObject("TrayIcon.Icon"), System.Drawing.Icon)
        Me.TrayIcon.Text = """0:00"""
        Me.TrayIcon.Visible = True
        '
        'frmTimesUp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(178, 64)
        Me.Controls.Add(Me.Configure)
        Me.Controls.Add(Me.ResetUseTimer)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTimesUp"
        Me.RightToLeftLayout = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "PNC Break Timer"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TrayIcon As System.Windows.Forms.NotifyIcon
#End Region
End Class
