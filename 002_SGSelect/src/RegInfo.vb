Imports Microsoft.VisualBasic
Imports Microsoft.Win32
''' <summary>
''' Stores and checks a 16-digit key in the current user's registry under GARVONO\LCES, which counts
''' as valid when its third and eleventh digits sum to 7. ReadRegInfo applies that test, while
''' WriteOKRegister and WriteNGRegister write random keys that pass or fail it through SaveSetting,
''' which uses the same path ReadRegInfo opens.
''' </summary>
Public Class RegInfo
    Public Function ReadRegInfo() As Boolean

        Dim LCES_KEY As String
        Dim RegStrKey As RegistryKey
        Dim temp1, temp2 As Integer
        RegStrKey = Registry.CurrentUser
        RegStrKey = RegStrKey.OpenSubKey("Software\VB and VBA Program Settings\GARVONO\LCES")
        If RegStrKey Is Nothing Then
            Return False
        End If
        LCES_KEY = RegStrKey.GetValue("LCES_KEY")
        RegStrKey.Close()
        ' A missing value has length 0, so it fails here too.
        If Len(LCES_KEY) <> 16 Or IsNumeric(LCES_KEY) = False Then
            Return False
        End If
        temp1 = CInt(Mid$(LCES_KEY, 3, 1))
        temp2 = CInt(Mid$(LCES_KEY, 11, 1))
        If temp1 + temp2 = 7 Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function WriteNGRegister() As Boolean
        On Error GoTo ErrorHandler

        Dim temp1, temp2, i, temp As Short
        Dim sKey As String

        sKey = ""
        For i = 1 To 16
            ' Gives a digit from 1 to 9.
            temp = Int(9 * Rnd() + 1)
            If i = 3 Then
                temp1 = temp
            ElseIf i = 11 Then
                temp2 = temp
                ' Adding one makes the sum 8; for example, digits 3 and 4 become 3 and 5.
                If temp1 + temp2 = 7 Then
                    temp = temp + 1
                End If
            End If
            sKey = sKey + CStr(temp)
        Next
        SaveSetting("GARVONO", "LCES", "LCES_KEY", sKey)
        Return True
ErrorHandler:
        Return False
    End Function
    Public Function WriteOKRegister() As Boolean
        On Error GoTo ErrorHandler
        Dim temp1, temp2, i, temp As Short
        Dim sKey As String

        sKey = ""
        For i = 1 To 16
            temp = Int(9 * Rnd() + 1)
            If i = 3 Then
                ' Keeps digit 3 between 1 and 7, so digit 11 (7 minus it) is 0 to 6; for example,
                ' 9 becomes 2 and digit 11 becomes 5.
                If temp > 7 Then
                    temp = temp - 7
                End If
                temp1 = temp
            End If
            If i = 11 Then
                temp = 7 - temp1
            End If
            sKey = sKey + CStr(temp)
        Next
        SaveSetting("GARVONO", "LCES", "LCES_KEY", sKey)
        Return True
ErrorHandler:
        Return False
    End Function

End Class
