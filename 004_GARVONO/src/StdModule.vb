' Holds the program-wide state shared across forms: the device registry, the per-device object and
' form slots, the environment-setting stores, and the execution tables in ExeProc and ExeMark. It
' also holds the helpers that read fixed-layout controller status replies, split speed and
' delimited strings, and convert between length units and pulses. Init_Data must run first,
' because it allocates the execution-table arrays that Set_ExeProc, Set_ExeMark, Update_ExeTbl and
' Check_Exe_Comm index. Dsp_SetEnv picks a settings dialog from DeviceList.Dev_kind and copies the
' Env* values at DeviceList.Dev_Env in and back out. Set_Comm_State writes the device states that
' Check_Exe_Comm later reads.
Option Strict Off
Option Explicit On

Imports SGSelect
Imports sigma_usb_shot_1221
Imports sigma_usb_hit_1221
Imports LangInt

Module StdModule

    Public VerStr As String = "2.1.3"

    ''' <summary>
    ''' Blocks the calling thread for the given number of milliseconds through the Windows API, so a
    ''' UI thread processes no messages while it waits.
    ''' </summary>
    Declare Sub Sleep Lib "kernel32" Alias "Sleep" (ByVal dwMilliseconds As Integer)

    '// ＯＳのバージョン宣言
    Declare Function GetVersionEx Lib "kernel32" Alias "GetVersionExA" _
                     (ByRef lpVersionInformation As OSVERSIONINFO) _
                     As Integer
    ' GetVersionEx API関数で使用する構造体を準備ＯＳバージョンの判断に使用。
    Structure OSVERSIONINFO
        ''' <summary>
        ''' Windows requires this field to hold the byte size of the structure before GetVersionEx
        ''' is called, and the call fails if it doesn't.
        ''' </summary>
        Dim dwOSVersionInfoSize As Integer
        Dim dwMajorVersion As Integer
        Dim dwMinorVersion As Integer
        Dim dwBuildNumber As Integer
        ''' <summary>
        ''' Compared against VER_PLATFORM_WIN32_WINDOWS and VER_PLATFORM_WIN32_NT below.
        ''' </summary>
        Dim dwPlatformId As Integer
        ''' <summary>
        ''' Marshaled inline as a 128-character buffer to match the ANSI entry point GetVersionExA,
        ''' so VBFixedString and SizeConst must keep the same length.
        ''' </summary>
        <VBFixedString(128), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=128)> Public szCSDVersion() As Char
    End Structure
    ''' <summary>
    ''' The values 1 and 2 match the Windows platform ids that GetVersionEx returns in dwPlatformId.
    ''' </summary>
    Public Const VER_PLATFORM_WIN32_WINDOWS As Short = 1
    Public Const VER_PLATFORM_WIN32_NT As Short = 2

    ''' <summary>
    ''' Upper bound of every per-device array in this module. The loops here run over slots 1 to
    ''' DEV_MAX, so index 0 of those arrays is allocated but never scanned.
    ''' </summary>
    Public Const DEV_MAX As Short = 32      '// 登録最大数

    ''' <summary>
    ''' Per-controller axis count. Dsp_SetEnv copies axes 1 to AXIS_MAX, and MarkCtl's second
    ''' dimension spans 0 to AXIS_MAX.
    ''' </summary>
    Public Const AXIS_MAX As Short = 8
    ''' <summary>
    ''' Model-family upper limits. Pulse_MAX_503C is a Double with a fractional part, unlike the
    ''' Integer and Short limits, so comparisons against it keep fractional values.
    ''' </summary>
    Public Const Pulse_MAX As Integer = 9999999
    Public Const Pulse_MAX_CSG As Integer = 16777214    ' CSGの場合
    Public Const Pulse_MAX_MINI5D As Integer = 2097151
    Public Const Pulse_MAX_503O As Integer = 120000
    Public Const Pulse_MAX_503C As Double = 999.999
    Public Const Pulse_MAX_PAT As Integer = 16777215
    Public Const Pulse_MAX_OMEC As Short = 32767
    Public Const Pulse_MAX_FINEO As Integer = 120000
    Public Const Pulse_MAX_FINEC As Integer = 999999
    Public Const Pulse_MAX_3XXBIO As Integer = 99999999
    Public Const Pulse_MAX_PKAID02 As Integer = 999999


    '【 Structure Dev_List Code】
    Public Const DEV_Controller As Short = 1    ' Structureのコード定義(MarkType)
    Public Const DEV_Keisoku As Short = 2
    Public Const DEV_Seigyo As Short = 3
    Public Const DEV_KIDO As Short = 4
    Public Const DEV_ExtDev As Short = 5

    ''' <summary>
    ''' enDEVKind, EnumDeviceType and egDevType alias the same kind codes, so a value converts
    ''' between them by number. EnumDeviceType is the only one of the three that covers all five
    ''' codes.
    ''' </summary>
    Public Enum enDEVKind As Short
        AXIS_controller = DEV_Controller
        Keisoku = DEV_Keisoku
        Seigyo = DEV_Seigyo
    End Enum

    Public Enum EnumDeviceType As Short
        AXIS = DEV_Controller
        MEASURE = DEV_Keisoku
        EXTDEV = DEV_Seigyo
        HIOKI = DEV_KIDO
        EXTERNALDEV = DEV_ExtDev
    End Enum

    Public Enum egDevType As Short
        Dev_Motor = DEV_Controller
        Dev_VI = DEV_Keisoku
        Dev_DIO = DEV_Seigyo
    End Enum

    '【 Structure Dev_List Dev_Kido 】
    Public Const DEV_KIDO_NORMAL As Short = 1  '//  従来ドライバー
    Public Const DEV_KIDO_SR3 As Short = 2     '//  シリアル変換器利用

    Public Enum EnumMeasMark As Short
        DMM_MARK = DEV_KIDO_NORMAL
        KID_MARK = DEV_KIDO_SR3
    End Enum

    ''' <summary>
    ''' Values stored in DeviceList.Dev_State. Check_Exe_Comm accepts only DEV_Comm_OK, so both
    ''' DEV_Comm_NO and DEV_Comm_NG count as not ready.
    ''' </summary>
    Public Const DEV_Comm_NO As Short = 0     '//  非通信
    Public Const DEV_Comm_OK As Short = 1     '//  通信可
    Public Const DEV_Comm_NG As Short = 2     '//  通信結果不可

    ''' <summary>
    ''' Phase codes that also serve as the ExeProc indices. The table loops in Set_ExeProc,
    ''' Update_ExeTbl and Check_Exe_Comm all run from 1 to EXE_END.
    ''' </summary>
    Public Const EXE_INIT As Short = 1
    Public Const EXE_LOOP As Short = 2
    Public Const EXE_END As Short = 3

    Public Const MES_AREA As Short = 1
    Public Const MES_MANUAL As Short = 2
    Public Const MES_EXCEL As Short = 3

    '// 印刷出力用
    Public Const OUT_FILE_NONE As Short = 0
    Public Const OUT_FILE_TEXT As Short = 1
    Public Const OUT_FILE_EXCEL As Short = 2

    ''' <summary>
    ''' OutputFormat codes, in the order of the output option buttons 0 to 2.
    ''' </summary>
    Public Enum FileFormat As Short
        TAB_Csv = OUT_FILE_NONE
        Excel_Csv = OUT_FILE_TEXT
        Excel_Book = OUT_FILE_EXCEL
    End Enum

    Public Const MAX_EXCEL_CLM As Short = 256
    Public Const TX_SEPARATOR As String = ","
    Public Const TX_SpaceNum As Short = 15

    '《実行制御用構造体》
    Public ExeMark As Exe_Mark
    ''' <summary>
    ''' One ordered execution table. Entries occupy slots 1 to Exe_Cnt with no gaps, and the slots
    ''' after Exe_Cnt are kept at zero. Exe_Tbl holds device numbers that index DeviceList, and
    ''' Exe_Wait holds the matching wait value that Dsp_SetEnv edits as Interval.
    ''' </summary>
    Public Structure Exe_List
        Dim Exe_Cnt As Short
        ''' <summary>
        ''' VBFixedArray only fixes the size used by VB file I/O and allocates nothing, so
        ''' Initialize must run before any element is read or written.
        ''' </summary>
        <VBFixedArray(DEV_MAX)> Dim Exe_Tbl() As Short
        <VBFixedArray(DEV_MAX)> Dim Exe_Wait() As Short
        ''' <summary>
        ''' ReDim to DEV_MAX gives 33 zeroed elements (0 to 32). Calling it again discards the
        ''' table's contents, though Exe_Cnt is left unchanged.
        ''' </summary>
        Public Sub Initialize()
            ReDim Exe_Tbl(DEV_MAX)
            ReDim Exe_Wait(DEV_MAX)
        End Sub
    End Structure
    ''' <summary>
    ''' Same compact, 1-based layout as Exe_List, with a Boolean status per entry instead of a wait
    ''' value. It is maintained by Set_ExeMark and renumbered by Update_ExeTbl.
    ''' </summary>
    Public Structure Exe_Mark
        Dim Mark_Cnt As Short
        <VBFixedArray(DEV_MAX)> Dim Mark_Tbl() As Short
        <VBFixedArray(DEV_MAX)> Dim Mark_Stat() As Boolean
        Public Sub Initialize()
            ReDim Mark_Tbl(DEV_MAX)
            ReDim Mark_Stat(DEV_MAX)
        End Sub
    End Structure

    ''' <summary>
    ''' Program-wide settings shared by every form. Nothing here assigns them, so they start as
    ''' language defaults (False, 0, Nothing) when the module loads.
    ''' </summary>
    Public ProgramMeasIO_TmMsg As Boolean
    Public OutputFormat As Short
    Public OutputFile As String
    Public Mes_Mode As Short
    Public Mes_Cnt As Short
    Public Mes_MarkLink As Boolean
    Public Return_Org As Boolean
    Public Time_Write As Boolean
    Public Time_Total As Object
    Public Time_Start As Object
    Public Excel_Close As Boolean
    Public Excel_CloseMsg As Boolean
    Public Text_SEPARATOR As String
    Public Text_SpaceNum As Short
    Public ExcelDisplayMode As Short
    Public Auto_Test As Boolean
    Public KeisokuType As Short
    Public BeepSound As Boolean
    Public TerminalEndFlg As Boolean
    Public Language As Boolean
    Public ResID As Short
    Public HighSpeedFlg As Boolean

    '《機種登録用変数、構造体》
    '未接続PCのデータ作成段階で使用
    Public DeviceList As New DevListClass
    ''' <summary>
    ''' Created during module initialization, so an exception from its constructor surfaces as a
    ''' TypeInitializationException on first use of any StdModule member.
    ''' </summary>
    Public EvravioDLL As New EVRAVIO.ClassEVRAVIO

    ''' <summary>
    ''' Record of one registered device. Dev_kind uses the DEV_Controller to DEV_ExtDev codes and
    ''' Dev_State uses the DEV_Comm_ codes above.
    ''' </summary>
    Public Structure Dev_List
        Dim Enable As Boolean
        Dim Dev_kind As Short       '//  Deviceの種類 'Structureのコード定義[DEV_Controller〜DEV_ExtDev]
        Dim Dev_Cont As Short       '//  Contorollerの種類 vbComboContoroller〜[DEV_KIDO]
        Dim Dev_Name As String     ' マークテクノ機種が選択リストのインデックス
        Dim Dev_IF As Short         ' 使用G-IBインターフェース番号
        Dim Dev_No As Short         ' G-IBアドレス
        Dim Dev_State As Short      ' 通信状態
        Dim Dev_Env As Short        ' 環境設定番号
    End Structure

    ''' <summary>
    ''' A 33 × 9 grid of late-bound objects indexed by device and axis. Init_Data resets rows 1 to
    ''' DEV_MAX, across every column 0 to AXIS_MAX, to Nothing.
    ''' </summary>
    Public MarkCtl(DEV_MAX, AXIS_MAX) As Object    '//  バイトコントロール(機種・軸名・速度判別番号・速度値割当軸番号)

    ''' <summary>
    ''' Parallel to SGForm by device number. Check_Form reports True as soon as any SGForm slot 1 to
    ''' DEV_MAX is True.
    ''' </summary>
    Public SGobj(DEV_MAX) As Object               '//  オブジェクト
    Public SGForm(DEV_MAX) As Boolean      '//  起動状態

    ''' <summary>
    ''' These stores are indexed by environment number DeviceList.Dev_Env(n), not by device number.
    ''' Devices of kind DEV_KIDO read and write EnvKeisoku rather than a store of their own.
    ''' </summary>
    Public EnvKeisoku As New EnvKeisokuClass       '//  計測器環境変数
    Public EnvSeigyo As New EnvSeigyoClass         '//  制御器環境変数
    Public EnvController As New EnvControllerClass '//  コントローラ−リクエスト環境変数
    Public EnvExtDev As New EnvExtDevClass         '//  代替外部デバイス環境変数

    ''' <summary>
    ''' Indices 0 to 3. Init_Data initializes all four, but the table routines only use 1 to
    ''' EXE_END, one table per phase code.
    ''' </summary>
    Public ExeProc(3) As Exe_List               '《実行制御用》

    Public GraphicAxisCtl As New GraphicAxisCtlClass

    Public SHOT3xxBioFlg As Boolean
    Public ProtectFlg As Boolean
    Public ProtectDialogReturn As Boolean
    Public USBReadDuringFlg As Boolean

    Public Const WAIT_USB_STOPLISTEN_SHOT As Integer = 10
    Public WAIT_USB_STOPLISTEN As Integer
    Public Const WAIT_RMC102 As Integer = 50
    Public Const WAIT_FC911 As Integer = 1000

    Public RSselNo As Short
    Public GPselNo As Short
    Public USBselNo As Short
    Public LANselNo As Short

    Public SGLCESInfo As SGSelect.RegInfo
    Public SGLCESFlg As Boolean
    Public APPStartMode As Boolean
    Public TempAPPStartMode As Boolean

    ''' <summary>
    ''' Model codes stored in ControllerType, MarkType and Dev_Mark. They aren't contiguous
    ''' (DEV_MARK204 is 24). Check_PulseMicro, Check_OPT_Dev, Check_Bio_Dev and Check_PGCHIT_Dev
    ''' test bare numbers equal to these values, so renumbering a code means editing those literals
    ''' too.
    ''' </summary>
    Public Const DEV_CSG522R As Short = 1
    Public Const DEV_CSG532R As Short = 2
    Public Const DEV_CSG602R As Short = 3
    Public Const DEV_MINI5D As Short = 4
    Public Const DEV_MARK102 As Short = 5
    Public Const DEV_MARK202 As Short = 6
    Public Const DEV_MARK202AM As Short = 7
    Public Const DEV_MARK204 As Short = 24
    Public Const DEV_MARK204AM As Short = 9
    Public Const DEV_MARK204MS As Short = 10
    Public Const DEV_MARK204AMMS As Short = 11
    Public Const DEV_MARK503 As Short = 12
    Public Const DEV_MARK501 As Short = 13
    Public Const DEV_MARK502 As Short = 14
    Public Const DEV_PAT001 As Short = 15
    Public Const DEV_MINI5P As Short = 40
    Public Const DEV_OMEC2BF As Short = 50
    Public Const DEV_OMEC2BG As Short = 51
    Public Const DEV_OMEC4BF As Short = 52
    Public Const DEV_OMEC4BG As Short = 53
    Public Const DEV_FINE501 As Short = 31
    Public Const DEV_FINE502 As Short = 32
    Public Const DEV_FINE503 As Short = 33
    Public Const DEV_FINE01 As Short = 34
    Public Const DEV_SHOT302GS As Short = 60
    Public Const DEV_SHOT304GS As Short = 61
    Public Const DEV_BS302GS_001 As Short = 62
    Public Const DEV_BS302GS_002 As Short = 63
    Public Const DEV_BS302GS_005 As Short = 64
    Public Const DEV_BS302GS_010 As Short = 65
    Public Const DEV_BS304GS_001 As Short = 66
    Public Const DEV_BS304GS_002 As Short = 67
    Public Const DEV_BS304GS_005 As Short = 68
    Public Const DEV_BS304GS_010 As Short = 69
    Public Const DEV_PKAID02 As Short = 70
    Public Const DEV_SHOT702 As Short = 71
    Public Const DEV_GIP101 As Short = 72
    Public Const DEV_HIT As Short = 73
    Public Const DEV_PGC04 As Short = 74
    Public Const DEV_HSC103 As Short = 75
    Public Const DEV_ECC100 As Short = 76
    Public Const DEV_RMC102 As Short = 77
    Public Const DEV_FC911 As Short = 78

    Public Enum enCTRLMark As Short
        Hit = DEV_HIT
        PGC04 = DEV_PGC04
        Q55 = DEV_HSC103
    End Enum

    Public Enum EnumCtlType As Short
        ctlGSC01 = DEV_PAT001
        ' The eight-axis grouped move of DoMeas, like MeasureModule's, is for HIT-M.
        ctlGSC02 = DEV_HIT
        ctlGIP101 = DEV_GIP101
        ctlRM102 = DEV_RMC102
    End Enum

    ''' <summary>
    ''' Controller types that CheckPitchBai tests. ControllerType holds the model codes above (1 to
    ''' 78), none of which is one of these, so they lie above that range.
    ''' </summary>
    Public Enum enCTYPE As Short
        OSAKI = 101
        OSAKIPlus = 102
        MonitorJr = 103
        SIGMA2 = 104
        SIGMA2A = 105
        SIGMA2B = 106
        SIGMA2DL = 107
        VIRTUAL = 108
        SGCNT = 109
        SIGMA3 = 110
        SIGMA3A = 111
        SIGMA3B = 112
        SIGMA3C = 113
        [GLOBAL] = 114
        CoboControlA = 115
        CoboControl = 116
        CoboControl_SGA200 = 117
    End Enum
    ''' <summary>
    ''' Continues directly after enCTYPE's last value, 117, so it also lies outside the 1 to 78
    ''' model code range.
    ''' </summary>
    Public Const SG3_Type As Short = 118

    ''' <summary>
    ''' The number in each name equals the model code it aliases, for example CON12_CTLNO =
    ''' DEV_MARK503 = 12 and CON78_CTLNO = DEV_FC911 = 78.
    ''' </summary>
    Public Const CON12_CTLNO As Short = DEV_MARK503
    Public Const CON13_CTLNO As Short = DEV_MARK501
    Public Const CON14_CTLNO As Short = DEV_MARK502
    Public Const CON31_CTLNO As Short = DEV_FINE501
    Public Const CON32_CTLNO As Short = DEV_FINE502
    Public Const CON33_CTLNO As Short = DEV_FINE503
    Public Const CON34_CTLNO As Short = DEV_FINE01
    Public Const CON50_CTLNO As Short = DEV_OMEC2BF
    Public Const CON51_CTLNO As Short = DEV_OMEC2BG
    Public Const CON52_CTLNO As Short = DEV_OMEC4BF
    Public Const CON53_CTLNO As Short = DEV_OMEC4BG
    Public Const CON70_CTLNO As Short = DEV_PKAID02
    Public Const CON76_CTLNO As Short = DEV_ECC100
    Public Const CON78_CTLNO As Short = DEV_FC911

    ''' <summary>
    ''' List indices, not model codes. The first group runs 0 to 17 with no gaps, and the second
    ''' group reuses values from it (ComboDev_CSG522R and ComboDev_PAT001 are both 0), so the two
    ''' groups cannot index the same list.
    ''' </summary>
    Public Const ComboDev_PAT001 As Short = 0
    Public Const ComboDev_MARK102 As Short = 1
    Public Const ComboDev_CSG602R As Short = 2
    Public Const ComboDev_SHOT702 As Short = 3
    Public Const ComboDev_SHOT302GS As Short = 4
    Public Const ComboDev_SHOT304GS As Short = 5
    Public Const ComboDev_GIP101 As Short = 6
    Public Const ComboDev_OMEC2BG As Short = 7
    Public Const ComboDev_OMEC4BG As Short = 8
    Public Const ComboDev_FINE01 As Short = 9
    Public Const ComboDev_FINE503 As Short = 10
    Public Const ComboDev_PKAID02 As Short = 11
    Public Const ComboDev_HIT As Short = 12
    Public Const ComboDev_PGC04 As Short = 13
    Public Const ComboDev_HSC103 As Short = 14
    Public Const ComboDev_ECC100 As Short = 15
    Public Const ComboDev_RMC102 As Short = 16
    Public Const ComboDev_FC911 As Short = 17
    Public Const ComboDev_CSG522R As Short = 0
    Public Const ComboDev_CSG532R As Short = 1
    Public Const ComboDev_MARK202 As Short = 4
    Public Const ComboDev_MARK202AM As Short = 5
    Public Const ComboDev_MARK204 As Short = 6
    Public Const ComboDev_MARK204AM As Short = 7
    Public Const ComboDev_MARK204MS As Short = 8
    Public Const ComboDev_MARK204AMMS As Short = 9
    Public Const ComboDev_MARK501 As Short = 10
    Public Const ComboDev_MARK502 As Short = 11
    Public Const ComboDev_MARK503 As Short = 12
    Public Const ComboDev_OMEC2BF As Short = 14
    Public Const ComboDev_OMEC4BF As Short = 16
    Public Const ComboDev_FINE501 As Short = 18
    Public Const ComboDev_FINE502 As Short = 19
    Public Const ComboDev_BS302GS_001 As Short = 24
    Public Const ComboDev_BS302GS_002 As Short = 25
    Public Const ComboDev_BS302GS_005 As Short = 26
    Public Const ComboDev_BS302GS_010 As Short = 27
    Public Const ComboDev_BS304GS_001 As Short = 28
    Public Const ComboDev_BS304GS_002 As Short = 29
    Public Const ComboDev_BS304GS_005 As Short = 30
    Public Const ComboDev_BS304GS_010 As Short = 31

    ''' <summary>
    ''' Display text sharing name suffixes with the DEV_ and ComboDev_ constants. A model added to
    ''' one group needs matching entries in the others.
    ''' </summary>
    Public Const DEV_str_PAT001 As String = "GSC-01"
    Public Const DEV_str_MARK102 As String = "SHOT-102"
    Public Const DEV_str_CSG602R As String = "GSC-02"
    Public Const DEV_str_SHOT702 As String = "SHOT-702"
    Public Const DEV_str_SHOT302GS As String = "SHOT-302GS"
    Public Const DEV_str_SHOT304GS As String = "SHOT-304GS"
    Public Const DEV_str_GIP101 As String = "GIP-101/GIP-101B"
    Public Const DEV_str_FINE01 As String = "FINE-01Gamma"
    Public Const DEV_str_FINE503 As String = "FINE-503"
    Public Const DEV_str_PKAID02 As String = "PKA-ID-02"
    Public Const DEV_str_HIT As String = "HIT-M"
    Public Const DEV_str_PGC04 As String = "PGC-04/PGC-04-U"
    Public Const DEV_str_HSC103 As String = "HSC-103"
    Public Const DEV_str_ECC100 As String = "ECC100"
    Public Const DEV_str_RMC102 As String = "RMC-102"
    Public Const DEV_str_FCxxx As String = "FC-Series"
    Public Const DEV_str_CSG522R As String = "CSG-522R"
    Public Const DEV_str_CSG532R As String = "CSG-532R/CSG-602R"
    Public Const DEV_str_MINI5D As String = "MINI-5D"
    Public Const DEV_str_MARK202 As String = "SHOT/MARK-202"
    Public Const DEV_str_MARK202AM As String = "SHOT/MARK-202AM"
    Public Const DEV_str_MARK204 As String = "MARK-204"
    Public Const DEV_str_MARK204AM As String = "MARK-204AM"
    Public Const DEV_str_MARK204MS As String = "SHOT/MARK-204MS"
    Public Const DEV_str_MARK204AMMS As String = "MARK-204AMMS"
    Public Const DEV_str_MARK501 As String = "MARK-501"
    Public Const DEV_str_MARK502 As String = "MARK-502"
    Public Const DEV_str_MARK503 As String = "MARK-503"
    Public Const DEV_str_OMEC2BF As String = "OMEC-2BF"
    Public Const DEV_str_OMEC2BG As String = "OMEC-2BG"
    Public Const DEV_str_OMEC4BF As String = "OMEC-4BF"
    Public Const DEV_str_OMEC4BG As String = "OMEC-4BG"
    Public Const DEV_str_FINE501 As String = "FINE-501"
    Public Const DEV_str_FINE502 As String = "FINE-502"
    Public Const DEV_str_BS302GS_001 As String = "BS-302GS(0.01)"
    Public Const DEV_str_BS302GS_002 As String = "BS-302GS(0.02)"
    Public Const DEV_str_BS302GS_005 As String = "BS-302GS(0.05)"
    Public Const DEV_str_BS302GS_010 As String = "BS-302GS(0.1)"
    Public Const DEV_str_BS304GS_001 As String = "BS-304GS(0.01)"
    Public Const DEV_str_BS304GS_002 As String = "BS-304GS(0.02)"
    Public Const DEV_str_BS304GS_005 As String = "BS-304GS(0.05)"
    Public Const DEV_str_BS304GS_010 As String = "BS-304GS(0.1)"

    ''' <summary>
    ''' Same values, 1 to 4, as TriggerFunction tTimer to tOut.
    ''' </summary>
    Public Const TrgTim As Short = 1            ' 設定トリガ
    Public Const TrgPls As Short = 2
    Public Const TrgStp As Short = 3
    Public Const TrgOut As Short = 4

    ''' <summary>
    ''' Same values, 1 to 11, as InsideInfo iVersion to iNmae, in the same order.
    ''' </summary>
    Public Const InV As Short = 1               ' リクエスト情報
    Public Const InP As Short = 2
    Public Const InD As Short = 3
    Public Const InM As Short = 4
    Public Const InA As Short = 5
    Public Const InO As Short = 6
    Public Const InW As Short = 7
    Public Const InK As Short = 8
    Public Const InE As Short = 9
    Public Const InB As Short = 10
    Public Const InN As Short = 11

    ''' <summary>
    ''' PgR to PgT1 share the values 1 to 11 with ProgramFunction Remote to TrgYes, and fPg and fMe
    ''' match FcmdFunction Program and MemorySW.
    ''' </summary>
    Public Const PgR As Short = 1               ' プログラム機能
    Public Const PgH As Short = 2
    Public Const PgP As Short = 3
    Public Const PgS As Short = 4
    Public Const PgE As Short = 5
    Public Const PgU0 As Short = 6
    Public Const PgU1 As Short = 7
    Public Const PgC0 As Short = 8
    Public Const PgC1 As Short = 9
    Public Const PgT0 As Short = 10
    Public Const PgT1 As Short = 11
    Public Const fPg As Short = 1
    Public Const fMe As Short = 2

    ''' <summary>
    ''' Same values as LoadDir UpLoad and DownLoad.
    ''' </summary>
    Public Const UpL As Short = 0
    Public Const DwL As Short = 1

    ''' <summary>
    ''' Number2 takes the value 2 implicitly, following Number1.
    ''' </summary>
    Public Enum ProgramNo
        Number1 = 1
        Number2
    End Enum

    Public Enum TriggerFunction
        tTimer = 1
        tPulse
        tStop
        tOut
    End Enum

    Public Enum ProgramFunction
        Remote = 1
        Host
        PgNumber
        PgStart
        PgEnd
        PgPauseOn
        PgPauseOff
        PgCompNo
        PgCompYes
        TrgNo
        TrgYes
    End Enum

    Public Enum FcmdFunction
        Program = 1                     '  プログラム
        MemorySW = 2                    '  メモスイッチ
    End Enum

    Public Enum InsideInfo              '  コントローラ内部情報
        iVersion = 1                    '  バージョン
        iPulse = 2                      '  条件；起動パルスレート
        iSpeed = 3                      '  条件；起動速度
        iRelativity = 4                 '  条件；相対自己原点
        iAbsolutely = 5                 '  条件；絶対原点
        iOutputValue = 6                '  条件；出力チャンネル設定値
        iSettingW = 7                   '  運転時設定
        iSettingK = 8                   '  チュータリング設定
        iSettingE = 9                   '  外付け装置群
        iMemSwich = 10                  '  メモリスイッチ
        iNmae = 11                      '  コントローラー名
    End Enum

    Public Enum LoadDir
        UpLoad = 0
        DownLoad = 1
    End Enum

    Public MainForm_hWnd As Integer

    '// 各種処理
    '// 実行スレッドの初期化
    Public Sub Init_Data()
        ' Resets the per-device slots and rebuilds the execution tables from scratch, so it must
        ' run before any other routine here touches ExeProc or ExeMark.
        Dim Dev_No, Axis As Short

        ' Slot 0 is skipped, matching the 1-based device numbering used throughout the module.
        For Dev_No = 1 To DEV_MAX
            SGobj(Dev_No) = Nothing

            For Axis = 0 To AXIS_MAX
                MarkCtl(Dev_No, Axis) = Nothing
            Next Axis

            SGForm(Dev_No) = False
        Next Dev_No

        ' Initialize must come before the two calls below, which index the arrays it allocates.
        For Dev_No = 0 To EXE_END
            ExeProc(Dev_No).Initialize()
        Next Dev_No
        ExeMark.Initialize()

        '### ADD START -------------------------------------------------- 18.09.04
        Dim Exe As Short = 0
        Dim Dev As Short = 0
        ' ProcNo 0 with DelNo 0 zeroes every entry and count in ExeProc(1) to ExeProc(3).
        Set_ExeProc(Exe, Dev)
        '### ADD E N D -------------------------------------------------- 18.09.04

        Dim Exec As Boolean = False
        Dim Execnt As Short = 0
        ' ExeNo 0 clears every mark and sets each Mark_Stat to the Stat passed, here False.
        Set_ExeMark(Execnt, Exec)
    End Sub

    Public PrgTitle As String
    '// 移動方向のキャラクタを取得 自己原点用
    Function GetAxisDir(ByRef value As Integer) As String
        If value < 0 Then GetAxisDir = "-" Else GetAxisDir = "+"
    End Function

    ''' <summary>
    ''' The result is returned as an Object holding a String, and True maps to "+".
    ''' </summary>
    Function GetAxisDir2(ByRef value As Boolean) As Object
        If value = False Then GetAxisDir2 = "-" Else GetAxisDir2 = "+"
    End Function

    ''' <summary>
    ''' Same sign rule as GetAxisDir, applied to a Double.
    ''' </summary>
    Function GetAxisDir3(ByRef value As Double) As String
        If value < 0 Then GetAxisDir3 = "-" Else GetAxisDir3 = "+"
    End Function
    '
    Function inGet_Coordinate_Value(ByVal Qstatus As String, ByVal AxesNum As Short, ByVal Axis As Short) As String

        ' Returns the comma-separated field for a 1-based axis number. AxesNum plays no part in
        ' the result.
        Dim strwork As String
        Dim workstr() As String
        Dim stCha(0) As Char

        stCha(0) = ","
        workstr = Qstatus.Split(stCha)

        ' Axis 1 reads field 0. An Axis of 0, or one beyond the number of fields, throws
        ' IndexOutOfRangeException.
        strwork = workstr(Axis - 1)

        inGet_Coordinate_Value = strwork
    End Function

    '
    Function inGet_Stage_Status(ByVal Qstatus As String, ByVal AxesNum As Short, ByVal ACKNumber As Short) As String
        ' Reads one status character from a fixed-layout reply whose length grows by 11 characters
        ' per axis, as Get_Qlen gives it.
        Dim strwork As String
        Dim len_work As Short
        Dim startCount As Short

        len_work = Get_Qlen(AxesNum)

        ' A reply shorter than the expected length yields "0" instead of a character.
        If Len(Qstatus) < len_work Then
            strwork = "0"
            GoTo inGetStatus_Exit
        Else
            ' For each axis count the three status characters sit at Qlen-4, Qlen-2 and Qlen, so
            ' the third one is the last character. For example, with AxesNum 2 (Qlen 27) ACKNumber
            ' 2 reads character 25. Any ACKNumber other than 1 or 2 reads the last position.
            If AxesNum = 4 Then
                '
                If ACKNumber = 1 Then
                    startCount = 45
                ElseIf ACKNumber = 2 Then
                    startCount = 47
                Else
                    startCount = 49
                End If
                '
            ElseIf AxesNum = 3 Then
                '
                If ACKNumber = 1 Then
                    startCount = 34
                ElseIf ACKNumber = 2 Then
                    startCount = 36
                Else
                    startCount = 38
                End If
                '
            ElseIf AxesNum = 2 Then
                '
                If ACKNumber = 1 Then
                    startCount = 23
                ElseIf ACKNumber = 2 Then
                    startCount = 25
                Else
                    startCount = 27
                End If
                '
            Else
                '
                If ACKNumber = 1 Then
                    startCount = 12
                ElseIf ACKNumber = 2 Then
                    startCount = 14
                Else
                    startCount = 16
                End If
                '
            End If
            ' Mid returns an empty string when startCount exceeds the length. That can happen only
            ' for an AxesNum outside 1 to 4, where Get_Qlen's 0 lets any reply pass the length
            ' check.
            strwork = Mid(Qstatus, startCount, 1)
        End If
