''' <summary>
''' Removes the macro chosen in the list from PNCMacro.cfg.
''' </summary>
Friend Class frmDeleteMacro
    Private Sub frmDeleteMacro_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = XltTxt("DeleteMacro", Me.Text)
        lblDeleteMacro.Text = XltTxt("DeleteMacro.Label", lblDeleteMacro.Text)
        cmdOK.Text = XltTxt("General.OK", cmdOK.Text)
        cmdCancel.Text = XltTxt("General.Cancel", cmdCancel.Text)
        PNCDataPath = GetAppDataPath()
        LoadMacros()
        CenterForm(Me)
        OnTop(Me)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' The list is unsorted, so its index is the MacroList index. SaveMacros leaves out the
        ' entry whose name is blanked.
        If cboMacro.SelectedIndex >= 0 Then
            MacroList(cboMacro.SelectedIndex).macroname = sEmpty
            MacroCount = MacroCount - 1
            SaveMacros()
            ReloadPNCMacros()
        End If
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
