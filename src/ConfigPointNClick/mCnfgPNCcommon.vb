' Shared state and helpers for the configuration program. Paired constants and variables describe
' the saved settings: each S_ constant names a registry section, each K_ constant names a value,
' and each KV_ variable caches that value in memory. GetValue and SetValue read and write string
' values under the application's per-user subkey, and they create the subkey and the section when
' either is missing. RegistryPut, RegistryPutSize and RegistryPutExclude copy the cached values
' into the registry and then notify running helper processes with WM_COPYDATA. LoadMessages must
' run before XltTxt can return translated text. APLdir must end in a separator, and UWM_PNC and
' meHandle must be set before any notification is sent.
Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Module mCnfgPNCcommon
    ''' <summary>
    ''' Mirrors the Win32 COPYDATASTRUCT layout of a pointer-sized value, a 32-bit byte count and a
    ''' data pointer, so the field order and types must stay as they are for Marshal.StructureToPtr.
    ''' In this module dwData always carries UWM_PNC, and lpData is always IntPtr.Zero.
    ''' </summary>
    Structure COPYDATASTRUCT
        Dim dwData As IntPtr
        Dim cbData As Integer
        Dim lpData As IntPtr
    End Structure
    ''' <summary>
    ''' SendMessage does not return until the receiving window has handled the message, which is why
    ''' each caller can free the marshalled buffer right after the call.
    ''' </summary>
    Public Declare Function SendMessage Lib "user32.dll" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    Public Const WM_COPYDATA As Integer = &H4A ' System's SendMessage function constant.
    Public Const sEmpty As String = ""
    Public Const sQuote As String = """"
    Public Const sSpace As String = " "
    Public Const D_FONTNAME As String = "MS Sans Serif"
    Public Const D_FONTBOLD As Boolean = True
    Public Const D_FONTITALIC As Boolean = False
    Public Const D_FONTSIZE As Short = 12
    ''' <summary>
    ''' This is sent in the dwData field of each WM_COPYDATA, not as the message number itself.
    ''' </summary>
    Public UWM_PNC As Integer        'Unique message to focus windows application to PointNClick. Used in SendMessage function
    ''' <summary>
    ''' These two flags are distinct single bits, so they can be combined in KV_BaselineFlags with
    ''' Or and tested with And.
    ''' </summary>
    Public Const SensitivityFlag As Short = 1
    Public Const VelocityFlag As Short = 2
    ' The KV_BaselineFlags bits set by the sensitivity test and the AutoMouse delay test.
    Public Const BASELINE_Sensitivity As Short = SensitivityFlag
    Public Const BASELINE_AutoMouseDelay As Short = VelocityFlag
    Public CommLine As String
    Public Const RAMBHeight As Short = 50
    Public Const RAMBWidth As Short = 50
    Public KillRAMB As Boolean
    Public Installer As Short


    Public Cnt As Short

    Public Const tmrTrackerInterval As Short = 50
    Public Const TrackerMultiplier As Short = 2
    Public Const TrackerMin As Short = 5
    Public Const TrackerMax As Short = 200
    Public Const DwellMultiplier As Short = 100
    Public Const DwellMinMultiplier As Double = 1.25
    Public CurrentMonitor As Integer
    Public MinWidth As Short
    Public MinHeight As Short
    Public MaxWidth As Short
    Public MaxHeight As Short
    Public APLdir As String

    Public CM_Uninstall As Boolean

    ''' <summary>
    ''' The button indexes 0 through 25 are each used exactly once, so any new index must not reuse
    ''' one of them.
    ''' </summary>
    Public Const ConfigureIndex As Short = 19
    Public Const HelpIndex As Short = 18
    Public Const DockIndex As Short = 17
    Public Const HideIndex As Short = 16
    Public Const Left2Index As Short = 15
    Public Const RightIndex As Short = 14
    Public Const LeftDragIndex As Short = 13
    Public Const LeftIndex As Short = 12
    Public Const CancelIndex As Short = 22
    Public Const MoveIndex As Short = 23
    Public Const ExitIndex As Short = 24
    Public Const MacroIndex As Short = 25
    Public Const ShiftIndex As Short = 11
    Public Const CtrlIndex As Short = 10
    Public Const AltIndex As Short = 9
    Public Const TargetIndex As Short = 21
    Public Const TimerIndex As Short = 20
    Public Const RepeatFastIndex As Short = 8
    Public Const RepeatNoMoveIndex As Short = 7
    Public Const RepeatMoveIndex As Short = 6
    Public Const RightLeftIndex As Short = 5
    Public Const RightDragIndex As Short = 4
    Public Const Right2Index As Short = 3
    Public Const MiddleDragIndex As Short = 2
    Public Const Middle2Index As Short = 1
    Public Const MiddleIndex As Short = 0


    ''' <summary>
    ''' Every FILE value in this section gets a numeric suffix, giving FILE0, FILE1 and so on.
    ''' RegistryPutExclude rebuilds the whole section from KV_File.
    ''' </summary>
    Public Const S_EXCLUDE As String = "ExcludePrograms"
    Public Const K_FILE As String = "FILE"
    Public KV_File() As String
    ''' <summary>
    ''' This is the number of valid entries at the start of KV_File, and RegistryPutExclude writes
    ''' only that many.
    ''' </summary>
    Public KV_FileCount As Short
    Public KV_FileMax As Short

    ''' <summary>
    ''' Each following group of five keys shares a prefix and ends in T, L, Hgt, Wid and ON. The T
    ''' and L values are cached as Single, Hgt and Wid as Short, and ON as Boolean.
    ''' </summary>
    Public Const S_RAMBSETTINGS As String = "RAMBSettings"
    Public Const K_RAMBGHOST As String = "RAMBTransparency"
    ''' <summary>
    ''' RegistryPut writes this value on every call, whatever the state of KV_RAMB.
    ''' </summary>
    Public KV_RAMBGHOST As Byte
    Public Const K_RAMB As String = "RAMB"
    ''' <summary>
    ''' This acts as a dirty flag. RegistryPut writes the grouped RAMB values only while it is True,
    ''' and then resets it to False.
    ''' </summary>
    Public KV_RAMB As Boolean

    Public Const K_RAMBVisual As String = "RAMBVisual"
    Public KV_RAMBVisual As Boolean
    Public Const K_LT As String = "RAMBLT"
    Public KV_LT As Single
    Public Const K_LL As String = "RAMBLL"
    Public KV_LL As Single
    Public Const K_LHgt As String = "RAMBLHgt"
    Public KV_LHgt As Short
    Public Const K_LWid As String = "RAMBLWid"
    Public KV_LWid As Short
    Public Const K_LON As String = "RAMBLON"
    Public KV_LON As Boolean

    Public Const K_LDT As String = "RAMBLDT"
    Public KV_LDT As Single
    Public Const K_LDL As String = "RAMBLDL"
    Public KV_LDL As Single
    Public Const K_LDHgt As String = "RAMBLDHgt"
    Public KV_LDHgt As Short
    Public Const K_LDWid As String = "RAMBLDWid"
    Public KV_LDWid As Short
    Public Const K_LDON As String = "RAMBLDON"
    Public KV_LDON As Boolean

    Public Const K_L2T As String = "RAMBL2T"
    Public KV_L2T As Single
    Public Const K_L2L As String = "RAMBL2L"
    Public KV_L2L As Single
    Public Const K_L2Hgt As String = "RAMBL2Hgt"
    Public KV_L2Hgt As Short
    Public Const K_L2Wid As String = "RAMBL2Wid"
    Public KV_L2Wid As Short
    Public Const K_L2ON As String = "RAMBL2ON"
    Public KV_L2ON As Boolean

    Public Const K_MT As String = "RAMBMT"
    Public KV_MT As Single
    Public Const K_ML As String = "RAMBML"
    Public KV_ML As Single
    Public Const K_MHgt As String = "RAMBMHgt"
    Public KV_MHgt As Short
    Public Const K_MWid As String = "RAMBMWid"
    Public KV_MWid As Short
    Public Const K_MON As String = "RAMBMON"
    Public KV_MON As Boolean

    Public Const K_MDT As String = "RAMBMDT"
    Public KV_MDT As Single
    Public Const K_MDL As String = "RAMBMDL"
    Public KV_MDL As Single
    Public Const K_MDHgt As String = "RAMBMDHgt"
    Public KV_MDHgt As Short
    Public Const K_MDWid As String = "RAMBMDWid"
    Public KV_MDWid As Short
    Public Const K_MDON As String = "RAMBMDON"
    Public KV_MDON As Boolean

    Public Const K_M2T As String = "RAMBM2T"
    Public KV_M2T As Single
    Public Const K_M2L As String = "RAMBM2L"
    Public KV_M2L As Single
    Public Const K_M2Hgt As String = "RAMBM2Hgt"
    Public KV_M2Hgt As Short
    Public Const K_M2Wid As String = "RAMBM2Wid"
    Public KV_M2Wid As Short
    Public Const K_M2ON As String = "RAMBM2ON"
    Public KV_M2ON As Boolean

    Public Const K_RT As String = "RAMBRT"
    Public KV_RT As Single
    Public Const K_RL As String = "RAMBRL"
    Public KV_RL As Single
    Public Const K_RHgt As String = "RAMBRHgt"
    Public KV_RHgt As Short
    Public Const K_RWid As String = "RAMBRWid"
    Public KV_RWid As Short
    Public Const K_RON As String = "RAMBRON"
    Public KV_RON As Boolean

    Public Const K_RDT As String = "RAMBRDT"
    Public KV_RDT As Single
    Public Const K_RDL As String = "RAMBRDL"
    Public KV_RDL As Single
    Public Const K_RDHgt As String = "RAMBRDHgt"
    Public KV_RDHgt As Short
    Public Const K_RDWid As String = "RAMBRDWid"
    Public KV_RDWid As Short
    Public Const K_RDON As String = "RAMBRDON"
    Public KV_RDON As Boolean

    Public Const K_R2T As String = "RAMBR2T"
    Public KV_R2T As Single
    Public Const K_R2L As String = "RAMBR2L"
    Public KV_R2L As Single
    Public Const K_R2Hgt As String = "RAMBR2Hgt"
    Public KV_R2Hgt As Short
    Public Const K_R2Wid As String = "RAMBR2Wid"
    Public KV_R2Wid As Short
    Public Const K_R2ON As String = "RAMBR2ON"
    Public KV_R2ON As Boolean

    Public Const K_RLT As String = "RAMBRLT"
    Public KV_RLT As Single
    Public Const K_RLL As String = "RAMBRLL"
    Public KV_RLL As Single
    Public Const K_RLHgt As String = "RAMBRLHgt"
    Public KV_RLHgt As Short
    Public Const K_RLWid As String = "RAMBRLWid"
    Public KV_RLWid As Short
    Public Const K_RLON As String = "RAMBRLON"
    Public KV_RLON As Boolean

    Public Const K_ST As String = "RAMBST"
    Public KV_ST As Single
    Public Const K_SL As String = "RAMBSL"
    Public KV_SL As Single
    Public Const K_SHgt As String = "RAMBSHgt"
    Public KV_SHgt As Short
    Public Const K_SWid As String = "RAMBSWid"
    Public KV_SWid As Short
    Public Const K_SON As String = "RAMBSON"
    Public KV_SON As Boolean

    Public Const K_AT As String = "RAMBAT"
    Public KV_AT As Single
    Public Const K_AL As String = "RAMBAL"
    Public KV_AL As Single
    Public Const K_AHgt As String = "RAMBAHgt"
    Public KV_AHgt As Short
    Public Const K_AWid As String = "RAMBAWid"
    Public KV_AWid As Short
    Public Const K_AON As String = "RAMBAON"
    Public KV_AON As Boolean

    Public Const K_CT As String = "RAMBCT"
    Public KV_CT As Single
    Public Const K_CL As String = "RAMBCL"
    Public KV_CL As Single
    Public Const K_CHgt As String = "RAMBCHgt"
    Public KV_CHgt As Short
    Public Const K_CWid As String = "RAMBCWid"
    Public KV_CWid As Short
    Public Const K_CON As String = "RAMBCON"
    Public KV_CON As Boolean

    Public Const K_RFT As String = "RAMBRFT"
    Public KV_RFT As Single
    Public Const K_RFL As String = "RAMBRFL"
    Public KV_RFL As Single
    Public Const K_RFHgt As String = "RAMBRFHgt"
    Public KV_RFHgt As Short
    Public Const K_RFWid As String = "RAMBRFWid"
    Public KV_RFWid As Short
    Public Const K_RFON As String = "RAMBRFON"
    Public KV_RFON As Boolean

    Public Const K_RMT As String = "RAMBRMT"
    Public KV_RMT As Single
    Public Const K_RML As String = "RAMBRML"
    Public KV_RML As Single
    Public Const K_RMHgt As String = "RAMBRMHgt"
    Public KV_RMHgt As Short
    Public Const K_RMWid As String = "RAMBRMWid"
    Public KV_RMWid As Short
    Public Const K_RMON As String = "RAMBRMON"
    Public KV_RMON As Boolean

    Public Const K_RNMT As String = "RAMBRNMT"
    Public KV_RNMT As Single
    Public Const K_RNML As String = "RAMBRNML"
    Public KV_RNML As Single
    Public Const K_RNMHgt As String = "RAMBRNMHgt"
    Public KV_RNMHgt As Short
    Public Const K_RNMWid As String = "RAMBRNMWid"
    Public KV_RNMWid As Short
    Public Const K_RNMON As String = "RAMBRNMON"
    Public KV_RNMON As Boolean

    Public Const K_XT As String = "RAMBXT"
    Public KV_XT As Single
    Public Const K_XL As String = "RAMBXL"
    Public KV_XL As Single
    Public Const K_XHgt As String = "RAMBXHgt"
    Public KV_XHgt As Short
    Public Const K_XWid As String = "RAMBXWid"
    Public KV_XWid As Short
    Public Const K_XON As String = "RAMBXON"
    Public KV_XON As Boolean

    Public Const S_SHORTCUTS As String = "Shortcuts"

    Public Const S_POSITIONS As String = "Positions"
    Public Const K_TOP As String = "FormTop"
    Public KV_FormTop As Single
    Public Const K_LEFTSIDE As String = "FormLeft"
    Public KV_FormLeft As Single
    ''' <summary>
    ''' The stored value name is the literal string, not the constant's name, so renaming the string
    ''' makes any height already saved under the old name unreadable.
    ''' </summary>
    Public Const K_HEIGHT As String = "FormHeight2.11"
    Public KV_FormHeight As Single
    Public Const K_WIDTH As String = "FormWidth"
    Public KV_FormWidth As Single
    Public Const K_FORM As String = "Form"  'Also in Settings
    ''' <summary>
    ''' This is a dirty flag for the button settings. RegistryPut writes the per-button flags only
    ''' while it is True and then clears it.
    ''' </summary>
    Public KV_FORM As Boolean

    Public Const S_SETTINGS As String = "Settings"
    Public Const K_GHOST As String = "Transparency"
    Public KV_GHOST As Byte
    Public Const K_USEJOYSTICK As String = "UseJoyStick"
    Public KV_USEJOYSTICK As Boolean
    Public Const K_STARTLEFT As String = "DefaultLeft"
    Public KV_STARTLEFT As Boolean
    Public Const K_CMDKEY As String = "CMDKEY"
    Public KV_CMDKEY As Short
    Public Const K_CMDREPEAT As String = "CMDREPEAT"
    Public KV_CMDREPEAT As Short
    Public Const K_CMDSHIFT As String = "CMDSHIFT"
    Public KV_CMDSHIFT As Short

    Public Const K_FONTNAME As String = "FontName"
    Public KV_FontName As String
    Public Const K_FONTBOLD As String = "FontBold"
    Public KV_FontBold As Boolean
    Public Const K_FONTITALIC As String = "FontItalic"
    Public KV_FontItalic As Boolean
    Public Const K_FONTSIZE As String = "FontSize"
    Public KV_FontSize As Short
    Public Const K_MACROHIDE As String = "MacroHide"
    Public KV_MacroHide As Boolean
    Public Const K_MACROBUTTON As String = "MacroButton"
    Public KV_MacroButton As Boolean

    Public Const K_ACTIVEHIDE As String = "ActiveHide"
    Public KV_ACTIVEHIDE As Boolean
    Public Const K_SINGLEROW As String = "SINGLEROW"  'Also in Settings
    Public KV_SINGLEROW As Boolean
    Public Const K_DWELL As String = "Dwell"
    Public KV_Dwell As Boolean
    Public Const K_DWELLTIME As String = "DwellTime"
    Public KV_DwellTime As Short
    Public Const K_DWELLTIMEEXIT As String = "DwellTimeExit"
    Public KV_DwellTimeExit As Short
    Public Const K_USETIMER As String = "UseTimer"
    Public KV_UseTimer As Short
    Public Const K_USETIMERRESET As String = "UseTimerReset"
    Public KV_UseTimerReset As Short
    Public Const K_DWELLTIMEMouse As String = "DwellTimeMouse"
    Public KV_DwellTimeMouse As Short
    Public Const K_TrackerInterval As String = "TrackerInterval" 'Also in Settings
    Public KV_TrackerInterval As Short
    ''' <summary>
    ''' RegistryPut writes only this value; the older Sensitivity value is never written in this
    ''' module.
    ''' </summary>
    Public Const K_SENSITIVITY As String = "SensitivityV2"
    Public KV_Sensitivity As Short
    Public Const K_SENSITIVITYold As String = "Sensitivity"
    Public KV_Sensitivityold As Short
    Public Const K_Version As String = "Version"
    Public KV_Version As String
    Public Const K_VersionBT As String = "VersionBT"
    Public KV_VersionBT As String
    Public Const K_VersionM As String = "VersionM"
    Public KV_VersionM As String
    Public Const K_BaselineFlags As String = "BaselineFlags"
    ''' <summary>
    ''' This holds the BASELINE_ bits. For example, a value of 3 means both the sensitivity bit and
    ''' the AutoMouse delay bit are set.
    ''' </summary>
    Public KV_BaselineFlags As Byte
    Public Const K_AverageVelocity As String = "AverageVelocity"
    Public KV_AverageVelocity As Single
    Public Const K_RIGHT2 As String = "RightDouble" 'Also in Settings
    Public KV_RIGHT2 As Boolean
    Public Const K_MIDDLE2 As String = "Middle2"
    Public KV_MIDDLE2 As Boolean
    Public Const K_MIDDLE As String = "Middle"
    Public KV_MIDDLE As Boolean
    Public Const K_MIDDLEDRAG As String = "MiddleDrag"
    Public KV_MIDDLEDRAG As Boolean
    Public Const K_LEFT As String = "Left"
    Public KV_LEFT As Boolean
    Public Const K_LEFT2 As String = "Left2"
    Public KV_LEFT2 As Boolean

    Public Const K_LEFTDRAG As String = "LeftDrag"
    Public KV_LEFTDRAG As Boolean
    Public Const K_RIGHTDRAG As String = "RightDrag" 'Also in Settings
    Public KV_RIGHTDRAG As Boolean
    Public Const K_RIGHTLEFT As String = "RightLeft" 'Also in Settings
    Public KV_RIGHTLEFT As Boolean
    Public Const K_RIGHT As String = "Right" 'Also in Settings
    Public KV_RIGHT As Boolean
    Public Const K_REPEATMOVE As String = "RepeatMove"
    Public KV_REPEATMOVE As Boolean
    Public Const K_REPEATNOMOVE As String = "RepeatNoMove"
    Public KV_REPEATNOMOVE As Boolean
    Public Const K_REPEATFAST As String = "FastRepeat"
    Public KV_REPEATFAST As Boolean

    Public Const K_TIMER As String = "Timer"
    Public KV_TIMER As Boolean
    Public Const K_TARGET As String = "Target"
    Public KV_TARGET As Boolean
    Public Const K_EXIT As String = "EXIT"
    Public KV_EXIT As Boolean
    Public Const K_AutoCancel As String = "AutoCancel"
    Public KV_AutoCancel As Boolean
    Public Const K_MOVE As String = "MOVE"
    Public KV_MOVE As Boolean
    Public Const K_CANCEL As String = "CANCEL"
    Public KV_CANCEL As Boolean
    Public Const K_MACRO As String = "MACRO" 'Also in Settings
    Public KV_MACRO As Boolean
    Public Const K_ALT As String = "ALT"
    Public KV_ALT As Boolean
    Public Const K_SHIFT As String = "SHIFT"
    Public KV_SHIFT As Boolean
    Public Const K_CTRL As String = "CTRL"
    Public KV_CTRL As Boolean
    Public Const K_DOCK As String = "DOCK"
    Public KV_DOCK As Boolean
    Public Const K_HIDE As String = "HIDE"
    Public KV_HIDE As Boolean
    Public Const K_KEYBOARD As String = "KEYBOARD"
    Public KV_KEYBOARD As Boolean
    Public Const K_HELP As String = "HELP"
    Public KV_HELP As Boolean
    Public Const K_CONFIGURE As String = "CONFIGURE"
    Public KV_CONFIGURE As Boolean

    Public Const K_VISUAL As String = "VISUAL"  'Also in Settings
    Public KV_VISUAL As Boolean
    Public Const K_AUDIO As String = "AUDIO"  'Also in Settings
    Public KV_AUDIO As Boolean
    Public Const K_RED As String = "RedColor"
    Public KV_Red As Integer
    Public Const K_YELLOW As String = "YellowColor"
    Public KV_Yellow As Integer
    Public Const K_SELECTSOUND As String = "SelectSound"
    Public KV_SelectSound As Boolean
    Public Const K_CLICKSOUND As String = "ClickSound"
    Public KV_ClickSound As Boolean

    Public MakeKeysCanceled As Boolean
    Public SetDwellTimeCanceled As Boolean
    Public SetUseTimeCanceled As Boolean
    Public SetDwellTimeMouseCanceled As Boolean
    Public SetSensitivityCanceled As Boolean
    ''' <summary>
    ''' This receives the result of each SendMessage call in this module.
    ''' </summary>
    Private RV As Integer
    Public Const MAX_MESS As Short = 150
    ''' <summary>
    ''' Each row pairs a label in column 0 with its text in column 1. The bounds run from 0 to
    ''' MAX_MESS, which gives 151 rows.
    ''' </summary>
    Public Messages(MAX_MESS, 1) As String
    ''' <summary>
    ''' MI is shared between LoadMessages, which uses it as the fill counter, and XltTxt, which uses
    ''' it as its search index. After a lookup it therefore holds the matching row, or LastMI + 1
    ''' when nothing matched.
    ''' </summary>
    Public MI As Short
    Public LastMI As Short
    ''' <summary>
    ''' This stays True only when the last LoadMessages call finished without an exception. XltTxt
    ''' searches the table only while it is True.
    ''' </summary>
    Public AMExist As Boolean
    ''' <summary>
    ''' These are scratch strings shared by LoadMessages and XltTxt.
    ''' </summary>
    Private MLine As String
    Private AMess As String
    ''' <summary>
    ''' This is built once, when the module initializes, from the executable's startup folder.
    ''' </summary>
    Public HelpFile As String = Application.StartupPath & "/" & "Point-N-Click.chm"
    Public PNCDataPath As String
    ''' <summary>
    ''' This holds the target window handle narrowed to Integer. A value of 0 means GetHandleByName
    ''' returned no window, and the notification is then skipped.
    ''' </summary>
    Private hPNC As Integer
    ''' <summary>
    ''' This is passed as wParam of WM_COPYDATA, which by convention carries the sending window's
    ''' handle.
    ''' </summary>
    Public meHandle As IntPtr
    Public WinDir As String


    ''' <summary>
    ''' The array has 24 slots, indexed from 0 to 23.
    ''' </summary>
    Public RAMB(23) As frm

    ''' <summary>
    ''' Parses a text file of labelled entries. A line starting with ":" opens a label, and the
    ''' lines after it, up to the next label, become that label's text. Those lines are each trimmed
    ''' and joined with CRLF. For example, the lines ":OK", "Yes", "Sure" and ":Cancel" give row 0 =
    ''' ("OK", "Yes" &amp; vbCrLf &amp; "Sure"). A label followed directly by another label gets
    ''' empty text.
    ''' </summary>
    Public Sub LoadMessages()

        AMExist = True
        Dim s As IO.FileStream = Nothing
        Dim R As IO.StreamReader
        Try
            s = New IO.FileStream(APLdir & "Messages.txt", IO.FileMode.Open, IO.FileAccess.Read)
            ' This uses the system default encoding, unless a byte order mark in the file selects
            ' another one.
            R = New IO.StreamReader(s, System.Text.Encoding.Default, True)
            ' An empty file counts as a load failure and goes to the Catch block.
            If s.Length = 0 Then Throw New Exception("Empty file")
            MLine = R.ReadLine
            ' Any lines before the first label are skipped. A file with no label at all throws, so
            ' AMExist ends up False.
            Do While Not Left(MLine, 1) = ":"
                If R.EndOfStream Then Throw New Exception("Premature EOF")
                MLine = R.ReadLine
            Loop
            MI = 0
            ' The outer loop runs only while unread lines remain, so a label on the file's final
            ' line gets no row.
            Do Until R.EndOfStream
                ' This drops the leading colon, so ":OK" becomes "OK".
                Messages(MI, 0) = Right(MLine, Len(MLine) - 1)
                AMess = ""
                MLine = R.ReadLine
                If Not Left(MLine, 1) = ":" Then
                    AMess = Trim(MLine)
                    If Not R.EndOfStream Then
                        MLine = R.ReadLine
                        Do While Not Left(MLine, 1) = ":"
                            AMess = AMess & vbCrLf & Trim(MLine)
                            ' At end of file the text collected so far is kept for the current
                            ' label.
                            If R.EndOfStream Then Exit Do
                            MLine = R.ReadLine
                        Loop
                    End If
                End If
                Messages(MI, 1) = AMess
                MI += 1S
                ' MI is incremented before this test, so rows 0 through MAX_MESS can be filled and
                ' the array bounds are never exceeded.
                If MI > MAX_MESS Then Exit Do
            Loop
            ' If the only line read is a single label, no row is filled, so LastMI becomes -1 and
            ' XltTxt finds nothing.
            LastMI = MI - 1S
            AMExist = True
            s.Close()
        Catch ex As Exception
            ' Any rows filled before the failure stay in the array, but XltTxt ignores them
            ' because AMExist is now False.
            AMExist = False
            If Not s Is Nothing Then s.Close()

        End Try
    End Sub

    Public Sub NotOnTop(ByVal frm As System.Windows.Forms.Form)

        frm.TopMost = False

    End Sub
    Public Sub OnTop(ByVal frm As Windows.Forms.Form)

        frm.TopMost = True

    End Sub
    ''' <summary>
    ''' Returns the text stored for label lbl, and DefTxt when the table is not loaded, the label is
    ''' absent, or its text is empty. StrComp with CompareMethod.Text makes the match
    ''' case-insensitive. The scan stops at the first hit, so for a duplicate label the earlier row
    ''' wins. For example, lbl "ok" matches a row labelled "OK".
    ''' </summary>
    Public Function XltTxt(ByRef lbl As String, ByRef DefTxt As String) As String
        If AMExist Then
            For MI = 0S To LastMI
                If StrComp(Messages(MI, 0), lbl, CompareMethod.Text) = 0 Then
                    AMess = Messages(MI, 1)
                    If AMess = sEmpty Then
                        XltTxt = DefTxt
                    Else
                        XltTxt = AMess
                    End If
                    Exit Function
                End If
            Next
        End If
        XltTxt = DefTxt
        Exit Function
    End Function
    'To get only trhe value
    '~~~~~~~~~~~~~~~~~~~~~~~ 
    Public Function GetValue(ByVal section As String, ByVal key As String, ByVal defaultobj As Object) As Object
        ' Returns defaultobj whenever the key cannot be opened or created. Both keys are opened
        ' with write access and created when missing, so even a read can create the application
        ' subkey and the section. Values come back as stored, which means as strings for anything
        ' written by SetValue, and the caller must convert them.
        GetValue = defaultobj
        Dim RKey As RegistryKey = Nothing
        Try
            RKey = My.Computer.Registry.CurrentUser.OpenSubKey("software\Point-N-Click", RegistryKeyPermissionCheck.ReadWriteSubTree)
            If RKey Is Nothing Then
                RKey = My.Computer.Registry.CurrentUser.OpenSubKey("software", RegistryKeyPermissionCheck.ReadWriteSubTree)
                RKey = RKey.CreateSubKey("Point-N-Click", RegistryKeyPermissionCheck.ReadWriteSubTree)
            End If
            ' RKey is reassigned to the section key here, so when the section is missing the root
            ' subkey has to be opened again on the following lines.
            RKey = RKey.OpenSubKey(section, RegistryKeyPermissionCheck.ReadWriteSubTree)
            If RKey Is Nothing Then
                RKey = My.Computer.Registry.CurrentUser.OpenSubKey("software\Point-N-Click", RegistryKeyPermissionCheck.ReadWriteSubTree)
                RKey = RKey.CreateSubKey(section, RegistryKeyPermissionCheck.ReadWriteSubTree)
            End If
        Catch ex As Exception
            If Not RKey Is Nothing Then RKey.Close()
            Exit Function
        End Try
        Try
            ' RegistryKey.GetValue returns defaultobj when the value name does not exist in the
            ' section.
            GetValue = RKey.GetValue(key, defaultobj)
        Catch
        End Try
        If Not RKey Is Nothing Then RKey.Close()


    End Function

    'To write a value
    '~~~~~~~~~~~~~~~~
    Public Sub SetValue(ByVal section As String, ByVal key As String, ByVal value As Object)
        ' Uses the same open-or-create sequence as GetValue, then stores value as a REG_SZ string
        ' made by CStr. For example, a Boolean is stored as "True" or "False", and a Single is
        ' formatted by the current culture. Errors at any step are swallowed, so a failed write
        ' leaves the registry unchanged without telling the caller.
        Dim RKey As RegistryKey = Nothing
        Try
            RKey = My.Computer.Registry.CurrentUser.OpenSubKey("software\Point-N-Click", RegistryKeyPermissionCheck.ReadWriteSubTree)
            If RKey Is Nothing Then
                RKey = My.Computer.Registry.CurrentUser.OpenSubKey("software", RegistryKeyPermissionCheck.ReadWriteSubTree)
                RKey = RKey.CreateSubKey("Point-N-Click", RegistryKeyPermissionCheck.ReadWriteSubTree)
            End If
            RKey = RKey.OpenSubKey(section, RegistryKeyPermissionCheck.ReadWriteSubTree)
            If RKey Is Nothing Then
                RKey = My.Computer.Registry.CurrentUser.OpenSubKey("software\Point-N-Click", RegistryKeyPermissionCheck.ReadWriteSubTree)
                RKey = RKey.CreateSubKey(section, RegistryKeyPermissionCheck.ReadWriteSubTree)
            End If
        Catch ex As Exception
            If Not RKey Is Nothing Then RKey.Close()
            Exit Sub
        End Try

        Try
            RKey.SetValue(key, CStr(value), RegistryValueKind.String)
        Catch
        End Try

        If Not RKey Is Nothing Then RKey.Close()

    End Sub
    ''' <summary>
    ''' DeleteSubKey throws when the section is missing or still has subkeys, and that exception is
    ''' ignored here, so the call may silently leave the section in place.
    ''' </summary>
    Public Sub DeleteSection(ByVal Section As String)
        Try
            My.Computer.Registry.CurrentUser.DeleteSubKey("Software\Point-N-Click\" & Section)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' On Error Resume Next skips any failing statement and continues, so one bad write does not
    ''' stop the later writes or the notifications. The values are written first, and only then are
    ''' the two named processes notified with WM_COPYDATA carrying UWM_PNC and a cbData of 0.
    ''' </summary>
    Public Sub RegistryPut()
        On Error Resume Next

        SetValue(S_SETTINGS, K_GHOST, XStr(KV_GHOST))
        SetValue(S_SETTINGS, K_ACTIVEHIDE, XStr(KV_ACTIVEHIDE))

        SetValue(S_SETTINGS, K_DWELLTIME, XStr(KV_DwellTime))
        SetValue(S_SETTINGS, K_DWELLTIMEEXIT, XStr(KV_DwellTimeExit))
        SetValue(S_SETTINGS, K_USETIMER, XStr(KV_UseTimer))
        SetValue(S_SETTINGS, K_USETIMERRESET, XStr(KV_UseTimerReset))
        SetValue(S_SETTINGS, K_DWELLTIMEMouse, XStr(KV_DwellTimeMouse))
        SetValue(S_SETTINGS, K_SENSITIVITY, XStr(KV_Sensitivity))
        SetValue(S_SETTINGS, K_TrackerInterval, XStr(KV_TrackerInterval))
        SetValue(S_SETTINGS, K_BaselineFlags, XStr(KV_BaselineFlags))
        SetValue(S_SETTINGS, K_AverageVelocity, XStr(KV_AverageVelocity))

        SetValue(S_SETTINGS, K_VISUAL, XStr(KV_VISUAL))
        SetValue(S_SETTINGS, K_AUDIO, XStr(KV_AUDIO))
        SetValue(S_SETTINGS, K_RAMBVisual, XStr(KV_RAMBVisual))
        SetValue(S_SETTINGS, K_RED, XStr(KV_Red))
        SetValue(S_SETTINGS, K_YELLOW, XStr(KV_Yellow))
        SetValue(S_SETTINGS, K_SELECTSOUND, XStr(KV_SelectSound))
        SetValue(S_SETTINGS, K_CLICKSOUND, XStr(KV_ClickSound))


        SetValue(S_SETTINGS, K_MACRO, XStr(KV_MACRO))
        SetValue(S_SETTINGS, K_MACROHIDE, XStr(KV_MacroHide))
        SetValue(S_SETTINGS, K_CMDKEY, XStr(KV_CMDKEY))
        SetValue(S_SETTINGS, K_CMDREPEAT, XStr(KV_CMDREPEAT))
        SetValue(S_SETTINGS, K_CMDSHIFT, XStr(KV_CMDSHIFT))
        SetValue(S_SETTINGS, K_STARTLEFT, XStr(KV_STARTLEFT))
        SetValue(S_SETTINGS, K_AutoCancel, XStr(KV_AutoCancel))
        SetValue(S_SETTINGS, K_USEJOYSTICK, XStr(KV_USEJOYSTICK))

        ' The per-button flags are written only when KV_FORM marks them as changed. The flag is
        ' cleared afterwards, so a second call writes them only if KV_FORM is set again.
        If KV_FORM = True Then
            SetValue(S_SETTINGS, K_SINGLEROW, XStr(KV_SINGLEROW))
            SetValue(S_SETTINGS, K_FORM, "True")
            SetValue(S_SETTINGS, K_MACROBUTTON, XStr(KV_MacroButton))
            SetValue(S_SETTINGS, K_LEFT, XStr(KV_LEFT)) 'Left
            SetValue(S_SETTINGS, K_LEFT2, XStr(KV_LEFT2))
            SetValue(S_SETTINGS, K_LEFTDRAG, XStr(KV_LEFTDRAG))
            SetValue(S_SETTINGS, K_RIGHT, XStr(KV_RIGHT))
            SetValue(S_SETTINGS, K_RIGHT2, XStr(KV_RIGHT2))
            SetValue(S_SETTINGS, K_RIGHTDRAG, XStr(KV_RIGHTDRAG))
            SetValue(S_SETTINGS, K_MIDDLE2, XStr(KV_MIDDLE2))
            SetValue(S_SETTINGS, K_MIDDLE, XStr(KV_MIDDLE))
            SetValue(S_SETTINGS, K_MIDDLEDRAG, XStr(KV_MIDDLEDRAG))
            SetValue(S_SETTINGS, K_RIGHTLEFT, XStr(KV_RIGHTLEFT))
            SetValue(S_SETTINGS, K_REPEATMOVE, XStr(KV_REPEATMOVE))
            SetValue(S_SETTINGS, K_REPEATNOMOVE, XStr(KV_REPEATNOMOVE))
            SetValue(S_SETTINGS, K_REPEATFAST, XStr(KV_REPEATFAST))

            SetValue(S_SETTINGS, K_EXIT, XStr(KV_EXIT))
            SetValue(S_SETTINGS, K_MOVE, XStr(KV_MOVE))
            SetValue(S_SETTINGS, K_CANCEL, XStr(KV_CANCEL))
            SetValue(S_SETTINGS, K_ALT, XStr(KV_ALT))

            SetValue(S_SETTINGS, K_TIMER, XStr(KV_TIMER))
            SetValue(S_SETTINGS, K_TARGET, XStr(KV_TARGET))


            SetValue(S_SETTINGS, K_SHIFT, XStr(KV_SHIFT))
            SetValue(S_SETTINGS, K_CTRL, XStr(KV_CTRL))

            SetValue(S_SETTINGS, K_DOCK, XStr(KV_DOCK))
            SetValue(S_SETTINGS, K_HIDE, XStr(KV_HIDE))

            SetValue(S_SETTINGS, K_HELP, XStr(KV_HELP))
            SetValue(S_SETTINGS, K_CONFIGURE, XStr(KV_CONFIGURE))
            KV_FORM = False

        End If

        'RAMB SETTINGS

        SetValue(S_RAMBSETTINGS, K_RAMBGHOST, XStr(KV_RAMBGHOST))
        ' The grouped RAMB values are written only when KV_RAMB marks them changed, and KV_RAMB is
        ' reset at the end of this block.
        If KV_RAMB = True Then
            SetValue(S_RAMBSETTINGS, K_LHgt, XStr(KV_LHgt))
            SetValue(S_RAMBSETTINGS, K_LWid, XStr(KV_LWid))
            SetValue(S_RAMBSETTINGS, K_LT, XStr(KV_LT))
            SetValue(S_RAMBSETTINGS, K_LL, XStr(KV_LL))
            SetValue(S_RAMBSETTINGS, K_LON, XStr(KV_LON))

            SetValue(S_RAMBSETTINGS, K_L2Hgt, XStr(KV_L2Hgt))
            SetValue(S_RAMBSETTINGS, K_L2Wid, XStr(KV_L2Wid))
            SetValue(S_RAMBSETTINGS, K_L2T, XStr(KV_L2T))
            SetValue(S_RAMBSETTINGS, K_L2L, XStr(KV_L2L))
            SetValue(S_RAMBSETTINGS, K_L2ON, XStr(KV_L2ON))

            SetValue(S_RAMBSETTINGS, K_LDHgt, XStr(KV_LDHgt))
            SetValue(S_RAMBSETTINGS, K_LDWid, XStr(KV_LDWid))
            SetValue(S_RAMBSETTINGS, K_LDT, XStr(KV_LDT))
            SetValue(S_RAMBSETTINGS, K_LDL, XStr(KV_LDL))
            SetValue(S_RAMBSETTINGS, K_LDON, XStr(KV_LDON))

            SetValue(S_RAMBSETTINGS, K_RHgt, XStr(KV_RHgt))
            SetValue(S_RAMBSETTINGS, K_RWid, XStr(KV_RWid))
            SetValue(S_RAMBSETTINGS, K_RT, XStr(KV_RT))
            SetValue(S_RAMBSETTINGS, K_RL, XStr(KV_RL))
            SetValue(S_RAMBSETTINGS, K_RON, XStr(KV_RON))

            SetValue(S_RAMBSETTINGS, K_R2Hgt, XStr(KV_R2Hgt))
            SetValue(S_RAMBSETTINGS, K_R2Wid, XStr(KV_R2Wid))
            SetValue(S_RAMBSETTINGS, K_R2T, XStr(KV_R2T))
            SetValue(S_RAMBSETTINGS, K_R2L, XStr(KV_R2L))
            SetValue(S_RAMBSETTINGS, K_R2ON, XStr(KV_R2ON))

            SetValue(S_RAMBSETTINGS, K_RDHgt, XStr(KV_RDHgt))
            SetValue(S_RAMBSETTINGS, K_RDWid, XStr(KV_RDWid))
            SetValue(S_RAMBSETTINGS, K_RDT, XStr(KV_RDT))
            SetValue(S_RAMBSETTINGS, K_RDL, XStr(KV_RDL))
            SetValue(S_RAMBSETTINGS, K_RDON, XStr(KV_RDON))

            SetValue(S_RAMBSETTINGS, K_MHgt, XStr(KV_MHgt))
            SetValue(S_RAMBSETTINGS, K_MWid, XStr(KV_MWid))
            SetValue(S_RAMBSETTINGS, K_MT, XStr(KV_MT))
            SetValue(S_RAMBSETTINGS, K_ML, XStr(KV_ML))

            SetValue(S_RAMBSETTINGS, K_MON, XStr(KV_MON))
            SetValue(S_RAMBSETTINGS, K_M2Hgt, XStr(KV_M2Hgt))
            SetValue(S_RAMBSETTINGS, K_M2Wid, XStr(KV_M2Wid))
            SetValue(S_RAMBSETTINGS, K_M2T, XStr(KV_M2T))
            SetValue(S_RAMBSETTINGS, K_M2L, XStr(KV_M2L))
            SetValue(S_RAMBSETTINGS, K_M2ON, XStr(KV_M2ON))

            SetValue(S_RAMBSETTINGS, K_MDHgt, XStr(KV_MDHgt))
            SetValue(S_RAMBSETTINGS, K_MDWid, XStr(KV_MDWid))
            SetValue(S_RAMBSETTINGS, K_MDT, XStr(KV_MDT))
            SetValue(S_RAMBSETTINGS, K_MDL, XStr(KV_MDL))
            SetValue(S_RAMBSETTINGS, K_MDON, XStr(KV_MDON))

            SetValue(S_RAMBSETTINGS, K_RLHgt, XStr(KV_RLHgt))
            SetValue(S_RAMBSETTINGS, K_RLWid, XStr(KV_RLWid))
            SetValue(S_RAMBSETTINGS, K_RLT, XStr(KV_RLT))
            SetValue(S_RAMBSETTINGS, K_RLL, XStr(KV_RLL))
            SetValue(S_RAMBSETTINGS, K_RLON, XStr(KV_RLON))

            SetValue(S_RAMBSETTINGS, K_SHgt, XStr(KV_SHgt))
            SetValue(S_RAMBSETTINGS, K_SWid, XStr(KV_SWid))
            SetValue(S_RAMBSETTINGS, K_ST, XStr(KV_ST))
            SetValue(S_RAMBSETTINGS, K_SL, XStr(KV_SL))
            SetValue(S_RAMBSETTINGS, K_SON, XStr(KV_SON))

            SetValue(S_RAMBSETTINGS, K_AHgt, XStr(KV_AHgt))
            SetValue(S_RAMBSETTINGS, K_AWid, XStr(KV_AWid))
            SetValue(S_RAMBSETTINGS, K_AT, XStr(KV_AT))
            SetValue(S_RAMBSETTINGS, K_AL, XStr(KV_AL))
            SetValue(S_RAMBSETTINGS, K_AON, XStr(KV_AON))

            SetValue(S_RAMBSETTINGS, K_CHgt, XStr(KV_CHgt))
            SetValue(S_RAMBSETTINGS, K_CWid, XStr(KV_CWid))
            SetValue(S_RAMBSETTINGS, K_CT, XStr(KV_CT))
            SetValue(S_RAMBSETTINGS, K_CL, XStr(KV_CL))
            SetValue(S_RAMBSETTINGS, K_CON, XStr(KV_CON))

            SetValue(S_RAMBSETTINGS, K_RFHgt, XStr(KV_RFHgt))
            SetValue(S_RAMBSETTINGS, K_RFWid, XStr(KV_RFWid))
            SetValue(S_RAMBSETTINGS, K_RFT, XStr(KV_RFT))
            SetValue(S_RAMBSETTINGS, K_RFL, XStr(KV_RFL))
            SetValue(S_RAMBSETTINGS, K_RFON, XStr(KV_RFON))

            SetValue(S_RAMBSETTINGS, K_RMHgt, XStr(KV_RMHgt))
            SetValue(S_RAMBSETTINGS, K_RMWid, XStr(KV_RMWid))
            SetValue(S_RAMBSETTINGS, K_RMT, XStr(KV_RMT))
            SetValue(S_RAMBSETTINGS, K_RML, XStr(KV_RML))
            SetValue(S_RAMBSETTINGS, K_RMON, XStr(KV_RMON))

            SetValue(S_RAMBSETTINGS, K_RNMHgt, XStr(KV_RNMHgt))
            SetValue(S_RAMBSETTINGS, K_RNMWid, XStr(KV_RNMWid))
            SetValue(S_RAMBSETTINGS, K_RNMT, XStr(KV_RNMT))
            SetValue(S_RAMBSETTINGS, K_RNML, XStr(KV_RNML))
            SetValue(S_RAMBSETTINGS, K_RNMON, XStr(KV_RNMON))

            SetValue(S_RAMBSETTINGS, K_XHgt, XStr(KV_XHgt))
            SetValue(S_RAMBSETTINGS, K_XWid, XStr(KV_XWid))
            SetValue(S_RAMBSETTINGS, K_XT, XStr(KV_XT))
            SetValue(S_RAMBSETTINGS, K_XL, XStr(KV_XL))
            SetValue(S_RAMBSETTINGS, K_XON, XStr(KV_XON))
            KV_RAMB = False
        End If


        Dim FndProcess() As Process
        ' A notification is sent only if a process with this name is running and GetHandleByName
        ' returns a non-zero handle.
        FndProcess = Process.GetProcessesByName("PointNClick")
        If Not FndProcess Is Nothing And FndProcess.Length > 0 Then
            hPNC = CInt(GetHandleByName("PointNClick", "Point-N-Click"))
            If hPNC <> 0 Then
                Dim cds As COPYDATASTRUCT
                cds.dwData = CType(UWM_PNC, IntPtr)
                cds.cbData = 0
                cds.lpData = IntPtr.Zero
                ' The structure is copied into unmanaged memory because WM_COPYDATA takes a
                ' pointer in lParam. The buffer is freshly allocated, so StructureToPtr is called
                ' with fDeleteOld False. SendMessage returns only after the receiver is done, so
                ' the buffer can be freed straight away.
                Dim size As Integer = Marshal.SizeOf(cds)
                Dim ptr As IntPtr = Marshal.AllocHGlobal(size)
                Marshal.StructureToPtr(cds, ptr, False)
                RV = CInt(SendMessage(hPNC, WM_COPYDATA, meHandle, ptr))
                Marshal.FreeHGlobal(ptr)
            End If
        End If
        ' The second process gets the same message as the first, built and freed the same way.
        FndProcess = Process.GetProcessesByName("PNCBreakTimer")
        If Not FndProcess Is Nothing And FndProcess.Length > 0 Then
            hPNC = CInt(GetHandleByName("PNCBreakTimer", "PNC Break Timer"))
            If hPNC <> 0 Then
                Dim cds As COPYDATASTRUCT
                cds.dwData = CType(UWM_PNC, IntPtr)
                cds.cbData = 0
                cds.lpData = IntPtr.Zero
                Dim size As Integer = Marshal.SizeOf(cds)
                Dim ptr As IntPtr = Marshal.AllocHGlobal(size)
                Marshal.StructureToPtr(cds, ptr, False)
                RV = CInt(SendMessage(hPNC, WM_COPYDATA, meHandle, ptr))
                Marshal.FreeHGlobal(ptr)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes only the form size and sets the Form flag as "TRUE". Only the first named process is
    ''' notified, and the message carries a cbData of 7 instead of 0. The size values go through
    ''' CStr directly, so they are stored in the current culture's number format.
    ''' </summary>
    Public Sub RegistryPutSize()
        On Error Resume Next
        SetValue(S_POSITIONS, K_HEIGHT, CStr(KV_FormHeight))
        SetValue(S_POSITIONS, K_WIDTH, CStr(KV_FormWidth))
        SetValue(S_SETTINGS, K_FORM, "TRUE")

        Dim FndProcess() As Process
        FndProcess = Process.GetProcessesByName("PointNClick")
        If Not FndProcess Is Nothing And FndProcess.Length > 0 Then
            hPNC = CInt(GetHandleByName("PointNClick", "Point-N-Click"))
            If hPNC <> 0 Then
                Dim cds As COPYDATASTRUCT
                cds.dwData = CType(UWM_PNC, IntPtr)
                cds.cbData = 7 ' Should be 7 for resizing.
                cds.lpData = IntPtr.Zero
                Dim size As Integer = Marshal.SizeOf(cds)
                Dim ptr As IntPtr = Marshal.AllocHGlobal(size)
                Marshal.StructureToPtr(cds, ptr, False)
                RV = CInt(SendMessage(hPNC, WM_COPYDATA, meHandle, ptr))
                Marshal.FreeHGlobal(ptr)
            End If
        End If

    End Sub


    ''' <summary>
    ''' The section is deleted first so that entries from an earlier, longer list do not survive.
    ''' For example, going from 5 entries to 3 removes FILE3 and FILE4. When KV_FileCount is 0 the
    ''' loop does not run, so no SetValue recreates the section.
    ''' </summary>
    Public Sub RegistryPutExclude()
        On Error Resume Next

        DeleteSection(S_EXCLUDE)

        ' Value names are K_FILE followed by the index, giving "FILE0", "FILE1" and so on up to
        ' KV_FileCount - 1.
        For RI As Short = 0S To KV_FileCount - 1
            SetValue(S_EXCLUDE, K_FILE & RI, XStr(KV_File(RI)))
        Next
        Dim FndProcess() As Process
        FndProcess = Process.GetProcessesByName("PointNClick")
        If Not FndProcess Is Nothing And FndProcess.Length > 0 Then
            hPNC = CInt(GetHandleByName("PointNClick", "Point-N-Click"))
            If hPNC <> 0 Then
                Dim cds As COPYDATASTRUCT
                cds.dwData = CType(UWM_PNC, IntPtr)
                cds.cbData = 0
                cds.lpData = IntPtr.Zero
                Dim size As Integer = Marshal.SizeOf(cds)
                Dim ptr As IntPtr = Marshal.AllocHGlobal(size)
                Marshal.StructureToPtr(cds, ptr, False)
                RV = CInt(SendMessage(hPNC, WM_COPYDATA, meHandle, ptr))
                Marshal.FreeHGlobal(ptr)
            End If
        End If
        ' The second named process is notified here too, and RegistryPut does the same.
        FndProcess = Process.GetProcessesByName("PNCBreakTimer")
        If Not FndProcess Is Nothing And FndProcess.Length > 0 Then
            hPNC = CInt(GetHandleByName("PNCBreakTimer", "PNC Break Timer"))
            If hPNC <> 0 Then
                Dim cds As COPYDATASTRUCT
                cds.dwData = CType(UWM_PNC, IntPtr)
                cds.cbData = 0
                cds.lpData = IntPtr.Zero
                Dim size As Integer = Marshal.SizeOf(cds)
                Dim ptr As IntPtr = Marshal.AllocHGlobal(size)
                Marshal.StructureToPtr(cds, ptr, False)
                RV = CInt(SendMessage(hPNC, WM_COPYDATA, meHandle, ptr))
                Marshal.FreeHGlobal(ptr)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Converts with CBool, which accepts the "True" and "False" strings that SetValue stores, as
    ''' well as numeric values. Other text raises an exception.
    ''' </summary>
    Public Function XBool(ByRef Arg As Object) As Boolean


        XBool = CBool(Arg)
    End Function
    ''' <summary>
    ''' Returns its argument unchanged. The conversion to text happens later, inside SetValue
    ''' through CStr.
    ''' </summary>
    Public Function XStr(ByRef Arg As Object) As Object

        XStr = Arg
    End Function
    ''' <summary>
    ''' Centres frm in the working area of the monitor that holds frmCnfgPointClick, not the monitor
    ''' that holds frm. The halved offset is a Double that Option Strict Off rounds to even when it
    ''' is added to an Integer. For example, a width of 1920 and a form 601 wide give 1319 / 2 =
    ''' 659.5, which becomes 660. A form larger than the area gets a negative offset.
    ''' </summary>
    Public Sub CenterForm(ByRef frm As Windows.Forms.Form)
        CurrentMonitor = MonitorNumber(Windows.Forms.Screen.FromControl(frmCnfgPointClick).DeviceName)

        Dim areaWidth As Integer = Monitors(CurrentMonitor).WorkingArea.Width
        Dim areaHeight As Integer = Monitors(CurrentMonitor).WorkingArea.Height
        Dim newLeft As Integer = Monitors(CurrentMonitor).WorkingArea.Left
        Dim newTop As Integer = Monitors(CurrentMonitor).WorkingArea.Top
        newLeft += (areaWidth - frm.Width) / 2
        newTop += (areaHeight - frm.Height) / 2
        ' BoundsSpecified.Location makes SetBounds ignore the zero width and height, so only the
        ' position changes.
        frm.SetBounds(newLeft, newTop, 0, 0, BoundsSpecified.Location)
    End Sub


    ''' <summary>
    ''' CommonAppDataPath ends in a version folder, which it also creates. This keeps everything up
    ''' to and including the last separator, so the version folder is dropped and the result ends in
    ''' a separator, ready for a file name to be appended.
    ''' </summary>
    Public Function GetAppDataPath() As String
        Dim appDataPath As String
        appDataPath = Application.CommonAppDataPath

        Dim lastSeparator As Integer = appDataPath.LastIndexOf(IO.Path.DirectorySeparatorChar)
        GetAppDataPath = appDataPath.Substring(0, lastSeparator + 1)

    End Function

    Private Const RUN_KEY As String = "Software\Microsoft\Windows\CurrentVersion\Run"

    ''' <summary>
    ''' True when the per-user Run key holds a value called name.
    ''' </summary>
    Public Function IsRunAtBootUp(ByVal name As String) As Boolean
        ' The key is opened read-only. Only the value's presence is tested; the command it holds
        ' is not compared.
        Dim RKey As RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey(RUN_KEY)
        If RKey Is Nothing Then Return False
        IsRunAtBootUp = RKey.GetValue(name) IsNot Nothing
        RKey.Close()
    End Function

    ''' <summary>
    ''' Adds (enable) or removes the per-user Run value called name, which starts PointNClick at
    ''' log-on.
    ''' </summary>
    Public Sub RunAtBootUp(ByVal name As String, ByVal enable As Boolean)
        ' CreateSubKey opens the Run key with write access, creating it if it is absent.
        Dim RKey As RegistryKey = My.Computer.Registry.CurrentUser.CreateSubKey(RUN_KEY)
        If enable Then
            ' The path is wrapped in quotes so that a folder containing spaces is read as a single
            ' command path.
            RKey.SetValue(name, sQuote & APLdir & "PointNClick.exe" & sQuote)
        Else
            ' Passing False means no exception is thrown when the value is already absent.
            RKey.DeleteValue(name, False)
        End If
        RKey.Close()
    End Sub

    ''' <summary>
    ''' The product code (the subkey name) of the installed product whose DisplayName is product,
    ''' from the Uninstall key of the current user when perUser is set, else of the machine; ""
    ''' when none.
    ''' </summary>
    Public Function UninstallerProductID(ByVal product As String, ByVal perUser As Boolean) As String
        UninstallerProductID = sEmpty
        Dim Root As RegistryKey = If(perUser, My.Computer.Registry.CurrentUser, My.Computer.Registry.LocalMachine)
        ' When this key cannot be opened, the function returns the empty string it was given at
        ' the start.
        Dim RKey As RegistryKey = Root.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Uninstall")
        If RKey Is Nothing Then Exit Function
        For Each code As String In RKey.GetSubKeyNames()
            Dim PKey As RegistryKey = RKey.OpenSubKey(code)
            ' This is an exact string comparison against DisplayName. A subkey without a
            ' DisplayName compares as the default value, and the first matching subkey wins.
            Dim found As Boolean = CStr(PKey.GetValue("DisplayName", sEmpty)) = product
            PKey.Close()
            If found Then
                UninstallerProductID = code
                Exit For
            End If
        Next
        RKey.Close()
    End Function

End Module