inGetStatus_Exit:
        inGet_Stage_Status = strwork
    End Function

    ''' <summary>
    ''' Minimum reply lengths 16, 27, 38 and 49 for 1 to 4 axes, and 0 for any other count, which
    ''' disables the length check in inGet_Stage_Status.
    ''' </summary>
    Private Function Get_Qlen(ByRef AxesNum As Short) As Short
        If AxesNum = 4 Then
            Get_Qlen = 49
        ElseIf AxesNum = 3 Then
            Get_Qlen = 38
        ElseIf AxesNum = 2 Then
            Get_Qlen = 27
        ElseIf AxesNum = 1 Then
            Get_Qlen = 16
        Else
            Get_Qlen = 0
        End If
    End Function

    ''' <summary>
    ''' Parses a single "S&lt;n&gt;F&lt;n&gt;R&lt;n&gt;" speed string and returns the number after
    ''' the letter named by Para, or 0.
    ''' </summary>
    Function xDiv_Speed(ByRef SpeedStr As String, ByRef Para As String) As Integer
        Dim p_cnt As Short
        Dim pointer(4) As Short

        pointer(1) = InStr(1, SpeedStr, "S")
        pointer(2) = InStr(1, SpeedStr, "F")
        pointer(3) = InStr(1, SpeedStr, "R")
        ' A sentinel just past the end, so the R field runs to the end of the string.
        pointer(4) = Len(SpeedStr) + 1

        ' If any of S, F or R is missing the result is 0. The sentinel itself is never 0.
        For p_cnt = 1 To 4
            If pointer(p_cnt) = 0 Then
                xDiv_Speed = 0
                Exit Function
            End If
        Next p_cnt

        ' For "S100F2000R50", S is at 1, F at 5, R at 10 and the sentinel at 13, so "S" gives
        ' Mid(2,3) = 100, "F" gives Mid(6,4) = 2000 and "R" gives Mid(11,2) = 50. A field that
        ' isn't numeric makes CInt throw.
        If UCase(Para) = "S" Then
            xDiv_Speed = CInt(Mid(SpeedStr, pointer(1) + 1, pointer(2) - pointer(1) - 1))
            Exit Function
        End If

        If UCase(Para) = "F" Then
            xDiv_Speed = CInt(Mid(SpeedStr, pointer(2) + 1, pointer(3) - pointer(2) - 1))
            Exit Function
        End If

        If UCase(Para) = "R" Then
            xDiv_Speed = CInt(Mid(SpeedStr, pointer(3) + 1, pointer(4) - pointer(3) - 1))
            Exit Function
        End If

        xDiv_Speed = 0
    End Function

    ''' <summary>
    ''' Multi-axis form of xDiv_Speed. It walks repeated S…F…R groups and returns one field of group
    ''' number Axis.
    ''' </summary>
    Function Div_Speed(ByRef SpeedStr As String, ByRef Para As String, Optional ByRef AxisCnt As Short = 1, Optional ByRef Axis As Short = 1) As Integer
        Dim cnt As Short
        Dim startCnt As Short
        Dim p_cnt As Short
        Dim pointer(4) As Short

        Div_Speed = 0
        startCnt = 1

        ' Each pass finds the next S, F and R at or after startCnt and then moves startCnt just
        ' past that R, so the pointers end on group Axis.
        For cnt = 1 To Axis
            pointer(1) = InStr(startCnt, SpeedStr, "S")
            pointer(2) = InStr(startCnt, SpeedStr, "F")
            pointer(3) = InStr(startCnt, SpeedStr, "R")
            pointer(4) = Len(SpeedStr) + 1
            startCnt = pointer(3) + 1
            '
            If AxisCnt <> Axis Then                                                 ' パラメーター数が軸指定数と異なる場合
                ' When Axis differs from AxisCnt, the R field ends at the next S instead of at the
                ' end of the string. For "S1F2R3S4F5R6" with AxisCnt 2 and Axis 1, pointer(4) = 7
                ' and "R" gives "3". With Axis 2 and AxisCnt 2, "R" runs to the end and gives "6".
                pointer(4) = InStr(startCnt, SpeedStr, "S")
            End If
        Next cnt
        '
        For p_cnt = 1 To 4
            ' A missing letter, including the next S when one was expected, leaves the result at
            ' 0.
            If pointer(p_cnt) = 0 Then
                GoTo Div_Speed_Exit
            End If
        Next p_cnt

        If UCase(Para) = "S" Then
            Div_Speed = CInt(Mid(SpeedStr, pointer(1) + 1, pointer(2) - pointer(1) - 1))
            GoTo Div_Speed_Exit
        End If

        If UCase(Para) = "F" Then
            Div_Speed = CInt(Mid(SpeedStr, pointer(2) + 1, pointer(3) - pointer(2) - 1))
            GoTo Div_Speed_Exit
        End If

        If UCase(Para) = "R" Then
            Div_Speed = CInt(Mid(SpeedStr, pointer(3) + 1, pointer(4) - pointer(3) - 1))
            GoTo Div_Speed_Exit
        End If

