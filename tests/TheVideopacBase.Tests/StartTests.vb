Imports Microsoft.Win32

Public Class StartTests
    <Fact>
    Public Sub FirstStartSavesTheDefaultsAndShowsTheTree()
        ProgramFolder.ForgetSettings()
        Dim folder As New ProgramFolder()
        folder.AddGame("01 Race")
        Dim form = folder.Start()
        Assert.Equal("The Videopac Base", form.Text)
        Assert.Equal("01 Race", form.TreeView1.Nodes(0).Text)
        Assert.Equal("1", form.L_games_found.Text)
        Assert.Equal(1, Registry.CurrentUser.OpenSubKey("Software\TheVideopacBase").GetValue("DisplayStyle"))
        form.Close()
    End Sub
End Class
