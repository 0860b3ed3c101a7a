''' <summary>
''' Lets the user pick one active device from the shared DeviceList, an interval of 0–9999 and one
''' of three execution positions, and hands the choice back through properties. Interval and
''' ExePosition must be set before the form loads, because Load copies them into the controls. Load
''' fills the list view with devices whose state is 1 and whose kind is not 5, and records in
''' DevListD which device slot each row came from. Selecting a row turns it back into a 0-based slot
''' in SelDevNo. OK copies the controls into the properties and sets Answer, while Cancel leaves
''' Answer False and SelDevListNo at -1.
''' </summary>
Friend Class DeviceUseDialog
	Inherits System.Windows.Forms.Form
	Private Sub Set_Fontvalue()
		'フォント設定
		Dim i_data As Byte
		' Any error while reading the font's character set is skipped, so this call never raises.
		' The value read is kept only in a local.
		On Error Resume Next
		i_data = Me.Font.GdiCharSet
    End Sub

    ''' <summary>
    ''' Holds the chosen device slot, 0-based, from the DevListD lookup. It is -1 after Cancel, and
    ''' 0 after OK if no row was ever selected.
    ''' </summary>
    Private d_SelDevListNo As Short
    Private d_Interval As Short
    Private d_ExePosition As Short
    Private d_Answer As Boolean
    Public ReadOnly Property Answer() As Boolean
        Get
            Answer = d_Answer
        End Get
    End Property


    Public Property SelDevListNo() As Short
        Get
            SelDevListNo = d_SelDevListNo
        End Get
        Set(ByVal Value As Short)
            d_SelDevListNo = Value
        End Set
    End Property

    Public Property Interval() As Short
        Get
            Interval = d_Interval
        End Get
        Set(ByVal Value As Short)
            ' Values outside 0–9999 are dropped silently, so the previous interval stays.
            If (Value >= 0) And (Value <= 9999) Then
                d_Interval = Value
            End If
        End Set
    End Property

    Public Property ExePosition() As Short
        Get
            ExePosition = d_ExePosition
        End Get
        Set(ByVal Value As Short)
            '1,2,3=開始時、計測時、終了時
            If (Value >= 1) And (Value <= 3) Then
                ' Reached only for 1 to 3, which maps onto combo indexes 0 to 2. For example, OK
                ' with no combo selection gives 0 and leaves the old value.
                d_ExePosition = Value
            End If
        End Set
    End Property

    Private Sub TextInterval_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextInterval.Validating
        ' Setting Cancel to True keeps focus in the text box until it holds a number from 0 to
        ' 9999. This lets OK pass the text to the Interval setter within range.
        Dim Cancel As Boolean = eventArgs.Cancel
        '0～9999
        If (Not IsNumeric(TextInterval.Text)) OrElse CDbl(TextInterval.Text) < 0 OrElse CDbl(TextInterval.Text) > 9999 Then
            ' When Language is True, the message uses fixed Japanese text; otherwise it uses the
            ' resource string.
            If Language Then
                MsgBox("ｲﾝﾀｰﾊﾞﾙ = 0 - 9999", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str271 & " = 0 - 9999", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True
        Else
            Cancel = False
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
        'フォーム上のコントロールの値をプロパティの設定
        d_Answer = True

        ' SelDevNo comes from the last ItemSelectionChanged. With no selection it still has its
        ' field default of 0.
        SelDevListNo = SelDevNo
        Interval = TextInterval.Text
        ' The combo index is 0-based, while ExePosition runs from 1 to 3.
        ExePosition = ComboExePos.SelectedIndex + 1
        Me.Close()
    End Sub

	Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
		' Answer stays False and -1 marks that no device was chosen, so callers can tell a cancel
		' from slot 0.
		d_Answer = False
		SelDevListNo = - 1
		Me.Close()
	End Sub
	
	Dim ClmxD As System.Windows.Forms.ColumnHeader
	Dim ListD As System.Windows.Forms.ListViewItem
    Dim ImgZ As System.Drawing.Image


    '----------------------------------------------------------------------
    Private Sub DeviceUseDialog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        '取り消し状態
        d_Answer = False

        ' The three combo entries are re-added in the order str179, str181, str180. That order
        ' decides which ExePosition value, index + 1, each entry stands for.
        If Language = False Then
            Me.Text = My.Resources.str182
            Frame4.Text = My.Resources.str270
            Frame1.Text = My.Resources.str271
            Frame2.Text = My.Resources.str135
            CancelButton_Renamed.Text = My.Resources.str144
            ComboExePos.Items.Clear()
            ComboExePos.Items.Add(My.Resources.str179)
            ComboExePos.Items.Add(My.Resources.str181)
            ComboExePos.Items.Add(My.Resources.str180)
        End If
        '選択された機器番号
        SelDevListNo = 0

        'リストビューのアイテム番号とデバイス番号と設定
        Dim i As Short
        For i = 1 To 32
            ' Clears the row-to-slot table so no mapping from an earlier load survives.
            DevListD(i) = 0
        Next i
        'デフォルト実行位置
        ComboExePos.SelectedIndex = ExePosition - 1

        ' An ExePosition still at 0 gives SelectedIndex -1 on the line above, which leaves the
        ' combo empty.
        TextInterval.Text = CStr(Interval)
        'リストビューのカラムのタイトルの設定

        If Language Then
            ' Width * 15 / 2 / 15 is just half the width. For a 400-pixel list this gives columns
            ' of 200, 100 and 100, which together fill the view.
            ClmxD = ListViewDevice.Columns.Add("", "機器名称", CInt(ListViewDevice.Width * 15 / 2 / 15))
            ClmxD = ListViewDevice.Columns.Add("", "ｲﾝﾀｰﾌｪｲｽ", CInt(ListViewDevice.Width * 15 / 4 / 15))
            ClmxD = ListViewDevice.Columns.Add("", "接続先", CInt(ListViewDevice.Width * 15 / 4 / 15))
        Else
            ClmxD = ListViewDevice.Columns.Add("", My.Resources.str131, CInt(ListViewDevice.Width * 15 / 2 / 15))
            ClmxD = ListViewDevice.Columns.Add("", My.Resources.str132, CInt(ListViewDevice.Width * 15 / 4 / 15))
            ClmxD = ListViewDevice.Columns.Add("", My.Resources.str133, CInt(ListViewDevice.Width * 15 / 4 / 15))
        End If


        'リストビューのイメージリストを設定
        ListViewDevice.LargeImageList = ImageList3
        ListViewDevice.SmallImageList = ImageList3
        ListViewDevice.LabelEdit = False
		Dim j As Short
		'リストの内容を消す
		For j = 1 To ListViewDevice.Items.Count
			ListViewDevice.Items.RemoveAt(0)
		Next j
        Dim wDevList As DevListClass

        wDevList = DeviceList
        'デバイスリストから取出し

        For i = 1 To 32
            ' Kind 5 is never listed, and only devices whose state is 1 are shown.
            If (wDevList.Dev_kind(i) <> 5) Then
                If (wDevList.Dev_State(i) = 1) Then

                    '機器の種類
                    If (wDevList.Dev_kind(i) = 1) Then
                        ' The image index is the kind minus one, so kinds 1–4 use images 0–3 of
                        ' ImageList3.
                        ListD = ListViewDevice.Items.Add((wDevList.Dev_Name(i)), 0)
                    ElseIf (DeviceList.Dev_kind(i) = 2) Then
                        ListD = ListViewDevice.Items.Add((wDevList.Dev_Name(i)), 1)
                    ElseIf (DeviceList.Dev_kind(i) = 3) Then
                        ListD = ListViewDevice.Items.Add((wDevList.Dev_Name(i)), 2)
                    ElseIf (DeviceList.Dev_kind(i) = 4) Then
                        ListD = ListViewDevice.Items.Add((wDevList.Dev_Name(i)), 3)
                    End If
                    'インターフェース
                    'RS232C
                    If (wDevList.Dev_IF(i) = 1) Then
                        ' A new item holds only its own text as subitem 0, so Count is 1 here. The
                        ' Insert branch then adds the interface at 1 and the connection at 2.
                        If ListD.SubItems.Count > 1 Then ListD.SubItems(1).Text = "RS232C" Else ListD.SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing, "RS232C"))

                        '機器番号
                        If ListD.SubItems.Count > 2 Then ListD.SubItems(2).Text = "COM" & (DeviceList.Dev_No(i)) Else ListD.SubItems.Insert(2, New ListViewItem.ListViewSubItem(Nothing, "COM" & (DeviceList.Dev_No(i))))
                        'GPIB
                    ElseIf (wDevList.Dev_IF(i) = 2) Then
                        If ListD.SubItems.Count > 1 Then ListD.SubItems(1).Text = "GPIB" Else ListD.SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing, "GPIB"))

                        '機器番号
                        If ListD.SubItems.Count > 2 Then ListD.SubItems(2).Text = "Address" & (DeviceList.Dev_No(i)) Else ListD.SubItems.Insert(2, New ListViewItem.ListViewSubItem(Nothing, "Address" & (DeviceList.Dev_No(i))))
                        'USB
                    ElseIf (wDevList.Dev_IF(i) = 3) Then
                        If ListD.SubItems.Count > 1 Then ListD.SubItems(1).Text = "USB" Else ListD.SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing, "USB"))

                        '機器番号
                        If ListD.SubItems.Count > 2 Then ListD.SubItems(2).Text = "ID" & (DeviceList.Dev_No(i)) Else ListD.SubItems.Insert(2, New ListViewItem.ListViewSubItem(Nothing, "ID" & (DeviceList.Dev_No(i))))
                        'LAN
                    ElseIf (wDevList.Dev_IF(i) = 4) Then
                        If ListD.SubItems.Count > 1 Then ListD.SubItems(1).Text = "LAN" Else ListD.SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing, "LAN"))

                        ' LAN rows always show LAN1 rather than the device number.
                        If ListD.SubItems.Count > 2 Then ListD.SubItems(2).Text = "LAN1" Else ListD.SubItems.Insert(2, New ListViewItem.ListViewSubItem(Nothing, "LAN1"))
                    Else
                        If ListD.SubItems.Count > 1 Then ListD.SubItems(1).Text = "Unknown" Else ListD.SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing, "Unknown"))
                    End If

                    Dim ListNodev As Short
                    ' ItemSelectionChanged reads this table as DevListD(row + 1). The index
                    ' returned here must therefore equal the new item's row plus one for the
                    ' selection to map to slot i.
                    ListNodev = Get_ListNo(DevListD)
                    DevListD(ListNodev) = i
                End If
            End If
        Next i
        wDevList = Nothing

        ' Set_Fontvalue runs only in the Japanese layout.
        If Language = True Then Call Set_Fontvalue()
    End Sub

    '使うデバイスデータ群
    Dim SelDevItem As Short
    Dim SelDevNo As Short
    ''' <summary>
    ''' Declared with bounds 0 to 32. Load uses only 1 to 32, one entry per listed row.
    ''' </summary>
    Dim DevListD(32) As Short
    '----------------------------------------------------------------------
    Private Sub ListViewDevice_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles ListViewDevice.ItemSelectionChanged
        SelDevItem = e.ItemIndex
        ' ItemSelectionChanged fires on deselection as well as selection, so SelDevNo follows
        ' whichever item changed last. DevListD, filled from slot 1 during Load, turns the 0-based
        ' row back into its device, less one for the 0-based SelDevListNo.
        SelDevNo = DevListD(SelDevItem + 1) - 1
    End Sub
End Class
