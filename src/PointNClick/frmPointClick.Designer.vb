<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPointClick
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponent()
        chkshift = New ArrayList
        chkoption = New ArrayList
        CommandKeyControls = New ArrayList
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(Disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The controls of the panel; Load_Form places the ones the settings select. The images are
    ''' blank placeholders: 32 pixels large, 16 small.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(frmPointClick))
        Me.tmr_InitialClick = New System.Windows.Forms.Timer(Me.components)
        Me.tmrKeyHook = New System.Windows.Forms.Timer(Me.components)
        Me.tmrPlayback = New System.Windows.Forms.Timer(Me.components)
        Me.tmrAction = New System.Windows.Forms.Timer(Me.components)
        Me.tmrDockHide = New System.Windows.Forms.Timer(Me.components)
        Me.tmrClick = New System.Windows.Forms.Timer(Me.components)
        Me.tmrDwellMouse = New System.Windows.Forms.Timer(Me.components)
        Me.tmrDwell = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTracker = New System.Windows.Forms.Timer(Me.components)
        Me.tmrRegistry = New System.Windows.Forms.Timer(Me.components)
        Me.TrayIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.CmdImage = New System.Windows.Forms.ImageList(Me.components)
        Me.ShiftImage = New System.Windows.Forms.ImageList(Me.components)
        Me.OptionImage = New System.Windows.Forms.ImageList(Me.components)
        Me.CmdImageSmall = New System.Windows.Forms.ImageList(Me.components)
        Me.ShiftImageSmall = New System.Windows.Forms.ImageList(Me.components)
        Me.OptoinImageSmall = New System.Windows.Forms.ImageList(Me.components)
        Me._cmdKeys_0 = New System.Windows.Forms.Button()
        Me._cmdKeys_1 = New System.Windows.Forms.Button()
        Me._cmdKeys_2 = New System.Windows.Forms.Button()
        Me._cmdKeys_3 = New System.Windows.Forms.Button()
        Me._cmdKeys_4 = New System.Windows.Forms.Button()
        Me._cmdKeys_5 = New System.Windows.Forms.Button()
        Me._cmdKeys_6 = New System.Windows.Forms.Button()
        Me._cmdKeys_7 = New System.Windows.Forms.Button()
        Me._cmdKeys_8 = New System.Windows.Forms.Button()
        Me._cmdKeys_9 = New System.Windows.Forms.Button()
        Me._cmdKeys_10 = New System.Windows.Forms.Button()
        Me._cmdKeys_11 = New System.Windows.Forms.Button()
        Me._cmdKeys_12 = New System.Windows.Forms.Button()
        Me._cmdKeys_13 = New System.Windows.Forms.Button()
        Me._cmdKeys_14 = New System.Windows.Forms.Button()
        Me._chkShift_0 = New System.Windows.Forms.CheckBox()
        Me._chkShift_1 = New System.Windows.Forms.CheckBox()
        Me._chkShift_2 = New System.Windows.Forms.CheckBox()
        Me._chkShift_3 = New System.Windows.Forms.CheckBox()
        Me._chkShift_4 = New System.Windows.Forms.CheckBox()
        Me._chkShift_5 = New System.Windows.Forms.CheckBox()
        Me._chkShift_6 = New System.Windows.Forms.CheckBox()
        Me._chkShift_7 = New System.Windows.Forms.CheckBox()
        Me._chkOption_0 = New System.Windows.Forms.RadioButton()
        Me._chkOption_1 = New System.Windows.Forms.RadioButton()
        Me._chkOption_2 = New System.Windows.Forms.RadioButton()
        Me.pbMacro = New System.Windows.Forms.PictureBox()
        Me.pnlPNC = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpTop = New System.Windows.Forms.TableLayoutPanel()
        Me.SuspendLayout()
        '
        'tmrDockHide
        '
        Me.tmrDockHide.Interval = 200
        '
        'TrayIcon
        '
        Me.TrayIcon.Icon = CType(resources.GetObject("TrayIcon.Icon"), System.Drawing.Icon)
        Me.TrayIcon.Text = "Point-N-Click"
        Me.TrayIcon.Visible = True
        '
        'Image lists: 16 command images (15 is the macro cancel image), 8 checkbox and 3 option images
        '
        Dim lists() As System.Windows.Forms.ImageList = {CmdImage, ShiftImage, OptionImage, CmdImageSmall, ShiftImageSmall, OptoinImageSmall}
        Dim counts() As Integer = {16, 8, 3}
        For l As Integer = 0 To 5
            lists(l).ImageSize = New System.Drawing.Size(If(l < 3, 32, 16), If(l < 3, 32, 16))
            For i As Integer = 1 To counts(l Mod 3)
                lists(l).Images.Add(New System.Drawing.Bitmap(lists(l).ImageSize.Width, lists(l).ImageSize.Height))
            Next
        Next
        '
        '_cmdKeys_0 .. 14, _chkShift_0 .. 7, _chkOption_0 .. 2: ImageIndex is the position in the set
        '
        Dim sets()() As System.Windows.Forms.ButtonBase = {
            New System.Windows.Forms.ButtonBase() {_cmdKeys_0, _cmdKeys_1, _cmdKeys_2, _cmdKeys_3, _cmdKeys_4, _cmdKeys_5, _cmdKeys_6, _cmdKeys_7, _cmdKeys_8, _cmdKeys_9, _cmdKeys_10, _cmdKeys_11, _cmdKeys_12, _cmdKeys_13, _cmdKeys_14},
            New System.Windows.Forms.ButtonBase() {_chkShift_0, _chkShift_1, _chkShift_2, _chkShift_3, _chkShift_4, _chkShift_5, _chkShift_6, _chkShift_7},
            New System.Windows.Forms.ButtonBase() {_chkOption_0, _chkOption_1, _chkOption_2}}
        Dim names() As String = {"_cmdKeys_", "_chkShift_", "_chkOption_"}
        For s As Integer = 0 To 2
            For i As Integer = 0 To sets(s).Length - 1
                With sets(s)(i)
                    .Name = names(s) & i
                    .ImageList = lists(s)
                    .ImageIndex = i
                    .BackColor = System.Drawing.SystemColors.Control
                    .UseVisualStyleBackColor = False
                    .Dock = System.Windows.Forms.DockStyle.Fill
                    .Margin = New System.Windows.Forms.Padding(1)
                    .TabStop = False
                End With
            Next
        Next
        For Each c As System.Windows.Forms.CheckBox In sets(1)
            c.Appearance = System.Windows.Forms.Appearance.Button
        Next
        For Each c As System.Windows.Forms.RadioButton In sets(2)
            c.Appearance = System.Windows.Forms.Appearance.Button
        Next
        '
        'pbMacro
        '
        Me.pbMacro.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pbMacro.Name = "pbMacro"
        Me.pbMacro.Size = New System.Drawing.Size(7, 66)
        Me.pbMacro.Visible = False
        '
        'pnlPNC, tlpTop
        '
        Me.pnlPNC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPNC.Name = "pnlPNC"
        Me.tlpTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpTop.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpTop.Name = "tlpTop"
        '
        'frmPointClick
        '
        Me.ClientSize = New System.Drawing.Size(204, 256)
        Me.Controls.Add(Me.pbMacro)
        Me.Controls.Add(Me.pnlPNC)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmPointClick"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Point-N-Click"
        Me.ResumeLayout(False)
    End Sub
End Class