Div_Speed_Exit:
    End Function

    ''' <summary>
    ''' Returns 1 for values 1 to 125, 2 for values 2000 to 8000, and 0 for everything else,
    ''' including the gap 126 to 1999.
    ''' </summary>
    Function Get_MINI5D_Range(ByRef value As Short) As Short
        If value >= 1 And value <= 125 Then
            Get_MINI5D_Range = 1
        ElseIf value >= 2000 And value <= 8000 Then
            Get_MINI5D_Range = 2
        Else
            Get_MINI5D_Range = 0
        End If
    End Function

    ''' <summary>
    ''' Returns the first slot from 1 to DEV_MAX holding 0, or 0 when all are used, so Tbl must have
    ''' an upper bound of at least DEV_MAX. Index 0 is never examined.
    ''' </summary>
    Function Get_ListNo(ByRef Tbl() As Short) As Short
        Dim cnt As Short

        Get_ListNo = 0

        For cnt = 1 To DEV_MAX
            If Tbl(cnt) = 0 Then
                Get_ListNo = cnt
                Exit For
            End If
        Next cnt
    End Function

    '《実行制御用テーブル操作プロシージャー》
    Public Sub Set_ExeProc(ByRef ProcNo As Short, ByRef DelNo As Short)
        ' Clears or removes entries in the execution tables. ProcNo 0 acts on all three tables and
        ' 1 to EXE_END on one. DelNo 0 clears the table, while a positive DelNo removes that
        ' position and closes the gap.
        Dim Proc_Cnt As Short
        Dim Dev_Cnt As Short

        ' With ProcNo 0 and a positive DelNo, the same position is removed from every table,
        ' whatever device each table holds there.
        If ProcNo = 0 Then
            If DelNo = 0 Then
                For Proc_Cnt = 1 To EXE_END
                    For Dev_Cnt = 1 To DEV_MAX
                        ExeProc(Proc_Cnt).Exe_Tbl(Dev_Cnt) = 0
                        ExeProc(Proc_Cnt).Exe_Wait(Dev_Cnt) = 0
                    Next Dev_Cnt
                    ExeProc(Proc_Cnt).Exe_Cnt = 0
                Next Proc_Cnt
            Else
                For Proc_Cnt = 1 To EXE_END
                    ' Entries after DelNo shift down by one. For Exe_Tbl 5,7,9 with Exe_Cnt 3 and
                    ' DelNo 2, the result is 5,9,0 with Exe_Cnt 2.
                    For Dev_Cnt = DelNo To ExeProc(Proc_Cnt).Exe_Cnt - 1
                        ExeProc(Proc_Cnt).Exe_Tbl(Dev_Cnt) = ExeProc(Proc_Cnt).Exe_Tbl(Dev_Cnt + 1)
                        ExeProc(Proc_Cnt).Exe_Wait(Dev_Cnt) = ExeProc(Proc_Cnt).Exe_Wait(Dev_Cnt + 1)
                    Next
                    ExeProc(Proc_Cnt).Exe_Cnt = ExeProc(Proc_Cnt).Exe_Cnt - 1
                    '
                    For Dev_Cnt = ExeProc(Proc_Cnt).Exe_Cnt + 1 To DEV_MAX
                        ' Zeroes everything past the new count, keeping the rule that unused slots
                        ' hold 0.
                        ExeProc(Proc_Cnt).Exe_Tbl(Dev_Cnt) = 0
                        ExeProc(Proc_Cnt).Exe_Wait(Dev_Cnt) = 0
                    Next Dev_Cnt
                Next Proc_Cnt
            End If
        ElseIf ProcNo >= 1 And ProcNo <= EXE_END Then
            ' A ProcNo outside 0 to EXE_END matches neither branch and changes nothing.
            If DelNo = 0 Then
                For Dev_Cnt = 1 To DEV_MAX
                    ExeProc(ProcNo).Exe_Tbl(Dev_Cnt) = 0
                    ExeProc(ProcNo).Exe_Wait(Dev_Cnt) = 0
                Next Dev_Cnt
                ExeProc(ProcNo).Exe_Cnt = 0
            Else
                For Dev_Cnt = DelNo To ExeProc(ProcNo).Exe_Cnt - 1
                    ExeProc(ProcNo).Exe_Tbl(Dev_Cnt) = ExeProc(ProcNo).Exe_Tbl(Dev_Cnt + 1)
                    ExeProc(ProcNo).Exe_Wait(Dev_Cnt) = ExeProc(ProcNo).Exe_Wait(Dev_Cnt + 1)
                Next
                ExeProc(ProcNo).Exe_Cnt = ExeProc(ProcNo).Exe_Cnt - 1
                For Dev_Cnt = ExeProc(ProcNo).Exe_Cnt + 1 To DEV_MAX
                    ExeProc(ProcNo).Exe_Tbl(Dev_Cnt) = 0
                    ExeProc(ProcNo).Exe_Wait(Dev_Cnt) = 0
                Next Dev_Cnt
            End If
        End If
    End Sub
    ''' <summary>
    ''' Counterpart of Set_ExeProc for ExeMark. ExeNo 0 clears the list, and a positive ExeNo
    ''' removes that entry and shifts the rest down. A negative ExeNo does nothing.
    ''' </summary>
    Public Sub Set_ExeMark(ByRef ExeNo As Short, ByRef Stat As Boolean)
        Dim Exe_Cnt As Short

        ' Stat is used only here, as the value written into every Mark_Stat slot. The removal
        ' branch resets the trailing slots to False whatever Stat is.
        If ExeNo = 0 Then
            For Exe_Cnt = 1 To DEV_MAX
                ExeMark.Mark_Tbl(Exe_Cnt) = 0
                ExeMark.Mark_Stat(Exe_Cnt) = Stat
            Next Exe_Cnt
            ExeMark.Mark_Cnt = 0
        ElseIf ExeNo >= 1 Then
            ' Shifts each later mark and its status down one place, as Set_ExeProc does, then
            ' drops the count.
            For Exe_Cnt = ExeNo To ExeMark.Mark_Cnt - 1
                ExeMark.Mark_Tbl(Exe_Cnt) = ExeMark.Mark_Tbl(Exe_Cnt + 1)
                ExeMark.Mark_Stat(Exe_Cnt) = ExeMark.Mark_Stat(Exe_Cnt + 1)
            Next
            ExeMark.Mark_Cnt = ExeMark.Mark_Cnt - 1
            For Exe_Cnt = ExeMark.Mark_Cnt + 1 To DEV_MAX
                ExeMark.Mark_Tbl(Exe_Cnt) = 0
                ExeMark.Mark_Stat(Exe_Cnt) = False
            Next
        End If
    End Sub

    '#############################################################################
    '
    ' マーク機器環境設定実行処理
    '#############################################################################
    Public Sub Dsp_SetEnv(ByRef Dev_No As Short, Optional ByRef Interval As Boolean = False, Optional ByRef ExPos As Short = 0, Optional ByRef ExTbl As Short = 0)
        ' Opens the settings dialog matching the device's kind, preloads it from the environment
        ' store at DeviceList.Dev_Env(Dev_No), and writes the edits back only when the dialog's
        ' Answer is True. With Interval True it also edits ExeProc(ExPos).Exe_Wait(ExTbl).
        Dim cnt As Short
        Dim x As Object
        Dim y As Object, Div As Double
        Dim MyDev As Object

        ' Branches on Dev_kind. A device of kind DEV_ExtDev, or any other code, opens no dialog,
        ' and the routine returns without changing anything.
        If (DeviceList.Dev_kind(Dev_No) = DEV_Controller) Then
            '  コントローラーの場合
            MyDev = New DeviceControllerDialog
            ' MyDev is an Object, so every property here is resolved at run time under Option
            ' Strict Off. A misspelt member fails only when the line executes.
            MyDev.Interval_Enable = Interval
            '  ＭＣ設定
            For cnt = 1 To AXIS_MAX
                ' Each per-axis value is copied for axes 1 to AXIS_MAX. Slot 0 of the stores is
                ' not touched.
                MyDev.Connect(cnt) = EnvController.Connect(DeviceList.Dev_Env(Dev_No), cnt)
                MyDev.AxisName(cnt) = EnvController.AxisName(DeviceList.Dev_Env(Dev_No), cnt)
                MyDev.MinSpeed(cnt) = EnvController.MinSpeed(DeviceList.Dev_Env(Dev_No), cnt)
                MyDev.MaxSpeed(cnt) = EnvController.MaxSpeed(DeviceList.Dev_Env(Dev_No), cnt)
                MyDev.RateSpeed(cnt) = EnvController.RateSpeed(DeviceList.Dev_Env(Dev_No), cnt)
                MyDev.Range(cnt) = EnvController.Range(DeviceList.Dev_Env(Dev_No), cnt)
                MyDev.PulseRate(cnt) = EnvController.PulseRate(DeviceList.Dev_Env(Dev_No), cnt)
                MyDev.unit(cnt) = EnvController.unit(DeviceList.Dev_Env(Dev_No), cnt)
                MyDev.Speed1(cnt) = EnvController.Speed1(DeviceList.Dev_Env(Dev_No), cnt)
                MyDev.Speed2(cnt) = EnvController.Speed2(DeviceList.Dev_Env(Dev_No), cnt)
                MyDev.Speed3(cnt) = EnvController.Speed3(DeviceList.Dev_Env(Dev_No), cnt)
                MyDev.Speed4(cnt) = EnvController.Speed4(DeviceList.Dev_Env(Dev_No), cnt)
                MyDev.RevDiv(cnt) = EnvController.RevDiv(DeviceList.Dev_Env(Dev_No), cnt)
                MyDev.Resolution(cnt) = EnvController.Resolution(DeviceList.Dev_Env(Dev_No), cnt)
                MyDev.LsLev(cnt) = EnvController.LsLev(DeviceList.Dev_Env(Dev_No), cnt)
                MyDev.RevOrigin(cnt) = EnvController.RevOrigin(DeviceList.Dev_Env(Dev_No), cnt)
                MyDev.Pitch(cnt) = EnvController.Pitch(DeviceList.Dev_Env(Dev_No), cnt)
                MyDev.Dist(cnt) = EnvController.Dist(DeviceList.Dev_Env(Dev_No), cnt)
                MyDev.Turn(cnt) = EnvController.Turn(DeviceList.Dev_Env(Dev_No), cnt)
                MyDev.SetPos(cnt) = EnvController.SetPos(DeviceList.Dev_Env(Dev_No), cnt)
                MyDev.Sync(cnt) = EnvController.Sync(DeviceList.Dev_Env(Dev_No), cnt)
                MyDev.ECC_ActorType(cnt) = EnvController.ECC_ActorType(DeviceList.Dev_Env(Dev_No), cnt)
                MyDev.ECC_AxisHz(cnt) = EnvController.ECC_AxisHz(DeviceList.Dev_Env(Dev_No), cnt)
                MyDev.ECC_AxisVolt(cnt) = EnvController.ECC_AxisVolt(DeviceList.Dev_Env(Dev_No), cnt)
                'FC911
                MyDev.FC911_Type(cnt) = EnvController.FC911_Type(DeviceList.Dev_Env(Dev_No), cnt)


            Next cnt
            ' 共通設定
            MyDev.StopTimeOut = EnvController.StopTimeOut(DeviceList.Dev_Env(Dev_No))
            MyDev.CmdTimeOut = EnvController.CmdTimeOut(DeviceList.Dev_Env(Dev_No))
            MyDev.MSHosei = EnvController.Hosei(DeviceList.Dev_Env(Dev_No))
            MyDev.AnsMode = EnvController.AnsMode(DeviceList.Dev_Env(Dev_No))
            MyDev.Trigger = EnvController.Trigger(DeviceList.Dev_Env(Dev_No))
            '
            MyDev.IOsign = EnvController.IOsign(DeviceList.Dev_Env(Dev_No))
            MyDev.IOmode = EnvController.IOmode(DeviceList.Dev_Env(Dev_No))
            MyDev.Hokan = EnvController.Hokan(DeviceList.Dev_Env(Dev_No))
            ' MarkType is only shown to the dialog and is not copied back, so the dialog cannot
            ' change ControllerType.
            MyDev.MarkType = EnvController.ControllerType(DeviceList.Dev_Env(Dev_No))
            '
            MyDev.ECC_WaitStopType = EnvController.ECC_WaitStopType(DeviceList.Dev_Env(Dev_No))
            MyDev.ECC_InPosition = EnvController.ECC_InPosition(DeviceList.Dev_Env(Dev_No))
            ' The wait value comes from the execution table entry, not from the environment store,
            ' and is read only when Interval is True.
            If Interval = True Then MyDev.Interval = ExeProc(ExPos).Exe_Wait(ExTbl)
            MyDev.EnvNum = DeviceList.Dev_Env(Dev_No)
            '
            MyDev.ShowDialog()
            '
            If MyDev.Answer = True Then
                '
                For cnt = 1 To AXIS_MAX
                    ' These assignments run only after the modal dialog has closed with Answer
                    ' True, so cancelling leaves every store unchanged.
                    EnvController.Connect(DeviceList.Dev_Env(Dev_No), cnt) = MyDev.Connect(cnt)
                    EnvController.AxisName(DeviceList.Dev_Env(Dev_No), cnt) = MyDev.AxisName(cnt)
                    EnvController.MinSpeed(DeviceList.Dev_Env(Dev_No), cnt) = MyDev.MinSpeed(cnt)
                    EnvController.MaxSpeed(DeviceList.Dev_Env(Dev_No), cnt) = MyDev.MaxSpeed(cnt)
                    EnvController.RateSpeed(DeviceList.Dev_Env(Dev_No), cnt) = MyDev.RateSpeed(cnt)
                    EnvController.Range(DeviceList.Dev_Env(Dev_No), cnt) = MyDev.Range(cnt)
                    EnvController.PulseRate(DeviceList.Dev_Env(Dev_No), cnt) = MyDev.PulseRate(cnt)
                    EnvController.unit(DeviceList.Dev_Env(Dev_No), cnt) = MyDev.unit(cnt)
                    EnvController.Speed1(DeviceList.Dev_Env(Dev_No), cnt) = MyDev.Speed1(cnt)
                    EnvController.Speed2(DeviceList.Dev_Env(Dev_No), cnt) = MyDev.Speed2(cnt)
                    EnvController.Speed3(DeviceList.Dev_Env(Dev_No), cnt) = MyDev.Speed3(cnt)
                    EnvController.Speed4(DeviceList.Dev_Env(Dev_No), cnt) = MyDev.Speed4(cnt)
                    EnvController.RevDiv(DeviceList.Dev_Env(Dev_No), cnt) = MyDev.RevDiv(cnt)
                    EnvController.Resolution(DeviceList.Dev_Env(Dev_No), cnt) = MyDev.Resolution(cnt)
                    EnvController.LsLev(DeviceList.Dev_Env(Dev_No), cnt) = MyDev.LsLev(cnt)
                    EnvController.RevOrigin(DeviceList.Dev_Env(Dev_No), cnt) = MyDev.RevOrigin(cnt)
                    EnvController.Pitch(DeviceList.Dev_Env(Dev_No), cnt) = MyDev.Pitch(cnt)
                    EnvController.Dist(DeviceList.Dev_Env(Dev_No), cnt) = MyDev.Dist(cnt)
                    EnvController.Turn(DeviceList.Dev_Env(Dev_No), cnt) = MyDev.Turn(cnt)
                    EnvController.SetPos(DeviceList.Dev_Env(Dev_No), cnt) = MyDev.SetPos(cnt)
                    EnvController.Sync(DeviceList.Dev_Env(Dev_No), cnt) = MyDev.Sync(cnt)
                    ' ExePoint is derived rather than edited: |Dist / Pitch|, or 0 when Pitch is
                    ' 0. For example, Dist 10 with Pitch -4 stores 2.5.
                    If EnvController.Pitch(DeviceList.Dev_Env(Dev_No), cnt) = 0 Then
                        x = 0
                        y = 0
                        Div = 0
                    Else
                        x = EnvController.Dist(DeviceList.Dev_Env(Dev_No), cnt)
                        y = EnvController.Pitch(DeviceList.Dev_Env(Dev_No), cnt)
                        Div = x / y
                    End If
                    EnvController.ExePoint(DeviceList.Dev_Env(Dev_No), cnt) = Math.Abs(Div)
                    EnvController.ECC_ActorType(DeviceList.Dev_Env(Dev_No), cnt) = MyDev.ECC_ActorType(cnt)
                    EnvController.ECC_AxisHz(DeviceList.Dev_Env(Dev_No), cnt) = MyDev.ECC_AxisHz(cnt)
                    EnvController.ECC_AxisVolt(DeviceList.Dev_Env(Dev_No), cnt) = MyDev.ECC_AxisVolt(cnt)
                    '　FC911
                    EnvController.FC911_Type(DeviceList.Dev_Env(Dev_No), cnt) = MyDev.FC911_Type(cnt)

                Next cnt
                ' 共通設定
                EnvController.StopTimeOut(DeviceList.Dev_Env(Dev_No)) = MyDev.StopTimeOut
                EnvController.CmdTimeOut(DeviceList.Dev_Env(Dev_No)) = MyDev.CmdTimeOut
                EnvController.Hosei(DeviceList.Dev_Env(Dev_No)) = MyDev.MSHosei
                EnvController.AnsMode(DeviceList.Dev_Env(Dev_No)) = MyDev.AnsMode
                EnvController.Trigger(DeviceList.Dev_Env(Dev_No)) = MyDev.Trigger
                '
                EnvController.IOsign(DeviceList.Dev_Env(Dev_No)) = MyDev.IOsign
                EnvController.IOmode(DeviceList.Dev_Env(Dev_No)) = MyDev.IOmode
                EnvController.Hokan(DeviceList.Dev_Env(Dev_No)) = MyDev.Hokan
                ' Written back only when Interval is True, so ExPos and ExTbl are ignored
                ' otherwise.
                If Interval = True Then ExeProc(ExPos).Exe_Wait(ExTbl) = MyDev.Interval
                EnvController.ECC_WaitStopType(DeviceList.Dev_Env(Dev_No)) = MyDev.ECC_WaitStopType
                EnvController.ECC_InPosition(DeviceList.Dev_Env(Dev_No)) = MyDev.ECC_InPosition
            End If

        ElseIf (DeviceList.Dev_kind(Dev_No) = DEV_Keisoku) Then
            '  計測器の場合
            MyDev = New DiveceKeisokuDialog
            ' Instrument dialog. The fields copied out match, one for one, the fields written back
            ' under Answer True.
            MyDev.Interval_Enable = Interval
            ' 通信設定
            MyDev.Wrt_Str = EnvKeisoku.Wrt_Str(DeviceList.Dev_Env(Dev_No))
            'データ
            MyDev.Data_Div = EnvKeisoku.Data_Div(DeviceList.Dev_Env(Dev_No))
            'データ部編集
            MyDev.Edit_Enable = EnvKeisoku.Edit_Enable(DeviceList.Dev_Env(Dev_No))
            MyDev.Edit_Start = EnvKeisoku.Edit_Start(DeviceList.Dev_Env(Dev_No))
            MyDev.Edit_Length = EnvKeisoku.Edit_Length(DeviceList.Dev_Env(Dev_No))
            'リトライ
            MyDev.Retry_Num = EnvKeisoku.Retry_Num(DeviceList.Dev_Env(Dev_No))
            MyDev.Retry_Interval = EnvKeisoku.Retry_Interval(DeviceList.Dev_Env(Dev_No))
            'その他
            MyDev.Dummy_Num = EnvKeisoku.Dummy_Num(DeviceList.Dev_Env(Dev_No))
            MyDev.SepChar = EnvKeisoku.Sep_Str(DeviceList.Dev_Env(Dev_No))
            MyDev.ReadWait = EnvKeisoku.Read_Wait(DeviceList.Dev_Env(Dev_No))
            MyDev.ReadEndStr = EnvKeisoku.ReadEndStr(DeviceList.Dev_Env(Dev_No))
            MyDev.WriteWait = EnvKeisoku.Write_Wait(DeviceList.Dev_Env(Dev_No))
            If Interval = True Then MyDev.Interval = ExeProc(ExPos).Exe_Wait(ExTbl)
            '
            MyDev.ShowDialog()
            '
            If MyDev.Answer = True Then
                EnvKeisoku.Wrt_Str(DeviceList.Dev_Env(Dev_No)) = MyDev.Wrt_Str                  ' 通信設定
                ' データ
                EnvKeisoku.Data_Div(DeviceList.Dev_Env(Dev_No)) = MyDev.Data_Div
                'データ部編集
                EnvKeisoku.Edit_Enable(DeviceList.Dev_Env(Dev_No)) = MyDev.Edit_Enable
                EnvKeisoku.Edit_Start(DeviceList.Dev_Env(Dev_No)) = MyDev.Edit_Start
                EnvKeisoku.Edit_Length(DeviceList.Dev_Env(Dev_No)) = MyDev.Edit_Length
                'リトライ
                EnvKeisoku.Retry_Num(DeviceList.Dev_Env(Dev_No)) = MyDev.Retry_Num
                EnvKeisoku.Retry_Interval(DeviceList.Dev_Env(Dev_No)) = MyDev.Retry_Interval
                'その他
                EnvKeisoku.Dummy_Num(DeviceList.Dev_Env(Dev_No)) = MyDev.Dummy_Num
                EnvKeisoku.Sep_Str(DeviceList.Dev_Env(Dev_No)) = MyDev.SepChar
                EnvKeisoku.Read_Wait(DeviceList.Dev_Env(Dev_No)) = MyDev.ReadWait
                EnvKeisoku.ReadEndStr(DeviceList.Dev_Env(Dev_No)) = MyDev.ReadEndStr
                EnvKeisoku.Write_Wait(DeviceList.Dev_Env(Dev_No)) = MyDev.WriteWait
                If Interval = True Then ExeProc(ExPos).Exe_Wait(ExTbl) = MyDev.Interval
            End If

        ElseIf (DeviceList.Dev_kind(Dev_No) = DEV_Seigyo) Then
            '  制御器の場合
            MyDev = New DeviceSeigyoDialog
            MyDev.Interval_Enable = Interval
            ' 通信設定
            MyDev.Wrt_Str = EnvSeigyo.Wrt_Str(DeviceList.Dev_Env(Dev_No))
            MyDev.Red_Str = EnvSeigyo.Red_Str(DeviceList.Dev_Env(Dev_No))
            MyDev.Wait_Time = EnvSeigyo.Wait_Time(DeviceList.Dev_Env(Dev_No))
            If Interval = True Then MyDev.Interval = ExeProc(ExPos).Exe_Wait(ExTbl)
            MyDev.ReadMode = EnvSeigyo.Rcv_Mode(DeviceList.Dev_Env(Dev_No))
            MyDev.ShowDialog()
            '
            If MyDev.Answer = True Then
                EnvSeigyo.Wrt_Str(DeviceList.Dev_Env(Dev_No)) = MyDev.Wrt_Str                  ' 通信設定
                EnvSeigyo.Red_Str(DeviceList.Dev_Env(Dev_No)) = MyDev.Red_Str                  '
                EnvSeigyo.Wait_Time(DeviceList.Dev_Env(Dev_No)) = MyDev.Wait_Time
                If Interval = True Then ExeProc(ExPos).Exe_Wait(ExTbl) = MyDev.Interval
                EnvSeigyo.Rcv_Mode(DeviceList.Dev_Env(Dev_No)) = MyDev.ReadMode
            End If

        ElseIf (DeviceList.Dev_kind(Dev_No) = DEV_KIDO) Then
            '  計測器の場合
            MyDev = New DeviceKidoDialog
            ' Devices of kind DEV_KIDO use the EnvKeisoku store, together with Read_End_Kaisu and
            ' Repeat_Type, and the dialog receives ReadEndStr as ReadEndChr.
            MyDev.Interval_Enable = Interval
            ' 通信設定
            MyDev.Wrt_Str = EnvKeisoku.Wrt_Str(DeviceList.Dev_Env(Dev_No))
            'データ
            MyDev.Data_Div = EnvKeisoku.Data_Div(DeviceList.Dev_Env(Dev_No))
            'データ部編集
            MyDev.Edit_Enable = EnvKeisoku.Edit_Enable(DeviceList.Dev_Env(Dev_No))
            MyDev.Edit_Start = EnvKeisoku.Edit_Start(DeviceList.Dev_Env(Dev_No))
            MyDev.Edit_Length = EnvKeisoku.Edit_Length(DeviceList.Dev_Env(Dev_No))
            'リトライ
            MyDev.Retry_Num = EnvKeisoku.Retry_Num(DeviceList.Dev_Env(Dev_No))
            MyDev.Retry_Interval = EnvKeisoku.Retry_Interval(DeviceList.Dev_Env(Dev_No))
            'その他
            MyDev.Dummy_Num = EnvKeisoku.Dummy_Num(DeviceList.Dev_Env(Dev_No))
            MyDev.SepChar = EnvKeisoku.Sep_Str(DeviceList.Dev_Env(Dev_No))
            MyDev.ReadWait = EnvKeisoku.Read_Wait(DeviceList.Dev_Env(Dev_No))
            MyDev.ReadEndChr = EnvKeisoku.ReadEndStr(DeviceList.Dev_Env(Dev_No))
            MyDev.ReadEndKaisu = EnvKeisoku.Read_End_Kaisu(DeviceList.Dev_Env(Dev_No))
            MyDev.RepeatType = EnvKeisoku.Repeat_Type(DeviceList.Dev_Env(Dev_No))
            MyDev.WriteWait = EnvKeisoku.Write_Wait(DeviceList.Dev_Env(Dev_No))
            If Interval = True Then MyDev.Interval = ExeProc(ExPos).Exe_Wait(ExTbl)
            ' BIOマーク4軸
            MyDev.Dev_Mark = DeviceList.Dev_Mark(Dev_No)

            ' Dev_Mark is handed to the dialog for display or choices only. It is not written back
            ' to DeviceList.
            MyDev.ShowDialog()
            '
            If MyDev.Answer = True Then
                EnvKeisoku.Wrt_Str(DeviceList.Dev_Env(Dev_No)) = MyDev.Wrt_Str                  ' 通信設定
                ' データ
                EnvKeisoku.Data_Div(DeviceList.Dev_Env(Dev_No)) = MyDev.Data_Div
                'データ部編集
                EnvKeisoku.Edit_Enable(DeviceList.Dev_Env(Dev_No)) = MyDev.Edit_Enable
                EnvKeisoku.Edit_Start(DeviceList.Dev_Env(Dev_No)) = MyDev.Edit_Start
                EnvKeisoku.Edit_Length(DeviceList.Dev_Env(Dev_No)) = MyDev.Edit_Length
                'リトライ
                EnvKeisoku.Retry_Num(DeviceList.Dev_Env(Dev_No)) = MyDev.Retry_Num
                EnvKeisoku.Retry_Interval(DeviceList.Dev_Env(Dev_No)) = MyDev.Retry_Interval
                'その他
                EnvKeisoku.Dummy_Num(DeviceList.Dev_Env(Dev_No)) = MyDev.Dummy_Num
                EnvKeisoku.Sep_Str(DeviceList.Dev_Env(Dev_No)) = MyDev.SepChar
                EnvKeisoku.Read_Wait(DeviceList.Dev_Env(Dev_No)) = MyDev.ReadWait
                EnvKeisoku.ReadEndStr(DeviceList.Dev_Env(Dev_No)) = MyDev.ReadEndChr
                EnvKeisoku.Read_End_Kaisu(DeviceList.Dev_Env(Dev_No)) = MyDev.ReadEndKaisu
                EnvKeisoku.Repeat_Type(DeviceList.Dev_Env(Dev_No)) = MyDev.RepeatType
                EnvKeisoku.Write_Wait(DeviceList.Dev_Env(Dev_No)) = MyDev.WriteWait
                If Interval = True Then ExeProc(ExPos).Exe_Wait(ExTbl) = MyDev.Interval
            End If
        End If

        ' MyDev stays Nothing for kinds without a dialog, so the check avoids calling Dispose on
        ' Nothing.
        If MyDev IsNot Nothing Then MyDev.Dispose()

    End Sub

    '#############################################################################
    '
    ' 機器の通信状態設定(Hostコマンド使用)
    '#############################################################################
    Public Sub Set_Comm_State(ByRef IF_No As Short, ByRef Comm_No As Short, ByRef Mode As Short)
        ' Sets Dev_State to Mode for every registered slot whose interface number and address both
        ' match. Several matching slots are all updated, and no match changes nothing.
        Dim Dev_No As Short

        For Dev_No = 1 To DEV_MAX
            If (DeviceList.Dev_IF(Dev_No) = IF_No) And (DeviceList.Dev_No(Dev_No) = Comm_No) Then
                DeviceList.Dev_State(Dev_No) = Mode
            End If
        Next Dev_No
    End Sub

    '
    Public Function Get_DivData(ByRef data As String, ByRef DataNo As Short, ByRef SepChar As String) As String
        ' Returns the 1-based DataNo-th field of data split on SepChar, or an empty string.
        Dim s_cnt As Short
        Dim SepCnt As Short
        Dim StartCnt As Short
        Dim len_buf As Short
        Dim buf As Short

        Get_DivData = ""

        len_buf = Len(data)
        ' Empty data or a DataNo below 1 returns an empty string at once.
        If data = "" Or DataNo < 1 Then
            GoTo Get_DivData_Exit
        End If

        StartCnt = 1

        For s_cnt = 1 To DataNo
            SepCnt = InStr(StartCnt, data, SepChar)

            ' With no separator left, the rest of the string is returned only when this is the
            ' first or the requested field. For "A,B,C", DataNo 3 gives "C" (buf = 5 + 1 - 5 = 1),
            ' while DataNo 4 gives buf 0 and an empty string.
            If SepCnt = 0 Then
                If s_cnt = 1 Then
                    buf = len_buf
                ElseIf s_cnt = DataNo Then
                    buf = len_buf + 1 - StartCnt
                Else
                    buf = 0
                End If
                If buf < 1 Then
                    GoTo Get_DivData_Exit
                End If
                Get_DivData = Mid(data, StartCnt, buf)
                GoTo Get_DivData_Exit
            Else
                ' For "A,B,C" with DataNo 2, the second separator is at 4 and StartCnt is 3, so
                ' Mid(3, 1) gives "B". An empty field such as in "A,,C" gives an empty string.
                If s_cnt = DataNo Then
                    Get_DivData = Mid(data, StartCnt, SepCnt - StartCnt)
                    GoTo Get_DivData_Exit
                Else
                    StartCnt = SepCnt + 1
                End If
            End If
        Next

