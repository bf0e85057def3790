''' <summary>
''' Checks that the readme file exists, that the version window shows its button for the readme, and
''' that the readme window shows the file's text, trailing line breaks aside.
''' </summary>
Public Class ReadmeTests
    Inherits FormTest

    <Fact>
    Public Sub AboutOffersTheReadmeAndTheReadmeScreenShowsIt()
        Assert.True(File.Exists(Common1.getReadmePath()))
        Using wAbout As New F990_Version
            wAbout.Show()
            Assert.True(wAbout.btOpenReadme.Visible)
        End Using
        Using wReadme As New F980_Readme
            wReadme.Show()
            Assert.Equal(File.ReadAllText(Common1.getReadmePath()).TrimEnd(vbCr, vbLf), wReadme.txDescription.Text)
        End Using
    End Sub

End Class
