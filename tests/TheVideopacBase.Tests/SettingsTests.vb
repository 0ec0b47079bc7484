Imports System.Linq
Imports Microsoft.Win32
Imports TheVideopacBase

''' <summary>
''' Emulator and display settings (job 13), player keys (job 14), paths (job 15) and the expert
''' layout (job 20).
''' </summary>
Public Class SettingsTests
    ''' <summary>
    ''' This is a fresh folder per test instance.
    ''' </summary>
    Private ReadOnly folder As New ProgramFolder()

    <Fact>
    Public Sub SettingsAreSavedOnCloseAndRestoredOnTheNextStart()
        Dim form = folder.Start()
        form.G7000_SPEED.Value = 150
        form.G7000_Volume.Value = 20
        form.G7000_BIOSC52.Checked = True
        form.P2_Joy.Checked = True
        form.G7000_DEBUG.Checked = True
        form.G7000_LIMIT.Checked = False
        ' Index 2 of ShotFileType is "tga", as the restored value below shows.
        form.ShotFileType.SelectedIndex = 2
        form.SortCombo.SelectedItem = "Year"
        form.dis_flat_radio.PerformClick()
        form.o2emversion_box.Text = "O2EM v1.18"
        ' Closing the form saves the settings, and the next Start reads them back.
        form.Close()

        form = folder.Start()
        Assert.Equal({150, 20}, {form.G7000_SPEED.Value, form.G7000_Volume.Value})
        ' The speed label is rebuilt from the restored value, giving "150 %".
        Assert.Equal("150 %", form.SpeedLabel.Text)
        Assert.True(form.G7000_BIOSC52.Checked And form.P2_Joy.Checked And form.G7000_DEBUG.Checked And form.dis_flat_radio.Checked)
        ' The options not chosen, including those displaced by the choices made, come back
        ' unchecked.
        Assert.False(form.G7000_LIMIT.Checked Or form.G7000_BIOS7400.Checked Or form.P2_Left.Checked)
        Assert.Equal({"tga", "Year", "O2EM v1.18"}, {form.ShotFileType.SelectedItem, form.SortCombo.SelectedItem, form.o2emversion_box.Text})
        form.Close()
    End Sub

    <Fact>
    Public Sub TheKeyFormShowsEachPlayersStoredKeys()
        Dim form = folder.Start()
        ' The keys are written after the main form has started, so the key form must read them
        ' when it opens.
        Dim key As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\TheVideopacBase", True)
        For Each value In {"UP", "DOWN", "LEFT", "RIGHT", "FIRE"}
            key.SetValue("P1_" & value, "W" & value)
            key.SetValue("P2_" & value, "K" & value)
        Next
        key.Close()
        For Each player In {1, 2}
            Press(If(player = 1, form.P1Define_Button, form.P2Define_Button))
            ' Both players use the same Player1 form type, and the newest one is the form just
            ' opened. Its title names the player.
            Dim keys As Player1 = Application.OpenForms.OfType(Of Player1)().Last()
            Assert.Equal("Define Keys for Player " & player, keys.Text)
            Dim prefix As String = If(player = 1, "W", "K")
            ' ActKey0 to ActKey4 hold UP, DOWN, LEFT, RIGHT and FIRE, in that order.
            Assert.Equal({prefix & "UP", prefix & "DOWN", prefix & "LEFT", prefix & "RIGHT", prefix & "FIRE"},
                         {keys.ActKey0.Text, keys.ActKey1.Text, keys.ActKey2.Text, keys.ActKey3.Text, keys.ActKey4.Text})
            keys.Close()
        Next
        form.Close()
    End Sub

    <Fact>
    Public Sub ChosenFoldersAreStoredOnSaveAndShownAfterARestart()
        Dim form = folder.Start()
        Dim chosen As New List(Of String)
        ' Button3, Button1 and Button2 browse for the O2EM, media and screenshot folders, matching
        ' the asserted order.
        For Each browse In {form.Button3, form.Button1, form.Button2}
            ' Each new folder is named after its button, so the three paths all differ.
            Dim other As String = Path.Combine(folder.Root, browse.Name)
            Directory.CreateDirectory(other)
            form.FolderBrowserDialog1.SelectedPath = other
            Dialogs.Answer(Sub() Press(browse), Dialogs.Click("OK"))
            chosen.Add(other)
        Next
        Assert.Equal(chosen, {form.O2EM_Path.Text, form.Media_Path.Text, form.Screenshot_Path.Text})
        ' Browsing changes only the text boxes. The Paths table keeps the old O2EM folder until
        ' settings are saved.
        Assert.Equal(folder.O2EM, folder.Sql("SELECT Path FROM Paths WHERE Type = 'O2EM'"))
        form.SaveSettingsButton.PerformClick()
        Assert.Equal(chosen(0), folder.Sql("SELECT Path FROM Paths WHERE Type = 'O2EM'"))
        form.Close()
        ' The new media folder receives the same files as the old one before the form restarts
        ' with it.
        For Each placeholder In Directory.GetFiles(folder.Media)
            File.Copy(placeholder, Path.Combine(chosen(1), Path.GetFileName(placeholder)))
        Next
        form = folder.Start()
        Assert.Equal(chosen, {form.O2EM_Path.Text, form.Media_Path.Text, form.Screenshot_Path.Text})
        form.Close()
    End Sub

    <Fact>
    Public Sub ExpertModeAndResolutionMoveThePanes()
        Dim form = folder.Start()
        form.Radio800.Checked = True
        ' At 800 the tree is 136 wide and the form 795. At 1024 both grow by 128 and 130, and
        ' GroupBox11 shifts right by 130.
        Assert.Equal({136, 795, 590}, {form.TreeView1.Width, form.Width, form.GroupBox11.Left})
        form.Radio1024.Checked = True
        Assert.Equal({264, 925, 720}, {form.TreeView1.Width, form.Width, form.GroupBox11.Left})
        ' Expert mode widens the form from 925 to 1126 and shows the extra groups. A second press
        ' restores 925 and hides them.
        Press(form.ExpertButton)
        Assert.Equal({"<<<", "1126"}, {form.ExpertButton.Text, CStr(form.Width)})
        Assert.True(form.GroupBox11.Visible And form.GroupBox16.Visible And form.Label42.Visible)
        Press(form.ExpertButton)
        Assert.Equal({">>>", "925"}, {form.ExpertButton.Text, CStr(form.Width)})
        Assert.False(form.GroupBox11.Visible Or form.GroupBox14.Visible)
        form.Close()
    End Sub

End Class