Get_DivData_Exit:
    End Function
    ''' <summary>
    ''' Decides whether values for this model and unit are handled as raw pulses. It is True
    ''' whenever the unit text contains one of the three pulse spellings.
    ''' </summary>
    Public Function Check_PulseMicro(ByRef MarkType As Short, ByRef unit As String, Optional ByRef OCmode As Boolean = True) As Boolean

        If (InStr(1, unit, "パルス") <> 0) Or (InStr(1, unit, "ﾊﾟﾙｽ") <> 0) Or (InStr(1, unit, "Pulse") <> 0) Then
            Check_PulseMicro = True
        Else
            Check_PulseMicro = False
            ' The literals are the model codes 10 to 14, 31 to 34, 60 and 61 defined above. For
            ' these models the result is True only when OCmode is False.
            If (MarkType = 10) Or (MarkType = 11) Or (MarkType = 12) Or (MarkType = 13) Or (MarkType = 14) _
                          Or (MarkType = 33) Or (MarkType = 31) Or (MarkType = 32) Or (MarkType = 34) _
                          Or (MarkType = 60) Or (MarkType = 61) Then
                '   SHOT/MARK-202Mの場合　BIOの場合
                If OCmode = False Then
                    Check_PulseMicro = True
                Else
                    Check_PulseMicro = False
                End If
            ElseIf (MarkType = 74) Or (MarkType = 73) Or (MarkType = 75) Then
                '  PGC-04/SHOT-702　GIP-101　HSC-103の場合
                If PGCCom.Mode_PGCHIT Then
                    ' Models 73 to 75 (DEV_HIT, DEV_PGC04, DEV_HSC103) follow OCmode only while
                    ' PGCCom.Mode_PGCHIT is set, and are always True when it is clear. Any model
                    ' not listed, with a non-pulse unit, gives False.
                    If OCmode = False Then
                        Check_PulseMicro = True
                    Else
                        Check_PulseMicro = False
                    End If
                Else
                    Check_PulseMicro = True
                End If
            End If

        End If

    End Function
    ''' <summary>
    ''' Converts a length to a whole pulse count by dividing by the per-pulse value mvl, truncating
    ''' toward zero. An mvl of 0 returns 0.
    ''' </summary>
    Public Function Chg_Unit(ByRef um As Double, ByRef mvl As Double) As Double
        Dim km, bk As Object
        '     mvl = UM/ﾊﾟﾙｽ
        'ﾊﾟﾙｽ = UM/mvl
        If mvl <> 0 Then
            ' Decimal arithmetic keeps decimal fractions such as 0.1 exact in the division.
            bk = CDec(mvl)
        Else
            Chg_Unit = 0
            GoTo Exit_Chg_Unit
        End If
        ' Example: um 10 with mvl 4 gives 2.5, which becomes 2.0 below and rounds to 2. Um 8 with
        ' mvl 4 gives 2, which becomes 1.5 and rounds back to 2.
        km = CDec(um) / bk
        Dim pulse As String
        ' Moving half a unit toward zero before rounding away from zero drops the fractional part.
        ' For a negative value, -2.5 becomes -2.0 and ends as -2.
        If km < 0 Then
            km = km + 0.5
        ElseIf km <> 0 Then
            km = km - 0.5
        End If
        pulse = Val(km).ToString
        ' Away from zero, so that a whole number of pulses stays whole (1 - 0.5 rounds back to 1).
        Chg_Unit = Math.Round(CDbl(pulse), MidpointRounding.AwayFromZero)
