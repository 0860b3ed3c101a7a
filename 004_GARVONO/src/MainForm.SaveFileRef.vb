' Part of the main form that declares its controls, holds shared key and license objects, and
' handles two user actions. The start-message check box sets the shared flag PlanInstStartMsgFlg.
' The browse button reads the current name from Plan, splits it into folder and file name to
' pre-fill a dialog, and writes the user's choice back to Plan and to TxtSaveFile. _OptSave_1
' decides which name is edited: the text file name or the Excel workbook name. Option Strict Off
' lets the Integer results of InStr and InStrRev be assigned to a Short without a cast.
Option Strict Off
Option Explicit On
Imports System.IO				'ファイルシステムオブジェクトを使用するため
Imports Newtone.ProtectKit.Win
Imports System.Threading 'TASK追加 050916
Imports System.Diagnostics
Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナによって生成されたコード "
	
	''' <summary>
	''' Each control is declared WithEvents so that a Handles clause on a form method can bind to
	''' its events.
	''' </summary>
	Public WithEvents CmdGridSheetClear As System.Windows.Forms.Button
	Public WithEvents CmdGetSheet As System.Windows.Forms.Button
	Public WithEvents CommandEnd4 As System.Windows.Forms.Button
	Public WithEvents FramSheetAll As System.Windows.Forms.GroupBox
	Public WithEvents FramSheetAllOut As System.Windows.Forms.GroupBox
	Public WithEvents TxtOutSheet As System.Windows.Forms.TextBox
	Public WithEvents CmdRefOutBook As System.Windows.Forms.Button
	Public WithEvents TxtOutBook As System.Windows.Forms.TextBox
	Public WithEvents LblSheetAllSheet As System.Windows.Forms.Label
	Public WithEvents LblSheetAllBook As System.Windows.Forms.Label
	Public WithEvents CmbDevice As System.Windows.Forms.ComboBox
	Public WithEvents CmbIOType As System.Windows.Forms.ComboBox
	Public WithEvents Label1_Term As System.Windows.Forms.Label
	Public WithEvents Label19_Term As System.Windows.Forms.Label
	Public WithEvents LblFramSheetAll As System.Windows.Forms.Label
	Public WithEvents Frame3_Term As System.Windows.Forms.GroupBox
	Public WithEvents CmdListRun As System.Windows.Forms.Button
	Public WithEvents CmdStepRun As System.Windows.Forms.Button
	Public WithEvents CmdProgramRun As System.Windows.Forms.Button
	Public WithEvents Frame2_Term As System.Windows.Forms.GroupBox
	Public WithEvents CmdRunTestStop As System.Windows.Forms.Button
	Public WithEvents CmdRunTest As System.Windows.Forms.Button
	Public WithEvents LabelSt As System.Windows.Forms.Label
	Public WithEvents FramCell As System.Windows.Forms.GroupBox
	Public WithEvents Frame13_Term As System.Windows.Forms.GroupBox
	Public WithEvents Label10_Term As System.Windows.Forms.Label
	Public WithEvents Label11_Term As System.Windows.Forms.Label
	Public WithEvents LblFormatWait As System.Windows.Forms.Label
	Public WithEvents LblFormatWaitEx As System.Windows.Forms.Label
	Public WithEvents Frame14_Term As System.Windows.Forms.GroupBox
	Public WithEvents LblFormatCommEx As System.Windows.Forms.Label
	Public WithEvents LblFormatComm As System.Windows.Forms.Label
	Public WithEvents Label5_Term As System.Windows.Forms.Label
	Public WithEvents Label6_Term As System.Windows.Forms.Label
	Public WithEvents Frame15_Term As System.Windows.Forms.GroupBox
	Public WithEvents LblFormatWaitUntilEx As System.Windows.Forms.Label
	Public WithEvents LblFormatWaitUntil As System.Windows.Forms.Label
	Public WithEvents Label9_Term As System.Windows.Forms.Label
	Public WithEvents Label12_Term As System.Windows.Forms.Label
	Public WithEvents LblFramCellInfo As System.Windows.Forms.Label
    Public WithEvents CDlColor As System.Windows.Forms.ColorDialog
	Public WithEvents CmdSpeedUp As System.Windows.Forms.Button
