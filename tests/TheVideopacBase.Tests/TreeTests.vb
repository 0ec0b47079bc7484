Imports TheVideopacBase

''' <summary>
''' Browsing the tree (job 2), managing games (job 10), favorites (job 11) and Change DB (job 17).
''' </summary>
Public Class TreeTests
    Private ReadOnly folder As New ProgramFolder()
    ''' <summary>
    ''' These are the IDs of the three root games, kept for database checks.
    ''' </summary>
    Private ReadOnly zeta, chess, alpha As Long

    Public Sub New()
        ' Philips 1979, Magnavox 1980, Parker 1978; Zeta has a variation.
        zeta = folder.AddGame("Zeta", manufacturer:=1, year:=2)
        chess = folder.AddGame("Chess", manufacturer:=2, year:=3)
        alpha = folder.AddGame("Alpha", manufacturer:=3, year:=1)
        folder.AddGame("Zeta Gold", parent:=zeta, manufacturer:=1, year:=2)
    End Sub

    ''' <summary>
    ''' Only top-level nodes are joined, so variations appear only in the flat view or in favorites.
    ''' </summary>
    Private Shared Function Roots(ByVal form As MainForm) As String
        Return String.Join(",", form.TreeView1.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
    End Function

    <Fact>
    Public Sub SortsViewsAndCountsAsChosen()
        Dim form = folder.Start()
        Assert.Equal("Alpha,Chess,Zeta", Roots(form))
        Assert.Equal("Zeta Gold", form.TreeView1.Nodes(2).Nodes(0).Text)
        ' The counts are 3 root games, 1 variation and 4 games in all.
        Assert.Equal({"3", "1", "4"}, {form.L_games_found.Text, form.L_variations_found.Text, form.total_games_label.Text})
        form.ExpandAllButton.PerformClick()
        Assert.True(form.TreeView1.Nodes(2).IsExpanded)
        form.CollapseAllButton.PerformClick()
        Assert.False(form.TreeView1.Nodes(2).IsExpanded)
        form.SortCombo2.SelectedItem = "Descending"
        Assert.Equal("Zeta,Chess,Alpha", Roots(form))
        form.SortCombo.SelectedItem = "Manufacturer"
        ' Sorting by manufacturer name descending gives Philips (Zeta), then Parker (Alpha), then
        ' Magnavox (Chess).
        Assert.Equal("Zeta,Alpha,Chess", Roots(form))
        form.SortCombo2.SelectedItem = "Ascending"
        form.SortCombo.SelectedItem = "Year"
        ' Ascending year gives Alpha (1978), then Zeta (1979), then Chess (1980).
        Assert.Equal("Alpha,Zeta,Chess", Roots(form))
        form.dis_flat_radio.PerformClick()
        ' The flat view lists the variation as a root right after its parent, and 4 games are
        ' found.
        Assert.Equal("Alpha,Zeta,Zeta Gold,Chess", Roots(form))
        Assert.Equal("4", form.L_games_found.Text)
        form.LangCombo.SelectedValue = 2L
        Assert.Equal("DE Alpha,DE Zeta,DE Zeta Gold,DE Chess", Roots(form))
        form.Close()
    End Sub

    <Fact>
    Public Sub AddsRenamesAndDeletesGames()
        Dim form = folder.Start()
        ' MenuItem16 adds a game node, and TypeLabel commits the name typed into its label.
        form.MenuItem16.PerformClick()
        TypeLabel(form.TreeView1, "Baseball")
        Dim baseball As Long = CLng(form.TreeView1.SelectedNode.Tag)
        Assert.Equal("Baseball", form.TreeView1.SelectedNode.Text)
        Assert.Equal("Alpha,Baseball,Chess,Zeta", Roots(form))
        ' A new game gets a title row in each of the two languages, both holding the typed name.
        Assert.Equal(2L, folder.Sql("SELECT count(*) FROM game_titles WHERE GID = ? AND Title = 'Baseball'", baseball))

        Choose(form, "Chess")
        ' MenuItem19 adds a variation, and its Variation column holds the selected game's ID.
        form.MenuItem19.PerformClick()
        TypeLabel(form.TreeView1, "Chess II")
        Assert.Equal("Chess II", form.TreeView1.SelectedNode.Text)
        Assert.Equal(chess, folder.Sql("SELECT Variation FROM games WHERE ID = ?", form.TreeView1.SelectedNode.Tag))

        Choose(form, "Baseball")
        ' Renaming changes only the language 1 title, while language 2 keeps the name given at
        ' creation.
        form.MenuItem18.PerformClick()
        TypeLabel(form.TreeView1, "Base Ball")
        Assert.Equal("Base Ball", folder.Sql("SELECT Title FROM game_titles WHERE GID = ? AND LID = 1", baseball))
        Assert.Equal("Baseball", folder.Sql("SELECT Title FROM game_titles WHERE GID = ? AND LID = 2", baseball))

        folder.Sql("INSERT INTO screenshots (GID, Screenshot) VALUES (?, 'z.png')", zeta)
        folder.Sql("INSERT INTO extra_pics (GID, ExtraPic) VALUES (?, 'z.png')", zeta)
        Choose(form, "Zeta")
        ' Deleting Zeta removes its variation too, along with Zeta's title, screenshot and extra
        ' picture rows.
        Dim said = Dialogs.Answer(AddressOf form.MenuItem17.PerformClick, Dialogs.Click("Yes"))
        Assert.Equal("Do you really want to remove Zeta and all variations ?", said(0))
        Assert.Equal("Alpha,Base Ball,Chess", Roots(form))
        For Each table In {"games WHERE ID = ? OR Variation = ?", "game_titles WHERE GID = ? OR GID = ?", "screenshots WHERE GID = ? OR GID = ?", "extra_pics WHERE GID = ? OR GID = ?"}
            Assert.Equal(0L, folder.Sql("SELECT count(*) FROM " & table, zeta, zeta))
        Next
        form.Close()
    End Sub

    <Fact>
    Public Sub ANewGameLeftWithoutNameIsRemovedAgain()
        Dim form = folder.Start()
        form.MenuItem16.PerformClick()
        ' An empty name removes the new game again, leaving 4 games: 3 roots and the variation.
        TypeLabel(form.TreeView1, "")
        Assert.Equal("Alpha,Chess,Zeta", Roots(form))
        Assert.Equal(4L, folder.Sql("SELECT count(*) FROM games"))
        form.Close()
    End Sub

    <Fact>
    Public Sub FavoritesAreSavedNodeByNodeAndListed()
        ' A game whose ID passes 1000, with a variation under it.
        folder.Sql("UPDATE sqlite_sequence SET seq = 1500 WHERE name = 'games'")
        ' Raising sqlite_sequence makes SQLite's AUTOINCREMENT hand out 1501 and 1502 next, one to
        ' Yacht and one to its variation.
        folder.AddGame("Yacht Gold", parent:=folder.AddGame("Yacht"))
        Dim form = folder.Start()
        ' The first press turns on the checkboxes. The second press saves the checked nodes and
        ' switches to the favorites view.
        Press(form.EditFavButton)
        Assert.True(form.TreeView1.CheckBoxes)
        Choose(form, "Chess").Checked = True
        Choose(form, "Zeta Gold").Checked = True
        Choose(form, "Yacht Gold").Checked = True
        Press(form.EditFavButton)
        Assert.True(form.fav_radio.Checked)
        ' Favorites are listed as roots by title. Yacht stays out because it is unchecked, while
        ' its checked variation is included.
        Assert.Equal("Chess,Yacht Gold,Zeta Gold", Roots(form))
        Assert.Equal(3L, folder.Sql("SELECT count(*) FROM games WHERE Fav"))
        form.Close()
    End Sub

    <Fact>
    Public Sub ChangeDbShowsTheOtherDatabasesGames()
        Dim other As New ProgramFolder()
        other.AddGame("Other Game")
        ' The program starts on this folder's database, and picking the other database swaps the
        ' tree to that database's games.
        TheVideopacBase.General.targetmdb = folder.Database
        Dim form = folder.Start()
        Dialogs.Answer(AddressOf form.ChangeDBButton.PerformClick, Dialogs.Pick(other.Database))
        Assert.Equal("Other Game", Roots(form))
        form.Close()
    End Sub

End Class