Exit_Chg_Unit:
    End Function
    ''' <summary>
    ''' Inverse of Chg_Unit. It multiplies a pulse count by mvl in Decimal and returns the product
    ''' without any rounding.
    ''' </summary>
    Public Function Chg_Unit2(ByRef ps As Double, ByRef mvl As Double) As Double
        Dim km, bk As Object
        'ﾊﾟﾙｽ = UM/mvl
        'UM = ﾊﾟﾙｽ * mvl
        km = CDec(ps)
        bk = CDec(mvl)
        Chg_Unit2 = km * bk
    End Function
    ''' <summary>
    ''' Pulse conversion with a scale factor chosen from mvl and the unit text. The input is
    ''' multiplied by that factor, not divided by mvl.
    ''' </summary>
    Public Function Chg_Unit_Bio(ByRef um As Double, ByRef mvl As Double, ByRef unit As String) As Double
        Dim km, bk As Object, kiso As Object
        '     mvl = UM/ﾊﾟﾙｽ
        'ﾊﾟﾙｽ = UM/mvl
        Select Case mvl
            ' Only mvl values of exactly 0.01, 0.02, 0.05 or 0.1 pick a factor other than 1. The
            ' unit must equal "mm", "μｍ" or the resource string str195 exactly, or the factor
            ' stays 1.
            Case 0.01, 0.02, 0.05
                Select Case unit
                    Case "mm"
                        kiso = 100000
                    Case "μｍ", My.Resources.str195
                        kiso = 100
                    Case Else
                        kiso = 1
                End Select
            Case 0.1
                Select Case unit
                    Case "mm"
                        kiso = 10000
                    Case "μｍ", My.Resources.str195
                        kiso = 10
                    Case Else
                        kiso = 1
                End Select
            Case Else
                kiso = 1
        End Select

        km = CDec(um)
        bk = km * kiso
        '
        Dim pulse As String
        ' Half a unit is moved toward zero before CInt. For 0.0123 with unit "mm" and mvl 0.01,
        ' the product is 1230, which becomes 1229.5, and CInt's round-half-to-even gives 1230.
        If bk < 0 Then
            bk = bk + 0.5
        ElseIf bk <> 0 Then
            bk = bk - 0.5
        End If
        pulse = Val(bk).ToString
        Chg_Unit_Bio = CInt(pulse)
    End Function
    ''' <summary>
    ''' Inverse of Chg_Unit_Bio, using the reciprocal factors (0.00001 and 0.01, or 0.0001 and 0.1).
    ''' For example, 1230 with unit "mm" and mvl 0.01 gives 0.0123.
    ''' </summary>
    Public Function Chg_Unit2_Bio(ByRef um As Double, ByRef mvl As Double, ByRef unit As String) As Double
        Dim km, bk As Object, kiso As Object
        '     mvl = UM/ﾊﾟﾙｽ
        'ﾊﾟﾙｽ = UM/mvl
        Select Case mvl
            Case 0.01, 0.02, 0.05
                Select Case unit
                    Case "mm"
                        kiso = 0.00001
                    Case "μｍ", My.Resources.str195
                        kiso = 0.01
                    Case Else
                        kiso = 1
                End Select
            Case 0.1
                Select Case unit
                    Case "mm"
                        kiso = 0.0001
                    Case "μｍ", My.Resources.str195
                        kiso = 0.1
                    Case Else
                        kiso = 1
                End Select
            Case Else
                kiso = 1
        End Select
        'ﾊﾟﾙｽ = UM/mvl
        'UM = ﾊﾟﾙｽ * mvl
        km = CDec(um)
        ' The product is returned without rounding, unlike Chg_Unit_Bio.
        bk = km * kiso
        Chg_Unit2_Bio = bk
    End Function
    '#18.04.09#####################################################################
    'Function　Check_Form()
    ' （機能）使用中のFormが単一あるいは複数の判定
    ' （引数）無し
    ' （戻値）True；1つ以上のForm使用中
    '׃##########################################################################
    Public Function Check_Form() As Boolean
        ' Stops at the first open slot. Slot 0 is never checked.
        Dim Dev_No As Short                 '//  配列ポインター

        Check_Form = False                  '//  戻り変数初期値
        For Dev_No = 1 To DEV_MAX           '//  使用中ＦｏｒｍからのRESET要素を削除
            If SGForm(Dev_No) = True Then
                Check_Form = True
                Exit For
            End If
        Next
        Exit Function
    End Function

    '#18.04.09#####################################################################
    'Function　Check_Term()
    ' （機能）使用中のTermが単一あるいは複数の判定
    ' （引数）無し
    ' （戻値）True；1つ以上のTerm使用中
    '׃##########################################################################
    Public Function Check_Term() As Boolean
        ' Scans entries 1 to 8 of RSTerm, 1 to 30 of GPTerm and 1 to 8 of USBTerm, and returns
        ' True on the first one set.
        Dim Dev_No As Short                 '//  配列ポインター

        Check_Term = False                  '//  戻り変数初期値
        For Dev_No = 1 To 8
            If RSTerm(Dev_No) = True Then   '//  RS通信器のTermを調査
                Check_Term = True
                Exit Function
            End If
        Next
        For Dev_No = 1 To 30
            If GPTerm(Dev_No) = True Then   '//  GP通信器のTermを調査
                Check_Term = True
                Exit Function
            End If
        Next
        For Dev_No = 1 To 8
            If USBTerm(Dev_No) = True Then   '//  USB通信器のTermを調査
                Check_Term = True
                Exit Function
            End If
        Next
    End Function

    '#27.02.19#####################################################################
    'Sub　Update_ExeTbl　
    ' （機能）実行順序管理テーブルの更新
    ' （引数）int    ;削除デバイス番号
    ' （使用サブルーチン）無し
    '׃##########################################################################
    Public Sub Update_ExeTbl(ByRef DelDevNo As Short)
        ' Renumbers the execution tables after the device numbered DelDevNo is removed from the
        ' registry, so later device numbers keep pointing at the same devices.
        Dim Proc_Cnt As Short
        Dim Dev_Cnt As Short

        For Proc_Cnt = 1 To EXE_END
            If ExeProc(Proc_Cnt).Exe_Cnt <> 0 Then
                For Dev_Cnt = 1 To ExeProc(Proc_Cnt).Exe_Cnt
                    ' Only numbers above DelDevNo move down. Entries 3, 5 and 7 with DelDevNo 5
                    ' become 3, 5 and 6, so an entry equal to DelDevNo is left unchanged here.
                    If ExeProc(Proc_Cnt).Exe_Tbl(Dev_Cnt) > DelDevNo Then
                        ExeProc(Proc_Cnt).Exe_Tbl(Dev_Cnt) = ExeProc(Proc_Cnt).Exe_Tbl(Dev_Cnt) - 1
                    End If
                Next
            End If
        Next Proc_Cnt
        ' ExeMark receives the same renumbering, over its first Mark_Cnt entries.
        If ExeMark.Mark_Cnt <> 0 Then
            For Proc_Cnt = 1 To ExeMark.Mark_Cnt
                If ExeMark.Mark_Tbl(Proc_Cnt) > DelDevNo Then
                    ExeMark.Mark_Tbl(Proc_Cnt) = ExeMark.Mark_Tbl(Proc_Cnt) - 1
                End If
            Next
        End If
        Exit Sub
    End Sub

    '#18.04.09#####################################################################
    'Function　Check_Exe_Comm()
    ' （機能）実行中の機器全てが通信結果OK かを判定する
    ' （引数）無し
    ' （戻値）True；全て結果OK
    '׃##########################################################################
    Public Function Check_Exe_Comm() As Boolean
        ' An all-or-nothing check across every scheduled device in the three phase tables.
        Dim Proc_Cnt As Short
        Dim Dev_Cnt As Short

        Check_Exe_Comm = True           '//  初期値
        For Proc_Cnt = 1 To EXE_END     '//  実行スレッドに関わらず
            ' With every Exe_Cnt at 0 no device is tested, so empty tables give True.
            For Dev_Cnt = 1 To ExeProc(Proc_Cnt).Exe_Cnt    '//  Execute中の機器の状態を調査
                ' Each table entry is a device number, used as the DeviceList index.
                If DeviceList.Dev_State(ExeProc(Proc_Cnt).Exe_Tbl(Dev_Cnt)) <> DEV_Comm_OK Then
                    Check_Exe_Comm = False
                    Exit Function
                End If
            Next Dev_Cnt
        Next Proc_Cnt
    End Function

    '#18.04.09#####################################################################
    'Function　Check_Timerr()
    '（機能）指定のインターバル(秒)を超えているか判定する
    '（引数）StartDate,日付(日単位)
    '（引数）StartTime,開始時間(秒単位)
    '（引数）Interval,経過時間(秒単位)
    '（戻値）True；超えた場合
    '׃########################################################################
    Public Function Check_Timer(ByRef StartDate As Object, ByRef StartTime As Single, ByRef Interval As Single) As Boolean
        ' Tells whether Interval seconds have passed since StartTime, measured in seconds after
        ' midnight on the day StartDate.
        Dim CompSec As Single
        Dim CompDate As Object
        Dim StartSec As Object
        Dim SetInterval As Object
        Dim CompVal As Object

        Check_Timer = False
        StartSec = CDec(StartTime)
        SetInterval = CDec(Interval)
        ' DateAndTime.Timer gives seconds since midnight, so it restarts at 0 each day.
        CompSec = DateAndTime.Timer
        CompDate = Today
        CompVal = CDec(CompSec)

        ' On a later date, one day of 86400 seconds is added. For StartTime 86000 and Interval
        ' 600, a reading of 300 the next day becomes 86700, which exceeds 86600 and returns True.
        ' A gap of more than one day is still counted as one.
        If CompDate <> StartDate Then
            If CompVal < 86400 Then
                CompVal = CompVal + 86400
            End If
        End If

        ' The comparison is strict, so reaching exactly StartTime + Interval still returns False.
        If CompVal > StartSec + SetInterval Then
            Check_Timer = True
        End If

    End Function
    ''' <summary>
    ''' Reads a 6-character coordinate from a reply at least 22 characters long (4 axes) or 13 (2
    ''' axes). Any other AxesNum skips the length check.
    ''' </summary>
    Public Function inGet_OptCoordinate_Value(ByVal Qstatus As String, ByVal AxesNum As Short, ByVal Axis As Short) As String

        Dim strwork As String
        Dim len_work As Short
        Dim startPoint As Short

        len_work = Get_Opt_Qlen(AxesNum)

        If Len(Qstatus) < len_work Then
            strwork = "0"
            GoTo inGetCrd_Exit
        Else
            ' Axis 2 reads characters 8 to 13, and every other axis number reads characters 1 to
            ' 6.
            If Axis = 2 Then
                startPoint = 8
            Else
                startPoint = 1
            End If
            strwork = Mid(Qstatus, startPoint, 6)       ' 6文字

        End If
inGetCrd_Exit:
        inGet_OptCoordinate_Value = strwork
    End Function
    '
    Function inGet_OptStage_Status(ByVal Qstatus As String, ByVal AxesNum As Short, ByVal ACKNumber As Short) As String
        ' Status characters for the Check_OPT_Dev models. ACKNumber 4 reads two characters, and
        ' the others read one.
        Dim strwork As String
        Dim len_work As Short
        Dim startCount As Short
        Dim lenCNT As Short

        len_work = Get_Opt_Qlen(AxesNum)
        lenCNT = 1

        If Len(Qstatus) < len_work Then
            strwork = "0"
            GoTo inGetStatus_Exit
        Else
            ' For 4 axes, ACKNumber 1 to 4 read at 15, 17, 19 and 21, with 21 to 22 being the last
            ' two characters of the 22-character minimum. For other axis counts the positions are
            ' 8, 10 and 12, and both ACKNumber 1 and 2 read position 8.
            If AxesNum = 4 Then
                If ACKNumber = 4 Then
                    startCount = 21
                    lenCNT = 2
                ElseIf ACKNumber = 3 Then
                    startCount = 19
                ElseIf ACKNumber = 2 Then
                    startCount = 17
                Else
                    startCount = 15
                End If
            Else
                If ACKNumber = 4 Then
                    startCount = 12
                    lenCNT = 2
                ElseIf ACKNumber = 3 Then
                    startCount = 10
                Else
                    startCount = 8
                End If
            End If

            strwork = Mid(Qstatus, startCount, lenCNT)
        End If
inGetStatus_Exit:
        inGet_OptStage_Status = strwork
    End Function

    '
    Private Function Get_Opt_Qlen(ByRef AxesNum As Short) As Short
        ' Minimum reply lengths of 22 for 4 axes and 13 for 2. Any other count returns 0, which
        ' turns off the length check.
        If AxesNum = 4 Then
            Get_Opt_Qlen = 22
        ElseIf AxesNum = 2 Then
            Get_Opt_Qlen = 13
        Else
            Get_Opt_Qlen = 0
        End If
    End Function

    ''' <summary>
    ''' True only for model codes 50 to 53, the four DEV_OMEC constants.
    ''' </summary>
    Function Check_OPT_Dev(ByRef MType As Short) As Boolean
        If (MType = 52) Or (MType = 53) Or (MType = 50) Or (MType = 51) Then
            Check_OPT_Dev = True
        Else
            Check_OPT_Dev = False
        End If
    End Function

    '
    Function inGet_BioCoordinate_Value(ByVal Qstatus As String, ByVal AxesNum As Short, ByVal Axis As Short) As String

        ' Reads a 9-character coordinate. Axes start every 10 characters (1, 11, 21, 31), and any
        ' other axis number reads from 1.
        Dim strwork As String
        Dim len_work As Short
        Dim startPoint As Short

        len_work = Get_Bio_Qlen(AxesNum)

        If Len(Qstatus) < len_work Then
            strwork = "0"
            GoTo inGetCrd_Exit
        Else
            Select Case Axis
                Case 4
                    startPoint = 31
                Case 3
                    startPoint = 21
                Case 2
                    startPoint = 11
                Case Else
                    startPoint = 1
            End Select

            strwork = Mid(Qstatus, startPoint, 9)       ' 9文字

        End If
inGetCrd_Exit:
        inGet_BioCoordinate_Value = strwork
    End Function


    '
    Function inGet_BioStage_Status(ByVal Qstatus As String, ByVal AxesNum As Short, ByVal ACKNumber As Short) As String
        ' For 4 axes, ACKNumber 1 to 5 read positions 41 to 49 in steps of 2, and ACKNumber 6
        ' reads the last character, 56. For other counts, 1, 2 and 3 read 21, 23 and 25, 6 reads
        ' 32, and anything else, 4 and 5 included, reads 21.
        Dim strwork As String
        Dim len_work As Short
        Dim startCount As Short

        len_work = Get_Bio_Qlen(AxesNum)

        If Len(Qstatus) < len_work Then
            strwork = "0"
            GoTo inGetStatus_Exit
        Else
            Select Case AxesNum
                Case 4
                    '
                    Select Case ACKNumber
                        Case 6
                            startCount = 56
                        Case 5
                            startCount = 49
                        Case 4
                            startCount = 47
                        Case 3
                            startCount = 45
                        Case 2
                            startCount = 43
                        Case Else
                            startCount = 41
                    End Select
                    '
                Case Else
                    '
                    Select Case ACKNumber
                        Case 6
                            startCount = 32
                        Case 3
                            startCount = 25
                        Case 2
                            startCount = 23
                        Case Else
                            startCount = 21
                    End Select
                    '
            End Select
            strwork = Mid(Qstatus, startCount, 1)
        End If
inGetStatus_Exit:
        inGet_BioStage_Status = strwork
    End Function

    '
    Private Function Get_Bio_Qlen(ByRef AxesNum As Short) As Short
        ' Minimum lengths of 56 for 4 axes and 32 for 2. Any other count returns 0, so no length
        ' check is made.
        If AxesNum = 4 Then
            Get_Bio_Qlen = 56
        ElseIf AxesNum = 2 Then
            Get_Bio_Qlen = 32
        Else
            Get_Bio_Qlen = 0
        End If
    End Function

    ''' <summary>
    ''' True only for model codes 62 to 69, the eight DEV_BS constants.
    ''' </summary>
    Function Check_Bio_Dev(ByRef MType As Short) As Boolean
        If (MType = 62) Or (MType = 63) Or (MType = 64) Or (MType = 65) _
        Or (MType = 66) Or (MType = 67) Or (MType = 68) Or (MType = 69) Then
            Check_Bio_Dev = True
        Else
            Check_Bio_Dev = False
        End If
    End Function

    ''' <summary>
    ''' Keeps line feed (10), carriage return (13), character 26 and printable ASCII 32 to 126, and
    ''' drops every other character. An empty input returns an empty string.
    ''' </summary>
    Function DelGarbage(ByRef buf As String) As String

        Dim OneMoji As String
        Dim MojiCode As Short
        Dim resultMoji As String
        Dim MojiCount As Short
        Dim cnt As Short

        MojiCount = Len(buf)
        '
        resultMoji = ""
        '
        For cnt = 1 To MojiCount
            OneMoji = Mid(buf, cnt, 1)
            MojiCode = CShort(Asc(OneMoji))
            If MojiCode = 10 Then
                resultMoji = resultMoji & OneMoji
            ElseIf MojiCode = 13 Then
                resultMoji = resultMoji & OneMoji
            ElseIf MojiCode = 26 Then
                resultMoji = resultMoji & OneMoji
            ElseIf MojiCode >= 32 And MojiCode <= 126 Then
                resultMoji = resultMoji & OneMoji
            End If
        Next

        DelGarbage = resultMoji

    End Function

    '//
    Function Check_PGCHIT_Dev(ByRef MType As Short) As Boolean
        ' False only for models 73 to 75 while PGCCom.Mode_PGCHIT is clear. Every other model code
        ' gives True.
        Check_PGCHIT_Dev = True
        If (MType = 74) Or (MType = 73) Or (MType = 75) Then
            If PGCCom.Mode_PGCHIT = False Then
                Check_PGCHIT_Dev = False
            End If
        End If
    End Function
    ''' <summary>
    ''' Multiplies vd by the pulse rate in Decimal and returns the exact product, the inverse of
    ''' Chg_Unit2_PGCHIT.
    ''' </summary>
    Public Function Chg_Unit_PGCHIT(ByRef vd As Double, ByRef pr As Double) As Double
        '     PGCHIT　 UM = Volt * PulseRate
        Dim km, bk As Object
        'パルス = VOLT/PR
        'VOLT = パルス * PR
        km = CDec(vd)
        bk = CDec(pr)
        Chg_Unit_PGCHIT = km * bk
    End Function
    ''' <summary>
    ''' Divides vd by pr and truncates toward zero to a whole count, using the same
    ''' half-shift-then-round steps as Chg_Unit. A pr of 0 returns 0.
    ''' </summary>
    Public Function Chg_Unit2_PGCHIT(ByRef vd As Double, ByRef pr As Double) As Double
        Dim km, bk As Object
        '     pr = vd/ﾊﾟﾙｽ
        'ﾊﾟﾙｽ = vd/pr
        If pr <> 0 Then
            bk = CDec(pr)
        Else
            Chg_Unit2_PGCHIT = 0
            GoTo Exit_Chg_Unit
        End If
        km = CDec(vd) / bk
        Dim pulse As String
        If km < 0 Then
            km = km + 0.5
        ElseIf km <> 0 Then
            km = km - 0.5
        End If
        pulse = Val(km).ToString
        ' For vd 7 and pr 2, 3.5 becomes 3.0 and CInt gives 3. For vd -7, -3.5 becomes -3.0 and
        ' the result is -3.
        Chg_Unit2_PGCHIT = CInt(Math.Round(CDbl(pulse), MidpointRounding.AwayFromZero))
Exit_Chg_Unit:
    End Function
    ''' <summary>
    ''' Reads a 7-character coordinate for axis 1 (characters 1 to 7) or axis 2 (characters 9 to 15)
    ''' from a reply of at least 21 characters. An axis above 2 or a short reply gives "0", and an
    ''' axis of 0 or below reads as axis 1.
    ''' </summary>
    Function inRMCGet_Coordinate_Value(ByVal Qstatus As String, ByVal Axes As Short) As String

        Dim strwork As String
        Dim startPoint As Short

        If Len(Qstatus) < 21 Then
            strwork = "0"
            GoTo inGetCrd_Exit
        Else
            If Axes > 2 Then
                strwork = "0"
                GoTo inGetCrd_Exit
            ElseIf Axes = 2 Then
                startPoint = 9
            Else
                startPoint = 1
            End If
        End If
        strwork = Mid(Qstatus, startPoint, 7)   ' 7文字
inGetCrd_Exit:
        inRMCGet_Coordinate_Value = strwork
    End Function
    '
    Function inRMCGet_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
        ' One status character from a reply of at least 21 characters: ACKNumber 1 reads position
        ' 17, 2 reads 19, and any other value reads the last required position, 21.
        Dim strwork As String
        Dim startCount As Short

        If Len(Qstatus) >= 21 Then
            If ACKNumber = 1 Then
                startCount = 17
            ElseIf ACKNumber = 2 Then
                startCount = 19
            Else
                startCount = 21
            End If
        Else
            strwork = "0"
            GoTo inGetStatus_Exit
        End If
        strwork = Mid(Qstatus, startCount, 1)
inGetStatus_Exit:
        inRMCGet_Stage_Status = strwork
    End Function

    '///////////FC-911追加//////////////

    Function inFC911Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
        ' Reads one character from a comma-separated reply using zero-based field indices 2, 3 and
        ' 6 for ACKNumber 1 to 3. Any other ACKNumber gives an empty string.
        Dim strwork As String
        Dim workstr() As String
        Dim stCha(0) As Char

        stCha(0) = ","
        workstr = Qstatus.Split(stCha)

        ' A reply with too few fields for the requested index throws IndexOutOfRangeException.
        If ACKNumber = 1 Then
            strwork = workstr(2)  'ACK      0/1/2
        ElseIf ACKNumber = 2 Then
            strwork = workstr(3)  'Root     0/2/4
        ElseIf ACKNumber = 3 Then
            strwork = workstr(6)  'Corporal 0/2/4
        Else
            strwork = ""
        End If
        ' Only the first character of the chosen field is returned. An empty field gives an empty
        ' string.
        strwork = Mid(strwork, 1, 1)

        inFC911Get_Stage_Status = strwork

    End Function


End Module

Namespace sigma_lib
    ''' <summary>
    ''' Controller models by their model code (Dev_Mark, ControllerType, MarkType).
    ''' </summary>
    Public Enum MARK As Short
        ''' <summary>
        ''' GIP_101 and GIP_101B share one value, as do PGC_04 and PGC_04U, so converting such a
        ''' value back to a name yields only one of each pair.
        ''' </summary>
        CSG_522R = DEV_CSG522R
        CSG_532R_602R = DEV_CSG532R
        GSC_02 = DEV_CSG602R
        MINI_5D = DEV_MINI5D
        SHOT_102 = DEV_MARK102
        Mark_202 = DEV_MARK202
        Mark_202AM = DEV_MARK202AM
        Mark_204 = DEV_MARK204
        Mark_204AM = DEV_MARK204AM
        Mark_204MS = DEV_MARK204MS
        Mark_204AMMS = DEV_MARK204AMMS
        Mark_503 = DEV_MARK503
        MARK_501 = DEV_MARK501
        MARK_502 = DEV_MARK502
        GSC_01 = DEV_PAT001
        FINE_501 = DEV_FINE501
        FINE_502 = DEV_FINE502
        FINE_503 = DEV_FINE503
        FINE_01Gamma = DEV_FINE01
        OMEC_2BF = DEV_OMEC2BF
        OMEC_2BG = DEV_OMEC2BG
        OMEC_4BF = DEV_OMEC4BF
        OMEC_4BG = DEV_OMEC4BG
        SHOT_302GS = DEV_SHOT302GS
        SHOT_304GS = DEV_SHOT304GS
        BS_302GS_001 = DEV_BS302GS_001
        BS_302GS_002 = DEV_BS302GS_002
        BS_302GS_005 = DEV_BS302GS_005
        BS_302GS_010 = DEV_BS302GS_010
        BS_304GS_001 = DEV_BS304GS_001
        BS_304GS_002 = DEV_BS304GS_002
        BS_304GS_005 = DEV_BS304GS_005
        BS_304GS_010 = DEV_BS304GS_010
        PKA_ID_02 = DEV_PKAID02
        SHOT_702 = DEV_SHOT702
        GIP_101 = DEV_GIP101
        GIP_101B = DEV_GIP101
        HIT_M = DEV_HIT
        PGC_04 = DEV_PGC04
        PGC_04U = DEV_PGC04
        HSC_103 = DEV_HSC103
        ECC100 = DEV_ECC100
        RMC_102 = DEV_RMC102
        FC_SERIES = DEV_FC911
    End Enum
End Namespace

Namespace PublicDeviceKind
    ''' <summary>
    ''' Mirrors the kind codes, but DEV_KIDO (4) has no name here, so that kind can't be expressed
    ''' through this enum.
    ''' </summary>
    Public Enum DeviceKind As Short
        Controller = DEV_Controller
        Keisoku = DEV_Keisoku
        Seigyo = DEV_Seigyo
        ExtDevice = DEV_ExtDev
    End Enum
End Namespace
