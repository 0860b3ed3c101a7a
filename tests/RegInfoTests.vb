''' <summary>
''' The start mode that the exit writes through SGSelect.RegInfo and the next start reads back.
''' </summary>
Public Class RegInfoTests

    <Fact>
    Public Sub WrittenKeyReadsBackAsWritten()
        Dim info As New SGSelect.RegInfo
        Assert.True(info.WriteOKRegister())
        Assert.True(info.ReadRegInfo())
        Assert.True(info.WriteNGRegister())
        Assert.False(info.ReadRegInfo())
    End Sub

    <Fact>
    Public Sub KeyOfTheWrongFormReadsAsFalse()
        Dim info As New SGSelect.RegInfo
        SaveSetting("GARVONO", "LCES", "LCES_KEY", "12345")
        Assert.False(info.ReadRegInfo())
        SaveSetting("GARVONO", "LCES", "LCES_KEY", "12A4567890123456")
        Assert.False(info.ReadRegInfo())
    End Sub
End Class
