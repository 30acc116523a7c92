<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmCnfgPointClick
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
	Public WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOptionsBootUp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOptionsDesktop As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOptionsLeft As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOptionsAutoCancel As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents sep5 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuOptionsJoystick As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOptionsVisible As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOptionsVisualFeedback As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOptionsVisualRemoteFeedback As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents s888 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuOptionsResize As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOptionsSingleRow As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents sepp1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuOptionsAudioFeedback As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOptionsSelect As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOptionsClick As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents sep22 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuOptionsAutoselectDelay As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOptionsAutomouseDelay As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOptionsSensitivity As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOptionsUseTImer As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOptionsTransparency As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSelectFunctions As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSelectRAMB As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSelectInitial As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSelectKeyboard As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents sep10 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuSelectExclude As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSelectColors As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSelect As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuMacrosOn As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuMacrosHide As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuMacrosSelect As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuMacros As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelpHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelpBar1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCnfgPointClick))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptionsBootUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptionsDesktop = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptionsLeft = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptionsAutoCancel = New System.Windows.Forms.ToolStripMenuItem()
        Me.sep5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOptionsJoystick = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptionsVisible = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptionsVisualFeedback = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptionsVisualRemoteFeedback = New System.Windows.Forms.ToolStripMenuItem()
        Me.s888 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOptionsResize = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptionsSingleRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepp1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOptionsAudioFeedback = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptionsSelect = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptionsClick = New System.Windows.Forms.ToolStripMenuItem()
        Me.sep22 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOptionsAutoselectDelay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptionsAutomouseDelay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptionsSensitivity = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptionsUseTImer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptionsTransparency = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelect = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelectFunctions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelectRAMB = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelectInitial = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelectKeyboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.sep10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSelectExclude = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelectColors = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMacros = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMacrosOn = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMacrosHide = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMacrosSelect = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpBar1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuOptions, Me.mnuSelect, Me.mnuMacros, Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(312, 24)
        Me.MainMenu1.TabIndex = 0
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "File"
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(92, 22)
        Me.mnuFileExit.Text = "Exit"
        '
        'mnuOptions
        '
        Me.mnuOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOptionsBootUp, Me.mnuOptionsDesktop, Me.mnuOptionsLeft, Me.mnuOptionsAutoCancel, Me.sep5, Me.mnuOptionsJoystick, Me.mnuOptionsVisible, Me.mnuOptionsVisualFeedback, Me.mnuOptionsVisualRemoteFeedback, Me.s888, Me.mnuOptionsResize, Me.mnuOptionsSingleRow, Me.sepp1, Me.mnuOptionsAudioFeedback, Me.mnuOptionsSelect, Me.mnuOptionsClick, Me.sep22, Me.mnuOptionsAutoselectDelay, Me.mnuOptionsAutomouseDelay, Me.mnuOptionsSensitivity, Me.mnuOptionsUseTImer, Me.mnuOptionsTransparency})
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(61, 20)
        Me.mnuOptions.Text = "Options"
        '
        'mnuOptionsBootUp
        '
        Me.mnuOptionsBootUp.Name = "mnuOptionsBootUp"
        Me.mnuOptionsBootUp.Size = New System.Drawing.Size(244, 22)
        Me.mnuOptionsBootUp.Text = "Run at Boot Up"
        '
        'mnuOptionsDesktop
        '
        Me.mnuOptionsDesktop.Name = "mnuOptionsDesktop"
        Me.mnuOptionsDesktop.Size = New System.Drawing.Size(244, 22)
        Me.mnuOptionsDesktop.Text = "Shortcut on Desktop"
        '
        'mnuOptionsLeft
        '
        Me.mnuOptionsLeft.Name = "mnuOptionsLeft"
        Me.mnuOptionsLeft.Size = New System.Drawing.Size(244, 22)
        Me.mnuOptionsLeft.Text = "Default to Left Click"
        '
        'mnuOptionsAutoCancel
        '
        Me.mnuOptionsAutoCancel.Name = "mnuOptionsAutoCancel"
        Me.mnuOptionsAutoCancel.Size = New System.Drawing.Size(244, 22)
        Me.mnuOptionsAutoCancel.Text = "Automatic Cancel"
        '
        'sep5
        '
        Me.sep5.Name = "sep5"
        Me.sep5.Size = New System.Drawing.Size(241, 6)
        '
        'mnuOptionsJoystick
        '
        Me.mnuOptionsJoystick.Name = "mnuOptionsJoystick"
        Me.mnuOptionsJoystick.Size = New System.Drawing.Size(244, 22)
        Me.mnuOptionsJoystick.Text = "Use Joystick"
        Me.mnuOptionsJoystick.Visible = False
        '
        'mnuOptionsVisible
        '
        Me.mnuOptionsVisible.Name = "mnuOptionsVisible"
        Me.mnuOptionsVisible.Size = New System.Drawing.Size(244, 22)
        Me.mnuOptionsVisible.Text = "Visible When Active"
        '
        'mnuOptionsVisualFeedback
        '
        Me.mnuOptionsVisualFeedback.Name = "mnuOptionsVisualFeedback"
        Me.mnuOptionsVisualFeedback.Size = New System.Drawing.Size(244, 22)
        Me.mnuOptionsVisualFeedback.Text = "Visual Dwelling Feedback"
        '
        'mnuOptionsVisualRemoteFeedback
        '
        Me.mnuOptionsVisualRemoteFeedback.Name = "mnuOptionsVisualRemoteFeedback"
        Me.mnuOptionsVisualRemoteFeedback.Size = New System.Drawing.Size(244, 22)
        Me.mnuOptionsVisualRemoteFeedback.Text = "Show Remote AutoMouse Areas"
        '
        's888
        '
        Me.s888.Name = "s888"
        Me.s888.Size = New System.Drawing.Size(241, 6)
        '
        'mnuOptionsResize
        '
        Me.mnuOptionsResize.Name = "mnuOptionsResize"
        Me.mnuOptionsResize.Size = New System.Drawing.Size(244, 22)
        Me.mnuOptionsResize.Text = "Change Form Size..."
        '
        'mnuOptionsSingleRow
        '
        Me.mnuOptionsSingleRow.Name = "mnuOptionsSingleRow"
        Me.mnuOptionsSingleRow.Size = New System.Drawing.Size(244, 22)
        Me.mnuOptionsSingleRow.Text = "Single Row Form"
        '
        'sepp1
        '
        Me.sepp1.Name = "sepp1"
        Me.sepp1.Size = New System.Drawing.Size(241, 6)
        '
        'mnuOptionsAudioFeedback
        '
        Me.mnuOptionsAudioFeedback.Name = "mnuOptionsAudioFeedback"
        Me.mnuOptionsAudioFeedback.Size = New System.Drawing.Size(244, 22)
        Me.mnuOptionsAudioFeedback.Text = "Audio Dwelling Feedback"
        '
        'mnuOptionsSelect
        '
        Me.mnuOptionsSelect.Name = "mnuOptionsSelect"
        Me.mnuOptionsSelect.Size = New System.Drawing.Size(244, 22)
        Me.mnuOptionsSelect.Text = "No Sound When Selecting"
        '
        'mnuOptionsClick
        '
        Me.mnuOptionsClick.Name = "mnuOptionsClick"
        Me.mnuOptionsClick.Size = New System.Drawing.Size(244, 22)
        Me.mnuOptionsClick.Text = "No Sound When Clicking"
        '
        'sep22
        '
        Me.sep22.Name = "sep22"
        Me.sep22.Size = New System.Drawing.Size(241, 6)
        '
        'mnuOptionsAutoselectDelay
        '
        Me.mnuOptionsAutoselectDelay.Name = "mnuOptionsAutoselectDelay"
        Me.mnuOptionsAutoselectDelay.Size = New System.Drawing.Size(244, 22)
        Me.mnuOptionsAutoselectDelay.Text = "AutoSelect Delay..."
        '
        'mnuOptionsAutomouseDelay
        '
        Me.mnuOptionsAutomouseDelay.Name = "mnuOptionsAutomouseDelay"
        Me.mnuOptionsAutomouseDelay.Size = New System.Drawing.Size(244, 22)
        Me.mnuOptionsAutomouseDelay.Text = "AutoMouse Delay..."
        '
        'mnuOptionsSensitivity
        '
        Me.mnuOptionsSensitivity.Name = "mnuOptionsSensitivity"
        Me.mnuOptionsSensitivity.Size = New System.Drawing.Size(244, 22)
        Me.mnuOptionsSensitivity.Text = "Sensitivity..."
        '
        'mnuOptionsUseTImer
        '
        Me.mnuOptionsUseTImer.Name = "mnuOptionsUseTImer"
        Me.mnuOptionsUseTImer.Size = New System.Drawing.Size(244, 22)
        Me.mnuOptionsUseTImer.Text = "Break Timer Intervals..."
        '
        'mnuOptionsTransparency
        '
        Me.mnuOptionsTransparency.Name = "mnuOptionsTransparency"
        Me.mnuOptionsTransparency.Size = New System.Drawing.Size(244, 22)
        Me.mnuOptionsTransparency.Text = "Transparency..."
        '
        'mnuSelect
        '
        Me.mnuSelect.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSelectFunctions, Me.mnuSelectRAMB, Me.mnuSelectInitial, Me.mnuSelectKeyboard, Me.sep10, Me.mnuSelectExclude, Me.mnuSelectColors})
        Me.mnuSelect.Name = "mnuSelect"
        Me.mnuSelect.Size = New System.Drawing.Size(72, 20)
        Me.mnuSelect.Text = "Selections"
        '
        'mnuSelectFunctions
        '
        Me.mnuSelectFunctions.Name = "mnuSelectFunctions"
        Me.mnuSelectFunctions.Size = New System.Drawing.Size(221, 22)
        Me.mnuSelectFunctions.Text = "AutoMouse Functions..."
        '
        'mnuSelectRAMB
        '
        Me.mnuSelectRAMB.Name = "mnuSelectRAMB"
        Me.mnuSelectRAMB.Size = New System.Drawing.Size(221, 22)
        Me.mnuSelectRAMB.Text = "Remote AutoMouse Areas..."
        '
        'mnuSelectInitial
        '
        Me.mnuSelectInitial.Name = "mnuSelectInitial"
        Me.mnuSelectInitial.Size = New System.Drawing.Size(221, 22)
        Me.mnuSelectInitial.Text = "Initial AutoMouse Setting..."
        '
        'mnuSelectKeyboard
        '
        Me.mnuSelectKeyboard.Name = "mnuSelectKeyboard"
        Me.mnuSelectKeyboard.Size = New System.Drawing.Size(221, 22)
        Me.mnuSelectKeyboard.Text = "Keyboard Shortcuts..."
        '
        'sep10
        '
        Me.sep10.Name = "sep10"
        Me.sep10.Size = New System.Drawing.Size(218, 6)
        '
        'mnuSelectExclude
        '
        Me.mnuSelectExclude.Name = "mnuSelectExclude"
        Me.mnuSelectExclude.Size = New System.Drawing.Size(221, 22)
        Me.mnuSelectExclude.Text = "Exclude Programs..."
        '
        'mnuSelectColors
        '
        Me.mnuSelectColors.Name = "mnuSelectColors"
        Me.mnuSelectColors.Size = New System.Drawing.Size(221, 22)
        Me.mnuSelectColors.Text = "Color Selections..."
        '
        'mnuMacros
        '
        Me.mnuMacros.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMacrosOn, Me.mnuMacrosHide, Me.mnuMacrosSelect})
        Me.mnuMacros.Name = "mnuMacros"
        Me.mnuMacros.Size = New System.Drawing.Size(58, 20)
        Me.mnuMacros.Text = "Macros"
        '
        'mnuMacrosOn
        '
        Me.mnuMacrosOn.Name = "mnuMacrosOn"
        Me.mnuMacrosOn.Size = New System.Drawing.Size(191, 22)
        Me.mnuMacrosOn.Text = "Enable Macros"
        '
        'mnuMacrosHide
        '
        Me.mnuMacrosHide.Name = "mnuMacrosHide"
        Me.mnuMacrosHide.Size = New System.Drawing.Size(191, 22)
        Me.mnuMacrosHide.Text = "Hide"
        '
        'mnuMacrosSelect
        '
        Me.mnuMacrosSelect.Name = "mnuMacrosSelect"
        Me.mnuMacrosSelect.Size = New System.Drawing.Size(191, 22)
        Me.mnuMacrosSelect.Text = "Select default Macro..."
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpHelp, Me.mnuHelpBar1, Me.mnuHelpAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "Help"
        '
        'mnuHelpHelp
        '
        Me.mnuHelpHelp.Name = "mnuHelpHelp"
        Me.mnuHelpHelp.Size = New System.Drawing.Size(183, 22)
        Me.mnuHelpHelp.Text = "Help Topics"
        '
        'mnuHelpBar1
        '
        Me.mnuHelpBar1.Name = "mnuHelpBar1"
        Me.mnuHelpBar1.Size = New System.Drawing.Size(180, 6)
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Size = New System.Drawing.Size(183, 22)
        Me.mnuHelpAbout.Text = "About Point-N-Click"
        '
        'frmCnfgPointClick
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(312, 25)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCnfgPointClick"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Configure Point-N-Click"
        Me.TopMost = True
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
