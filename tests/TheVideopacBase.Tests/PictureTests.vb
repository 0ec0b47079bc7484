''' <summary>
''' Covers (job 3), cartridge and index card (job 4), manual (job 5), screenshots (job 6) and extra
''' pictures (job 7): the placeholders are 64 pixels wide, the tests' own pictures narrower.
''' </summary>
Public Class PictureTests
    ''' <summary>
    ''' This is a fresh folder per test instance, with the placeholder pictures in its media folder.
    ''' </summary>
    Private ReadOnly folder As New ProgramFolder()
    ''' <summary>
    ''' Race is created while the instance is built, before any Fact body runs.
    ''' </summary>
    Private ReadOnly game As Long = folder.AddGame("Race")

    <Fact>
    Public Sub CoversAreShownPickedAndOpened()
        ' The second argument is the picture's width. The distinct widths 8 and 12 show which file
        ' the box is displaying.
        folder.Picture("front.jpg", 8)
        folder.Picture("back.jpg", 12)
        folder.Sql("UPDATE games SET FrontCover = 'front.jpg', BackCover = 'back.jpg' WHERE ID = ?", game)
        Dim form = folder.Start()
        Choose(form, "Race")
        Assert.Equal(8, form.BoxImage1.Image.Width)
        ' The button shows here because a back cover is set. The next test shows it hidden when
        ' only a missing front cover is stored.
        Assert.True(form.BackCoverButton.Visible)
        ' The button toggles between the covers: the first press shows the back (12 wide) and the
        ' second press returns to the front (8 wide).
        Press(form.BackCoverButton)
        Assert.Equal(12, form.BoxImage1.Image.Width)
        Press(form.BackCoverButton)
        Assert.Equal(8, form.BoxImage1.Image.Width)

        Dim scan As String = folder.Picture("scan.jpg", 16)
        ' A right mouse-down is raised straight through OnMouseDown. This sets the menu text to
        ' name the cover currently shown, FrontCover in this case.
        Raise(form.BoxImage1, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        Assert.Equal("Change FrontCover", form.MenuItem2.Text)
        ' Only the file name is stored in FrontCover, not the picked path, and the box reloads at
        ' once at 16 wide.
        Dim said = Dialogs.Answer(AddressOf form.MenuItem2.PerformClick, Dialogs.Pick(scan))
        Assert.Contains("Select a box scan", said(0))
        Assert.Equal("scan.jpg", folder.Sql("SELECT FrontCover FROM games WHERE ID = ?", game))
        Assert.Equal(16, form.BoxImage1.Image.Width)

        ' A double-click opens the file outside the program, at the media folder joined to the
        ' name with a forward slash.
        DoubleClick(form.BoxImage1)
        Assert.Equal({folder.Media & "/scan.jpg"}, Desktop.Opened())
        form.Close()
    End Sub

    <Fact>
    Public Sub ACoverWithoutAFileShowsThePlaceholder()
        ' No file named gone.jpg exists, so the 64-wide placeholder is loaded instead.
        folder.Sql("UPDATE games SET FrontCover = 'gone.jpg' WHERE ID = ?", game)
        Dim form = folder.Start()
        Choose(form, "Race")
        Assert.Equal(64, form.BoxImage1.Image.Width)
        Assert.False(form.BackCoverButton.Visible)
        form.Close()
    End Sub

    <Fact>
    Public Sub CartridgeAndIndexCardAreShownAndChanged()
        Dim form = folder.Start()
        Choose(form, "Race")
        ShowTab(form.CartImage)
        ' With no Cartridge or IndexCard stored, both images are the placeholder.
        Assert.Equal({64, 64}, {form.CartImage.Image.Width, form.IndexImage.Image.Width})
        ' MenuItem3 changes the cartridge and MenuItem1 changes the index card, as the widths 10
        ' and 14 and the stored names confirm.
        Dialogs.Answer(AddressOf form.MenuItem3.PerformClick, Dialogs.Pick(folder.Picture("cart.jpg", 10)))
        Dialogs.Answer(AddressOf form.MenuItem1.PerformClick, Dialogs.Pick(folder.Picture("card.jpg", 14)))
        Assert.Equal({10, 14}, {form.CartImage.Image.Width, form.IndexImage.Image.Width})
        Assert.Equal("cart.jpg card.jpg", folder.Sql("SELECT Cartridge || ' ' || IndexCard FROM games WHERE ID = ?", game))
        DoubleClick(form.IndexImage)
        Assert.Equal({folder.Media & "/card.jpg"}, Desktop.Opened())
        form.Close()
    End Sub

    <Fact>
    Public Sub TheManualIsShownAndOpenedOutside()
        Dim form = folder.Start()
        Choose(form, "Race")
        ShowTab(form.AxWebBrowser1)
        ' With no manual set, the browser loads no_manual.pdf, which is joined with a backslash
        ' here but opened outside with a forward slash.
        Assert.Equal(folder.Media & "\no_manual.pdf", form.AxWebBrowser1.LocationURL)
        Press(form.LaunchManualButton)
        Assert.Equal({folder.Media & "/no_manual.pdf"}, Desktop.Opened())
        folder.Sql("UPDATE games SET Manual = 'race.pdf' WHERE ID = ?", game)
        ' Leaving the tab and showing it again reloads the manual from the database, which picks
        ' up the name just written.
        form.TabControl1.SelectedIndex = 0
        ShowTab(form.AxWebBrowser1)
        Assert.Equal(folder.Media & "\race.pdf", form.AxWebBrowser1.LocationURL)
        form.Close()
    End Sub

    <Fact>
    Public Sub ScreenshotsArePagedAddedAndRemoved()
        ' Five shots at two per page make 3 pages, and the last page has one real shot beside the
        ' placeholder.
        For Each name In {"s1.jpg", "s2.jpg", "s3.jpg", "s4.jpg", "s5.jpg"}
            folder.Picture(name, 20)
            folder.Sql("INSERT INTO screenshots (GID, Screenshot) VALUES (?, ?)", game, name)
        Next
        Dim form = folder.Start()
        Choose(form, "Race")
        ShowTab(form.I_Screenshot1)
        Dim page As Func(Of String) = Function() form.S_Current_Page.Text & "/" & form.S_Pages.Text & " " & form.S1Label.Text & " " & form.S2Label.Text
        Assert.Equal("1/3 s1.jpg s2.jpg", page())
        form.S_Forward.PerformClick()
        Assert.Equal("2/3 s3.jpg s4.jpg", page())
        form.S_Forward.PerformClick()
        Assert.Equal("3/3 s5.jpg no_screen.jpg", page())
        Assert.Equal({20, 64}, {form.I_Screenshot1.Image.Width, form.I_Screenshot2.Image.Width})
        ' The second slot holds only the placeholder, so the first item of its context menu is
        ' disabled.
        Assert.False(form.Screencontext2.MenuItems(0).Enabled)
        ' Paging wraps around: forward from page 3 goes to page 1, and back from page 1 goes to
        ' page 3.
        form.S_Forward.PerformClick()
        Assert.Equal("1/3 s1.jpg s2.jpg", page())
        form.S_Prev.PerformClick()
        Assert.Equal("3/3 s5.jpg no_screen.jpg", page())

        ' MenuItem5 fills the empty second slot of the last page.
        Dialogs.Answer(AddressOf form.MenuItem5.PerformClick, Dialogs.Pick(folder.Picture("s6.jpg", 24)))
        Assert.Equal("3/3 s5.jpg s6.jpg", page())
        Assert.Equal(24, form.I_Screenshot2.Image.Width)
        ' MenuItem9 removes the first slot's shot (s5), and s6 moves up into that slot.
        form.MenuItem9.PerformClick()
        Assert.Equal("3/3 s6.jpg no_screen.jpg", page())
        ' MenuItem4 replaces the first slot's shot, so s7 takes s6's place and the final list
        ' reads s1 to s4 followed by s7.
        Dialogs.Answer(AddressOf form.MenuItem4.PerformClick, Dialogs.Pick(folder.Picture("s7.jpg", 28)))
        Assert.Equal("3/3 s7.jpg no_screen.jpg", page())
        Assert.Equal("s1.jpg,s2.jpg,s3.jpg,s4.jpg,s7.jpg", folder.Sql("SELECT group_concat(Screenshot) FROM (SELECT Screenshot FROM screenshots WHERE GID = ? ORDER BY ID)", game))
        form.Close()
    End Sub

    <Fact>
    Public Sub AVariationCopiesItsParentsScreenshots()
        folder.Picture("s1.jpg", 20)
        folder.Sql("INSERT INTO screenshots (GID, Screenshot) VALUES (?, 's1.jpg')", game)
        Dim variation As Long = folder.AddGame("Race II", parent:=game)
        Dim form = folder.Start()
        Choose(form, "Race II")
        ShowTab(form.CopyScreenshotsButton)
        ' The variation has no shots of its own, so it shows 0 of 0 pages and the placeholder.
        Assert.Equal("0/0 no_screen.jpg", form.S_Current_Page.Text & "/" & form.S_Pages.Text & " " & form.S1Label.Text)
        Assert.True(form.CopyScreenshotsButton.Visible)
        ' Copying adds a screenshot row for the variation pointing at the parent's file, which
        ' gives 1 of 1 pages and a count of 1.
        form.CopyScreenshotsButton.PerformClick()
        Assert.Equal("1/1 s1.jpg", form.S_Current_Page.Text & "/" & form.S_Pages.Text & " " & form.S1Label.Text)
        Assert.Equal(1L, folder.Sql("SELECT count(*) FROM screenshots WHERE GID = ?", variation))
        form.Close()
    End Sub

    <Fact>
    Public Sub ExtraPicturesArePagedAddedAndRemoved()
        ' Three extras at two per page make 2 pages.
        For Each name In {"e1.jpg", "e2.jpg", "e3.jpg"}
            folder.Picture(name, 20)
            folder.Sql("INSERT INTO extra_pics (GID, ExtraPic) VALUES (?, ?)", game, name)
        Next
        Dim form = folder.Start()
        Choose(form, "Race")
        ShowTab(form.I_ExtraPic1)
        Dim page As Func(Of String) = Function() form.E_Current_Page.Text & "/" & form.E_Pages.Text & " " & form.E1Label.Text & " " & form.E2Label.Text
        Assert.Equal("1/2 e1.jpg e2.jpg", page())
        ' Going back from page 1 wraps to the last page.
        form.E_Prev.PerformClick()
        Assert.Equal("2/2 e3.jpg no_extra.jpg", page())
        Dialogs.Answer(AddressOf form.MenuItem14.PerformClick, Dialogs.Pick(folder.Picture("e4.jpg", 24)))
        Assert.Equal("2/2 e3.jpg e4.jpg", page())
        ' MenuItem13 removes e3 from the first slot, and e4 moves up into it.
        form.MenuItem13.PerformClick()
        Assert.Equal("2/2 e4.jpg no_extra.jpg", page())
        ' MenuItem6 replaces the first slot's picture, so e4 becomes e5 at 28 wide.
        Dialogs.Answer(AddressOf form.MenuItem6.PerformClick, Dialogs.Pick(folder.Picture("e5.jpg", 28)))
        Assert.Equal("2/2 e5.jpg no_extra.jpg", page())
        Assert.Equal(28, form.I_ExtraPic1.Image.Width)
        form.E_Forward.PerformClick()
        Assert.Equal("1/2 e1.jpg e2.jpg", page())
        form.Close()
    End Sub

End Class
