<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetTransparency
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
    Public WithEvents hscTransparency As System.Windows.Forms.HScrollBar
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdOk As System.Windows.Forms.Button
    Public WithEvents lblTransparency As System.Windows.Forms.Label
    Public WithEvents lblInfo1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.hscTransparency = New System.Windows.Forms.HScrollBar()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.lblTransparency = New System.Windows.Forms.Label()
        Me.lblInfo1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'hscTransparency
        '
        Me.hscTransparency.LargeChange = 30
        Me.hscTransparency.Location = New System.Drawing.Point(8, 80)
        Me.hscTransparency.Maximum = 284
        Me.hscTransparency.Minimum = 30
        Me.hscTransparency.Name = "hscTransparency"
        Me.hscTransparency.Size = New System.Drawing.Size(281, 17)
        Me.hscTransparency.TabIndex = 0
        Me.hscTransparency.Value = 255
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(176, 112)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(77, 33)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(48, 112)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(77, 33)
        Me.cmdOk.TabIndex = 1
        Me.cmdOk.Text = "&Ok"
        '
        'lblTransparency
        '
        Me.lblTransparency.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTransparency.Location = New System.Drawing.Point(120, 56)
        Me.lblTransparency.Name = "lblTransparency"
        Me.lblTransparency.Size = New System.Drawing.Size(57, 17)
        Me.lblTransparency.TabIndex = 3
        Me.lblTransparency.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblInfo1
        '
        Me.lblInfo1.Location = New System.Drawing.Point(8, 8)
        Me.lblInfo1.Name = "lblInfo1"
        Me.lblInfo1.Size = New System.Drawing.Size(283, 45)
        Me.lblInfo1.TabIndex = 4
        Me.lblInfo1.Text = "Set how opaque the Point-N-Click window is. The small window beside this one shows it."
        '
        'frmSetTransparency
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(298, 153)
        Me.Controls.Add(Me.hscTransparency)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.lblTransparency)
        Me.Controls.Add(Me.lblInfo1)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetTransparency"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Set Transparency"
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
