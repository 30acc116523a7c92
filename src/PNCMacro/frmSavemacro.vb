''' <summary>
''' Names the macro just recorded (the trailing record of PNCMacro.cfg) and adds it to the list.
''' </summary>
Friend Class frmSavemacro
    Private Sub frmSavemacro_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = XltTxt("SaveMacro", Me.Text)
        lblSavemacro.Text = XltTxt("SaveMacro.Label", lblSavemacro.Text)
        cmdOK.Text = XltTxt("General.OK", cmdOK.Text)
        cmdCancel.Text = XltTxt("General.Cancel", cmdCancel.Text)
        PNCDataPath = GetAppDataPath()
        LoadMacros()
        CenterForm(Me)
        OnTop(Me)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' A blank or all-space name saves nothing, and the form just closes.
        If tbSavemacro.Text.Trim <> sEmpty Then
            ' Grows the array so its top index is MaxList; with MaxList 4, slots run 0 to 4 and
            ' the new macro fills slot 4.
            ReDim Preserve MacroList(MaxList)
            MacroList(MaxList) = current
            MacroList(MaxList).macroname = tbSavemacro.Text.Trim
            MaxList = MaxList + 1
            ' MaxList counts slots and MacroCount counts named macros; a deletion blanks a name
            ' and lowers only MacroCount, so the two can differ.
            MacroCount = MacroCount + 1
            SaveMacros()
            ReloadPNCMacros()
        End If
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
