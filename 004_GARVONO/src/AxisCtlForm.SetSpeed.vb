' Sends the configured speed for one axis of the current controller to that axis's control object,
' in a form chosen by Mark_Type. Set_Speed4 reads one of four speed strings from EnvController
' (Speed1 to Speed4, picked by CNo) at row CtlNum and column index + 1. It reshapes that string to
' suit Mark_Type and passes it to AxisControll(index) through SetSpeed, SetBioSpeed or SetFCSpeed.
' The function returns False as soon as a device call reports failure. Conversion errors are not
' caught here and reach the caller.
Option Strict Off
Option Explicit On
Imports NationalInstruments.NI4882
Imports System.Data.OleDb
Imports EVRAVIO


Partial Friend Class AxisCtlForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' CNo 0 to 3 selects Speed1 to Speed4, and index is the zero-based axis, so index 0 reads
    ''' column 1 of the table. Only the first matching Mark_Type branch runs, and the CNo tests
    ''' inside it decide which table is read. Neither ByRef argument is assigned here.
    ''' </summary>
    Private Function Set_Speed4(ByRef CNo As Short, ByRef index As Short) As Boolean

        Dim Tmp As String
        Dim Tmps() As String

        ' And binds tighter than Or, so this reads as types 1, 2 or 3, or type 5 only when
        ' AnsMode(CtlNum) is False. Type 5 with AnsMode True skips this branch, matches none of
        ' the later lists and lands in the CNo fallback at the bottom.
        If (Mark_Type = 3) Or (Mark_Type = 2) Or (Mark_Type = 1) Or (Mark_Type = 5) And Not EnvController.AnsMode(CtlNum) Then

            If CNo = 0 Then
                ' Div_Speed is asked for "S", "F" and "R" with selector 2,1 and again with 2,2,
                ' which fills the six leading arguments, while the 750/7500/200 and 1000/10000/200
                ' groups stay fixed. The last argument is the string's first character as a Short,
                ' so a string starting with "3" passes 3, and a non-digit first character makes
                ' CShort throw.
                If Not AxisControll(index).SetSpeed(Div_Speed(EnvController.Speed1(CtlNum, index + 1), "S", 2, 1), Div_Speed(EnvController.Speed1(CtlNum, index + 1), "F", 2, 1), Div_Speed(EnvController.Speed1(CtlNum, index + 1), "R", 2, 1), Div_Speed(EnvController.Speed1(CtlNum, index + 1), "S", 2, 2), Div_Speed(EnvController.Speed1(CtlNum, index + 1), "F", 2, 2), Div_Speed(EnvController.Speed1(CtlNum, index + 1), "R", 2, 2), 750, 7500, 200, 1000, 10000, 200, CShort(Mid$(EnvController.Speed1(CtlNum, index + 1), 1, 1))) Then
                    ' A failed device call ends the function at once with False, and no later step
                    ' runs.
                    Set_Speed4 = False
                    Exit Function
                End If
            ElseIf CNo = 1 Then
                If Not AxisControll(index).SetSpeed(Div_Speed(EnvController.Speed2(CtlNum, index + 1), "S", 2, 1), Div_Speed(EnvController.Speed2(CtlNum, index + 1), "F", 2, 1), Div_Speed(EnvController.Speed2(CtlNum, index + 1), "R", 2, 1), Div_Speed(EnvController.Speed2(CtlNum, index + 1), "S", 2, 2), Div_Speed(EnvController.Speed2(CtlNum, index + 1), "F", 2, 2), Div_Speed(EnvController.Speed2(CtlNum, index + 1), "R", 2, 2), 750, 7500, 200, 1000, 10000, 200, CShort(Mid$(EnvController.Speed2(CtlNum, index + 1), 1, 1))) Then
                    Set_Speed4 = False
                    Exit Function
                End If
            ElseIf CNo = 2 Then
                If Not AxisControll(index).SetSpeed(Div_Speed(EnvController.Speed3(CtlNum, index + 1), "S", 2, 1), Div_Speed(EnvController.Speed3(CtlNum, index + 1), "F", 2, 1), Div_Speed(EnvController.Speed3(CtlNum, index + 1), "R", 2, 1), Div_Speed(EnvController.Speed3(CtlNum, index + 1), "S", 2, 2), Div_Speed(EnvController.Speed3(CtlNum, index + 1), "F", 2, 2), Div_Speed(EnvController.Speed3(CtlNum, index + 1), "R", 2, 2), 750, 7500, 200, 1000, 10000, 200, CShort(Mid$(EnvController.Speed3(CtlNum, index + 1), 1, 1))) Then
                    Set_Speed4 = False
                    Exit Function
                End If
            ElseIf CNo = 3 Then

                If Not AxisControll(index).SetSpeed(Div_Speed(EnvController.Speed4(CtlNum, index + 1), "S", 2, 1), Div_Speed(EnvController.Speed4(CtlNum, index + 1), "F", 2, 1), Div_Speed(EnvController.Speed4(CtlNum, index + 1), "R", 2, 1), Div_Speed(EnvController.Speed4(CtlNum, index + 1), "S", 2, 2), Div_Speed(EnvController.Speed4(CtlNum, index + 1), "F", 2, 2), Div_Speed(EnvController.Speed4(CtlNum, index + 1), "R", 2, 2), 750, 7500, 200, 1000, 10000, 200, CShort(Mid$(EnvController.Speed4(CtlNum, index + 1), 1, 1))) Then
                    Set_Speed4 = False
                    Exit Function
                End If
            End If

        ElseIf (Mark_Type = 4) Then

            If CNo = 0 Then
                ' The raw speed string is passed unchanged as the first three arguments, followed
                ' by three fixed groups. The whole string must also convert to a Short for
                ' Get_MINI5D_Range, so "12" works but "12:3" throws.
                If Not (AxisControll(index).SetSpeed(EnvController.Speed1(CtlNum, index + 1), EnvController.Speed1(CtlNum, index + 1), EnvController.Speed1(CtlNum, index + 1), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, Get_MINI5D_Range(CShort(EnvController.Speed1(CtlNum, index + 1))))) Then
                    Set_Speed4 = False : Exit Function
                End If
            ElseIf CNo = 1 Then
                If Not (AxisControll(index).SetSpeed(EnvController.Speed2(CtlNum, index + 1), EnvController.Speed2(CtlNum, index + 1), EnvController.Speed2(CtlNum, index + 1), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, Get_MINI5D_Range(CShort(EnvController.Speed2(CtlNum, index + 1))))) Then
                    Set_Speed4 = False : Exit Function
                End If
            ElseIf CNo = 2 Then
                If Not (AxisControll(index).SetSpeed(EnvController.Speed3(CtlNum, index + 1), EnvController.Speed3(CtlNum, index + 1), EnvController.Speed3(CtlNum, index + 1), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, Get_MINI5D_Range(CShort(EnvController.Speed3(CtlNum, index + 1))))) Then
                    Set_Speed4 = False : Exit Function
                End If
            ElseIf CNo = 3 Then
                If Not (AxisControll(index).SetSpeed(EnvController.Speed4(CtlNum, index + 1), EnvController.Speed4(CtlNum, index + 1), EnvController.Speed4(CtlNum, index + 1), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, Get_MINI5D_Range(CShort(EnvController.Speed4(CtlNum, index + 1))))) Then
                    Set_Speed4 = False : Exit Function
                End If
            End If

        ElseIf (Mark_Type = 12) Or (Mark_Type = 13) Or (Mark_Type = 14) Or (Mark_Type = 33) Or (Mark_Type = 31) Or (Mark_Type = 32) Or (Mark_Type = 34) Then

            ' These types need no speed command, so the function reports success without calling
            ' AxisControll(index).
            Set_Speed4 = True
            Exit Function

        ElseIf (Mark_Type = 50) Or (Mark_Type = 51) Or (Mark_Type = 52) Or (Mark_Type = 53) Then

            If CNo = 0 Then
                ' This uses the same raw-string form as type 4, but the final argument is the
                ' constant 2, so this method performs no Short conversion of the string.
                If Not AxisControll(index).SetSpeed(EnvController.Speed1(CtlNum, index + 1), EnvController.Speed1(CtlNum, index + 1), EnvController.Speed1(CtlNum, index + 1), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, CShort(2)) Then
                    Set_Speed4 = False
                    Exit Function
                End If
            ElseIf CNo = 1 Then
                If Not AxisControll(index).SetSpeed(EnvController.Speed2(CtlNum, index + 1), EnvController.Speed2(CtlNum, index + 1), EnvController.Speed2(CtlNum, index + 1), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, CShort(2)) Then
                    Set_Speed4 = False
                    Exit Function
                End If
            ElseIf CNo = 2 Then
                If Not AxisControll(index).SetSpeed(EnvController.Speed3(CtlNum, index + 1), EnvController.Speed3(CtlNum, index + 1), EnvController.Speed3(CtlNum, index + 1), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, CShort(2)) Then
                    Set_Speed4 = False
                    Exit Function
                End If
            ElseIf CNo = 3 Then
                If Not AxisControll(index).SetSpeed(EnvController.Speed4(CtlNum, index + 1), EnvController.Speed4(CtlNum, index + 1), EnvController.Speed4(CtlNum, index + 1), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, CShort(2)) Then
                    Set_Speed4 = False
                    Exit Function
                End If
            End If

        ElseIf (Mark_Type = 62) Or (Mark_Type = 63) Or (Mark_Type = 64) Or (Mark_Type = 65) Or (Mark_Type = 66) Or (Mark_Type = 67) Or (Mark_Type = 68) Or (Mark_Type = 69) Then

            If CNo = 0 Then

                ' Only the "F" and "R" values, with selector 1,1, are taken from the string, and
                ' SetBioSpeed receives no fixed groups.
                If Not AxisControll(index).SetBioSpeed(Div_Speed(EnvController.Speed1(CtlNum, index + 1), "F", 1, 1), Div_Speed(EnvController.Speed1(CtlNum, index + 1), "R", 1, 1)) Then
                    Set_Speed4 = False
                    Exit Function
                End If

            ElseIf CNo = 1 Then
                If Not AxisControll(index).SetBioSpeed(Div_Speed(EnvController.Speed2(CtlNum, index + 1), "F", 1, 1), Div_Speed(EnvController.Speed2(CtlNum, index + 1), "R", 1, 1)) Then
                    Set_Speed4 = False
                    Exit Function
                End If

            ElseIf CNo = 2 Then
                If Not AxisControll(index).SetBioSpeed(Div_Speed(EnvController.Speed3(CtlNum, index + 1), "F", 1, 1), Div_Speed(EnvController.Speed3(CtlNum, index + 1), "R", 1, 1)) Then
                    Set_Speed4 = False
                    Exit Function
                End If

            ElseIf CNo = 3 Then
                If Not AxisControll(index).SetBioSpeed(Div_Speed(EnvController.Speed4(CtlNum, index + 1), "F", 1, 1), Div_Speed(EnvController.Speed4(CtlNum, index + 1), "R", 1, 1)) Then
                    Set_Speed4 = False
                    Exit Function
                End If
            Else
                Set_Speed4 = False
            End If

        ElseIf (Mark_Type = 70) Then

        ElseIf (Mark_Type = 78) Then
            ' The selected string is first copied into Tmp, so a single Split and SetFCSpeed call
            ' serves all four CNo values.
            If CNo = 0 Then
                Tmp = EnvController.Speed1(CtlNum, index + 1)
            ElseIf CNo = 1 Then
                Tmp = EnvController.Speed2(CtlNum, index + 1)
            ElseIf CNo = 2 Then
                Tmp = EnvController.Speed3(CtlNum, index + 1)
            ElseIf CNo = 3 Then
                Tmp = EnvController.Speed4(CtlNum, index + 1)
            Else
                ' A CNo outside 0 to 3 selects no table, so the function stops with False before
                ' Tmp is used.
                Set_Speed4 = False
                Exit Function
            End If

            ' The string is read as fields separated by colons, so "120:45" yields "120" and "45".
            ' Text after a second colon is ignored. A string without a colon leaves Tmps with one
            ' element, so Tmps(1) throws IndexOutOfRangeException.
            Tmps = Tmp.Split(":"c)
            ' The first two fields become SetFCSpeed's first two arguments, and 5000 and 200 are
            ' fixed.
            If Not AxisControll(index).SetFCSpeed(Tmps(0), Tmps(1), 5000, 200) Then
                Set_Speed4 = False
                Exit Function

            End If
        ElseIf CNo = 0 Then
            ' This is the fallback for every Mark_Type not named above, including type 5 while
            ' AnsMode is on. Here CNo is tested as part of the outer chain. Div_Speed's "S", "F"
            ' and "R" values with selector 1,1 lead, followed by the fixed 500, 750 and 1000
            ' groups and a final 2.
            If Not AxisControll(index).SetSpeed(Div_Speed(EnvController.Speed1(CtlNum, index + 1), "S", 1, 1), Div_Speed(EnvController.Speed1(CtlNum, index + 1), "F", 1, 1), Div_Speed(EnvController.Speed1(CtlNum, index + 1), "R", 1, 1), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) Then
                Set_Speed4 = False
                Exit Function
            End If
        ElseIf CNo = 1 Then
            If Not AxisControll(index).SetSpeed(Div_Speed(EnvController.Speed2(CtlNum, index + 1), "S", 1, 1), Div_Speed(EnvController.Speed2(CtlNum, index + 1), "F", 1, 1), Div_Speed(EnvController.Speed2(CtlNum, index + 1), "R", 1, 1), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) Then
                Set_Speed4 = False
                Exit Function
            End If
        ElseIf CNo = 2 Then
            If Not AxisControll(index).SetSpeed(Div_Speed(EnvController.Speed3(CtlNum, index + 1), "S", 1, 1), Div_Speed(EnvController.Speed3(CtlNum, index + 1), "F", 1, 1), Div_Speed(EnvController.Speed3(CtlNum, index + 1), "R", 1, 1), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) Then
                Set_Speed4 = False
                Exit Function
            End If
        ElseIf CNo = 3 Then
            If Not AxisControll(index).SetSpeed(Div_Speed(EnvController.Speed4(CtlNum, index + 1), "S", 1, 1), Div_Speed(EnvController.Speed4(CtlNum, index + 1), "F", 1, 1), Div_Speed(EnvController.Speed4(CtlNum, index + 1), "R", 1, 1), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) Then
                Set_Speed4 = False
                Exit Function
            End If
        Else
            Set_Speed4 = False
        End If

        ' This is reached after any successful call and also by branches that sent nothing, so
        ' True means no device call reported failure.
        Set_Speed4 = True
        Exit Function

    End Function

End Class
