Option Strict Off
Option Explicit On

''' <summary>
''' Modeless dialog that sets KV_GHOST, the opacity of the PointNClick panel on a 0 to 255 scale.
''' frmForeground shows the chosen opacity while the dialog is open.
''' </summary>
Friend Class frmSetTransparency
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' frmForeground cancels every close until this is True.
    ''' </summary>
    Public killSwitch As Boolean

    Private Sub XltDesignConstants()
        lblInfo1.Text = XltTxt("Transparency.Info1", lblInfo1.Text)
        cmdOk.Text = XltTxt("General.OK", cmdOk.Text)
        cmdCancel.Text = XltTxt("General.Cancel", cmdCancel.Text)
        Text = XltTxt("Transparency.FormName", Text)
    End Sub

    Private Sub frmSetTransparency_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        killSwitch = False
        XltDesignConstants()
        CenterForm(Me)
        ' As in frmSelectRAMB, the bar runs from 30 to 255 (Maximum 284 minus LargeChange 30 plus 1).
        hscTransparency.Value = KV_GHOST
        frmForeground.Show()
        frmForeground.SetBounds(Right + 5, Top, 0, 0, BoundsSpecified.Location)
        hscTransparency_Change(hscTransparency.Value)
    End Sub

    Private Sub hscTransparency_Change(ByVal newScrollValue As Integer)
        lblTransparency.Text = Format(newScrollValue / 255, "0%")
        frmForeground.Opacity = newScrollValue / 255
    End Sub

    Private Sub hscTransparency_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles hscTransparency.Scroll
        hscTransparency_Change(eventArgs.NewValue)
    End Sub

    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        KV_GHOST = CByte(hscTransparency.Value)
        RegistryPut()
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs after OK, Cancel and the title bar alike, so the preview always goes with the dialog.
    ''' </summary>
    Private Sub frmSetTransparency_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        killSwitch = True
        frmForeground.Close()
    End Sub
End Class
