''' <summary>Start, licence refusal and what runs behind it (MainForm_Load, MainForm.18.vb).</summary>
Public Class StartTests

    <Fact>
    Public Sub SetLanguageFillsTheEnglishCaptions()
        Dim f = Behind.Start()
        Assert.Equal("File", f.Mnu_File.Text)
        Assert.Equal(GARVONO.My.Resources.Resources.str120, f._SSTab1_TabPage0.Text)
        Assert.DoesNotMatch("[\u3040-\u30ff\u4e00-\u9fff]", f.CommandAdd.Text)
    End Sub
End Class
