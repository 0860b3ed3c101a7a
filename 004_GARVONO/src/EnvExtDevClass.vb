''' <summary>
''' Tracks which of 32 numbered slots are taken, each holding only an in-use flag. Get_Num claims
''' the lowest free slot and returns its number, or 0 when all are taken. Set_Data frees one slot,
''' and Get_Count reports how many are still free. The constructor frees slots 1 to 32, so a new
''' instance starts with all 32 available.
''' </summary>
Friend Class EnvExtDevClass

    Private Structure ExtDev_Env
        Dim d_Enable As Boolean         '設定されたかのフラグ設定=True
    End Structure

    ''' <summary>
    ''' Upper bound 32 gives 33 entries, but every loop uses 1 to 32, so slot 0 is never claimed or
    ''' counted.
    ''' </summary>
    Private ExtDev_Data(32) As ExtDev_Env

    Public Sub Class_Initialize_Renamed()
        Dim i As Short

        For i = 1 To (32)
            Set_Data(i)
        Next
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Default Public Property Enable(ByVal Num As Short) As Boolean
        Get
            Enable = ExtDev_Data(Num).d_Enable
        End Get
        Set(ByVal Value As Boolean)
            If (Num >= 1) And (Num <= 32) Then
                ExtDev_Data(Num).d_Enable = Value
            End If
        End Set
    End Property

    Public Function Get_Num() As Short
        Dim i As Short

        For i = 1 To (32)

            If Not (Enable(i)) Then
                Enable(i) = True
                Get_Num = i
                Exit Function
            End If

        Next i

        Get_Num = 0

        Exit Function
    End Function

    Public Sub Set_Data(ByRef Num As Short)

        ExtDev_Data(Num).d_Enable = False

    End Sub

    Public Function Get_Count() As Short
        Dim i, Count As Short

        Count = 0

        For i = 1 To 32
            If Not Enable(i) Then
                Count = Count + 1
            End If
        Next

        Get_Count = Count
    End Function

End Class
