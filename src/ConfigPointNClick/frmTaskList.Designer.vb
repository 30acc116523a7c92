<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTaskList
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
    Public WithEvents cmdRefresh As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdApply As System.Windows.Forms.Button
    Public WithEvents cmdRemove As System.Windows.Forms.Button
    Public WithEvents cmdAdd As System.Windows.Forms.Button
	Public WithEvents lstExclude As System.Windows.Forms.ListBox
    Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents lstTasks As System.Windows.Forms.ListBox
	Public WithEvents lblExclude As System.Windows.Forms.Label
	Public WithEvents lblTasks As System.Windows.Forms.Label
	Public WithEvents lblSelect As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTaskList))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdRefresh = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.cmdRemove = New System.Windows.Forms.Button()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.lstExclude = New System.Windows.Forms.ListBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lstTasks = New System.Windows.Forms.ListBox()
        Me.lblExclude = New System.Windows.Forms.Label()
        Me.lblTasks = New System.Windows.Forms.Label()
        Me.lblSelect = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cmdRefresh
        '
        Me.cmdRefresh.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRefresh.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRefresh.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRefresh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRefresh.Location = New System.Drawing.Point(408, 256)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRefresh.Size = New System.Drawing.Size(105, 33)
        Me.cmdRefresh.TabIndex = 8
        Me.cmdRefresh.Text = "Refresh"
        Me.cmdRefresh.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(8, 256)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(105, 33)
        Me.cmdOK.TabIndex = 7
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdApply
        '
        Me.cmdApply.BackColor = System.Drawing.SystemColors.Control
        Me.cmdApply.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdApply.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdApply.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdApply.Location = New System.Drawing.Point(136, 256)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdApply.Size = New System.Drawing.Size(105, 33)
        Me.cmdApply.TabIndex = 6
        Me.cmdApply.Text = "Apply"
        Me.cmdApply.UseVisualStyleBackColor = False
        '
        'cmdRemove
        '
        Me.cmdRemove.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemove.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRemove.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemove.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemove.Location = New System.Drawing.Point(240, 144)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRemove.Size = New System.Drawing.Size(41, 25)
        Me.cmdRemove.TabIndex = 5
        Me.cmdRemove.Text = "<-"
        Me.cmdRemove.UseVisualStyleBackColor = False
        '
        'cmdAdd
        '
        Me.cmdAdd.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAdd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdd.Location = New System.Drawing.Point(240, 96)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAdd.Size = New System.Drawing.Size(41, 25)
        Me.cmdAdd.TabIndex = 4
        Me.cmdAdd.Text = "->"
        Me.cmdAdd.UseVisualStyleBackColor = False
        '
        'lstExclude
        '
        Me.lstExclude.BackColor = System.Drawing.SystemColors.Window
        Me.lstExclude.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstExclude.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstExclude.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstExclude.IntegralHeight = False
        Me.lstExclude.ItemHeight = 14
        Me.lstExclude.Location = New System.Drawing.Point(297, 72)
        Me.lstExclude.Name = "lstExclude"
        Me.lstExclude.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstExclude.Size = New System.Drawing.Size(216, 172)
        Me.lstExclude.Sorted = True
        Me.lstExclude.TabIndex = 3
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(264, 256)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(105, 33)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'lstTasks
        '
        Me.lstTasks.BackColor = System.Drawing.SystemColors.Window
        Me.lstTasks.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstTasks.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTasks.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstTasks.IntegralHeight = False
        Me.lstTasks.ItemHeight = 14
        Me.lstTasks.Location = New System.Drawing.Point(8, 72)
        Me.lstTasks.Name = "lstTasks"
        Me.lstTasks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstTasks.Size = New System.Drawing.Size(216, 172)
        Me.lstTasks.Sorted = True
        Me.lstTasks.TabIndex = 0
        '
        'lblExclude
        '
        Me.lblExclude.BackColor = System.Drawing.SystemColors.Control
        Me.lblExclude.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExclude.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExclude.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExclude.Location = New System.Drawing.Point(296, 48)
        Me.lblExclude.Name = "lblExclude"
        Me.lblExclude.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExclude.Size = New System.Drawing.Size(217, 25)
        Me.lblExclude.TabIndex = 10
        Me.lblExclude.Text = "Excluded Programs"
        Me.lblExclude.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTasks
        '
        Me.lblTasks.BackColor = System.Drawing.SystemColors.Control
        Me.lblTasks.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTasks.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTasks.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTasks.Location = New System.Drawing.Point(8, 48)
        Me.lblTasks.Name = "lblTasks"
        Me.lblTasks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTasks.Size = New System.Drawing.Size(217, 25)
        Me.lblTasks.TabIndex = 9
        Me.lblTasks.Text = "Currently Running Programs"
        Me.lblTasks.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblSelect
        '
        Me.lblSelect.BackColor = System.Drawing.SystemColors.Control
        Me.lblSelect.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSelect.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSelect.Location = New System.Drawing.Point(8, 0)
        Me.lblSelect.Name = "lblSelect"
        Me.lblSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSelect.Size = New System.Drawing.Size(513, 33)
        Me.lblSelect.TabIndex = 2
        Me.lblSelect.Text = "Select applications that are to be excluded from Point-N-Click."
        '
        'frmTaskList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdOK
        Me.ClientSize = New System.Drawing.Size(523, 302)
        Me.Controls.Add(Me.cmdRefresh)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdApply)
        Me.Controls.Add(Me.cmdRemove)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.lstExclude)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.lstTasks)
        Me.Controls.Add(Me.lblExclude)
        Me.Controls.Add(Me.lblTasks)
        Me.Controls.Add(Me.lblSelect)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(341, 160)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTaskList"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Exclude Programs"
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
