' When the form closes, it clears its slot in SGForm at index ListNum and disposes G_PctArea and
' G_PctAreaZ; ListNum holds that slot number within 1 to 32.
Partial Class GraphicAxisCtlForm
    Inherits System.Windows.Forms.Form

#Region " Windows フォームデザイナで生成されたコード "


    Private Sub GraphicAxisCtlForm_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        SGForm(ListNum) = False
        eventArgs.Cancel = Cancel
        G_PctArea.Dispose()
        G_PctAreaZ.Dispose()

    End Sub

    Public Property ListNum() As Short
        Get
            ListNum = d_ListNum
        End Get
        Set(ByVal Value As Short)
            ' Values outside 1 to 32 are ignored without error, so setting 0 or 33 keeps the
            ' previous number.
            If Value >= 1 And Value <= 32 Then
                d_ListNum = Value
            End If
        End Set
    End Property
#End Region
End Class
