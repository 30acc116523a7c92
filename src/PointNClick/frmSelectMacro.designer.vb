<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectMacro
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
    Public WithEvents cmdRecord As System.Windows.Forms.Button
    Public WithEvents cmdDelete As System.Windows.Forms.Button
    Public WithEvents tmrAttach As System.Windows.Forms.Timer
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents lstMacro As System.Windows.Forms.ListBox
    Public WithEvents lbldummy As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectMacro))
        Me.cmdRecord = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.tmrAttach = New System.Windows.Forms.Timer(Me.components)
        Me.lstMacro = New System.Windows.Forms.ListBox()
        Me.lbldummy = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cmdRecord
        '
        Me.cmdRecord.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRecord.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRecord.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRecord.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRecord.Image = CType(resources.GetObject("cmdRecord.Image"), System.Drawing.Image)
        Me.cmdRecord.Location = New System.Drawing.Point(4, 4)
        Me.cmdRecord.Name = "cmdRecord"
        Me.cmdRecord.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRecord.Size = New System.Drawing.Size(33, 33)
        Me.cmdRecord.TabIndex = 3
        Me.cmdRecord.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdRecord.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Image = CType(resources.GetObject("cmdDelete.Image"), System.Drawing.Image)
        Me.cmdDelete.Location = New System.Drawing.Point(56, 4)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(33, 33)
        Me.cmdDelete.TabIndex = 2
        Me.cmdDelete.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'tmrAttach
        '
        Me.tmrAttach.Interval = 75
        '
        'lstMacro
        '
        Me.lstMacro.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstMacro.BackColor = System.Drawing.SystemColors.Window
        Me.lstMacro.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstMacro.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstMacro.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstMacro.IntegralHeight = False
        Me.lstMacro.ItemHeight = 16
        Me.lstMacro.Location = New System.Drawing.Point(0, 42)
        Me.lstMacro.Name = "lstMacro"
        Me.lstMacro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstMacro.Size = New System.Drawing.Size(125, 27)
        Me.lstMacro.Sorted = True
        Me.lstMacro.TabIndex = 1
        Me.lstMacro.UseTabStops = False
        '
        'lbldummy
        '
        Me.lbldummy.AutoSize = True
        Me.lbldummy.BackColor = System.Drawing.SystemColors.Window
        Me.lbldummy.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbldummy.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldummy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbldummy.Location = New System.Drawing.Point(8, 144)
        Me.lbldummy.Name = "lbldummy"
        Me.lbldummy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbldummy.Size = New System.Drawing.Size(39, 14)
        Me.lbldummy.TabIndex = 0
        Me.lbldummy.Text = "Label1"
        Me.lbldummy.Visible = False
        '
        'frmSelectMacro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(125, 66)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdRecord)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.lstMacro)
        Me.Controls.Add(Me.lbldummy)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(1, 1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelectMacro"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
