''' <summary>
''' The Web tab (job 8) and the About tab's links (job 21).
''' </summary>
Public Class WebAndLinkTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts from its own program folder.
    ''' </summary>
    Private ReadOnly folder As New ProgramFolder()

    <Fact>
    Public Sub TheWebTabShowsTheGamesPageOrASearchAndOpensItOutside()
        ' A name with a leading number maps to the videopac.org games page with that number's
        ' leading zero dropped ("07 Pinball" gives games/7), while "Chess" has no number and falls
        ' back to a Google search.
        folder.AddGame("07 Pinball")
        folder.AddGame("42 Golf")
        folder.AddGame("Chess")
        Dim form = folder.Start()
        Choose(form, "07 Pinball")
        ShowTab(form.AxWebBrowser2)
        Assert.Equal("http://videopac.org/games/7", form.AxWebBrowser2.LocationURL)
        Assert.Equal("http://videopac.org/games/7", form.AxWebBrowser2.Text)
        Choose(form, "42 Golf")
        Assert.Equal("http://videopac.org/games/42", form.AxWebBrowser2.LocationURL)
        Choose(form, "Chess")
        Assert.Equal("http://www.google.com/search?hl=de&q=videopac Chess&meta=", form.AxWebBrowser2.LocationURL)
        Choose(form, "07 Pinball")
        ' The search button replaces the games page with a search even when the game has a number.
        form.WebSearchButton.PerformClick()
        Assert.Equal("http://www.google.com/search?hl=de&q=videopac 07 Pinball&meta=", form.AxWebBrowser2.LocationURL)
        form.Button5.PerformClick()
        Assert.Equal("http://videopac.org/games/7", form.AxWebBrowser2.LocationURL)
        ' The external launch opens the current page through Desktop, not in the embedded browser.
        form.WebLaunchExtern.PerformClick()
        Assert.Equal({"http://videopac.org/games/7"}, Desktop.Opened())
        form.Close()
    End Sub

    <Fact>
    Public Sub TheAboutLinksHandTheirAddressesToTheDesktop()
        Dim form = folder.Start()
        Dim links = {(form.LinkLabel1, "www.videopac.org"), (form.LinkLabel2, "www.console-archive.example/base"),
                     (form.LinkLabel3, "http://o2em.sourceforge.net"), (form.LinkLabel4, "www.lorbera.example")}
        For Each link In links
            Raise(link.Item1, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(link.Item1.Links(0)))
            ' Expecting one address passes only if Opened reports just what this click opened.
            Assert.Equal({link.Item2}, Desktop.Opened())
        Next
        ' PictureBox2 opens a shorter address than LinkLabel2, without the "/base" part.
        Dim pictures = {(form.PictureBox1, "www.videopac.org"), (form.PictureBox2, "www.console-archive.example"),
                        (form.PictureBox3, "http://o2em.sourceforge.net"), (form.PictureBox4, "www.lorbera.example")}
        For Each picture In pictures
            Raise(picture.Item1, "OnClick", EventArgs.Empty)
            Assert.Equal({picture.Item2}, Desktop.Opened())
        Next
        form.Close()
    End Sub

End Class
