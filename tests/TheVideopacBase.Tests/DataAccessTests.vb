Imports TheVideopacBase

''' <summary>
''' The database layer as the form calls it, on a database made from master.sql.
''' </summary>
Public Class DataAccessTests

    <Fact>
    Public Sub AValueWrittenToGamesTotalIsReadBack()
        Dim folder As New ProgramFolder()
        Dim id As Long = folder.AddGame("Race")
        ' The test expects a count of 2 for one game's row. The check two lines down reads the
        ' games table directly, so the write made through games_total must reach that table.
        Assert.Equal(2, DataAccess.UpdateDB(folder.Database, "UK_Guide", "12.5", "games_total", False, "ID", CStr(id)))
        Assert.Equal("12.5", DataAccess.GetValue(folder.Database, "UK_Guide", "ID", CStr(id), "games_total", False))
        ' The value is read straight from games through SQLite, bypassing DataAccess, so it is
        ' proven stored and not merely echoed back.
        Assert.Equal("12.5", folder.Sql("SELECT UK_Guide FROM games WHERE ID = ?", id))
    End Sub

    <Fact>
    Public Sub AnUpdateByCrcCountsTheGamesRowsAndIgnoresCase()
        Dim folder As New ProgramFolder()
        Dim race As Long = folder.AddGame("Race")
        folder.AddGame("Chess")
        ' The CRC is stored in capitals so that the lowercase lookup below exercises
        ' case-insensitive matching. Chess has no CRC and must stay untouched.
        folder.Sql("UPDATE games SET CRC = 'ABCD0123' WHERE ID = ?", race)
        Dim count As Object = DataAccess.UpdateDB(folder.Database, "[Binary]", "/roms\race.bin", "games_total", True, "[CRC]", "abcd0123")
        Assert.NotEqual(0, count)
        Assert.Equal("/roms\race.bin", folder.Sql("SELECT [Binary] FROM games WHERE ID = ?", race))
        ' A CRC that matches no game gives 0 and writes nothing. The count below confirms that
        ' only Race's Binary is filled.
        Assert.Equal(0, DataAccess.UpdateDB(folder.Database, "[Binary]", "x", "games_total", True, "[CRC]", "FFFFFFFF"))
        Assert.Equal(1L, folder.Sql("SELECT count(*) FROM games WHERE [Binary] IS NOT NULL"))
    End Sub

    <Fact>
    Public Sub PathsAreFoundWithoutRegardToCase()
        Dim folder As New ProgramFolder()
        ' The Type is asked for in lowercase. The harness prefixed every Paths row with the folder
        ' root, so the full O2EM folder path is expected back.
        Assert.Equal(folder.O2EM, DataAccess.GetValue(folder.Database, "Path", "Type", "o2em", "Paths", True))
    End Sub

    <Fact>
    Public Sub AMissingDatabaseFileIsAnErrorAndNotMade()
        Dim missing As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".tvb")
        ' The failure surfaces as a message box, answered with OK, rather than as an exception.
        ' Opening a missing file would make SQLite create it, which the last assertion rules out.
        Dim said = Dialogs.Answer(Sub() DataAccess.GetValue(missing, "Path", "Type", "O2EM", "Paths", True), Dialogs.Click("OK"))
        Assert.Contains("Could not find file", said(0))
        Assert.False(File.Exists(missing))
    End Sub

    <Fact>
    Public Sub Crc32IsTheCrcOfZip()
        Dim hash As Byte() = New fenratia.Security.Cryptography.CRC32().ComputeHash(Text.Encoding.ASCII.GetBytes("123456789"))
        ' CBF43926 is the well-known CRC-32 check value for the ASCII digits 123456789. ToInt32
        ' reads the bytes in machine order, so on a little-endian machine the hash must hold its
        ' lowest byte first.
        Assert.Equal("CBF43926", String.Format("{0:X8}", BitConverter.ToInt32(hash, 0)))
    End Sub

End Class
