Option Strict Off
Option Explicit On

''' <summary>
''' Dialog that picks KV_Red (the colour of a selected button) and KV_Yellow (the colour of the
''' button under the pointer), both OLE colours, and saves them on OK.
''' </summary>
Friend Class frmColors
    Inherits System.Windows.Forms.Form

    Private Sub XltDesignConstants()
        lblRed.Text = XltTxt("Colors.Red", lblRed.Text)
        lblYellow.Text = XltTxt("Colors.Yellow", lblYellow.Text)
        cmdOk.Text = XltTxt("General.OK", cmdOk.Text)
        cmdCancel.Text = XltTxt("General.Cancel", cmdCancel.Text)
        Text = XltTxt("Colors.FormName", Text)
    End Sub

    Private Sub frmColors_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        XltDesignConstants()
        ' Each sample button shows its colour; its BackColor is what OK saves.
        cmdRed.BackColor = ColorTranslator.FromOle(KV_Red)
        cmdYellow.BackColor = ColorTranslator.FromOle(KV_Yellow)
        CenterForm(Me)
    End Sub

    Private Sub cmdColor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRed.Click, cmdYellow.Click
        Dim cmd As Button = CType(eventSender, Button)
        dlgColor.Color = cmd.BackColor
        If dlgColor.ShowDialog(Me) = DialogResult.OK Then cmd.BackColor = dlgColor.Color
    End Sub

    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        KV_Red = ColorTranslator.ToOle(cmdRed.BackColor)
        KV_Yellow = ColorTranslator.ToOle(cmdYellow.BackColor)
        ' The caller does not save after this dialog, so it is done here.
        RegistryPut()
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
