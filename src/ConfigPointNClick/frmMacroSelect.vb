' Lets the user mark one macro from PNCMacro.cfg, stored as a negative click count, and writes the
' choice back on OK. Loading fills MacroList and the checked list box from the file, with negative
' counts shown as checked. The ItemCheck handler clears every other box when one is clicked.
' SaveMacros writes each macro back, negating the count of a checked entry. MacroCount, MaxList,
' MacroList and Unreadable are set by LoadMacros and read by SaveMacros, so a save relies on the
' load having run.
Option Strict Off
Option Explicit On

Imports System.IO

Friend Class frmMacroSelect
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' True while the ItemCheck handler is changing boxes itself, so the ItemCheck events its own
	''' SetItemChecked calls raise return at once.
	''' </summary>
	Public InList As Boolean

    ''' <summary>
    ''' Number of entries in MacroList, taken from the file's first line; zero after an empty,
    ''' missing or unparsable file.
    ''' </summary>
    Public MaxList As Short
	Public MacroCount As Short

	Private Structure Macro
		Dim macroname As String
        Dim count As Short
		''' <summary>
		''' Each element is a key/code pair read from one "key,code" line.
		''' </summary>
		Dim clicks() As macroClick
	End Structure
	
	Private Structure macroClick
        Dim key As Integer
        Dim code As Integer
    End Structure
	
    Private MacroList() As Macro
    ' Set when PNCMacro.cfg is there but cannot be read, so OK leaves the file as it is.
    Private Unreadable As Boolean

	Public HasClosed As Boolean
	
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' SaveMacros reports its own failures, so the dialog closes whether or not the file was
    ''' written.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        SaveMacros()
        Me.Close()
    End Sub

    Private Sub frmMacroSelect_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		XltDesignConstants()
        HasClosed = False
        Application.DoEvents()
        LoadMacros()
        InList = False
        CenterForm(Me)
    End Sub

    Private Sub XltDesignConstants()
        With Me
            .Text = XltTxt("SelectMacro", .Text)
        End With
        With cmdOK
            .Text = XltTxt("General.OK", .Text)
        End With
        With cmdCancel
            .Text = XltTxt("General.Cancel", .Text)
        End With
        With lblMacroSelect
            .Text = XltTxt("SelectMacro.Label", .Text)
        End With
    End Sub

    Private Sub frmMacroSelect_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        HasClosed = True
    End Sub
	
	''' <summary>
	''' Expected format: a count line N, then N blocks, each a line "name",count followed by |count|
	''' lines of key,code. For example, "Foo",-2 marks Foo as checked and reads two click lines.
	''' </summary>
	Private Sub LoadMacros()
		
		Dim line As String
		Dim Parse() As String
		Const delimit As Char = ","c
		Dim j, k As Short
		Dim ins As Boolean
		Dim fs As FileStream = Nothing
		Dim idx As Integer
		
		MacroCount = 0
        MaxList = 0
        Unreadable = False

		Try
			
			' =================================================================
			' load macros header
			' =================================================================
			fs = New FileStream(PNCDataPath & "PNCMacro.cfg", FileMode.Open, FileAccess.Read)
            Dim MacroFile As New StreamReader(fs, System.Text.Encoding.Default, True)
            ' Throwing here sends an empty file to the Catch block, which clears all counts and
            ' marks the file unreadable.
            If fs.Length = 0 Then Throw New Exception("Empty file")

            line = MacroFile.ReadLine()
			lstSelectMacro.Items.Clear()
            MacroCount = CShort(Integer.Parse(line))
            MaxList = MacroCount
			
			If MacroCount > 0 Then
                ReDim MacroList(MaxList - 1)
				
				' =============================================================
				' load macros
				' =============================================================
                For j = 0 To MaxList - 1
					' load macro name
                    line = MacroFile.ReadLine()
                    Parse = line.Split(delimit)
                    MacroList(j).macroname = Parse(0).Trim(""""c)
                    MacroList(j).count = CShort(Integer.Parse(Parse(1)))

                    ins = False
                    If MacroList(j).count < 0 Then
                        ins = True
                        MacroList(j).count = -MacroList(j).count
                    End If
					' ReDim takes an upper bound, so this makes count+1 elements, of which only
					' the first count are filled.
					ReDim MacroList(j).clicks(MacroList(j).count)
					
                    For k = 0 To MacroList(j).count - 1
						' load macro clicks
                        line = MacroFile.ReadLine()
                        Parse = line.Split(delimit)
                        MacroList(j).clicks(k).key = Integer.Parse(Parse(0))
                        MacroList(j).clicks(k).code = Integer.Parse(Parse(1))
                    Next k
					
                    idx = lstSelectMacro.Items.Add(MacroList(j).macroname)
                    lstSelectMacro.SetItemChecked(idx, ins)
                Next j
			Else
                MaxList = 0
			End If
			fs.Close()

		Catch ex As Exception
            MacroCount = 0
            MaxList = 0
            ' Set only when the file opened but reading failed. If opening failed, fs is Nothing,
            ' so a later save may still create the file.
            Unreadable = Not fs Is Nothing
			lstSelectMacro.Items.Clear()
            If Not fs Is Nothing Then
                fs.Close()
            End If
		End Try

	End Sub
	
	
	''' <summary>
	''' Toggles the clicked box and unchecks all others. GetItemChecked still returns the state from
	''' before the click while the event runs.
	''' </summary>
	Private Sub lstSelectMacro_ItemCheck(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ItemCheckEventArgs) Handles lstSelectMacro.ItemCheck
		
		Dim j As Short
		
		If InList Then Exit Sub
		
		InList = True
		With lstSelectMacro
			For j = 0 To .Items.Count - 1
				If eventArgs.Index = j Then
					.SetItemChecked(j, Not (.GetItemChecked(j)))
				Else
					.SetItemChecked(j, False)
				End If
                Application.DoEvents()
			Next j
		End With
		InList = False
	End Sub
	
	
	''' <summary>
	''' Writes the same format LoadMacros reads. The sign of each count comes from the list box's
	''' current check state.
	''' </summary>
	Public Sub SaveMacros()
		
		Dim j, k, cnt As Short
		Dim fs As FileStream = Nothing
		
		' Stops a file that failed to load from being overwritten with an empty list.
		If Unreadable Then Exit Sub
		Try
			' =================================================================
			' save macros
			' =================================================================
			' The list is written to PNCMacro.tmp first, and that file then takes the place of
			' PNCMacro.cfg, so a failure on the way leaves the saved macros as they were.
			fs = New FileStream(PNCDataPath & "PNCMacro.tmp", FileMode.Create, FileAccess.Write)
			Dim MacroFile As New StreamWriter(fs)
			' MacroCount equals MaxList after a load, but entries with empty names are skipped
			' below and still counted here.
			MacroFile.WriteLine(MacroCount.ToString)

            For j = 0 To MaxList - 1
                If MacroList(j).macroname <> "" Then
                    cnt = MacroList(j).count
                    ' The item is found by name, so macros that share a name all take the check
                    ' state of the first matching item.
                    If lstSelectMacro.GetItemChecked(lstSelectMacro.Items.IndexOf(MacroList(j).macroname)) Then
                        cnt = -cnt
                    End If
                    MacroFile.WriteLine("""" & MacroList(j).macroname & """," & cnt.ToString)
                    For k = 0 To MacroList(j).count - 1
                        MacroFile.WriteLine(MacroList(j).clicks(k).key.ToString & "," & MacroList(j).clicks(k).code.ToString)
                    Next k
                End If
            Next j
			MacroFile.Flush()
			fs.Close()
			' File.Replace needs an existing target, so a first save moves the temporary file into
			' place instead.
			If File.Exists(PNCDataPath & "PNCMacro.cfg") Then File.Replace(PNCDataPath & "PNCMacro.tmp", PNCDataPath & "PNCMacro.cfg", Nothing) Else File.Move(PNCDataPath & "PNCMacro.tmp", PNCDataPath & "PNCMacro.cfg")

		Catch ex As Exception
            ' The file is closed and the failure is shown; the dialog then closes as after a save.
            If Not fs Is Nothing Then
                fs.Close()
            End If
            MsgBox("PNCMacro.cfg not saved." & vbCrLf & ex.Message, vbOKOnly, Me.Text)
        End Try


	End Sub
End Class
