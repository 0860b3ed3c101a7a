''' <summary>
''' Holds the constants, record types and module-level tables that the rest of the program shares as
''' global state. These cover instrument definition sheets and their selected cells, output book and
''' sheet targets, loop, setting, range, wait-until and print tables, and run-test and retry
''' settings for each interface. Table sizes come from the MAX_ constants. Because VB array bounds
''' are upper indexes, an array declared with MAX - 1 holds exactly MAX entries, and one declared
''' with MAX holds one more. Nothing here runs on its own: strings start as Nothing and numbers as
''' zero until callers fill them.
''' </summary>
Module stdDefine
    ''' <summary>
    ''' Returns milliseconds since system start as a signed 32-bit Integer, so the value turns
    ''' negative after about 24.8 days of uptime.
    ''' </summary>
    Public Declare Function GetTickCount Lib "kernel32" () As Integer

    ''' <summary>
    ''' SelectTbl and the first dimension of RangeTbl both use upper bound MAX_SEL - 1, so one
    ''' selection index from 0 to 255 addresses both.
    ''' </summary>
    Public Const MAX_SEL As Short = 256
    Public Const MAX_TBL As Short = 128        'I F またはI D指定セル定義の数
    Public Const MAX_WAIT_UNTIL As Short = 10       'ウエイトシート定義

    Public Structure SEL_TBL                '指定セル定義
        Dim Range As String
        Dim Color As Integer
        Dim DeviceNo As Short               'USB
        Dim ResultBook As String
        Dim ResultSheet As String
        Dim IOType As Short
    End Structure

    Public InstBook As String
    Public Structure INST_SHEET             '計測器定義シート1行のデータ
        Dim Name As String
        Dim Format_Renamed As Short '計測器定義シート書式 0:RS-232C 1:汎用IF 2:アダプタ 3:USB 4:LAN
        Dim DeviceNo As Short
        Dim IOType As Short
        Dim ResultBook As String
        Dim ResultSheet As String
        ''' <summary>
        ''' VBFixedArray only records the size; the array stays Nothing until Initialize is called
        ''' on that element.
        ''' </summary>
        <VBFixedArray(MAX_SEL - 1)> Public SelectTbl() As SEL_TBL  '指定セルの定義
        ''' <summary>
        ''' Call this once per InstSheet element before SelectTbl is indexed. ReDim without Preserve
        ''' means a second call replaces the array and drops existing entries.
        ''' </summary>
        Public Sub Initialize()
            ReDim SelectTbl(MAX_SEL - 1)
        End Sub

    End Structure
    Public Const MAX_INST_SHEET As Short = 128     'E デバイスシート数
    ''' <summary>
    ''' Structures are value types, so copying an element into a local copies its fields, but the
    ''' copy still refers to the same SelectTbl array.
    ''' </summary>
    Public InstSheet(MAX_INST_SHEET - 1) As INST_SHEET

    Public Structure OUTPUT_TBL
        Dim Book As String
        Dim Sheet As String
    End Structure
    ''' <summary>
    ''' Upper bound MAX_TBL gives 129 entries (0 to 128), whereas OpenOutTbl below has 128.
    ''' </summary>
    Public OutputTbl(MAX_TBL) As OUTPUT_TBL
    Public MaxRow As Integer
    Public MaxCol As Short

    Public Const MAX_LOOP_TBL As Short = 128       '繰り返し定義シート

    Public Structure LOOP_TBL
        Dim Times As Short
        Dim NowTimes As Short
        Dim WrittenRow As Integer
        Dim WrittenCol As Short
        Dim StartCell As Integer
        Dim StartRow As Integer
        Dim StartCol As Short
        Dim EndCell As Integer
        Dim EndRow As Integer
        Dim EndCol As Short
    End Structure
    Public LoopTbl(MAX_LOOP_TBL - 1) As LOOP_TBL

    Public Const MAX_SETTING_TBL As Short = 128       'K 設定定義シート
    ''' <summary>
    ''' Upper bound MAX_SETTING_TBL gives 129 strings, index 0 to 128.
    ''' </summary>
    Public SettingTbl(MAX_SETTING_TBL) As String

    Public Const MAX_RANGE_TBL As Short = 16    'S ランジ定義シート
    Public Structure RANGE_TBL
        Dim RangeStr As String
        Dim StartRow As Integer
        Dim StartCol As Short
        Dim EndRow As Integer
        Dim EndCol As Short
    End Structure
    ''' <summary>
    ''' Two-dimensional: 256 selection indexes by 16 ranges each, 4096 records in total.
    ''' </summary>
    Public RangeTbl(MAX_SEL - 1, MAX_RANGE_TBL - 1) As RANGE_TBL

    Public Structure WAIT_UNTIL_TBL
        Dim SendStr As String
        Dim RecvStr As String
        Dim StartPosition As Short
        Dim GetLength As Short
        Dim TimeOut As Short
    End Structure
    Public WaitUntilTbl(MAX_WAIT_UNTIL - 1) As WAIT_UNTIL_TBL

    Public OpenOutTbl(MAX_TBL - 1) As Boolean

    Public Structure RETRY_TBL
        Dim Count As Short
        Dim Interval As Integer
        Dim DummyCount As Short
        Dim Enabled As Boolean
    End Structure
    ''' <summary>
    ''' Each run-test array pairs with a retry array of the same bounds: 9 entries for RS and USB,
    ''' 31 for GP and 2 for LAN.
    ''' </summary>
    Public RSRunTest(8) As Short
    Public RSRetry(8) As RETRY_TBL
    Public GPRunTest(30) As Short
    Public GPRetry(30) As RETRY_TBL
    Public USBRunTest(8) As Short
    Public USBRetry(8) As RETRY_TBL
    Public LANRunTest(1) As Short
    Public LANRetry(1) As RETRY_TBL

    Public xlInstObj As Object
    Public xlOutObj As Object
    Public StartFlg As Boolean
    Public AllStartFlg As Boolean
    Public Rw As Integer
    Public Cl As Short
    Public OldIF As Short
    Public OldID As Short
    Public IOIF_Number As Short
    Public IOID_Number As Short
    Public IF_IO As Object
    Public WkInBookName As String
    Public SvRw As Integer
    Public SvCl As Short
    Public SvColor As Integer
    Public SvColorIndex As Short
    Public SvPattern As Integer
    Public ExlClose As Boolean
    Public ExlCloseMsg As Boolean
    Public StepRun As Boolean
    Public StepRunType As Short
    Public NowLoopLevel As Short
    Public CurBookPath As String
    Public ExecuteFlg As Boolean
    Public RunTestFlg As Boolean
    Public MyOS As String

    ''' <summary>
    ''' These hold fixed fill-pattern values so that the late-bound Object fields can be given them
    ''' as plain numbers.
    ''' </summary>
    Public Const xlSolid As Short = 1
    Public Const xlNone As Short = -4142

    Public Structure PRINT_TBL
        Dim CmdRow As Integer
        Dim CmdCol As Short
        Dim NowRow As Integer
        Dim NowCol As Short
    End Structure
    ''' <summary>
    ''' MAX_PRINT is declared further down, but module constants resolve regardless of order, so
    ''' this array has 256 entries.
    ''' </summary>
    Public PrintTbl(MAX_PRINT - 1) As PRINT_TBL
    Public PrintFromObj As Object
    Public PrintToObj As Object

    Public USB_SHOT_Success_Flg As Boolean
    Public USB_HIT_Success_Flg As Boolean
    Public USBReadDuringFlg As Boolean
    Public CancelDialogShowFlg As Boolean
    Public LAN_Wait As Short

    Public Const DEFAULT_SHEET As String = "Result"
    Public Const MAX_PRINT As Short = 256        'プリントシートの数 
    Public Const BLANK_NEXT As Short = 0         'ブランク行の処理 0:次の行(ブランクで終了)
    Public Const BLANK_IGNORE As Short = 1       '              1:スキップして次の行
    Public Const BLANK_END As Short = 2          '              2:ブランクで繰り返し終了
    ''' <summary>
    ''' The repeat direction is a Boolean, so only two directions exist: True means down and False
    ''' means right.
    ''' </summary>
    Public Const DIR_DOWN As Boolean = True       '繰り返しの繰り返し方向定数 下方向
    Public Const DIR_RIGHT As Boolean = False     '繰り返しの繰り返し方向定数 右方向カラム↓
    Public Const SEL_TYPE_ALL As Short = 0       'ALL
    Public Const SEL_TYPE_COL As Short = 1       'Select Column
    Public Const SEL_TYPE_ROW As Short = 2       'Select Row
    Public Const SEL_TYPE_RANGE As Short = 3     'Select Range
    Public Const SEL_TYPE_FORM As Short = 4      '色指定
    ''' <summary>
    ''' The RTYPE_ and IO_ codes are plain Short values from 0 to 3 with no enum, so fields such as
    ''' IOType accept any Short.
    ''' </summary>
    Public Const RTYPE_SEND_ONLY As Short = 0
    Public Const RTYPE_NUM_UNFIX As Short = 1
    Public Const RTYPE_STR_UNFIX As Short = 2
    Public Const RTYPE_STR_FIX As Short = 3
    Public Const IO_WRITE As Short = 0
    Public Const IO_READ As Short = 1
    Public Const IO_WRITEREAD As Short = 2
    Public Const IO_NONE As Short = 3
End Module
