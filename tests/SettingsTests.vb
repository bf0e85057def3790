''' <summary>
''' Checks the settings at two levels: iniFile's writes and reads on a scratch file, and the main
''' window storing its fields when quit and restoring them when opened again.
''' </summary>
Public Class SettingsTests
    Inherits FormTest

    <Fact>
    Public Sub IniValuesReadBackAndAMissingKeyGivesTheDefault()
        Dim wIni As String = Path.Combine(NewFolder(), "test.ini")

        iniFile.SetIniData(wIni, "Main", "InputPath", "C:\資料\報告書.pdf")
        iniFile.SetIniData(wIni, "Output", "Format", "JPEG")
        iniFile.SetIniData(wIni, "Main", "OutputPath", "D:\出力")
        ' Writing an existing key replaces its line, so the newer path is read back, and the
        ' Output section written in between stays apart.
        iniFile.SetIniData(wIni, "Main", "InputPath", "C:\資料\新しい.pdf")
        Assert.Equal("C:\資料\新しい.pdf", iniFile.GetIniData(wIni, "Main", "InputPath", ""))
        Assert.Equal("D:\出力", iniFile.GetIniData(wIni, "Main", "OutputPath", ""))
        Assert.Equal("JPEG", iniFile.GetIniData(wIni, "Output", "Format", "PNG"))
        ' A missing key, like a missing section below, returns the default passed to GetIniData.
        Assert.Equal("85", iniFile.GetIniData(wIni, "Output", "Quality", "85"))
        Assert.Equal("85", iniFile.GetIniData(wIni, "Other", "Format", "85"))
        ' UTF-16LE text right after FF FE, as CreateNewIniFile began it.
        Assert.Equal(New Byte() {&HFF, &HFE, Asc("["), 0}, File.ReadAllBytes(wIni).Take(4))
    End Sub

    <Fact>
    Public Sub ClosedWindowComesBackAsTheUserLeftIt()
        Dim wFolder As String = NewFolder()
        Dim wPdf As String = MakePdf(wFolder, "資料")
        Dim wMain As F010_Main = ShowMain()

        wMain.txInputPath.Text = wPdf
        wMain.txOutputPath.Text = wFolder
        wMain.txFormat.SelectedItem = "JPEG"
        wMain.tbQuality.Value = 40
        wMain.Size = New Size(wMain.Width + 100, wMain.Height)
        Dim wSize As Size = wMain.Size
        ' The window is closed through Quit, and the next ShowMain builds a new window that must
        ' read every value back.
        wMain.btQuit.PerformClick()

        wMain = ShowMain()
        Assert.Equal(wPdf, wMain.txInputPath.Text)
        Assert.Equal(wFolder, wMain.txOutputPath.Text)
        Assert.Equal("JPEG", wMain.txFormat.Text)
        Assert.True(wMain.tbQuality.Enabled)
        Assert.Equal(40, wMain.tbQuality.Value)
        ' The label shows the value in parentheses, and JPEG leaves the bar enabled.
        Assert.Equal("(40)", wMain.laQuality.Text)
        Assert.Equal(wSize, wMain.Size)
        wMain.Close()
    End Sub

End Class
