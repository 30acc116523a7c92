Option Strict Off
Option Explicit On
''' <summary>
''' PointNClick's shared state: its settings in HKCU\software\Point-N-Click (the names and keys
''' ConfigPointNClick writes), the macro lists, the RAMB hot spots, the keyboard shortcuts and the
''' user32 functions the panel calls.
''' </summary>
Module mPNCcommon
    ''' <summary>
    ''' The Win32 COPYDATASTRUCT layout: dwData pointer-sized, cbData a 32-bit count, lpData a pointer.
    ''' </summary>
    Structure COPYDATASTRUCT
        Dim dwData As IntPtr
        Dim cbData As Integer
        Dim lpData As IntPtr
    End Structure
    Public Declare Function SendMessage Lib "user32.dll" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    Public Declare Auto Function RegisterWindowMessage Lib "user32.dll" Alias "RegisterWindowMessage" (ByVal lpString As String) As Integer
    Public Declare Sub mouse_event Lib "user32" (ByVal dwFlags As Integer, ByVal dx As Integer, ByVal dy As Integer, ByVal cButtons As Integer, ByVal dwExtraInfo As Integer)
    Public Declare Sub keybd_event Lib "user32" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As Integer)
    Public Declare Auto Function MapVirtualKey Lib "user32" (ByVal wCode As Integer, ByVal wMapType As Integer) As Integer
    Public Declare Auto Function LoadCursorFromFile Lib "user32" (ByVal lpFileName As String) As IntPtr
    Public Declare Auto Function LoadCursorBynum Lib "user32" Alias "LoadCursor" (ByVal hInstance As IntPtr, ByVal lpCursorName As IntPtr) As IntPtr
    Public Declare Function CopyIcon Lib "user32" (ByVal hIcon As IntPtr) As IntPtr
    Public Declare Function SetSystemCursor Lib "user32" (ByVal hcur As IntPtr, ByVal id As Integer) As Integer
    Public Declare Function DestroyCursor Lib "user32" (ByVal hCursor As IntPtr) As Integer
    Public Const WM_COPYDATA As Integer = &H4A
    Public UWM_PNC As Integer

    Public Const S_SHORTCUTS As String = "Shortcuts"
    ''' <summary>
    ''' The panel's size when Positions holds none.
    ''' </summary>
    Public Const Default_Height As Short = 280
    Public Const Default_Width As Short = 210

    Public APLdir As String
    Public PNCDataPath As String
    Public HelpFile As String
    Public WinDir As String
    Public meHandle As IntPtr
    Public hPNC As Integer
    Public frmcaller As frmPointClick
    Public frmIcon As frmHide

    ' Settings (Settings, Positions, RAMBSettings and ExcludePrograms).
    Public KV_FormTop, KV_FormLeft, KV_FormHeight, KV_FormWidth As Single
    Public KV_FORM, KV_AUTOHIDE, KV_AUTODOCK, KV_RAMB, KV_RAMBVisual, KV_MACRO, KV_MACROHIDE, KV_MACROBUTTON As Boolean
    Public KV_ACTIVEHIDE, KV_STARTLEFT, KV_AutoCancel, KV_VISUAL, KV_AUDIO, KV_SelectSound, KV_ClickSound, KV_SINGLEROW As Boolean
    Public KV_LEFT, KV_LEFT2, KV_LEFTDRAG, KV_RIGHT, KV_RIGHT2, KV_RIGHTDRAG, KV_RIGHTLEFT, KV_MIDDLE, KV_MIDDLE2, KV_MIDDLEDRAG As Boolean
    Public KV_HELP, KV_CONFIGURE, KV_MOVE, KV_CANCEL, KV_EXIT, KV_SHIFT, KV_CTRL, KV_ALT, KV_TIMER, KV_DOCK, KV_HIDE, KV_TARGET As Boolean
    Public KV_REPEATMOVE, KV_REPEATNOMOVE, KV_REPEATFAST As Boolean
    Public KV_CMDKEY, KV_CMDREPEAT, KV_CMDSHIFT As Short
    Public KV_DwellTime, KV_DwellTimeExit, KV_DwellTimeMouse, KV_TrackerInterval, KV_Sensitivity As Short
    Public KV_GHOST, KV_RAMBGHOST, KV_BaselineFlags As Byte
    Public KV_Red, KV_Yellow As Integer
    Public KV_Version As String
    Public KV_File() As String
    Public KV_FileCount, KV_FileMax As Short
    ' Remote area (RAMB) placements: top, left, height, width and whether each is on.
    Public KV_LT, KV_LL As Single, KV_LHgt, KV_LWid As Short, KV_LON As Boolean
    Public KV_L2T, KV_L2L As Single, KV_L2Hgt, KV_L2Wid As Short, KV_L2ON As Boolean
    Public KV_LDT, KV_LDL As Single, KV_LDHgt, KV_LDWid As Short, KV_LDON As Boolean
    Public KV_RT, KV_RL As Single, KV_RHgt, KV_RWid As Short, KV_RON As Boolean
    Public KV_R2T, KV_R2L As Single, KV_R2Hgt, KV_R2Wid As Short, KV_R2ON As Boolean
    Public KV_RDT, KV_RDL As Single, KV_RDHgt, KV_RDWid As Short, KV_RDON As Boolean
    Public KV_RLT, KV_RLL As Single, KV_RLHgt, KV_RLWid As Short, KV_RLON As Boolean
    Public KV_MT, KV_ML As Single, KV_MHgt, KV_MWid As Short, KV_MON As Boolean
    Public KV_M2T, KV_M2L As Single, KV_M2Hgt, KV_M2Wid As Short, KV_M2ON As Boolean
    Public KV_MDT, KV_MDL As Single, KV_MDHgt, KV_MDWid As Short, KV_MDON As Boolean
    Public KV_ST, KV_SL As Single, KV_SHgt, KV_SWid As Short, KV_SON As Boolean
    Public KV_AT, KV_AL As Single, KV_AHgt, KV_AWid As Short, KV_AON As Boolean
    Public KV_CT, KV_CL As Single, KV_CHgt, KV_CWid As Short, KV_CON As Boolean
    Public KV_RFT, KV_RFL As Single, KV_RFHgt, KV_RFWid As Short, KV_RFON As Boolean
    Public KV_RMT, KV_RML As Single, KV_RMHgt, KV_RMWid As Short, KV_RMON As Boolean
    Public KV_RNMT, KV_RNML As Single, KV_RNMHgt, KV_RNMWid As Short, KV_RNMON As Boolean
    Public KV_XT, KV_XL As Single, KV_XHgt, KV_XWid As Short, KV_XON As Boolean

    ''' <summary>
    ''' One recorded click, a "key,code" line of PNCMacro.cfg.
    ''' </summary>
    Public Structure Click
        Dim key As Integer
        Dim code As Integer
    End Structure
    Public Structure Macro
        Dim name As String
        Dim count As Short
        Dim clicks() As Click
    End Structure
    Public MacroList() As Macro
    Public currentclick, recordclick As Macro
    Public MacroCount, MaxList, MaxClick, IniMacro, playindex, SelectedMacroIndex, MacroCancel As Short
    Public cmdkey, cmdCode As Short

    ''' <summary>
    ''' A remote area: the hot spot window, the panel control it stands for and that control's
    ''' type (0 button, 1 checkbox, 2 option), and its size.
    ''' </summary>
    Public Structure RAMBEntry
        Dim frmHotSpot As HiddenToolWindow
        Dim CArray As System.Windows.Forms.Control
        Dim CtrlType As Short
        Dim RAMBWidth As Short
        Dim RAMBHeight As Short
    End Structure
    ''' <summary>
    ''' StartRAMB stores at most 17 hot spots.
    ''' </summary>
    Public RAMBArray(16) As RAMBEntry
    Public RAMBCount As Short

    ''' <summary>
    ''' A keyboard shortcut: F-key number (1 is F1), the modifiers, and what it presses: type 0 the
    ''' command key, 1 the checkbox, 2 the option with that Index.
    ''' </summary>
    Public Structure ShortCut
        Dim fkey As Short
        Dim fshift As Boolean
        Dim fctrl As Boolean
        Dim falt As Boolean
        Dim type As Short
        Dim Index As Short
    End Structure
    Public ShortCuts() As ShortCut
    Public nShortCuts, KBCommand As Short
    Public KBHooked, KV_KEYBOARD As Boolean

    ' State flags of the panel.
    Public StopTimers, InAction, Playback, Recording, NoMacro, NoLocate, MacroScroll, inClick, inAutoHide, inShift, inOption As Boolean
    Public SoundON, RAMBSoundOn, RAMBFlag, RAMBDwell, InRAMB, SaveRAMB, CPNC_Active, WasLeftForm, Kill_Flag, inFlash As Boolean
    Public PNCBreakTimer, PNCMacro, UseLargeIcons, NoResize As Boolean
    Public CurrentMonitor, LastCountMonitors, TitleBarHeight, FormLeft, FormTop As Integer
    Public Def_Height, Def_Width, MinHeight, MinWidth, SwitchHeight, SwitchWidth As Integer
    Public current As Point

    ''' <summary>
    ''' Returns its argument unchanged. The conversion to text happens inside SetValue.
    ''' </summary>
    Public Function XStr(ByRef Arg As Object) As Object
        XStr = Arg
    End Function

    Public Sub OnTop(ByVal frm As System.Windows.Forms.Form)
        frm.TopMost = True
    End Sub

    ''' <summary>
    ''' The folder of PNCMacro.cfg, shared with PNCMacro and ConfigPointNClick: CommonAppDataPath
    ''' without its version folder, ending in a separator.
    ''' </summary>
    Public Function GetAppDataPath() As String
        Dim appDataPath As String = Application.CommonAppDataPath
        Return appDataPath.Substring(0, appDataPath.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)
    End Function
End Module
