' Sends one stored speed preset to one axis, choosing how the preset string is parsed and which
' driver call receives it by the value of Mark_Type. Set_Speed4 reads the string from
' EnvController.Speed1, Speed2, Speed3 or Speed4 (picked by CNo) at row CtlNum and column index +
' 1, while the call goes to AxisControll(index). Depending on Mark_Type, the string is cut into
' lettered parts by Div_Speed, converted whole with CInt, or split on a comma. The parts are then
' passed to SetSpeed, SetBioSpeed or SetFCSpeed. A False from that call ends the function at once
' with False. CtlNum, Mark_Type and the preset tables are form state that this method only reads.
Imports LangInt
Imports sigma_usb_shot_1221
Imports sigma_usb_hit_1221

Partial Friend Class GraphicAxisCtlForm
    Inherits Form

    ''' <summary>
    ''' CNo selects one of four preset tables and index selects both the axis object and the table
    ''' column, offset by one. Neither ByRef argument is assigned here, so callers see them
    ''' unchanged.
    ''' </summary>
    Private Function Set_Speed4(ByRef CNo As Short, ByRef index As Short) As Boolean

        ' SS and ST are used only by the Mark_Type 78 branch: SS holds the chosen preset and ST
        ' holds its comma-separated pieces.
        Dim SS As String
        Dim ST() As String

        ' Mark_Type 5 takes this six-part form only while AnsMode for this controller is False.
        ' With AnsMode True, 5 matches none of the later ElseIf tests and falls to the final Else,
        ' which sends just three parts.
        If Mark_Type = 3 Or Mark_Type = 2 Or Mark_Type = 1 Or (Mark_Type = 5 And (EnvController.AnsMode(CtlNum) = False)) Then
            ' In this branch and the ones below, CNo 0, 1, 2 and 3 read Speed1, Speed2, Speed3 and
            ' Speed4. The cases differ only in that table, so a change to one call must be
            ' repeated in all four.
            If CNo = 0 Then
                ' Passes two S/F/R triples from Div_Speed, both with third argument 2, the first
                ' with last argument 1 and the second with 2. The optional parameters between are
                ' left empty, and the first character of the preset goes into the final argument
                ' as a Short. For example, a preset beginning with "3" gives 3, while a preset
                ' whose first character is not a digit makes CShort throw.
                If AxisControll(index).SetSpeed(Div_Speed(EnvController.Speed1(CtlNum, index + 1), "S", 2, 1), Div_Speed(EnvController.Speed1(CtlNum, index + 1), "F", 2, 1), Div_Speed(EnvController.Speed1(CtlNum, index + 1), "R", 2, 1), Div_Speed(EnvController.Speed1(CtlNum, index + 1), "S", 2, 2), Div_Speed(EnvController.Speed1(CtlNum, index + 1), "F", 2, 2), Div_Speed(EnvController.Speed1(CtlNum, index + 1), "R", 2, 2), , , , , , , CShort(Mid(EnvController.Speed1(CtlNum, index + 1), 1, 1))) = False Then
                    Set_Speed4 = False
                    Exit Function
                End If
            ElseIf CNo = 1 Then
                If AxisControll(index).SetSpeed(Div_Speed(EnvController.Speed2(CtlNum, index + 1), "S", 2, 1), Div_Speed(EnvController.Speed2(CtlNum, index + 1), "F", 2, 1), Div_Speed(EnvController.Speed2(CtlNum, index + 1), "R", 2, 1), Div_Speed(EnvController.Speed2(CtlNum, index + 1), "S", 2, 2), Div_Speed(EnvController.Speed2(CtlNum, index + 1), "F", 2, 2), Div_Speed(EnvController.Speed2(CtlNum, index + 1), "R", 2, 2), , , , , , , CShort(Mid(EnvController.Speed2(CtlNum, index + 1), 1, 1))) = False Then
                    Set_Speed4 = False
                    Exit Function
                End If
            ElseIf CNo = 2 Then
                If AxisControll(index).SetSpeed(Div_Speed(EnvController.Speed3(CtlNum, index + 1), "S", 2, 1), Div_Speed(EnvController.Speed3(CtlNum, index + 1), "F", 2, 1), Div_Speed(EnvController.Speed3(CtlNum, index + 1), "R", 2, 1), Div_Speed(EnvController.Speed3(CtlNum, index + 1), "S", 2, 2), Div_Speed(EnvController.Speed3(CtlNum, index + 1), "F", 2, 2), Div_Speed(EnvController.Speed3(CtlNum, index + 1), "R", 2, 2), , , , , , , CShort(Mid(EnvController.Speed3(CtlNum, index + 1), 1, 1))) = False Then
                    Set_Speed4 = False
                    Exit Function
                End If
            ElseIf CNo = 3 Then
                If AxisControll(index).SetSpeed(Div_Speed(EnvController.Speed4(CtlNum, index + 1), "S", 2, 1), Div_Speed(EnvController.Speed4(CtlNum, index + 1), "F", 2, 1), Div_Speed(EnvController.Speed4(CtlNum, index + 1), "R", 2, 1), Div_Speed(EnvController.Speed4(CtlNum, index + 1), "S", 2, 2), Div_Speed(EnvController.Speed4(CtlNum, index + 1), "F", 2, 2), Div_Speed(EnvController.Speed4(CtlNum, index + 1), "R", 2, 2), , , , , , , CShort(Mid(EnvController.Speed4(CtlNum, index + 1), 1, 1))) = False Then
                    Set_Speed4 = False
                    Exit Function
                End If
            End If
        ElseIf Mark_Type = 4 Then
            If CNo = 0 Then
                ' Here the whole preset must be a single number. CInt of it fills the first three
                ' arguments, and CShort of it goes through Get_MINI5D_Range into the final
                ' argument, so "5" sends 5, 5, 5 and Get_MINI5D_Range(5). Non-numeric text makes
                ' the conversion throw before any call reaches the axis.
                If AxisControll(index).SetSpeed(CInt(EnvController.Speed1(CtlNum, index + 1)), CInt(EnvController.Speed1(CtlNum, index + 1)), CInt(EnvController.Speed1(CtlNum, index + 1)), , , , , , , , , , Get_MINI5D_Range(CShort(EnvController.Speed1(CtlNum, index + 1)))) = False Then
                    Set_Speed4 = False
                    Exit Function
                End If
            ElseIf CNo = 1 Then
                If AxisControll(index).SetSpeed(CInt(EnvController.Speed2(CtlNum, index + 1)), CInt(EnvController.Speed2(CtlNum, index + 1)), CInt(EnvController.Speed2(CtlNum, index + 1)), , , , , , , , , , Get_MINI5D_Range(CShort(EnvController.Speed2(CtlNum, index + 1)))) = False Then
                    Set_Speed4 = False
                    Exit Function
                End If
            ElseIf CNo = 2 Then
                If AxisControll(index).SetSpeed(CInt(EnvController.Speed3(CtlNum, index + 1)), CInt(EnvController.Speed3(CtlNum, index + 1)), CInt(EnvController.Speed3(CtlNum, index + 1)), , , , , , , , , , Get_MINI5D_Range(CShort(EnvController.Speed3(CtlNum, index + 1)))) = False Then
                    Set_Speed4 = False
                    Exit Function
                End If
            ElseIf CNo = 3 Then
                If AxisControll(index).SetSpeed(CInt(EnvController.Speed4(CtlNum, index + 1)), CInt(EnvController.Speed4(CtlNum, index + 1)), CInt(EnvController.Speed4(CtlNum, index + 1)), , , , , , , , , , Get_MINI5D_Range(CShort(EnvController.Speed4(CtlNum, index + 1)))) = False Then
                    Set_Speed4 = False
                    Exit Function
                End If
            End If
        ElseIf Mark_Type = 12 Or Mark_Type = 13 Or Mark_Type = 14 Or Mark_Type = 33 Or Mark_Type = 31 Or Mark_Type = 32 Or Mark_Type = 34 Then
            ' These Mark_Type values report success without touching the axis, so their preset
            ' strings are never read or checked.
            Set_Speed4 = True
            Exit Function
        ElseIf Mark_Type = 50 Or Mark_Type = 51 Or Mark_Type = 52 Or Mark_Type = 53 Then
            If CNo = 0 Then
                ' One numeric preset fills all three SetSpeed arguments; for example, "20" becomes
                ' 20, 20, 20. No optional arguments follow, unlike the Mark_Type 4 call.
                If AxisControll(index).SetSpeed(CInt(EnvController.Speed1(CtlNum, index + 1)), CInt(EnvController.Speed1(CtlNum, index + 1)), CInt(EnvController.Speed1(CtlNum, index + 1))) = False Then
                    Set_Speed4 = False
                    Exit Function
                End If
            ElseIf CNo = 1 Then
                If AxisControll(index).SetSpeed(CInt(EnvController.Speed2(CtlNum, index + 1)), CInt(EnvController.Speed2(CtlNum, index + 1)), CInt(EnvController.Speed2(CtlNum, index + 1))) = False Then
                    Set_Speed4 = False
                    Exit Function
                End If
            ElseIf CNo = 2 Then
                If AxisControll(index).SetSpeed(CInt(EnvController.Speed3(CtlNum, index + 1)), CInt(EnvController.Speed3(CtlNum, index + 1)), CInt(EnvController.Speed3(CtlNum, index + 1))) = False Then
                    Set_Speed4 = False
                    Exit Function
                End If
            ElseIf CNo = 3 Then
                If AxisControll(index).SetSpeed(CInt(EnvController.Speed4(CtlNum, index + 1)), CInt(EnvController.Speed4(CtlNum, index + 1)), CInt(EnvController.Speed4(CtlNum, index + 1))) = False Then
                    Set_Speed4 = False
                    Exit Function
                End If
            End If
        ElseIf Mark_Type = 62 Or Mark_Type = 63 Or Mark_Type = 64 Or Mark_Type = 65 Or Mark_Type = 66 Or Mark_Type = 67 Or Mark_Type = 68 Or Mark_Type = 69 Then
            If CNo = 0 Then
                ' SetBioSpeed receives only the F and R parts, both taken with Div_Speed arguments
                ' 1, 1. No S part is extracted for these types.
                If AxisControll(index).SetBioSpeed(Div_Speed(EnvController.Speed1(CtlNum, index + 1), "F", 1, 1), Div_Speed(EnvController.Speed1(CtlNum, index + 1), "R", 1, 1)) = False Then
                    Set_Speed4 = False
                    Exit Function
                End If
            ElseIf CNo = 1 Then
                If AxisControll(index).SetBioSpeed(Div_Speed(EnvController.Speed2(CtlNum, index + 1), "F", 1, 1), Div_Speed(EnvController.Speed2(CtlNum, index + 1), "R", 1, 1)) = False Then
                    Set_Speed4 = False
                    Exit Function
                End If
            ElseIf CNo = 2 Then
                If AxisControll(index).SetBioSpeed(Div_Speed(EnvController.Speed3(CtlNum, index + 1), "F", 1, 1), Div_Speed(EnvController.Speed3(CtlNum, index + 1), "R", 1, 1)) = False Then
                    Set_Speed4 = False
                    Exit Function
                End If
            ElseIf CNo = 3 Then
                If AxisControll(index).SetBioSpeed(Div_Speed(EnvController.Speed4(CtlNum, index + 1), "F", 1, 1), Div_Speed(EnvController.Speed4(CtlNum, index + 1), "R", 1, 1)) = False Then
                    Set_Speed4 = False
                    Exit Function
                End If
            Else
                Set_Speed4 = False
            End If
        ElseIf Mark_Type = 76 Then
            If CNo = 0 Then
                ' Same three-copy SetSpeed call as the 50 to 53 branch, but this branch also has
                ' an Else for CNo outside 0 to 3.
                If AxisControll(index).SetSpeed(CInt(EnvController.Speed1(CtlNum, index + 1)), CInt(EnvController.Speed1(CtlNum, index + 1)), CInt(EnvController.Speed1(CtlNum, index + 1))) = False Then
                    Set_Speed4 = False
                    Exit Function
                End If
            ElseIf CNo = 1 Then
                If AxisControll(index).SetSpeed(CInt(EnvController.Speed2(CtlNum, index + 1)), CInt(EnvController.Speed2(CtlNum, index + 1)), CInt(EnvController.Speed2(CtlNum, index + 1))) = False Then
                    Set_Speed4 = False
                    Exit Function
                End If
            ElseIf CNo = 2 Then
                If AxisControll(index).SetSpeed(CInt(EnvController.Speed3(CtlNum, index + 1)), CInt(EnvController.Speed3(CtlNum, index + 1)), CInt(EnvController.Speed3(CtlNum, index + 1))) = False Then
                    Set_Speed4 = False
                    Exit Function
                End If
            ElseIf CNo = 3 Then
                If AxisControll(index).SetSpeed(CInt(EnvController.Speed4(CtlNum, index + 1)), CInt(EnvController.Speed4(CtlNum, index + 1)), CInt(EnvController.Speed4(CtlNum, index + 1))) = False Then
                    Set_Speed4 = False
                    Exit Function
                End If
            Else
                Set_Speed4 = False
            End If
        ElseIf Mark_Type = 77 Then
            If CNo = 0 Then
                ' Only the first SetSpeed argument is supplied here, so the numeric preset is
                ' passed once instead of three times.
                If AxisControll(index).SetSpeed(CInt(EnvController.Speed1(CtlNum, index + 1))) = False Then
                    Set_Speed4 = False
                    Exit Function
                End If
            ElseIf CNo = 1 Then
                If AxisControll(index).SetSpeed(CInt(EnvController.Speed2(CtlNum, index + 1))) = False Then
                    Set_Speed4 = False
                    Exit Function
                End If
            ElseIf CNo = 2 Then
                If AxisControll(index).SetSpeed(CInt(EnvController.Speed3(CtlNum, index + 1))) = False Then
                    Set_Speed4 = False
                    Exit Function
                End If
            ElseIf CNo = 3 Then
                If AxisControll(index).SetSpeed(CInt(EnvController.Speed4(CtlNum, index + 1))) = False Then
                    Set_Speed4 = False
                    Exit Function
                End If
            Else
                Set_Speed4 = False
            End If
        ElseIf Mark_Type = 78 Then
            ' The preset is copied into SS first so that the split below is written only once. A
            ' CNo outside 0 to 3 returns False here before any split happens.
            If CNo = 0 Then
                SS = EnvController.Speed1(CtlNum, index + 1)
            ElseIf CNo = 1 Then
                SS = EnvController.Speed2(CtlNum, index + 1)
            ElseIf CNo = 2 Then
                SS = EnvController.Speed3(CtlNum, index + 1)
            ElseIf CNo = 3 Then
                SS = EnvController.Speed4(CtlNum, index + 1)
            Else
                Set_Speed4 = False
                Exit Function
            End If
            ' Splitting "100,200" gives ST(0) = "100" and ST(1) = "200", which go to SetFCSpeed in
            ' that order; any third piece is ignored. A preset with no comma leaves ST with a
            ' single element, so reading ST(1) throws IndexOutOfRangeException.
            ST = SS.Split(",")
            If AxisControll(index).SetFCSpeed(ST(0), ST(1)) = False Then
                Set_Speed4 = False
                Exit Function
            End If
        Else
            ' Default for any Mark_Type not matched above, including 5 when AnsMode is True. The
            ' S, F and R parts come from Div_Speed with arguments 1, 1 and fill the first three
            ' SetSpeed arguments.
            If CNo = 0 Then
                If AxisControll(index).SetSpeed(Div_Speed(EnvController.Speed1(CtlNum, index + 1), "S", 1, 1), Div_Speed(EnvController.Speed1(CtlNum, index + 1), "F", 1, 1), Div_Speed(EnvController.Speed1(CtlNum, index + 1), "R", 1, 1)) = False Then
                    Set_Speed4 = False
                    Exit Function
                End If
            ElseIf CNo = 1 Then
                If AxisControll(index).SetSpeed(Div_Speed(EnvController.Speed2(CtlNum, index + 1), "S", 1, 1), Div_Speed(EnvController.Speed2(CtlNum, index + 1), "F", 1, 1), Div_Speed(EnvController.Speed2(CtlNum, index + 1), "R", 1, 1)) = False Then
                    Set_Speed4 = False
                    Exit Function
                End If
            ElseIf CNo = 2 Then
                If AxisControll(index).SetSpeed(Div_Speed(EnvController.Speed3(CtlNum, index + 1), "S", 1, 1), Div_Speed(EnvController.Speed3(CtlNum, index + 1), "F", 1, 1), Div_Speed(EnvController.Speed3(CtlNum, index + 1), "R", 1, 1)) = False Then
                    Set_Speed4 = False
                    Exit Function
                End If
            ElseIf CNo = 3 Then
                If AxisControll(index).SetSpeed(Div_Speed(EnvController.Speed4(CtlNum, index + 1), "S", 1, 1), Div_Speed(EnvController.Speed4(CtlNum, index + 1), "F", 1, 1), Div_Speed(EnvController.Speed4(CtlNum, index + 1), "R", 1, 1)) = False Then
                    Set_Speed4 = False
                    Exit Function
                End If
            Else
                Set_Speed4 = False
            End If
        End If

        ' Reached only when no call in the chosen branch returned False, because every failed call
        ' exits early with False.
        Set_Speed4 = True
    End Function

End Class
