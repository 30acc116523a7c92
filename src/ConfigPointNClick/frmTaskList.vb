' Lets the user move the names of running processes that have a titled window between an available
' list and an exclusion list, then stores the exclusions in the shared KV_File array and saves
' them with RegistryPutExclude. Load copies KV_File into ExcludeList and lstExclude, then GetTasks
' fills lstTasks with names not already excluded. Add and Remove edit lstExclude and set
' ExcludeChanged. Apply copies lstExclude into KV_File only when that flag is set. OK applies and
' then closes, while Cancel closes without applying.
Option Explicit On

Friend Class frmTaskList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by Add and Remove, and cleared by Apply and Cancel, so Apply rewrites KV_File only after
    ''' an edit.
    ''' </summary>
    Dim ExcludeChanged As Boolean
    Dim ExcludeList() As String
    ''' <summary>
    ''' ExcludeList grows in blocks of ten and ExcludeMax holds its upper bound, so ReDim Preserve
    ''' to ExcludeMax gives ExcludeMax + 1 slots.
    ''' </summary>
    Dim ExcludeMax As Short
    Dim ExcludeCount As Short

    Private Sub XltDesignConstants()
        Me.Text = XltTxt("ExcludeList", Me.Text)
        lblSelect.Text = XltTxt("ExcludeList.Select", lblSelect.Text)
        lblTasks.Text = XltTxt("ExcludeList.Tasks", lblTasks.Text)
        lblExclude.Text = XltTxt("ExcludeList.Exclude", lblExclude.Text)
        cmdOK.Text = XltTxt("General.OK", cmdOK.Text)
        cmdApply.Text = XltTxt("General.Apply", cmdApply.Text)
        cmdCancel.Text = XltTxt("General.Cancel", cmdCancel.Text)
        cmdRefresh.Text = XltTxt("ExcludeList.Refresh", cmdRefresh.Text)
    End Sub

    Private Sub cmdAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAdd.Click
        If lstTasks.SelectedIndex = -1 Then Exit Sub
        ' The item is copied before RemoveAt, because the removal shifts the later items down.
        lstExclude.Items.Add(lstTasks.Items(lstTasks.SelectedIndex))
        lstTasks.Items.RemoveAt(lstTasks.SelectedIndex)
        ExcludeChanged = True
        ' With ExcludeMax at 0 and three items, index 0 raises ExcludeMax to 10 (slots 0 to 10),
        ' and indexes 1 and 2 fit. An eleventh item, at index 10, would raise it to 20.
        For ExcludeCount = 0 To lstExclude.Items.Count - 1
            If ExcludeCount >= ExcludeMax Then
                ExcludeMax = ExcludeMax + 10
                ReDim Preserve ExcludeList(ExcludeMax)
            End If
            ExcludeList(ExcludeCount) = lstExclude.Items(ExcludeCount)
        Next ExcludeCount
    End Sub

    Private Sub cmdApply_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdApply.Click
        If ExcludeChanged Then
            ' The shared counter ends equal to the number of items, so it also serves as the
            ' stored count. An empty list leaves it at 0.
            For KV_FileCount = 0 To lstExclude.Items.Count - 1
                If KV_FileCount >= KV_FileMax Then
                    KV_FileMax = KV_FileMax + 10
                    ReDim Preserve KV_File(KV_FileMax)
                End If
                KV_File(KV_FileCount) = lstExclude.Items(KV_FileCount)
            Next KV_FileCount
            RegistryPutExclude()
        End If
        ' The flag is cleared even when nothing was written.
        ExcludeChanged = False
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        ExcludeChanged = False
        Me.Close()
    End Sub

    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        cmdApply_Click(cmdApply, New System.EventArgs())
        Me.Close()
    End Sub

    Private Sub cmdRefresh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRefresh.Click
        GetTasks()
    End Sub

    Private Sub cmdRemove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemove.Click
        If lstExclude.SelectedIndex = -1 Then Exit Sub
        lstExclude.Items.RemoveAt(lstExclude.SelectedIndex)
        ExcludeChanged = True
        For ExcludeCount = 0 To lstExclude.Items.Count - 1
            If ExcludeCount >= ExcludeMax Then
                ExcludeMax = ExcludeMax + 10
                ReDim Preserve ExcludeList(ExcludeMax)
            End If
            ExcludeList(ExcludeCount) = lstExclude.Items(ExcludeCount)
        Next ExcludeCount
        ' Rescans the processes so that a removed name reappears in lstTasks if that process is
        ' still running.
        cmdRefresh_Click(cmdRefresh, New System.EventArgs())
    End Sub

    Private Sub frmTaskList_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' UBound above 0 means at least two processes share this program's name, so a second
        ' instance closes its form.
        If UBound(Diagnostics.Process.GetProcessesByName(Diagnostics.Process.GetCurrentProcess.ProcessName)) > 0 Then Me.Close()
        XltDesignConstants()
        lstExclude.Items.Clear()
        ExcludeMax = 0
        ' KV_FileCount supplies the number of saved exclusions to load.
        For ExcludeCount = 0 To KV_FileCount - 1
            If ExcludeCount >= ExcludeMax Then
                ExcludeMax = ExcludeMax + 10
                ReDim Preserve ExcludeList(ExcludeMax)
            End If
            ExcludeList(ExcludeCount) = KV_File(ExcludeCount)
            lstExclude.Items.Add(ExcludeList(ExcludeCount))
        Next ExcludeCount
        GetTasks()
        Call CenterForm(Me)
    End Sub

    Private Sub GetTasks()
        Dim ScanTaskList As Process()
        Dim ScanTask As Process
        Dim Found As Boolean
        ScanTaskList = Diagnostics.Process.GetProcesses
        lstTasks.Items.Clear()
        For Each ScanTask In ScanTaskList
            ' Only processes with a titled top-level window are listed.
            If GetOpenWindowsFromPID(ScanTask.Id).Count > 0 Then
                With ScanTask
                    ' The explorer shell and the named helper process are never offered.
                    If .ProcessName <> "Wuser32" And .ProcessName <> "explorer" Then
                        Select Case .ProcessName
                            ' This empty branch drops this program's own process names.
                            Case "Point-N-Click", "ConfigPoint-N-Click"
                            Case Else
                                Dim excludedName As String
                                Found = False
                                For Each excludedName In lstExclude.Items
                                    If excludedName = .ProcessName Then
                                        Found = True
                                        Exit For
                                    End If
                                Next excludedName
                                If Not Found Then
                                    lstTasks.Items.Add(.ProcessName)
                                End If
                        End Select
                    End If
                End With
            End If
        Next ScanTask
        ' Selecting the first entry lets Add work without a click first.
        If lstTasks.Items.Count > 0 Then lstTasks.SelectedIndex = 0
    End Sub
End Class
