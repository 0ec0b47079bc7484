Imports Microsoft.Win32

''' <summary>
''' Each test builds its folder inside the test itself, so settings can be cleared before the folder
''' exists.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub FirstStartSavesTheDefaultsAsksForRomsAndShowsTheTree()
        ' Clearing stored settings makes this a first start, so the defaults are saved
        ' (DisplayStyle 1) and the ROM folder is asked for.
        ProgramFolder.ForgetSettings()
        Dim folder As New ProgramFolder()
        folder.AddGame("01 Race")
        Dim form As New TheVideopacBase.MainForm()
        ' Cancel skips the ROM scan, and Assert.Single proves this prompt is the only dialog
        ' shown.
        Dim said = Dialogs.Answer(AddressOf form.Show, Dialogs.Click("Cancel"))
        Assert.Contains("Select your ROM directory", Assert.Single(said))
        Assert.Equal("The Videopac Base", form.Text)
        Assert.Equal("01 Race", form.TreeView1.Nodes(0).Text)
        Assert.Equal("1", form.L_games_found.Text)
        Assert.Equal(1, Registry.CurrentUser.OpenSubKey("Software\TheVideopacBase").GetValue("DisplayStyle"))
        form.Close()
    End Sub

    <Fact>
    Public Sub AMissingFolderIsAskedForAndStored()
        Dim folder As New ProgramFolder()
        ' The media path points to a folder that does not exist, so the form asks for one at start
        ' and stores the folder chosen.
        folder.Sql("UPDATE Paths SET Path = ? WHERE Type = 'Media'", folder.Root & "/gone")
        Dim form As New TheVideopacBase.MainForm()
        form.FolderBrowserDialog1.SelectedPath = folder.Media
        Dim said = Dialogs.Answer(AddressOf form.Show, Dialogs.Click("OK"))
        Assert.Contains("Media directory not found! Please select one", said(0))
        Assert.Equal(folder.Media, folder.Sql("SELECT Path FROM Paths WHERE Type = 'Media'"))
        Assert.Equal(folder.Media, form.Media_Path.Text)
        form.Close()
    End Sub

End Class
