Imports TheVideopacBase

''' <summary>
''' The Misc tab (job 9): every field shown from games_total, edited in place and written back.
''' </summary>
Public Class DetailTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own folder, game and form,
    ''' and closes that form at its end.
    ''' </summary>
    Private ReadOnly folder As New ProgramFolder()
    Private ReadOnly game As Long = folder.AddGame("Race")
    Private ReadOnly form As MainForm

    Public Sub New()
        form = folder.Start()
        Choose(form, "Race")
        form.TabControl1.SelectedTab = form.TabPage6
    End Sub

    Private Function Stored(ByVal column As String) As Object
        ' The column name is spliced into the SQL text, so bracketed names such as [Last Ebay]
        ' pass through; only the ID is bound.
        Return folder.Sql("SELECT " & column & " FROM games WHERE ID = ?", game)
    End Function

    <Fact>
    Public Sub TextFieldsAreEditedWithEnterAndKeptWithEscape()
        ' Each tuple is the label that is shown, the box that edits it, the games column and a
        ' value to type. Values such as "07", "12.50" and "ABCD0123" must come back unchanged from
        ' both the label and the database.
        Dim fields = {(form.HScoreLabel, form.HScoreBox, "Highscore", "1200"), (form.UKLabel, form.UKBox, "UK_Guide", "12.50"),
                      (form.LastEbayLabel, form.LastEbayBox, "[Last Ebay]", "9.99"), (form.instrlabel, form.instrbox, "InstrNr", "07"),
                      (form.barcodelabel, form.barcodebox, "Barcode", "8710"), (form.ScoreAdressLabel, form.ScoreAdrBox, "ScoreAdr", "80"),
                      (form.ScoreTypeLabel, form.ScoreTypeBox, "ScoreType", "2"), (form.CRC_Label, form.CRCBox, "CRC", "ABCD0123")}
        For Each field In fields
            DoubleClick(field.Item1)
            Assert.True(field.Item2.Visible)
            field.Item2.Text = field.Item4
            ' Enter (13) commits the edit: the label takes the typed text, and the row is written
            ' at once.
            Key(field.Item2, 13)
            Assert.Equal(field.Item4, field.Item1.Text)
            Assert.Equal(field.Item4, CStr(Stored(field.Item3)))
            DoubleClick(field.Item1)
            field.Item2.Text = "changed"
            ' Escape (27) drops the typed "changed": the label shows again, and both it and the
            ' database keep the committed value.
            Key(field.Item2, 27)
            Assert.True(field.Item1.Visible)
            Assert.Equal(field.Item4, field.Item1.Text)
            Assert.Equal(field.Item4, CStr(Stored(field.Item3)))
        Next
        ' Highscore is cleared behind the form's back, and the tab is left and entered again. The
        ' expected "0" shows that a NULL Highscore is displayed as 0.
        folder.Sql("UPDATE games SET Highscore = NULL WHERE ID = ?", game)
        form.TabControl1.SelectedIndex = 0
        form.TabControl1.SelectedTab = form.TabPage6
        Assert.Equal({"12.50", "0"}, {form.UKLabel.Text, form.HScoreLabel.Text})
        form.Close()
    End Sub

    <Fact>
    Public Sub ListsStoreTheChosenRowAndShowItsText()
        ' Each tuple gives the label, its list, the column, the row ID to choose and the text that
        ' ID shows. The column keeps the ID, and the label shows the text.
        Dim lists = {(form.BoxTypeLabel, form.BoxTypeCombo, "Type", 2L, "American"), (form.RarityLabel, form.RarityCombo, "Rarity", 3L, "Rare"),
                     (form.ReleaseLabel, form.ReleaseCombo, "ReleaseYear", 4L, "1981"), (form.ManuLabel, form.ManuCombo, "Manufacturer", 2L, "Magnavox")}
        For Each list In lists
            DoubleClick(list.Item1)
            list.Item2.SelectedValue = list.Item4
            Key(list.Item2, 13)
            Assert.Equal(list.Item4, Stored(list.Item3))
            Assert.Equal(list.Item5, list.Item1.Text)
            Assert.False(list.Item2.Visible)
        Next
        DoubleClick(form.RarityLabel)
        form.RarityCombo.SelectedValue = 1L
        ' Escape on a list leaves the earlier choice, Rare (3), both selected and stored.
        Key(form.RarityCombo, 27)
        Assert.Equal(3L, form.RarityCombo.SelectedValue)
        Assert.Equal(3L, Stored("Rarity"))

        DoubleClick(form.isinlabel)
        form.isinbox.SelectedItem = "Yes"
        Key(form.isinbox, 13)
        Assert.Equal("Yes", form.isinlabel.Text)
        ' The "Yes" chosen in the list is read back from IsInCollection as the boolean True.
        Assert.Equal(True, Stored("IsInCollection"))
        form.Close()
    End Sub

    <Fact>
    Public Sub DescriptionAndCollectingAreSavedCancelledAndCopiedFromTheParent()
        DoubleClick(form.DescriptionBox)
        form.DescriptionBox.Text = "A race."
        form.SaveDes.PerformClick()
        Assert.Equal("A race.", Stored("Description"))
        DoubleClick(form.DescriptionBox)
        form.DescriptionBox.Text = "Nothing"
        ' Escape restores the saved text and makes the box read-only again; only the Save button
        ' writes it.
        Key(form.DescriptionBox, 27)
        Assert.Equal("A race.", form.DescriptionBox.Text)
        Assert.True(form.DescriptionBox.ReadOnly)

        DoubleClick(form.Label19)
        form.collbox.Text = "Rare box."
        form.SaveColl.PerformClick()
        Assert.Equal("Rare box.", Stored("Collecting"))

        ' Race II is a variation of Race. Once the hierarchy view is on, the copy buttons show,
        ' and each copies the parent's Description or Collecting into the variation.
        Dim variation As Long = folder.AddGame("Race II", parent:=game)
        form.dis_hier_radio.PerformClick()
        Choose(form, "Race II")
        Assert.True(form.CopyDesButton.Visible)
        form.CopyDesButton.PerformClick()
        form.CopyCollButton.PerformClick()
        Assert.Equal("A race. Rare box.", folder.Sql("SELECT Description || ' ' || Collecting FROM games WHERE ID = ?", variation))
        form.Close()
    End Sub

    <Fact>
    Public Sub APickedManualIsStoredByName()
        Dim manual As String = Path.Combine(folder.Media, "race.pdf")
        ' The manual is a copy of the no_manual.pdf placeholder, so a real PDF sits in the media
        ' folder under a new name.
        File.Copy(Path.Combine(folder.Media, "no_manual.pdf"), manual)
        ' The picker is answered with the full path, yet the form is expected to keep only the
        ' file name, in the label and in the Manual column.
        Dim said = Dialogs.Answer(Sub() DoubleClick(form.Label38), Dialogs.Pick(manual))
        Assert.Contains("Select a manual", said(0))
        Assert.Equal("race.pdf", form.ManualLabel.Text)
        Assert.Equal("race.pdf", Stored("Manual"))
        form.Close()
    End Sub

End Class
