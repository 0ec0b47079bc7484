Imports TheVideopacBase

''' <summary>
''' Playing (job 12), the binary's CRC (job 9) and the ROM scan (job 16). The emulator here is a
''' script of the test's own in the O2EM folder that writes down where and with what it started.
''' </summary>
Public Class PlayTests
    ''' <summary>
    ''' This is a fresh folder per test instance, with Race as its game.
    ''' </summary>
    Private ReadOnly folder As New ProgramFolder()
    Private ReadOnly game As Long = folder.AddGame("Race")
    ''' <summary>
    ''' ROM files go into a roms folder under the program root, which the constructor creates.
    ''' </summary>
    Private ReadOnly roms As String = Path.Combine(folder.Root, "roms")
    Private ReadOnly startedFile As String = Path.Combine(folder.O2EM, "started.txt")

    Public Sub New()
        Directory.CreateDirectory(roms)
        ' The script records its working directory followed by its arguments. A test can then
        ' check both the folder the emulator ran in and the ROM it was given.
        Desktop.Script(Path.Combine(folder.O2EM, "o2em.exe"), "echo ""$PWD"" ""$@"" > started.txt")
    End Sub

    Private Function Rom(ByVal name As String, ByVal text As String) As String
        Dim file As String = Path.Combine(roms, name)
        IO.File.WriteAllText(file, text)
        Return file
    End Function

    Private Function StartedWith() As String
        ' The emulator starts as a separate process, so this waits up to 5 seconds for its output.
        ' The extra 100 ms lets the script finish writing, and if the file never appears,
        ' ReadAllText throws.
        Dim waited As Stopwatch = Stopwatch.StartNew()
        While Not File.Exists(startedFile) AndAlso waited.ElapsedMilliseconds < 5000
            Threading.Thread.Sleep(50)
        End While
        Threading.Thread.Sleep(100)
        Return File.ReadAllText(startedFile).Trim()
    End Function

    ''' <summary>
    ''' The ROM held open for reading alone, as a running emulator may hold it.
    ''' </summary>
    Private Function Held(ByVal rom As String) As FileStream
        ' FileShare.Read lets other readers in but refuses writers. The code under test succeeds
        ' only if it opens the ROM for reading alone.
        Return New FileStream(rom, FileMode.Open, FileAccess.Read, FileShare.Read)
    End Function

    <Fact>
    Public Sub LaunchGameWritesTheConfigAndStartsTheEmulatorWithTheRom()
        Dim race As String = Rom("race.bin", "123456789")
        folder.Sql("UPDATE games SET [Binary] = ?, ScoreType = 2, ScoreAdr = '80', Highscore = 500 WHERE ID = ?", race, game)
        Dim form = folder.Start()
        Choose(form, "Race")
        ' These choices appear in the config below, among them speed=150, jopac and fullscreen.
        form.G7000_SPEED.Value = 150
        form.G7000_BIOSJOPAC.Checked = True
        form.P1_Joy.Checked = True
        form.G7000_RESUME.Checked = True
        form.G7000_FullScreen.Checked = True
        Assert.True(form.LaunchGameButton.Enabled)
        form.LaunchGameButton.PerformClick()
        ' The emulator ran in the O2EM folder with the ROM path as its argument.
        Assert.Equal(folder.O2EM & " " & race, StartedWith())
        ' The score lines come from ScoreType, ScoreAdr and Highscore. The screenshot and savefile
        ' names are built from the ROM's base name, race.
        Assert.Equal({"# config made by TVB", "svolume=50", "vvolume=50", "fullscreen", "jopac", "s2=3", "s1=2", "speed=150",
                      "scshot=""" & folder.Screenshots & "\race_@.bmp""", "scoreadr=80", "scoretype=2", "score=500",
                      "savefile=" & folder.O2EM & "\SAVESTATES\race.sav"},
                     File.ReadAllLines(Path.Combine(folder.O2EM, "o2em_def.cfg")))
        form.Close()
    End Sub

    <Fact>
    Public Sub RunFileStartsAPickedRomWithoutScoreLines()
        Dim pac As String = Rom("pac.bin", "x")
        folder.Sql("UPDATE games SET ScoreType = 2 WHERE ID = ?", game)
        Dim form = folder.Start()
        Choose(form, "Race")
        form.G7000_LIMIT.Checked = False
        ' A ROM run directly gets no score or savefile lines, even though the selected game has
        ' ScoreType 2. Unchecking the limit adds nolimit.
        Dialogs.Answer(Sub() Press(form.RunDirectButton), Dialogs.Pick(pac))
        Assert.Equal(folder.O2EM & " " & pac, StartedWith())
        Dim config As String() = File.ReadAllLines(Path.Combine(folder.O2EM, "o2em_def.cfg"))
        Assert.Contains("nolimit", config)
        Assert.Contains("wsize=3", config)
        Assert.DoesNotContain(config, Function(line) line.StartsWith("score") Or line.StartsWith("savefile"))
        form.Close()
    End Sub

    <Fact>
    Public Sub BothBinaryFieldsStoreThePathAndItsCrc()
        Dim form = folder.Start()
        Choose(form, "Race")
        ' The binary fields are on TabPage6.
        form.TabControl1.SelectedTab = form.TabPage6
        Dim nine As String = Rom("nine.bin", "123456789")
        Dim said As List(Of String)
        ' The ROM is held open while it is picked, which shows the CRC can be read alongside
        ' another reader.
        Using Held(nine)
            said = Dialogs.Answer(Sub() DoubleClick(form.binarylabel), Dialogs.Pick(nine))
        End Using
        Assert.Contains("Select a binary", said(0))
        ' CBF43926 is the standard CRC-32 check value of "123456789". The label shows only the
        ' file name, while the database stores the full path.
        Assert.Equal({"nine.bin", "CBF43926"}, {form.binarylabel.Text, form.CRC_Label.Text})
        Assert.Equal(nine & " CBF43926", folder.Sql("SELECT [Binary] || ' ' || CRC FROM games WHERE ID = ?", game))

        ' An empty file gives CRC 00000000. Label13 is a second field that stores the binary and
        ' its CRC the same way.
        Dim empty As String = Rom("empty.bin", "")
        Using Held(empty)
            Dialogs.Answer(Sub() DoubleClick(form.Label13), Dialogs.Pick(empty))
        End Using
        Assert.Equal({"empty.bin", "00000000"}, {form.binarylabel.Text, form.CRC_Label.Text})
        Assert.Equal(empty & " 00000000", folder.Sql("SELECT [Binary] || ' ' || CRC FROM games WHERE ID = ?", game))
        form.Close()
    End Sub

    <Fact>
    Public Sub TheScanGivesGamesTheirBinaryByCrcAndCountsThem()
        Dim chess As Long = folder.AddGame("Chess")
        ' A lowercase stored CRC still matches, so the scan compares CRCs without regard to case.
        folder.Sql("UPDATE games SET CRC = 'cbf43926' WHERE ID = ?", game)
        Dim race As String = Rom("race.bin", "123456789")
        Rom("other.bin", "other")
        ' notes.txt has the same content as race.bin, yet the file count of 2 shows it is not
        ' scanned. The result of 1 is the number of games matched.
        Rom("notes.txt", "123456789")
        Dim form = folder.Start()
        form.FolderBrowserDialog1.SelectedPath = roms
        Dim said As List(Of String)
        Using Held(race)
            said = Dialogs.Answer(AddressOf form.Button4.PerformClick, Dialogs.Click("OK"))
        End Using
        Assert.Contains("Select your ROM directory", said(0))
        Assert.Equal({"1", "2"}, {form.scan_result_label.Text, form.file_count_label.Text})
        Assert.Equal(roms & "\race.bin", folder.Sql("SELECT [Binary] FROM games WHERE ID = ?", game))
        ' Chess has no CRC, so it gets no binary.
        Assert.Equal(DBNull.Value, folder.Sql("SELECT [Binary] FROM games WHERE ID = ?", chess))
        form.Close()
    End Sub

End Class
