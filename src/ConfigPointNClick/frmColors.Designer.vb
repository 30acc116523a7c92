<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmColors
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
    Public WithEvents dlgColor As System.Windows.Forms.ColorDialog
    Public WithEvents cmdRed As System.Windows.Forms.Button
    Public WithEvents cmdYellow As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdOk As System.Windows.Forms.Button
    Public WithEvents lblRed As System.Windows.Forms.Label
    Public WithEvents lblYellow As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.dlgColor = New System.Windows.Forms.ColorDialog()
        Me.cmdRed = New System.Windows.Forms.Button()
        Me.cmdYellow = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.lblRed = New System.Windows.Forms.Label()
        Me.lblYellow = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'dlgColor
        '
        Me.dlgColor.FullOpen = True
        '
        'cmdRed
        '
        Me.cmdRed.Location = New System.Drawing.Point(208, 8)
        Me.cmdRed.Name = "cmdRed"
        Me.cmdRed.Size = New System.Drawing.Size(81, 33)
        Me.cmdRed.TabIndex = 0
        '
        'cmdYellow
        '
        Me.cmdYellow.Location = New System.Drawing.Point(208, 48)
        Me.cmdYellow.Name = "cmdYellow"
        Me.cmdYellow.Size = New System.Drawing.Size(81, 33)
        Me.cmdYellow.TabIndex = 1
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(176, 96)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(77, 33)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(48, 96)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(77, 33)
        Me.cmdOk.TabIndex = 2
        Me.cmdOk.Text = "&Ok"
        '
        'lblRed
        '
        Me.lblRed.Location = New System.Drawing.Point(8, 16)
        Me.lblRed.Name = "lblRed"
        Me.lblRed.Size = New System.Drawing.Size(193, 17)
        Me.lblRed.TabIndex = 4
        Me.lblRed.Text = "Selected button:"
        '
        'lblYellow
        '
        Me.lblYellow.Location = New System.Drawing.Point(8, 56)
        Me.lblYellow.Name = "lblYellow"
        Me.lblYellow.Size = New System.Drawing.Size(193, 17)
        Me.lblYellow.TabIndex = 5
        Me.lblYellow.Text = "Button under the pointer:"
        '
        'frmColors
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(298, 137)
        Me.Controls.Add(Me.cmdRed)
        Me.Controls.Add(Me.cmdYellow)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.lblRed)
        Me.Controls.Add(Me.lblYellow)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmColors"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Select Colors"
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
