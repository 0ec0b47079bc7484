Imports System.Linq
Imports NPOI.HSSF.UserModel
Imports TheVideopacBase

''' <summary>
''' Importing manuals (job 18) and the collector chart (job 19).
''' </summary>
Public Class ImportAndChartTests
    ''' <summary>
    ''' xUnit builds a new instance of the class for each Fact, so every test gets its own fresh
    ''' folder and database.
    ''' </summary>
    Private ReadOnly folder As New ProgramFolder()

    <Fact>
    Public Sub ManualsAreImportedByCrcAndCounted()
        Dim race As Long = folder.AddGame("Race")
        Dim chess As Long = folder.AddGame("Chess")
        folder.AddGame("Golf")
        ' Only Race and Chess get a CRC. Golf keeps none, so no import row can ever match it.
        folder.Sql("UPDATE games SET CRC = 'ABCD0001' WHERE ID = ?", race)
        folder.Sql("UPDATE games SET CRC = 'ABCD0003' WHERE ID = ?", chess)
        Dim source As New ProgramFolder()
        source.Sql("CREATE TABLE import (Id INTEGER PRIMARY KEY, CRC TEXT, Manual TEXT)")
        ' The first row matches Race exactly and the second matches no game. The third matches
        ' Chess only if CRCs are compared without regard to case, so the count of 2 below shows
        ' that unmatched rows are skipped and that case is ignored.
        source.Sql("INSERT INTO import (CRC, Manual) VALUES ('ABCD0001', 'race.pdf'), ('ABCD0002', 'none.pdf'), ('abcd0003', 'chess.pdf')")
        TheVideopacBase.General.targetmdb = folder.Database
        Dim form = folder.Start()

        ' With no import criterion checked, pressing Import only shows this message and asks for
        ' no file.
        Dim said = Dialogs.Answer(Sub() Press(form.ImportButton), Dialogs.Click("OK"))
        Assert.Equal({"Please select a import criteria"}, said)

        form.ManualImport_Check.Checked = True
        ' The dialogs are answered in order: first the source database is picked, then the message
        ' is confirmed. said(1) is therefore the text of the second dialog.
        said = Dialogs.Answer(Sub() Press(form.ImportButton), Dialogs.Pick(source.Database), Dialogs.Click("OK"))
        Assert.Equal("Games updated: 2", said(1))
        ' Ordering by ID lists the manuals in game order, so this shows each manual went to the
        ' right row and Golf stayed null.
        Assert.Equal("race.pdf chess.pdf", folder.Sql("SELECT group_concat(Manual, ' ') FROM (SELECT Manual FROM games WHERE Manual IS NOT NULL ORDER BY ID)"))
        form.Close()
    End Sub

    <Fact>
    Public Sub TheChartHasASheetPerManufacturerWithTheCollectionMarkedAndCounted()
        Dim race As Long = folder.AddGame("Race", manufacturer:=1)
        folder.AddGame("Chess", manufacturer:=1)
        folder.AddGame("Golf", manufacturer:=3)
        ' Only Race is in the collection and has a product number, so its row carries "07" and an
        ' X while Chess's row stays empty.
        folder.Sql("UPDATE games SET InstrNr = '07', IsInCollection = 1 WHERE ID = ?", race)
        Dim form = folder.Start()
        ' Language 2 gives the chart titles the "DE " prefix seen in the asserts.
        form.LangCombo.SelectedValue = 2L
        Dim said = Dialogs.Answer(Sub() Press(form.XLS_Button), Dialogs.Click("OK"))
        ' The chart is written into the test run's base directory, and the message reports that
        ' full path.
        Dim chart As String = AppDomain.CurrentDomain.BaseDirectory & "collectorchart.xls"
        Assert.Equal("Collectorchart at " & chart & " created!", said(0))

        Dim book As HSSFWorkbook
        Using file As New FileStream(chart, FileMode.Open)
            book = New HSSFWorkbook(file)
        End Using
        ' There is one sheet per manufacturer, Magnavox included even though it has no games.
        Assert.Equal({"Philips", "Magnavox", "Parker"}, Enumerable.Range(0, book.NumberOfSheets).Select(Function(i) book.GetSheetName(i)))
        Dim cell As Func(Of String, Integer, Integer, String) = Function(sheet, row, column) book.GetSheet(sheet).GetRow(row).GetCell(column).ToString()
        Assert.Equal({"Product Number", "Title", "Version"}, {cell("Philips", 0, 0), cell("Philips", 0, 1), cell("Philips", 0, 2)})
        ' Rows follow title order, so Chess is row 1 and Race is row 2. A game outside the
        ' collection holds a single space in column 3.
        Assert.Equal({"", "DE Chess", "European", " "}, {cell("Philips", 1, 0), cell("Philips", 1, 1), cell("Philips", 1, 2), cell("Philips", 1, 3)})
        Assert.Equal({"07", "DE Race", "X"}, {cell("Philips", 2, 0), cell("Philips", 2, 1), cell("Philips", 2, 3)})
        ' The totals sit two rows below the last game. Philips has 2 games, so its totals are in
        ' rows 4 and 5. Magnavox has none, so its total is in row 2. Parker has one game, so its
        ' totals are in rows 3 and 4.
        Assert.Equal({"Total games:", "2", "In your collection:", "1"}, {cell("Philips", 4, 1), cell("Philips", 4, 2), cell("Philips", 5, 1), cell("Philips", 5, 2)})
        Assert.Equal({"Total games:", "0"}, {cell("Magnavox", 2, 1), cell("Magnavox", 2, 2)})
        Assert.Equal({"DE Golf", "1", "0"}, {cell("Parker", 1, 1), cell("Parker", 3, 2), cell("Parker", 4, 2)})
        form.Close()
    End Sub

End Class
