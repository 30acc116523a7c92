Imports PNCMacro

Public Class PNCMacroTests
    Private ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "pncmacro" & Guid.NewGuid.ToString("N")) & IO.Path.DirectorySeparatorChar

    Private Function Cfg() As String
        ' Line endings are normalised to LF so the comparisons hold whichever ending the file is
        ' written with.
        Return IO.File.ReadAllText(Folder & "PNCMacro.cfg").Replace(vbCrLf, vbLf)
    End Function

    ' A list of one start-up macro, then the trailing record PointNClick writes after a recording.
    Private Sub Recorded()
        IO.Directory.CreateDirectory(Folder)
        ' Each macro is a quoted name and a count, followed by that many x,y lines. A negative
        ' count marks the start-up macro. The trailing entry with an empty name is the unnamed
        ' recording.
        IO.File.WriteAllText(Folder & "PNCMacro.cfg", "1" & vbLf & """First"",-2" & vbLf & "1,2" & vbLf & "3,4" & vbLf & """"",1" & vbLf & "5,6" & vbLf)
        PNCDataPath = Folder
        IniMacro = -1
    End Sub

    <Fact>
    Public Sub SaveNamesTheRecordedClicksAndKeepsTheStartUpMark()
        Recorded()
        Action = "save"
        Dim f = PNCMacro.My.MyProject.Forms.frmSavemacro
        LoadMacros()
        f.tbSavemacro.Text = "Second"
        Fire(f, "cmdOK_Click")
        ' Saving names the trailing entry and raises the first line from 1 to 2. The -2 mark and
        ' the existing lines stay as they were.
        Assert.Equal("2" & vbLf & """First"",-2" & vbLf & "1,2" & vbLf & "3,4" & vbLf & """Second"",1" & vbLf & "5,6" & vbLf, Cfg())
    End Sub

    <Fact>
    Public Sub SaveWithoutANameLeavesTheFileAsItWas()
        Recorded()
        Action = "save"
        Dim before As String = Cfg()
        LoadMacros()
        ' A name of only a space counts as no name.
        PNCMacro.My.MyProject.Forms.frmSavemacro.tbSavemacro.Text = " "
        Fire(PNCMacro.My.MyProject.Forms.frmSavemacro, "cmdOK_Click")
        Assert.Equal(before, Cfg())
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheChosenMacro()
        Recorded()
        IO.File.WriteAllText(Folder & "PNCMacro.cfg", "2" & vbLf & """First"",1" & vbLf & "1,2" & vbLf & """Second"",-1" & vbLf & "5,6" & vbLf)
        Action = "delete"
        Dim f = PNCMacro.My.MyProject.Forms.frmDeleteMacro
        LoadMacros()
        f.cboMacro.SelectedIndex = 0
        Fire(f, "cmdOK_Click")
        ' Deleting index 0 removes First and its line, and the first line drops from 2 to 1.
        ' Second keeps its -1 mark.
        Assert.Equal("1" & vbLf & """Second"",-1" & vbLf & "5,6" & vbLf, Cfg())
    End Sub
End Class
