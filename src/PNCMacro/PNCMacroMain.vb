''' <summary>
''' Runs a small dialog program that saves or deletes recorded macros, chosen by the first
''' command-line argument. Main registers a shared window message, ends if another copy is found,
''' and loads monitor data, the stored window position and the message texts before it shows a form.
''' LoadMacros reads the macro file under PNCDataPath into MacroList and current, and fills the form
''' that matches Action. SaveMacros writes the list back, and ReloadPNCMacros sends WM_COPYDATA so
''' another window reads the list again. The module fields carry the state between these calls, and
''' GetValue and SetValue keep settings in the current user's registry.
''' </summary>
Module PNCMacroMain
    
    ''' <summary>
    ''' Fields follow the Win32 COPYDATASTRUCT order (dwData, cbData, lpData), and a VB structure
    ''' keeps that order when Marshal.StructureToPtr copies it for WM_COPYDATA.
    ''' </summary>
    Friend Structure COPYDATASTRUCT
        Dim dwData As System.IntPtr
        Dim cbData As Integer
        Dim lpData As System.IntPtr
    End Structure

    ''' <summary>
    ''' One recorded step, stored in the macro file as a "key,code" line.
    ''' </summary>
    Public Structure Click
        Dim key As Integer
        Dim code As Integer
    End Structure

    ''' <summary>
    ''' count is the number of valid clicks. LoadMacros sizes clicks with ReDim to an upper bound of
    ''' count, so the array has count + 1 slots and the last one stays zero.
    ''' </summary>
    Public Structure Macro
        Dim macroname As String
        Dim count As Short
        Dim clicks() As Click
    End Structure

    Public Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal X As _
    Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer

    ''' <summary>
    ''' Windows returns the same message ID for the same string in every process, so separate
    ''' programs agree on UWM_PNC without sharing a constant.
    ''' </summary>
    Private Declare Auto Function RegisterWindowMessage Lib "user32.dll" Alias "RegisterWindowMessage" (ByVal lpString As String) As _
        UInteger

    <System.Runtime.InteropServices.DllImport("user32.dll", SetLastError:=True)> _
    Public Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As IntPtr, ByVal _
        lParam As IntPtr) As IntPtr
    End Function

    Public CurrentMonitor As Integer

    ''' <summary>
    ''' Index into MacroList of the macro whose count is stored negated in the file. Main sets it to
    ''' -1, meaning none.
    ''' </summary>
    Public IniMacro As Short
    Public MaxClick As Short
    ''' <summary>
    ''' Slots in MacroList. LoadMacros sets MaxList and MacroCount both to the file's header count.
    ''' SaveMacros loops over MaxList but writes MacroCount as the header.
    ''' </summary>
    Public MaxList As Short
    Public MacroCount As Short
    Public MacroList() As Macro
    ''' <summary>
    ''' In save mode, holds the extra macro record that LoadMacros reads after the list.
    ''' </summary>
    Public current As Macro
    ''' <summary>
    ''' First command-line argument. Both Main and LoadMacros branch on "save", and every other
    ''' value is treated as delete inside LoadMacros.
    ''' </summary>
    Public Action As String

    Public Const sEmpty As String = ""
    Public Const sQuote As String = """"
    Public Const sSpace As String = " "

    ''' <summary>
    ''' Process handle of another running copy, taken at startup. A nonzero value makes Main end.
    ''' </summary>
    Public hRunningCopy As Integer

    Public APLdir As String
    Public rv As Integer
    Public UWM_PNC As Integer

    Public Const MAX_MESS As Short = 200

    ''' <summary>
    ''' After LoadMessages, MI is the number of entries read. XltTxt reuses MI as its loop variable,
    ''' so only LastMI keeps the last valid index.
    ''' </summary>
    Public MI, LastMI As Short
    Dim MLine, AMess As String
    ''' <summary>
    ''' Set to False when LoadMessages fails, which makes XltTxt return its defaults.
    ''' </summary>
    Public AMExist As Boolean

    ''' <summary>
    ''' Column 0 holds a label and column 1 its text. Bounds of 0 to MAX_MESS give 201 rows.
    ''' </summary>
    Public Messages(MAX_MESS, 1) As String

    Public args() As String

    Public Const SC_SIZE As Integer = &HF000
    Public Const SC_MOVE As Integer = &HF010
    Public Const SC_MINIMIZE As Integer = &HF020
    Public Const SC_MAXIMIZE As Integer = &HF030
    Public Const SC_NEXTWINDOW As Integer = &HF040
    Public Const SC_PREVWINDOW As Integer = &HF050
    Public Const SC_CLOSE As Integer = &HF060
    Public Const SC_VSCROLL As Integer = &HF070
    Public Const SC_HSCROLL As Integer = &HF080
    Public Const SC_MOUSEMENU As Integer = &HF090
    Public Const SC_KEYMENU As Integer = &HF100
    Public Const SC_ARRANGE As Integer = &HF110
    Public Const SC_RESTORE As Integer = &HF120
    Public Const SC_TASKLIST As Integer = &HF130
    Public Const SC_SCREENSAVE As Integer = &HF140
    Public Const SC_HOTKEY As Integer = &HF150

    ''' <summary>
    ''' Index values for the Win32 GetSystemMetrics call.
    ''' </summary>
    Public Const SM_CXSCREEN As Short = 0
    Public Const SM_CYSCREEN As Short = 1
    Public Const SM_CXVSCROLL As Short = 2
    Public Const SM_CYHSCROLL As Short = 3
    Public Const SM_CYCAPTION As Short = 4
    Public Const SM_CXBORDER As Short = 5
    Public Const SM_CYBORDER As Short = 6
    Public Const SM_CXDLGFRAME As Short = 7
    Public Const SM_CYDLGFRAME As Short = 8
    Public Const SM_CYVTHUMB As Short = 9
    Public Const SM_CXHTHUMB As Short = 10
    Public Const SM_CXICON As Short = 11
    Public Const SM_CYICON As Short = 12
    Public Const SM_CXCURSOR As Short = 13
    Public Const SM_CYCURSOR As Short = 14
    Public Const SM_CYMENU As Short = 15
    Public Const SM_CXFULLSCREEN As Short = 16
    Public Const SM_CYFULLSCREEN As Short = 17
    Public Const SM_CYKANJIWINDOW As Short = 18
    Public Const SM_MOUSEPRESENT As Short = 19
    Public Const SM_CYVSCROLL As Short = 20
    Public Const SM_CXHSCROLL As Short = 21
    Public Const SM_DEBUG As Short = 22
    Public Const SM_SWAPBUTTON As Short = 23
    Public Const SM_RESERVED1 As Short = 24
    Public Const SM_RESERVED2 As Short = 25
    Public Const SM_RESERVED3 As Short = 26
    Public Const SM_RESERVED4 As Short = 27
    Public Const SM_CXMIN As Short = 28
    Public Const SM_CYMIN As Short = 29
    Public Const SM_CXSIZE As Short = 30
    Public Const SM_CYSIZE As Short = 31
    Public Const SM_CXFRAME As Short = 32
    Public Const SM_CYFRAME As Short = 33
    Public Const SM_CXMINTRACK As Short = 34
    Public Const SM_CYMINTRACK As Short = 35
    Public Const SM_CXDOUBLECLICK As Short = 36
    Public Const SM_CYDOUBLECLICK As Short = 37
    Public Const SM_CXICONSPACING As Short = 38
    Public Const SM_CYICONSPACING As Short = 39
    Public Const SM_MENUDROPALIGNMENT As Short = 40
    Public Const SM_PENWINDOWS As Short = 41
    Public Const SM_DBCSENABLED As Short = 42

    Public Const WM_SYSCOMMAND As Integer = &H112
    Public Const WM_CONTEXTMENU As Integer = &H7B
    Public Const WM_COMMAND As Integer = &H111
    Public Const WM_INITMENU As Integer = &H16
    Public Const WM_MOUSEWHEEL As Integer = &H20A
    Public Const WM_MOUSEFIRST As Integer = &H200
    Public Const WM_MBUTTONDOWN As Integer = &H207
    Public Const WM_MBUTTONUP As Integer = &H208
    Public Const WM_MBUTTONDBLCLK As Integer = &H209
    Public Const WM_NCMOUSEMOVE As Integer = &HA0
    Public Const WM_NCLBUTTONDOWN As Integer = &HA1
    Public Const WM_NCLBUTTONUP As Integer = &HA2
    Public Const WM_NCLBUTTONDBLCLK As Integer = &HA3
    Public Const WM_NCRBUTTONDOWN As Integer = &HA4
    Public Const WM_NCRBUTTONUP As Integer = &HA5
    Public Const WM_NCRBUTTONDBLCLK As Integer = &HA6
    Public Const WM_NCMBUTTONDOWN As Integer = &HA7
    Public Const WM_NCMBUTTONUP As Integer = &HA8
    Public Const WM_NCMBUTTONDBLCLK As Integer = &HA9
    Public Const WM_MOUSELAST As Integer = &H209

    Public Const WM_COPYDATA As Integer = &H4A

    Public PNCDataPath As String

    <STAThread()> _
    Public Sub Main()
        Dim PNCprocs() As Process
        Dim versionText As String
        'make sure that App only runs once
        UWM_PNC = CInt(RegisterWindowMessage("UWM_PointNClick"))

        ' More than one process with this program's name means another copy may be running. Main
        ' then ends if the first process found by the fixed name gives a nonzero handle.
        If UBound(Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)) > 0 Then
            PNCprocs = Process.GetProcessesByName("PNCMacro")
            If (Not PNCprocs Is Nothing) And PNCprocs.Length > 0 Then
                hRunningCopy = CInt(PNCprocs(0).Handle)
                If (hRunningCopy <> 0) Then End
            End If
        End If

        ' Monitors must be filled first, because RegistryGet and CenterForm index it.
        LoadMonitors()

        ' APLdir always ends with a separator because file names are appended to it directly.
        If Not My.Application.Info.DirectoryPath.EndsWith(IO.Path.DirectorySeparatorChar) Then
            APLdir = My.Application.Info.DirectoryPath & IO.Path.DirectorySeparatorChar
        Else
            APLdir = My.Application.Info.DirectoryPath
        End If

        ' Builds the text from Major, Minor and Revision. The Build number is left out.
        versionText = Format(My.Application.Info.Version.Major, "#0") & "." & _
            Format(My.Application.Info.Version.Minor, "#0") & "." & _
            Format(My.Application.Info.Version.Revision, "###0")
        SetValue("Settings", "VersionM", versionText)
        ' Loads the saved form position into the KV_ fields and fits it to a monitor.
        RegistryGet()

        ' Starts with no marked macro and empty lists. LoadMacros fills them later.
        IniMacro = -1
        MaxList = 0
        MaxClick = 0
        MacroCount = 0

        args = Environment.GetCommandLineArgs()
        Try
            ' args(0) is the program path. With no first argument the index throws and the program
            ' ends without a message.
            Action = args(1)
        Catch ex As Exception
            End
        End Try

        ' Loaded before either dialog opens, so XltTxt already has the table.
        LoadMessages()

        ' Only "save" and "delete" open a form. Any other action beeps and ends.
        If Action = "save" Then
            frmSavemacro.ShowDialog()
        ElseIf Action = "delete" Then
            frmDeleteMacro.ShowDialog()
        Else
            Beep()
            End
        End If
    End Sub
    Public Sub LoadMacros()
        Dim iFile As System.IO.FileStream = Nothing
        Dim m As Short
        Dim i As Short
        Dim v() As String
        Dim s As String
        MacroCount = 0
        MaxList = 0
        Try
            ' Open the macro list.
            iFile = New System.IO.FileStream(PNCDataPath & "PNCMacro.cfg", System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim sr As New System.IO.StreamReader(iFile, System.Text.Encoding.Default, True)

            ' An empty file is thrown as an error, so it takes the same exit as a missing file.
            If iFile.Length = 0 Then
                Throw New Exception("Empty file")
            End If

            ' Clears the list of the form in use before refilling it.
            If Action = "save" Then
                frmSavemacro.tbSavemacro.Text = ""
            Else
                frmDeleteMacro.cboMacro.Items.Clear()
                frmDeleteMacro.cboMacro.Text = ""
            End If

            s = sr.ReadLine()
            MacroCount = CShort(Integer.Parse(s))
            MaxList = MacroCount

            If MacroCount > 0 Then
                ReDim MacroList(MaxList - 1)
                For m = 0 To MaxList - 1
                    s = sr.ReadLine()
                    v = s.Split(","c)
                    MacroList(m).macroname = v(0).Trim(""""c)
                    MacroList(m).count = CShort(Integer.Parse(v(1)))
                    ' A negative count marks the macro in IniMacro. The sign is then dropped, so
                    ' count is always a click count. IniMacro is not reset here, so it keeps its
                    ' old value when no count is negative.
                    If MacroList(m).count < 0 Then
                        MacroList(m).count = -MacroList(m).count
                        IniMacro = m
                    End If
                    ReDim MacroList(m).clicks(MacroList(m).count)
                    For i = 0 To MacroList(m).count - 1
                        s = sr.ReadLine()
                        v = s.Split(","c)
                        MacroList(m).clicks(i).key = Int32.Parse(v(0))
                        MacroList(m).clicks(i).code = Int32.Parse(v(1))
                    Next i
                    ' In save mode the textbox is overwritten for each macro, so it ends showing
                    ' the last name in the list.
                    If Action = "save" Then
                        frmSavemacro.tbSavemacro.Text = MacroList(m).macroname
                    Else
                        frmDeleteMacro.cboMacro.Items.Add(MacroList(m).macroname)
                    End If
                Next
            Else
                MaxList = 0
            End If
            ' Clears current so that delete mode is left with an empty record.
            MaxClick = 0
            ReDim current.clicks(MaxClick)
            current.macroname = ""
            current.count = 0

            ' In save mode the file carries one extra record after the list, in the same "name",n
            ' plus n click lines layout.
            If Action = "save" Then
                s = sr.ReadLine()
                v = s.Split(","c)
                current.macroname = v(0).Trim(""""c)
                current.count = CShort(Integer.Parse(v(1)))
                ReDim current.clicks(current.count)
                For i = 0 To current.count - 1
                    s = sr.ReadLine()
                    v = s.Split(","c)
                    current.clicks(i).key = Int32.Parse(v(0))
                    current.clicks(i).code = Int32.Parse(v(1))
                Next i
            Else
                ' Selects the first entry whenever the list is not empty.
                If MaxList > 0 Then
                    frmDeleteMacro.cboMacro.SelectedIndex = 0
                End If
            End If
            iFile.Close()
        Catch ex As Exception
            ' Any failure, such as a missing file, a bad number, too few lines or a count outside
            ' Short, closes the file and ends the whole program.
            If Not iFile Is Nothing Then
                iFile.Close()
            End If
            End
        End Try
    End Sub
    ''' <summary>
    ''' Writes the layout LoadMacros reads. The header is MacroCount, so it must equal the number of
    ''' entries with a non-empty name, or the next load misreads the file. It is written to
    ''' PNCMacro.tmp first, which then takes the place of PNCMacro.cfg, so a failure on the way
    ''' leaves the saved macros as they were.
    ''' </summary>
    Public Sub SaveMacros()
        Dim m, i, c As Short
        Dim iFile As System.IO.FileStream = Nothing
        Try
            ' Write the list to PNCMacro.tmp first.
            iFile = New System.IO.FileStream(PNCDataPath & "PNCMacro.tmp", System.IO.FileMode.Create, System.IO.FileAccess.Write)
            Dim sw As New System.IO.StreamWriter(iFile)

            sw.WriteLine(MacroCount.ToString())
            ' Entries whose name was cleared to "" are skipped, so their clicks are dropped from
            ' the file.
            For m = 0 To MaxList - 1
                If MacroList(m).macroname <> "" Then
                    c = MacroList(m).count
                    ' Negating the marked macro's count mirrors the check in LoadMacros.
                    If IniMacro = m Then
                        c = -c
                    End If
                    sw.WriteLine(sQuote & MacroList(m).macroname & sQuote & "," + c.ToString)
                    For i = 0 To MacroList(m).count - 1
                        sw.WriteLine(MacroList(m).clicks(i).key.ToString + "," + MacroList(m).clicks(i).code.ToString)
                    Next i
                End If
            Next
            ' The writer is flushed and the stream closed, so the temp file is complete and no
            ' longer held open when it takes the place of the .cfg file.
            sw.Flush()
            iFile.Close()
            ' File.Replace needs an existing destination, so the first save uses Move instead.
            ' Passing Nothing as the backup name keeps no backup copy.
            If System.IO.File.Exists(PNCDataPath & "PNCMacro.cfg") Then System.IO.File.Replace(PNCDataPath & "PNCMacro.tmp", PNCDataPath & "PNCMacro.cfg", Nothing) Else System.IO.File.Move(PNCDataPath & "PNCMacro.tmp", PNCDataPath & "PNCMacro.cfg")
        Catch ex As Exception
            ' Any failure closes the stream and ends the program.
            If Not iFile Is Nothing Then
                iFile.Close()
            End If
            End
        End Try
    End Sub
    ''' <summary>
    ''' Tells a running PointNClick to read its macro list again (WM_COPYDATA command 6).
    ''' </summary>
    Public Sub ReloadPNCMacros()
        ' A zero handle means no window was found, and nothing is sent.
        Dim hPNC As IntPtr = GetHandleByName("PointNClick", "Point-N-Click")
        If hPNC = IntPtr.Zero Then Exit Sub
        Dim CDS As COPYDATASTRUCT
        ' dwData carries the registered UWM_PNC ID and cbData the command number. lpData stays
        ' zero, so no payload goes with the message.
        CDS.dwData = New IntPtr(UWM_PNC)
        CDS.cbData = 6
        ' The structure is copied to unmanaged memory because SendMessage takes lParam as a raw
        ' pointer.
        Dim ptr As IntPtr = System.Runtime.InteropServices.Marshal.AllocHGlobal(System.Runtime.InteropServices.Marshal.SizeOf(CDS))
        System.Runtime.InteropServices.Marshal.StructureToPtr(CDS, ptr, False)
        SendMessage(hPNC, WM_COPYDATA, IntPtr.Zero, ptr)
        ' SendMessage returns only after the target window has handled the message, so the memory
        ' can be freed right away.
        System.Runtime.InteropServices.Marshal.FreeHGlobal(ptr)
    End Sub
    ''' <summary>
    ''' A line starting with ":" holds a label, and the lines after it, each trimmed and joined by
    ''' newlines, form its text. For example, the lines :Title / Hello / World / :Empty / :End / x
    ''' give ("Title", "Hello" newline "World") and ("Empty", "") before ("End", "x").
    ''' </summary>
    Public Sub LoadMessages()
        AMExist = True
        Dim iFile As System.IO.FileStream = Nothing
        Try
            ' Open the message file.
            iFile = New System.IO.FileStream(APLdir & "Messages.txt", System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim sr As New System.IO.StreamReader(iFile, System.Text.Encoding.Default, True)
            If iFile.Length = 0 Then
                Throw New Exception("Empty file")
            End If
            MLine = sr.ReadLine()
            ' Lines before the first label are skipped. A file with no label throws, which sets
            ' AMExist to False.
            While Left(MLine, 1) <> ":"
                If sr.EndOfStream Then
                    Throw New Exception("Premature EOF")
                End If
                MLine = sr.ReadLine()
            End While

            MI = 0
            While Not sr.EndOfStream
                ' Stores the label without its leading colon.
                Messages(MI, 0) = Right(MLine, Len(MLine) - 1)
                AMess = ""
                MLine = sr.ReadLine()
                ' If the next line is already a label, the text stays empty and XltTxt will use
                ' the default.
                If Left(MLine, 1) <> ":" Then
                    AMess = Trim(MLine)
                    If Not sr.EndOfStream Then
                        MLine = sr.ReadLine()
                        While Left(MLine, 1) <> ":"
                            AMess = AMess & vbNewLine & Trim(MLine)
                            If sr.EndOfStream Then
                                Exit While
                            End If
                            MLine = sr.ReadLine()
                        End While
                    End If
                End If

                Messages(MI, 1) = AMess
                MI = MI + 1
                ' Stops once index MAX_MESS, the last row of Messages, has been filled.
                If MI > MAX_MESS Then
                    Exit While
                End If
            End While

            ' LastMI is the index of the last filled row, and it is what XltTxt loops up to.
            LastMI = MI - 1

            AMExist = True

            iFile.Close()
        Catch ex As Exception
            AMExist = False
            If Not iFile Is Nothing Then
                iFile.Close()
            End If
        End Try

    End Sub
    Public Sub NotOnTop(ByVal frm As Form)
        frm.TopMost = False
    End Sub

    Public Sub OnTop(ByVal frm As Form)
        frm.TopMost = True
    End Sub
    '-- XltTxt()  Function
    '-- PURPOSE   Determine new label text from database of Label (Messages)
    '-- PARMS     lbl        = Label
    '--           DefTxt     = Default text when label not in database
    '-- RTN       lbltxt     = Translated label text
    Public Function XltTxt(ByRef Lbl As String, ByRef DefTxt As String) As String
        ' Without a message table every lookup returns the default.
        If AMExist = False Then
            XltTxt = DefTxt
            Exit Function
        End If

        For MI = 0 To LastMI
            ' The comparison ignores case, so a label stored as "Title" matches a lookup of
            ' "TITLE". A match with empty text still falls back to DefTxt.
            If StrComp(Messages(MI, 0), Lbl, CompareMethod.Text) = 0 Then
                AMess = Messages(MI, 1)
                If AMess <> "" Then
                    XltTxt = AMess
                    Exit Function
                End If
                XltTxt = DefTxt          'No text, use default Caption
                Exit Function
            End If
        Next MI
        XltTxt = DefTxt              'Not found, use default Caption
    End Function

    Public Sub CenterForm(ByRef frm As Form)
        Dim wdWidth As Integer
        Dim wdHeight As Integer
        Dim wdLeft As Integer
        Dim wdTop As Integer

        ' The monitor is picked from the saved position in the KV_ fields, not from where the form
        ' is now.
        CurrentMonitor = GetMonitorFromPoint(CInt(KV_FormLeft), CInt(KV_FormTop), 0)
        wdWidth = Monitors(CurrentMonitor).WorkingArea.Right - Monitors(CurrentMonitor).WorkingArea.Left
        wdHeight = Monitors(CurrentMonitor).WorkingArea.Bottom - Monitors(CurrentMonitor).WorkingArea.Top
        wdLeft = Monitors(CurrentMonitor).WorkingArea.Left
        wdTop = Monitors(CurrentMonitor).WorkingArea.Top

        ' Centers the form in the working area. For example, a working area starting at 0 and 1920
        ' wide with a 400-wide form gives a left of 760.
        wdLeft = CInt(wdLeft + (wdWidth - frm.Width) / 2)
        wdTop = CInt(wdTop + (wdHeight - frm.Height) / 2)
        ' Only X and Y are applied, so the 0, 0 size arguments leave the form's size unchanged.
        frm.SetBounds(wdLeft, wdTop, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)

    End Sub

    ''' <summary>
    ''' Opens the fixed application key under HKCU\software, then the section subkey, creating
    ''' either one when it is missing. Any failure on that path returns defaultobj.
    ''' </summary>
    Public Function GetValue(ByVal section As String, ByVal key As String, ByVal defaultobj As Object) As Object
        Dim rv As Object = defaultobj

        Dim regDir As Microsoft.Win32.RegistryKey = Nothing

        Try
            regDir = My.Computer.Registry.CurrentUser.OpenSubKey("software\Point-N-Click", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
            If regDir Is Nothing Then
                regDir = My.Computer.Registry.CurrentUser.OpenSubKey("software", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
                regDir = regDir.CreateSubKey("Point-N-Click", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
            End If

            ' Because a missing section is created here, even a read leaves the section key in the
            ' registry.
            regDir = regDir.OpenSubKey(section, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
            If regDir Is Nothing Then
                regDir = My.Computer.Registry.CurrentUser.OpenSubKey("software\Point-N-Click", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree).CreateSubKey(section, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
            End If
        Catch ex As Exception
            If Not regDir Is Nothing Then
                regDir.Close()
                regDir = Nothing
            End If
            Return rv
        End Try

        Try
            ' Returns the stored object as it is. If the read fails, the default is kept.
            rv = regDir.GetValue(key, defaultobj)
        Catch ex As Exception

        End Try

        If Not regDir Is Nothing Then
            regDir.Close()
            regDir = Nothing
        End If

        Return rv
    End Function

    ''' <summary>
    ''' Uses the same key path as GetValue and writes the value as a registry string. Failures are
    ''' ignored, so the caller cannot tell whether the value was stored.
    ''' </summary>
    Public Sub SetValue(ByVal section As String, ByVal key As String, ByVal value As Object)
        Dim regDir As Microsoft.Win32.RegistryKey = Nothing

        Try
            regDir = My.Computer.Registry.CurrentUser.OpenSubKey("software\Point-N-Click", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
            If regDir Is Nothing Then
                regDir = My.Computer.Registry.CurrentUser.OpenSubKey("software", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
                regDir = regDir.CreateSubKey("Point-N-Click", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
            End If

            regDir = regDir.OpenSubKey(section, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
            If regDir Is Nothing Then
                regDir = My.Computer.Registry.CurrentUser.OpenSubKey("software\Point-N-Click", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree).CreateSubKey(section, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
            End If
        Catch ex As Exception
            If Not regDir Is Nothing Then
                regDir.Close()
                regDir = Nothing
            End If
            Exit Sub
        End Try

        Try
            regDir.SetValue(key, CStr(value), Microsoft.Win32.RegistryValueKind.String)
        Catch ex As Exception

        End Try

        If Not regDir Is Nothing Then
            regDir.Close()
            regDir = Nothing
        End If

    End Sub

    'FORM POSITION----------------
    Public Const S_POSITIONS As String = "Positions"
    ''' <summary>
    ''' Value names under the Positions section. RegistryGet loads them into the KV_ fields as
    ''' Single, and CenterForm reads KV_FormLeft and KV_FormTop.
    ''' </summary>
    Public Const K_TOP As String = "FormTop"
    Public KV_FormTop As Single
    Public Const K_LEFTSIDE As String = "FormLeft"
    Public KV_FormLeft As Single
    Public Const K_HEIGHT As String = "FormHeight"
    Public KV_FormHeight As Single
    Public Const K_WIDTH As String = "FormWidth"
    Public KV_FormWidth As Single

    'END FORM POSITION-------------

    Private Sub RegistryGet()
        Dim wdWidth As Integer
        Dim wdHeight As Integer
        Dim wdLeft As Integer
        Dim wdTop As Integer

        wdWidth = ExDesktopWidth()
        wdHeight = ExDesktopHeight()
        wdLeft = ExDesktopLeft()
        wdTop = ExDesktopTop()

        ' Val gives 0 for a missing or non-numeric value, so the first run starts at 0, 0 with a
        ' zero size.
        KV_FormTop = CSng(Val(GetValue(S_POSITIONS, K_TOP, "0")))
        KV_FormLeft = CSng(Val(GetValue(S_POSITIONS, K_LEFTSIDE, "0")))
        KV_FormHeight = CSng(Val(GetValue(S_POSITIONS, K_HEIGHT, "0")))
        KV_FormWidth = CSng(Val(GetValue(S_POSITIONS, K_WIDTH, "0")))

        CurrentMonitor = GetMonitorFromPoint(CInt(KV_FormLeft), CInt(KV_FormTop), 0)

        wdLeft = Monitors(CurrentMonitor).WorkingArea.Left
        wdTop = Monitors(CurrentMonitor).WorkingArea.Top
        wdWidth = Monitors(CurrentMonitor).WorkingArea.Width
        wdHeight = Monitors(CurrentMonitor).WorkingArea.Height

        ' First pass keeps the whole form inside the working area. For example, with an area from
        ' 0 to 1920 and a width of 400, a saved left of 1800 becomes 1520.
        If (KV_FormLeft < wdLeft) Then KV_FormLeft = wdLeft
        If (KV_FormLeft > (wdLeft + wdWidth) - KV_FormWidth) Then KV_FormLeft = wdLeft + wdWidth - KV_FormWidth

        If (KV_FormTop < wdTop) Then KV_FormTop = wdTop
        If (KV_FormTop > (wdTop + wdHeight) - KV_FormHeight) Then KV_FormTop = wdTop + wdHeight - KV_FormHeight

        ' Second pass only keeps the corner inside. For a form 2000 wide on a 1920 area, the first
        ' pass moves left from 0 to -80, and this pass then sets it to 1.
        If (KV_FormLeft < Monitors(CurrentMonitor).WorkingArea.Left) Then KV_FormLeft = _
                        Monitors(CurrentMonitor).WorkingArea.Left + 1
        If (KV_FormLeft > Monitors(CurrentMonitor).WorkingArea.Right) Then KV_FormLeft = _
                            Monitors(CurrentMonitor).WorkingArea.Right - 1
        If (KV_FormTop < Monitors(CurrentMonitor).WorkingArea.Top) Then KV_FormTop = Monitors(CurrentMonitor).WorkingArea.Top + 1
        If (KV_FormTop > Monitors(CurrentMonitor).WorkingArea.Bottom) Then KV_FormTop = _
                                Monitors(CurrentMonitor).WorkingArea.Bottom - 1

    End Sub

    ''' <summary>
    ''' Returns the Point-N-Click folder beside this program's folder in common application data,
    ''' always ending with a separator.
    ''' </summary>
    Public Function GetAppDataPath() As String
        Dim pos As Integer
        Dim Path As String

        ' Drops the last path part, then the one before it, and adds the fixed folder name with a
        ' trailing separator. For example, X\A\B\C becomes X\A\ plus that folder.
        Path = Application.CommonAppDataPath
        pos = Path.LastIndexOf(IO.Path.DirectorySeparatorChar)
        Path = Path.Substring(0, pos)
        pos = Path.LastIndexOf(IO.Path.DirectorySeparatorChar)
        Path = Path.Substring(0, pos + 1)
        Path = Path & "Point-N-Click" & IO.Path.DirectorySeparatorChar
        Return Path
    End Function

End Module
