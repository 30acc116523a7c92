' Shows the application's about box. On load it fills the company and product labels from the
' assembly information, falling back to fixed text when they are empty, and fills four version
' labels. It then applies translated texts and centers the form. Clicking the web link label or
' either icon copies the label's current text into WebLink, and GoWeb then opens it through the
' shell. OK closes the form.
Option Strict On
Option Explicit On
Friend Class frmAbout
	Inherits System.Windows.Forms.Form

    Private WebLink As String

#Region "Translation"
    Private Sub XltDesignConstants()

        ' The design-time text is passed along with each key, and the result replaces the
        ' control's text.
        cmdOk.Text = XltTxt("General.OK", cmdOk.Text)

        ToolTip1.SetToolTip(lblWebLink, XltTxt("About.WebLink", ToolTip1.GetToolTip(lblWebLink)))
        ToolTip1.SetToolTip(imgProductIcon, XltTxt("About.WebLink", ToolTip1.GetToolTip(imgProductIcon)))
        ToolTip1.SetToolTip(imgCompanyIcon, XltTxt("About.WebLink", ToolTip1.GetToolTip(imgCompanyIcon)))

        Me.Text = XltTxt("mnuHelpAboutPNC", Me.Text)

        lblWordVersion.Text = XltTxt("About.Version", lblWordVersion.Text)

        lblTranslation.Text = XltTxt("Translation", lblTranslation.Text)

    End Sub
#End Region

    
	''' <summary>
	''' With UseShellExecute the operating system opens WebLink with its default handler, so a URL
	''' opens in the browser. A click handler must set WebLink before this call.
	''' </summary>
	Private Sub GoWeb()
		Dim StartInfo As New ProcessStartInfo
		With StartInfo
			.UseShellExecute = True
			.FileName = WebLink
		End With
        System.Diagnostics.Process.Start(StartInfo)
	End Sub
    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
		Close()
    End Sub


    Private Sub frmAbout_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        lblCompany.Text = My.Application.Info.CompanyName
        ' An empty company name from the assembly information is replaced with fixed text.
        If lblCompany.Text = "" Then lblCompany.Text = "Unknown Company"

        lblProduct.Text = My.Application.Info.ProductName
        If lblProduct.Text = "" Then lblProduct.Text = "Point-N-Click"
        If lblProduct.Text = "" Then lblProduct.Text = "Unknown Product"

        _lblVersionPNC_3.Text = "PNCM: " & mCnfgPNCcommon.KV_VersionM
        _lblVersionPNC_2.Text = "BT: " & mCnfgPNCcommon.KV_VersionBT
        _lblVersionPNC_1.Text = "CPNC: " & My.Application.Info.Version.ToString
        ' Three of the four versions come from mCnfgPNCcommon, and the CPNC version comes from
        ' this assembly.
        _lblVersionPNC_0.Text = "PNC: " & mCnfgPNCcommon.KV_Version

        XltDesignConstants()

        CenterForm(Me)

    End Sub
    Private Sub imgCompanyIcon_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles imgCompanyIcon.Click
        ' The target is read from the label when it is clicked. The other two click handlers
        ' follow the same path.
        WebLink = lblWebLink.Text 'TEXT BECAUSE LINK MIGHT CHANGE.
        GoWeb()
    End Sub
    Private Sub imgProductIcon_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles imgProductIcon.Click
        WebLink = lblWebLink.Text 'TEXT BECAUSE LINK MIGHT CHANGE.
        GoWeb()
    End Sub
    Private Sub lblWebLink_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblWebLink.Click
        WebLink = lblWebLink.Text 'TEXT BECAUSE LINK MIGHT CHANGE.
        GoWeb()
    End Sub
End Class