#End Region 

    ''' <summary>
    ''' Reads the GDI character set of the form's font into a local Byte. On Error Resume Next stops
    ''' a failing property read from raising an error.
    ''' </summary>
    Private Sub Set_Fontvalue()
        Dim IntFont As Byte
        'UPGRADE_ISSUE: オブジェクト フォントのプロパティを設定できました。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="E05BA3ED-CF65-476F-B7E7-069431EF1DA7"' をクリックしてください。
        On Error Resume Next
        IntFont = Me.Font.GdiCharSet
    End Sub
	
    '------------------------------------------------------------------------------------
    '   機能  : 
    '   返り値: 
    '   機能説明  : 基本系
    '   備考  : 
    '------------------------------------------------------------------------------------
    Public Shared oSentinelKey As New SentinelKey
    Public Shared oSentinelKeysLicense As New SentinelKeysLicense
    Public Shared oFeatureInfo As New SentinelKey.FeatureInfo

    Public Shared oSentinelKeysLicenseSGLCES As New SentinelKeysLicenseSGLCES

    '------------------------------------------------------------------------------------
    '   機能  : 計画書実行開始時表示メッセージチェックボックス
    '   引数  : sender                       :ｵﾌﾞｼﾞｪｸﾄ 
    '           eventArgs                    :
    '   返り値: 
    '   機能説明  : 
    '   備考  : 
    '------------------------------------------------------------------------------------
    Private Sub ChkInstStartMsg_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkInstStartMsg.CheckStateChanged
        ' Only Unchecked clears the flag, so both Checked and Indeterminate set it to True.
        If ChkInstStartMsg.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            PlanInstStartMsgFlg = False
        Else
            PlanInstStartMsgFlg = True
        End If
    End Sub


    '------------------------------------------------------------------------------------
    '   機能  : セーブファイル参照ダイアログ表示
    '   引数  : ｿｰｽ
    '           ｲﾍﾞﾝﾄ
    '   返り値: なし
    '   機能説明  : テキストファイルを保存するファイル名、Excelファイル名を返す
    '   備考  : 
    '------------------------------------------------------------------------------------
    Private Sub CmdSaveFileRef_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSaveFileRef.Click
        ' Holds the position of the last backslash in the current name; 0 means the name contains
        ' no folder part.
        Dim p As Short
        Dim strt As String
        Dim strf As String

        If _OptSave_1.Checked Then

            'ファイル名からパス(p-1位置まで)とファイル名(p文字目以降)を分離
            p = InStrRev(Plan.CsvFileName, "\")
            ' For "C:\data\plan.txt", InStrRev gives 8, so strt is "C:\data\" and strf is the 8
            ' characters from position 9, "plan.txt". With no backslash, p is 0, strt becomes ""
            ' and strf is the whole name.
            strt = Mid(Plan.CsvFileName, 1, p)
            strf = Mid(Plan.CsvFileName, p + 1, Len(Plan.CsvFileName) - p)

            'ファイル選択ダイアログの設定
            'UPGRADE_ISSUE: コモン ダイアログ メソッド CDlSave.ShowSave に新しい動作があります。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="93C0F235-E148-4B3B-A4B7-C91454998659"' をクリックしてください。
            'UPGRADE_WARNING: オブジェクト CDlSave.DialogTitle の既定のプロパティが変更されました。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
            On Error Resume Next
            With CDlSave
                If Language Then
                    .Title = "ﾃｷｽﾄﾌｧｲﾙの選択"
                Else
                    .Title = My.Resources.str1055
                End If
                .Filter = "Text(*.txt) | *.txt" 'Japanese     03/11/20 DEBUG
                .FileName = strf
                .InitialDirectory = strt
                ' Allowing a file that does not exist lets the user type a new output file name.
                .CheckFileExists = False
                ' On cancel the method returns and leaves Plan.CsvFileName and the text box as
                ' they were.
                If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then 'キャンセルされ、エラーメッセージを表示
                    Exit Sub
                Else
                    Plan.CsvFileName = CDlSave.FileName
                    TxtSaveFile.Text = CDlSave.FileName
                End If
            End With

        Else
            p = InStrRev(Plan.ExcelFileName, "\")
            ' Unlike the text branch, a bare name is placed in the application folder. For
            ' example, a stored "New book" opens the dialog in that folder with "New book" already
            ' filled in.
            If p = 0 Then
                'ファイル名にパスの指定がない場合
                strt = My.Application.Info.DirectoryPath 'カレントディレクトリをパスに設定
                strf = Plan.ExcelFileName 'フルパスをファイル名に設定
            Else
                strt = Mid(Plan.ExcelFileName, 1, p)
                strf = Mid(Plan.ExcelFileName, p + 1, Len(Plan.ExcelFileName) - p)
            End If
            'ファイル選択ダイアログの設定
            'UPGRADE_WARNING: オブジェクト CDlSave.DialogTitle の既定のプロパティが変更されました。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
            On Error Resume Next
            With CDlSave
                If Language Then
                    .Title = "Excelブックの選択"
                    .Filter = "Excelブック (*.xls;*.xlsx;*.xlsm;*.xlsb)|*.xls;*.xlsx;*.xlsm;*.xlsb" 'Japanese     03/11/20 DEBUG
                Else
                    .Title = My.Resources.str1056
                    .Filter = "Excel book (*.xls;*.xlsx;*.xlsm;*.xlsb)|*.xls;*.xlsx;*.xlsm;*.xlsb" 'Native language  '03/11/20 DEBUG
                End If

                .FilterIndex = 1
                .FileName = strf
                .InitialDirectory = strt
                ' Both checks restrict the choice to workbooks that already exist on disk.
                .CheckFileExists = True
                .CheckPathExists = True
                'UPGRADE_WARNING: オブジェクト CDlSave.CancelError の既定のプロパティが新しい値に変更されました。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
                If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then 'キャンセルされ、エラーメッセージを表示
                    ' On cancel, Plan.ExcelFileName and TxtSaveFile keep their previous values.
                    Exit Sub
                Else
                End If
            End With

            If Language Then
                ' InStr searches the whole selected path, including the folder part. Any path that
                ' contains the marker text gives a nonzero p.
                p = InStr(CDlSave.FileName, "新規ﾌﾞｯｸ")
            Else
                p = InStr(CDlSave.FileName, "New book")
            End If

            ' A real path is stored in full. A path that contains the marker is reduced to the
            ' bare marker text. For example, "C:\x\New book1.xlsx" is stored as "New book", and
            ' the folder and extension are lost.
            If p = 0 Then
                Plan.ExcelFileName = CDlSave.FileName
            Else
                If Language Then
                    Plan.ExcelFileName = "新規ﾌﾞｯｸ"
                Else
                    Plan.ExcelFileName = "New book" 'Native language  '03/11/20 DEBUG
                End If
            End If
            ' The text box shows what was stored, so in the marker case it shows the marker and
            ' not the chosen path.
            TxtSaveFile.Text = Plan.ExcelFileName
        End If
    End Sub

End Class
