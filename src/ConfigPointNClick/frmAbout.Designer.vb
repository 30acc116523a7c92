<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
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
	Protected WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdOk As System.Windows.Forms.Button
	Public WithEvents _lblVersionPNC_3 As System.Windows.Forms.Label
	Public WithEvents lblTranslation As System.Windows.Forms.Label
	Public WithEvents _lblVersionPNC_2 As System.Windows.Forms.Label
	Public WithEvents _lblVersionPNC_1 As System.Windows.Forms.Label
	Public WithEvents imgCompanyIcon As System.Windows.Forms.PictureBox
	Public WithEvents lblWebLink As System.Windows.Forms.Label
	Public WithEvents imgProductIcon As System.Windows.Forms.PictureBox
	Public WithEvents lblWordVersion As System.Windows.Forms.Label
	Public WithEvents _lblVersionPNC_0 As System.Windows.Forms.Label
	Public WithEvents fraAbout As System.Windows.Forms.GroupBox
	Public WithEvents lblProduct As System.Windows.Forms.Label
	Public WithEvents lblCompany As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.imgCompanyIcon = New System.Windows.Forms.PictureBox()
		Me.lblWebLink = New System.Windows.Forms.Label()
		Me.imgProductIcon = New System.Windows.Forms.PictureBox()
		Me.cmdOk = New System.Windows.Forms.Button()
		Me.fraAbout = New System.Windows.Forms.GroupBox()
		Me._lblVersionPNC_3 = New System.Windows.Forms.Label()
		Me.lblTranslation = New System.Windows.Forms.Label()
		Me._lblVersionPNC_2 = New System.Windows.Forms.Label()
		Me._lblVersionPNC_1 = New System.Windows.Forms.Label()
		Me.lblWordVersion = New System.Windows.Forms.Label()
		Me._lblVersionPNC_0 = New System.Windows.Forms.Label()
		Me.lblProduct = New System.Windows.Forms.Label()
		Me.lblCompany = New System.Windows.Forms.Label()
		CType(Me.imgCompanyIcon, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.imgProductIcon, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.fraAbout.SuspendLayout()
		Me.SuspendLayout()
		'
		'imgCompanyIcon
		'
		Me.imgCompanyIcon.Image = CType(resources.GetObject("imgCompanyIcon.Image"), System.Drawing.Image)
		Me.imgCompanyIcon.Location = New System.Drawing.Point(176, 32)
		Me.imgCompanyIcon.Name = "imgCompanyIcon"
		Me.imgCompanyIcon.Size = New System.Drawing.Size(50, 54)
		Me.imgCompanyIcon.TabIndex = 11
		Me.imgCompanyIcon.TabStop = False
		Me.ToolTip1.SetToolTip(Me.imgCompanyIcon, "Link to Home Page")
		'
		'lblWebLink
		'
		Me.lblWebLink.BackColor = System.Drawing.SystemColors.Control
		Me.lblWebLink.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWebLink.ForeColor = System.Drawing.Color.Blue
		Me.lblWebLink.Location = New System.Drawing.Point(16, 136)
		Me.lblWebLink.Name = "lblWebLink"
		Me.lblWebLink.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWebLink.Size = New System.Drawing.Size(209, 17)
		Me.lblWebLink.TabIndex = 5
		Me.lblWebLink.Text = "http://www.Cymevan.com/pnc/"
		Me.lblWebLink.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me.lblWebLink, "Link to Home Page")
		'
		'imgProductIcon
		'
		Me.imgProductIcon.Image = CType(resources.GetObject("imgProductIcon.Image"), System.Drawing.Image)
		Me.imgProductIcon.Location = New System.Drawing.Point(16, 32)
		Me.imgProductIcon.Name = "imgProductIcon"
		Me.imgProductIcon.Size = New System.Drawing.Size(32, 32)
		Me.imgProductIcon.TabIndex = 12
		Me.imgProductIcon.TabStop = False
		Me.ToolTip1.SetToolTip(Me.imgProductIcon, "Link to Home Page")
		'
		'cmdOk
		'
		Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOk.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdOk.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOk.Location = New System.Drawing.Point(122, 284)
		Me.cmdOk.Name = "cmdOk"
		Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOk.Size = New System.Drawing.Size(85, 25)
		Me.cmdOk.TabIndex = 4
		Me.cmdOk.Text = "&Ok"
		Me.cmdOk.UseVisualStyleBackColor = False
		'
		'fraAbout
		'
		Me.fraAbout.BackColor = System.Drawing.SystemColors.Control
		Me.fraAbout.Controls.Add(Me._lblVersionPNC_3)
		Me.fraAbout.Controls.Add(Me.lblTranslation)
		Me.fraAbout.Controls.Add(Me._lblVersionPNC_2)
		Me.fraAbout.Controls.Add(Me._lblVersionPNC_1)
		Me.fraAbout.Controls.Add(Me.imgCompanyIcon)
		Me.fraAbout.Controls.Add(Me.lblWebLink)
		Me.fraAbout.Controls.Add(Me.imgProductIcon)
		Me.fraAbout.Controls.Add(Me.lblWordVersion)
		Me.fraAbout.Controls.Add(Me._lblVersionPNC_0)
		Me.fraAbout.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraAbout.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraAbout.Location = New System.Drawing.Point(38, 76)
		Me.fraAbout.Name = "fraAbout"
		Me.fraAbout.Padding = New System.Windows.Forms.Padding(0)
		Me.fraAbout.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraAbout.Size = New System.Drawing.Size(241, 200)
		Me.fraAbout.TabIndex = 1
		Me.fraAbout.TabStop = False
		'
		'_lblVersionPNC_3
		'
		Me._lblVersionPNC_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblVersionPNC_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblVersionPNC_3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblVersionPNC_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblVersionPNC_3.Location = New System.Drawing.Point(56, 104)
		Me._lblVersionPNC_3.Name = "_lblVersionPNC_3"
		Me._lblVersionPNC_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblVersionPNC_3.Size = New System.Drawing.Size(113, 17)
		Me._lblVersionPNC_3.TabIndex = 10
		Me._lblVersionPNC_3.Text = "1.00.0000"
		Me._lblVersionPNC_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblTranslation
		'
		Me.lblTranslation.AutoSize = True
		Me.lblTranslation.BackColor = System.Drawing.SystemColors.Control
		Me.lblTranslation.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTranslation.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTranslation.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTranslation.Location = New System.Drawing.Point(118, 160)
		Me.lblTranslation.Name = "lblTranslation"
		Me.lblTranslation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTranslation.Size = New System.Drawing.Size(0, 14)
		Me.lblTranslation.TabIndex = 9
		Me.lblTranslation.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblVersionPNC_2
		'
		Me._lblVersionPNC_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblVersionPNC_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblVersionPNC_2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblVersionPNC_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblVersionPNC_2.Location = New System.Drawing.Point(56, 88)
		Me._lblVersionPNC_2.Name = "_lblVersionPNC_2"
		Me._lblVersionPNC_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblVersionPNC_2.Size = New System.Drawing.Size(113, 17)
		Me._lblVersionPNC_2.TabIndex = 8
		Me._lblVersionPNC_2.Text = "1.00.0000"
		Me._lblVersionPNC_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblVersionPNC_1
		'
		Me._lblVersionPNC_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblVersionPNC_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblVersionPNC_1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblVersionPNC_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblVersionPNC_1.Location = New System.Drawing.Point(56, 72)
		Me._lblVersionPNC_1.Name = "_lblVersionPNC_1"
		Me._lblVersionPNC_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblVersionPNC_1.Size = New System.Drawing.Size(113, 17)
		Me._lblVersionPNC_1.TabIndex = 7
		Me._lblVersionPNC_1.Text = "1.00.0000"
		Me._lblVersionPNC_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblWordVersion
		'
		Me.lblWordVersion.BackColor = System.Drawing.SystemColors.Control
		Me.lblWordVersion.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWordVersion.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWordVersion.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWordVersion.Location = New System.Drawing.Point(56, 32)
		Me.lblWordVersion.Name = "lblWordVersion"
		Me.lblWordVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWordVersion.Size = New System.Drawing.Size(113, 21)
		Me.lblWordVersion.TabIndex = 3
		Me.lblWordVersion.Text = "Versions:"
		Me.lblWordVersion.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblVersionPNC_0
		'
		Me._lblVersionPNC_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblVersionPNC_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblVersionPNC_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblVersionPNC_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblVersionPNC_0.Location = New System.Drawing.Point(56, 56)
		Me._lblVersionPNC_0.Name = "_lblVersionPNC_0"
		Me._lblVersionPNC_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblVersionPNC_0.Size = New System.Drawing.Size(113, 17)
		Me._lblVersionPNC_0.TabIndex = 2
		Me._lblVersionPNC_0.Text = "1.00.0000"
		Me._lblVersionPNC_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblProduct
		'
		Me.lblProduct.BackColor = System.Drawing.SystemColors.Control
		Me.lblProduct.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblProduct.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblProduct.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblProduct.Location = New System.Drawing.Point(24, 8)
		Me.lblProduct.Name = "lblProduct"
		Me.lblProduct.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblProduct.Size = New System.Drawing.Size(281, 25)
		Me.lblProduct.TabIndex = 6
		Me.lblProduct.Text = "Product"
		Me.lblProduct.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblCompany
		'
		Me.lblCompany.BackColor = System.Drawing.SystemColors.Control
		Me.lblCompany.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCompany.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCompany.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCompany.Location = New System.Drawing.Point(16, 40)
		Me.lblCompany.Name = "lblCompany"
		Me.lblCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCompany.Size = New System.Drawing.Size(289, 33)
		Me.lblCompany.TabIndex = 0
		Me.lblCompany.Text = "Unknown Company"
		Me.lblCompany.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'frmAbout
		'
		Me.AcceptButton = Me.cmdOk
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdOk
		Me.ClientSize = New System.Drawing.Size(317, 321)
		Me.Controls.Add(Me.cmdOk)
		Me.Controls.Add(Me.fraAbout)
		Me.Controls.Add(Me.lblProduct)
		Me.Controls.Add(Me.lblCompany)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(111, 107)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmAbout"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "About"
		CType(Me.imgCompanyIcon, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.imgProductIcon, System.ComponentModel.ISupportInitialize).EndInit()
		Me.fraAbout.ResumeLayout(False)
		Me.fraAbout.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
