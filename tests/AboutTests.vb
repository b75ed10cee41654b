''' <summary>
''' Opens About from the main menu. It checks that the form shown is AboutBox1, that its version
''' label starts with "Version ", and that pressing its button leaves it hidden.
''' </summary>
Public Class AboutTests
    Inherits UiTest

    <Fact>
    Public Sub About_OpensAboutBoxAndOKClosesIt()
        Dim Main As MainForm = StartMain()
        Dim About As Form = Nothing

        Answer(AddressOf Main.AboutToolStripMenuItem1.PerformClick, Sub(f)
                                                                        About = f
                                                                        Press(f)
                                                                    End Sub)

        Assert.IsType(Of AboutBox1)(About)
        Assert.StartsWith("Version ", CType(About, AboutBox1).LabelVersion.Text)
        Assert.False(About.Visible)
    End Sub

End Class
