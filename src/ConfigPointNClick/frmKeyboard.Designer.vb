<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKeyboard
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
    Public WithEvents lstKeys As System.Windows.Forms.ListBox
    Public WithEvents cboKey As System.Windows.Forms.ComboBox
    Public WithEvents chkShift As System.Windows.Forms.CheckBox
    Public WithEvents chkCtrl As System.Windows.Forms.CheckBox
    Public WithEvents chkAlt As System.Windows.Forms.CheckBox
    Public WithEvents cboFunction As System.Windows.Forms.ComboBox
    Public WithEvents cmdAdd As System.Windows.Forms.Button
    Public WithEvents cmdRemove As System.Windows.Forms.Button
    Public WithEvents chkKeyboard As System.Windows.Forms.CheckBox
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdOk As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lstKeys = New System.Windows.Forms.ListBox()
        Me.cboKey = New System.Windows.Forms.ComboBox()
        Me.chkShift = New System.Windows.Forms.CheckBox()
        Me.chkCtrl = New System.Windows.Forms.CheckBox()
        Me.chkAlt = New System.Windows.Forms.CheckBox()
        Me.cboFunction = New System.Windows.Forms.ComboBox()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.cmdRemove = New System.Windows.Forms.Button()
        Me.chkKeyboard = New System.Windows.Forms.CheckBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lstKeys
        '
        Me.lstKeys.Location = New System.Drawing.Point(8, 8)
        Me.lstKeys.Name = "lstKeys"
        Me.lstKeys.Size = New System.Drawing.Size(281, 121)
        Me.lstKeys.TabIndex = 0
        '
        'cboKey
        '
        Me.cboKey.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboKey.Items.AddRange(New Object() {"F1", "F2", "F3", "F4", "F5", "F6", "F7", "F8", "F9", "F10", "F11", "F12"})
        Me.cboKey.Location = New System.Drawing.Point(8, 136)
        Me.cboKey.Name = "cboKey"
        Me.cboKey.Size = New System.Drawing.Size(57, 22)
        Me.cboKey.TabIndex = 1
        '
        'chkShift
        '
        Me.chkShift.Location = New System.Drawing.Point(80, 136)
        Me.chkShift.Name = "chkShift"
        Me.chkShift.Size = New System.Drawing.Size(65, 22)
        Me.chkShift.TabIndex = 2
        Me.chkShift.Text = "Shift"
        '
        'chkCtrl
        '
        Me.chkCtrl.Location = New System.Drawing.Point(152, 136)
        Me.chkCtrl.Name = "chkCtrl"
        Me.chkCtrl.Size = New System.Drawing.Size(65, 22)
        Me.chkCtrl.TabIndex = 3
        Me.chkCtrl.Text = "Ctrl"
        '
        'chkAlt
        '
        Me.chkAlt.Location = New System.Drawing.Point(224, 136)
        Me.chkAlt.Name = "chkAlt"
        Me.chkAlt.Size = New System.Drawing.Size(65, 22)
        Me.chkAlt.TabIndex = 4
        Me.chkAlt.Text = "Alt"
        '
        'cboFunction
        '
        Me.cboFunction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFunction.Items.AddRange(New Object() {"Help", "Configure", "Move", "Left click", "Left double click", "Left drag", "Right click", "Right drag", "Right then left click", "Menu / Cancel", "Middle click", "Middle drag", "Right double click", "Middle double click", "Exit", "Shift", "Ctrl", "Alt", "Break timer", "Dock", "Auto hide", "Remote areas", "Macros", "Repeat after a move", "Repeat without a move", "Fast repeat"})
        Me.cboFunction.Location = New System.Drawing.Point(8, 168)
        Me.cboFunction.MaxDropDownItems = 13
        Me.cboFunction.Name = "cboFunction"
        Me.cboFunction.Size = New System.Drawing.Size(177, 22)
        Me.cboFunction.TabIndex = 5
        '
        'cmdAdd
        '
        Me.cmdAdd.Location = New System.Drawing.Point(192, 166)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(45, 25)
        Me.cmdAdd.TabIndex = 6
        Me.cmdAdd.Text = "&Add"
        '
        'cmdRemove
        '
        Me.cmdRemove.Location = New System.Drawing.Point(240, 166)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(53, 25)
        Me.cmdRemove.TabIndex = 7
        Me.cmdRemove.Text = "&Remove"
        '
        'chkKeyboard
        '
        Me.chkKeyboard.Location = New System.Drawing.Point(8, 200)
        Me.chkKeyboard.Name = "chkKeyboard"
        Me.chkKeyboard.Size = New System.Drawing.Size(281, 22)
        Me.chkKeyboard.TabIndex = 8
        Me.chkKeyboard.Text = "Use the keyboard shortcuts"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(176, 232)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(77, 33)
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(48, 232)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(77, 33)
        Me.cmdOk.TabIndex = 9
        Me.cmdOk.Text = "&Ok"
        '
        'frmKeyboard
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(298, 273)
        Me.Controls.Add(Me.lstKeys)
        Me.Controls.Add(Me.cboKey)
        Me.Controls.Add(Me.chkShift)
        Me.Controls.Add(Me.chkCtrl)
        Me.Controls.Add(Me.chkAlt)
        Me.Controls.Add(Me.cboFunction)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.cmdRemove)
        Me.Controls.Add(Me.chkKeyboard)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKeyboard"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Keyboard Shortcuts"
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
