' A dialog that adds one measuring device that is not yet in use to the main form's device list.
' On load it lists each UsableMeasT entry whose UsedFlg is False, labels it with name and
' interface, and records in ListNameT which UsableMeasT index each row came from. Add uses that
' map to store the device's Idx at ListMeasDevT(LMDTix), mark the entry used so it is not offered
' again, and show the row's text in MainForm.ListMeasDev.
Option Strict Off
Option Explicit On
Friend Class FrmMeasList
	Inherits System.Windows.Forms.Form
    Private Sub Set_Fontvalue()
        Dim i As Byte
        On Error Resume Next
        i = Font.GdiCharSet
    End Sub
    Private Sub CmdAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAdd.Click
        ' With nothing selected the click does nothing and the dialog stays open.
        If ListName.SelectedIndex < 0 Then Exit Sub
        ListMeasDevT(LMDTix) = UsableMeasT(ListNameT(ListName.SelectedIndex)).Idx
        UsableMeasT(ListNameT(ListName.SelectedIndex)).UsedFlg = True
        LMDTix = LMDTix + 1
        MainForm.ListMeasDev.Items.Add(ListName.Text)
        Me.Close()
    End Sub
    Private Sub CmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Maps list row to UsableMeasT index. For example, if only entries 0 and 2 are unused, rows 0
    ''' and 1 hold 0 and 2.
    ''' </summary>
    Dim ListNameT(31) As Short

    Private Sub FrmMeasList_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        If Language = False Then
            MyBase.Text = My.Resources.str524
            Label1.Text = My.Resources.str525
            CmdAdd.Text = My.Resources.str110
            CmdCancel.Text = My.Resources.str144
        End If
        Dim No As Short
        Dim Idx As Short
        Dim DevNameStr As String
        No = 0
        For i As Short = 0 To UMTcnt - 1
            If UsableMeasT(i).UsedFlg = False Then
                Idx = UsableMeasT(i).Idx
                DevNameStr = DeviceList.Dev_Name(Idx) & " - "
                ' Interface codes 1, 2 and 3 add a COM, GPIB@ or USB@ suffix with Dev_No. Any
                ' other code leaves the label ending in " - ".
                Select Case DeviceList.Dev_IF(Idx)
                    Case 1
                        DevNameStr = DevNameStr & "COM" & DeviceList.Dev_No(Idx)
                    Case 2
                        DevNameStr = DevNameStr & "GPIB@" & DeviceList.Dev_No(Idx)
                    Case 3
                        DevNameStr = DevNameStr & "USB@" & DeviceList.Dev_No(Idx)
                End Select
                ListName.Items.Add(DevNameStr)
                ListNameT(No) = i
                No = No + 1
            End If
        Next i
        If Language = True Then Set_Fontvalue()
    End Sub
End Class
