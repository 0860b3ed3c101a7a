' Applies the speed chosen in CmbSpeed to each axis in AxisControll whose number is non-zero,
' calling Set_Speed4 with the combo index and the axis slot. When Mark_Type is 76, the speed is
' first sent with that slot's axis number temporarily lowered by one, and then with its real
' number. The handler does nothing while FormLoadFlg is set or when Check_2Acc fails. The first
' failure shows an error and stops the loop. Acc_Flg is cleared on every exit that gets past
' Check_2Acc.
Partial Friend Class GraphicAxisCtlForm
    Inherits System.Windows.Forms.Form
#Region "Modular level Variable Declarations"

#End Region

    Private Sub CmbSpeed_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbSpeed.SelectedIndexChanged
        Dim i, j, BAxis, AxisNo As Short
        If FormLoadFlg = True Then
            Exit Sub
        End If
        If Check_2Acc() = False Then
            Exit Sub
        End If
        For i = 0 To AxisCnt - 1
            ' An axis number of 0 marks an unused slot, and that slot is skipped.
            If AxisControll(i).AxisNo <> 0 Then
                '1軸速指令は先に２軸に対して行う必要がある
                If Mark_Type = 76 Then
                    ' BAxis keeps the real number so it is restored on both paths; for example,
                    ' axis 3 is sent as 2 and then put back to 3.
                    BAxis = AxisControll(i).AxisNo
                    AxisControll(i).AxisNo = AxisControll(i).AxisNo - 1
                    If Set_Speed4(CmbSpeed.SelectedIndex, i) = False Then
                        If Language Then
                            MsgBox("速度設定エラー", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
                        Else
                            MsgBox(My.Resources.str1015, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
                        End If
                        Acc_Flg = False
                        AxisControll(i).AxisNo = BAxis
                        Exit Sub
                    Else
                        AxisControll(i).AxisNo = BAxis
                    End If
                End If
                ' This call runs for every used axis, and after the Mark_Type 76 pre-step it sees
                ' the restored number.
                If Set_Speed4(CmbSpeed.SelectedIndex, i) = False Then
                    If Language Then
                        MsgBox("速度設定エラー", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
                    Else
                        MsgBox(My.Resources.str1015, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
                    End If
                    Acc_Flg = False
                    Exit Sub
                End If
            End If
        Next i
        Acc_Flg = False
    End Sub
End Class
