Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.IO
''' <summary>
''' Wraps a Jet OLE DB Access database file in single-statement helpers for lookup, counting,
''' update, insert and delete, and also builds a new empty database file and an Excel workbook
''' report. Each data function opens its own connection to the path passed as targetmdb, runs one
''' command, shows any exception in a message box instead of rethrowing, closes the connection, and
''' returns the scalar or affected-row count. SQL text is built by concatenating table and field
''' names with values. Values routed through ValueSql become positional OLE DB parameters, while the
''' rest are spliced in as literal text. Because OLE DB binds parameters by position, the order of
''' ValueSql calls while building a statement must match the order of the ? markers they produce.
''' </summary>
Module DataAccess

    ''' <summary>
    ''' Returns the first column of the first row where field equals value. For example,
    ''' GetValue(db, "Title", "ID", "5", "games", False) runs "Select Title FROM games WHERE ID =
    ''' 5", while str = True sends value as a parameter behind "WHERE ID = ?". A database NULL comes
    ''' back as an empty string, and no matching row gives Nothing from ExecuteScalar. Any exception
    ''' shows its message and also returns Nothing, because sqlret is never assigned.
    ''' </summary>
    Function GetValue(ByVal targetmdb As String, ByVal targetfield As String, ByVal field As String, ByVal value As String, ByVal table As String, ByVal str As Boolean) As Object
        Dim strcon As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" + targetmdb
        Dim strcmd As String
        Dim sqlcmd As OleDb.OleDbCommand
        Dim sqlcon As OleDb.OleDbConnection
        Dim sqlret As Object
        sqlcon = New OleDb.OleDbConnection(strcon)
        sqlcmd = New OleDb.OleDbCommand()
        sqlcmd.Connection = sqlcon
        ' ValueSql must run after the command exists, since with str True it adds the parameter to
        ' sqlcmd.Parameters.
        strcmd = "Select " + targetfield + " FROM " + table + " WHERE " + field + " = " + ValueSql(sqlcmd, value, str)
        sqlcmd.CommandText = strcmd
        Try
            sqlcon.Open()
            sqlret = sqlcmd.ExecuteScalar()
            If sqlret Is DBNull.Value Then
                sqlret = ""
            End If
        Catch excpt As OleDb.OleDbException
            MessageBox.Show(excpt.Message)
        Catch excpt As Exception
            MessageBox.Show(excpt.Message)
        End Try
        ' Close runs outside the Try, so it happens whether or not the query failed; closing a
        ' connection that never opened is permitted.
        sqlcon.Close()
        GetValue = sqlret
    End Function

    ''' <summary>
    ''' Returns the largest ID in the games table, or an empty string when the table has no rows,
    ''' because MAX over no rows yields NULL.
    ''' </summary>
    Function GetLastAuto(ByVal targetmdb As String) As Object
        Dim strcon As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" + targetmdb
        Dim strcmd As String = "SELECT MAX(ID) FROM games"
        Dim sqlcmd As OleDb.OleDbCommand
        Dim sqlcon As New OleDb.OleDbConnection(strcon)
        Dim sqlret As Object
        sqlcmd = New OleDb.OleDbCommand(strcmd, sqlcon)
        Try
            sqlcon.Open()
            sqlret = sqlcmd.ExecuteScalar()
            If sqlret Is DBNull.Value Then
                sqlret = ""
            End If
        Catch oledbexcpt As OleDb.OleDbException
            MessageBox.Show(oledbexcpt.Message)
        Catch excpt As Exception
            MessageBox.Show(excpt.Message)
        End Try
        sqlcon.Close()
        GetLastAuto = sqlret
    End Function

    ''' <summary>
    ''' Counts titles in games_total for one language: vari True counts rows whose variation is 0,
    ''' and vari False counts all other rows. langid is a Long, so its digits are appended directly
    ''' to the SQL text. Errors return Nothing after the message box.
    ''' </summary>
    Function DBCount(ByVal targetmdb As String, ByVal vari As Boolean, ByVal langid As Long) As Object
        Dim strcon As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" + targetmdb
        Dim strcmd As String
        Dim sqlcmd As OleDb.OleDbCommand
        Dim sqlcon As New OleDb.OleDbConnection(strcon)
        Dim sqlret As Object
        If vari = True Then
            strcmd = "SELECT count(title) FROM games_total where variation=0 and Langid =" & langid
        Else
            strcmd = "SELECT count(title) FROM games_total where variation<>0 and langid =" & langid
        End If
        sqlcmd = New OleDb.OleDbCommand(strcmd, sqlcon)
        Try
            sqlcon.Open()
            sqlret = sqlcmd.ExecuteScalar()
            If sqlret Is DBNull.Value Then
                sqlret = ""
            End If
        Catch oledbexcpt As OleDb.OleDbException
            MessageBox.Show(oledbexcpt.Message)
        Catch excpt As Exception
            MessageBox.Show(excpt.Message)
        End Try
        sqlcon.Close()
        DBCount = sqlret
    End Function

    ''' <summary>
    ''' Returns the smallest ID in the languages table, or an empty string if the table is empty.
    ''' </summary>
    Function GetMinLang(ByVal targetmdb As String) As Object
        Dim strcon As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" + targetmdb
        Dim strcmd As String = "SELECT MIN(ID) FROM languages"
        Dim sqlcmd As OleDb.OleDbCommand
        Dim sqlcon As New OleDb.OleDbConnection(strcon)
        Dim sqlret As Object
        sqlcmd = New OleDb.OleDbCommand(strcmd, sqlcon)
        Try
            sqlcon.Open()
            sqlret = sqlcmd.ExecuteScalar()
            If sqlret Is DBNull.Value Then
                sqlret = ""
            End If
        Catch oledbexcpt As OleDb.OleDbException
            MessageBox.Show(oledbexcpt.Message)
        Catch excpt As Exception
            MessageBox.Show(excpt.Message)
        End Try
        sqlcon.Close()
        GetMinLang = sqlret
    End Function

    ''' <summary>
    ''' Sets one field on rows where wherefield equals wherevalue and returns the number of rows
    ''' affected. After an error it returns 0, since sqlret is an Integer that defaults to 0.
    ''' setvalue is always a parameter; str only decides whether wherevalue is a parameter or
    ''' literal SQL text.
    ''' </summary>
    Function UpdateDB(ByVal targetmdb As String, ByVal setfield As String, ByVal setvalue As String, ByVal table As String, ByVal str As Boolean, ByVal wherefield As String, ByVal wherevalue As String) As Object
        Dim strcon As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" + targetmdb
        Dim strcmd As String
        Dim sqlcmd As OleDb.OleDbCommand
        Dim sqlcon As OleDb.OleDbConnection
        Dim sqlret As Integer
        sqlcon = New OleDb.OleDbConnection(strcon)
        sqlcmd = New OleDb.OleDbCommand()
        sqlcmd.Connection = sqlcon
        ' The two ValueSql calls occur left to right, so the SET parameter is added before the
        ' WHERE one, matching the order of the ? markers in the text.
        strcmd = "UPDATE " + table + " SET " + setfield + " = " + ValueSql(sqlcmd, setvalue, True) + " WHERE " + wherefield + "=" + ValueSql(sqlcmd, wherevalue, str)
        sqlcmd.CommandText = strcmd
        Try
            sqlcon.Open()
            sqlret = sqlcmd.ExecuteNonQuery()
        Catch oledbexcpt As OleDb.OleDbException
            MessageBox.Show(oledbexcpt.Message)
        Catch excpt As Exception
            MessageBox.Show(excpt.Message)
        End Try
        sqlcon.Close()
        UpdateDB = sqlret
    End Function

    ''' <summary>
    ''' Same as UpdateDB with a second AND condition. The second where value is always a parameter
    ''' regardless of str, while the first follows str.
    ''' </summary>
    Function UpdateDB2(ByVal targetmdb As String, ByVal setfield As String, ByVal setvalue As String, ByVal table As String, ByVal str As Boolean, ByVal wherefield As String, ByVal wherevalue As String, ByVal wherefield2 As String, ByVal wherevalue2 As String) As Object
        Dim strcon As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" + targetmdb
        Dim strcmd As String
        Dim sqlcmd As OleDb.OleDbCommand
        Dim sqlcon As OleDb.OleDbConnection
        Dim sqlret As Integer
        sqlcon = New OleDb.OleDbConnection(strcon)
        sqlcmd = New OleDb.OleDbCommand()
        sqlcmd.Connection = sqlcon
        strcmd = "UPDATE " + table + " SET " + setfield + " = " + ValueSql(sqlcmd, setvalue, True) + " WHERE " + wherefield + "=" + ValueSql(sqlcmd, wherevalue, str) + " AND " + wherefield2 + "=" + ValueSql(sqlcmd, wherevalue2, True)
        sqlcmd.CommandText = strcmd
        Try
            sqlcon.Open()
            sqlret = sqlcmd.ExecuteNonQuery()
        Catch oledbexcpt As OleDb.OleDbException
            MessageBox.Show(oledbexcpt.Message)
        Catch excpt As Exception
            MessageBox.Show(excpt.Message)
        End Try
        sqlcon.Close()
        UpdateDB2 = sqlret
    End Function

    ''' <summary>
    ''' Like UpdateDB2, but str governs both where values together, so they must be either both
    ''' parameters or both literal SQL text.
    ''' </summary>
    Function UpdateDB3(ByVal targetmdb As String, ByVal setfield As String, ByVal setvalue As String, ByVal table As String, ByVal str As Boolean, ByVal wherefield As String, ByVal wherevalue As String, ByVal wherefield2 As String, ByVal wherevalue2 As String) As Object
        Dim strcon As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" + targetmdb
        Dim strcmd As String
        Dim sqlcmd As OleDb.OleDbCommand
        Dim sqlcon As OleDb.OleDbConnection
        Dim sqlret As Integer
        sqlcon = New OleDb.OleDbConnection(strcon)
        sqlcmd = New OleDb.OleDbCommand()
        sqlcmd.Connection = sqlcon
        strcmd = "UPDATE " + table + " SET " + setfield + " = " + ValueSql(sqlcmd, setvalue, True) + " WHERE " + wherefield + "=" + ValueSql(sqlcmd, wherevalue, str) + " AND " + wherefield2 + "=" + ValueSql(sqlcmd, wherevalue2, str)
        sqlcmd.CommandText = strcmd
        Try
            sqlcon.Open()
            sqlret = sqlcmd.ExecuteNonQuery()
        Catch oledbexcpt As OleDb.OleDbException
            MessageBox.Show(oledbexcpt.Message)
        Catch excpt As Exception
            MessageBox.Show(excpt.Message)
        End Try
        sqlcon.Close()
        UpdateDB3 = sqlret
    End Function

    ''' <summary>
    ''' Inserts three columns. setvalue1 and setvalue2 go into the SQL as literal text and must
    ''' already be valid SQL values, such as numbers or quoted strings, while setvalue3 is always a
    ''' parameter. Returns the number of rows inserted, or 0 after an error.
    ''' </summary>
    Function InsertDB3(ByVal targetmdb As String, ByVal setfield1 As String, ByVal setfield2 As String, ByVal table As String, ByVal str As Boolean, ByVal setfield3 As String, ByVal setvalue1 As String, ByVal setvalue2 As String, ByVal setvalue3 As String) As Object
        Dim strcon As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" + targetmdb
        Dim strcmd As String
        Dim sqlcmd As OleDb.OleDbCommand
        Dim sqlcon As OleDb.OleDbConnection
        Dim sqlret As Integer
        sqlcon = New OleDb.OleDbConnection(strcon)
        sqlcmd = New OleDb.OleDbCommand()
        sqlcmd.Connection = sqlcon
        strcmd = "INSERT INTO " & table & "(" & setfield1 & "," & setfield2 & "," & setfield3 & ") VALUES (" & setvalue1 & ", " & setvalue2 & "," & ValueSql(sqlcmd, setvalue3, True) & ")"
        sqlcmd.CommandText = strcmd
        Try
            sqlcon.Open()
            sqlret = sqlcmd.ExecuteNonQuery()
        Catch oledbexcpt As OleDb.OleDbException
            MessageBox.Show(oledbexcpt.Message)
        Catch excpt As Exception
            MessageBox.Show(excpt.Message)
        End Try
        sqlcon.Close()
        InsertDB3 = sqlret
    End Function

    ''' <summary>
    ''' Two-column insert in which setvalue1 is literal SQL text and setvalue2 is a parameter when
    ''' str is True. For example, values "7" and "Foo" give "... VALUES (7,?)" with Foo bound to the
    ''' marker.
    ''' </summary>
    Function InsertDB(ByVal targetmdb As String, ByVal setfield1 As String, ByVal setfield2 As String, ByVal table As String, ByVal str As Boolean, ByVal setvalue1 As String, ByVal setvalue2 As String) As Object
        Dim strcon As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" + targetmdb
        Dim strcmd As String
        Dim sqlcmd As OleDb.OleDbCommand
        Dim sqlcon As OleDb.OleDbConnection
        Dim sqlret As Integer
        sqlcon = New OleDb.OleDbConnection(strcon)
        sqlcmd = New OleDb.OleDbCommand()
        sqlcmd.Connection = sqlcon
        strcmd = "INSERT INTO " & table & " (" & setfield1 & "," & setfield2 & ") VALUES (" & setvalue1 & "," & ValueSql(sqlcmd, setvalue2, str) & ")"
        sqlcmd.CommandText = strcmd
        Try
            sqlcon.Open()
            sqlret = sqlcmd.ExecuteNonQuery()
        Catch oledbexcpt As OleDb.OleDbException
            MessageBox.Show(oledbexcpt.Message)
        Catch excpt As Exception
            MessageBox.Show(excpt.Message)
        End Try
        sqlcon.Close()
        InsertDB = sqlret
    End Function

    ''' <summary>
    ''' All five values are spliced in as literal SQL text, so text values must arrive already
    ''' wrapped in quotes. With no parameters, the command is built directly from the finished
    ''' strcmd.
    ''' </summary>
    Function InsertDB5(ByVal targetmdb As String, ByVal setfield1 As String, ByVal setfield2 As String, ByVal setfield3 As String, ByVal setfield4 As String, ByVal setfield5 As String, ByVal table As String, ByVal str As Boolean, ByVal setvalue1 As String, ByVal setvalue2 As String, ByVal setvalue3 As String, ByVal setvalue4 As String, ByVal setvalue5 As String) As Object
        Dim strcon As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" + targetmdb
        Dim strcmd As String
        Dim sqlcmd As OleDb.OleDbCommand
        Dim sqlcon As OleDb.OleDbConnection
        Dim sqlret As Integer
        strcmd = "INSERT INTO " & table & " (" & setfield1 & "," & setfield2 & "," & setfield3 & "," & setfield4 & "," & setfield5 & ") VALUES (" & setvalue1 & "," & setvalue2 & "," & setvalue3 & "," & setvalue4 & "," & setvalue5 & ")"
        sqlcon = New OleDb.OleDbConnection(strcon)
        sqlcmd = New OleDb.OleDbCommand(strcmd, sqlcon)
        Try
            sqlcon.Open()
            sqlret = sqlcmd.ExecuteNonQuery()
        Catch oledbexcpt As OleDb.OleDbException
            MessageBox.Show(oledbexcpt.Message)
        Catch excpt As Exception
            MessageBox.Show(excpt.Message)
        End Try
        sqlcon.Close()
        InsertDB5 = sqlret
    End Function

    ''' <summary>
    ''' Deletes rows matching two conditions: wherevalue is literal SQL text, and wherevalue2 is a
    ''' parameter when str is True. Returns the number of rows deleted, or 0 after an error.
    ''' </summary>
    Function DelDB2(ByVal targetmdb As String, ByVal table As String, ByVal str As Boolean, ByVal wherefield As String, ByVal wherevalue As String, ByVal wherefield2 As String, ByVal wherevalue2 As String) As Object
        Dim strcon As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" + targetmdb
        Dim strcmd As String
        Dim sqlcmd As OleDb.OleDbCommand
        Dim sqlcon As OleDb.OleDbConnection
        Dim sqlret As Integer
        sqlcon = New OleDb.OleDbConnection(strcon)
        sqlcmd = New OleDb.OleDbCommand()
        sqlcmd.Connection = sqlcon
        strcmd = "DELETE FROM " + table + " WHERE " + wherefield + " = " & wherevalue & " AND " & wherefield2 & "=" & ValueSql(sqlcmd, wherevalue2, str)
        sqlcmd.CommandText = strcmd
        Try
            sqlcon.Open()
            sqlret = sqlcmd.ExecuteNonQuery()
        Catch oledbexcpt As OleDb.OleDbException
            MessageBox.Show(oledbexcpt.Message)
        Catch excpt As Exception
            MessageBox.Show(excpt.Message)
        End Try
        sqlcon.Close()
        DelDB2 = sqlret
    End Function

    ''' <summary>
    ''' Single-condition delete in which wherevalue is spliced in as literal text. With no
    ''' parameters, the command is created directly from the finished text.
    ''' </summary>
    Function DelDB(ByVal targetmdb As String, ByVal table As String, ByVal str As Boolean, ByVal wherefield As String, ByVal wherevalue As String) As Object
        Dim strcon As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" + targetmdb
        Dim strcmd As String
        Dim sqlcmd As OleDb.OleDbCommand
        Dim sqlcon As OleDb.OleDbConnection
        Dim sqlret As Integer
        strcmd = "DELETE FROM " + table + " WHERE " + wherefield + " = " & wherevalue
        sqlcon = New OleDb.OleDbConnection(strcon)
        sqlcmd = New OleDb.OleDbCommand(strcmd, sqlcon)
        Try
            sqlcon.Open()
            sqlret = sqlcmd.ExecuteNonQuery()
        Catch oledbexcpt As OleDb.OleDbException
            MessageBox.Show(oledbexcpt.Message)
        Catch excpt As Exception
            MessageBox.Show(excpt.Message)
        End Try
        sqlcon.Close()
        DelDB = sqlret
    End Function

    ''' <summary>
    ''' Concatenating the Boolean setvalue turns it into the text True or False, which Jet SQL reads
    ''' as Boolean literals. The where value follows str as in UpdateDB.
    ''' </summary>
    Function UpdateDBBoolean(ByVal targetmdb As String, ByVal setfield As String, ByVal setvalue As Boolean, ByVal table As String, ByVal str As Boolean, ByVal wherefield As String, ByVal wherevalue As String) As Object
        Dim strcon As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" + targetmdb
        Dim strcmd As String
        Dim sqlcmd As OleDb.OleDbCommand
        Dim sqlcon As OleDb.OleDbConnection
        Dim sqlret As Integer
        sqlcon = New OleDb.OleDbConnection(strcon)
        sqlcmd = New OleDb.OleDbCommand()
        sqlcmd.Connection = sqlcon
        strcmd = "UPDATE " + table + " SET " + setfield + " = " & setvalue & " WHERE " + wherefield + "=" + ValueSql(sqlcmd, wherevalue, str)
        sqlcmd.CommandText = strcmd
        Try
            sqlcon.Open()
            sqlret = sqlcmd.ExecuteNonQuery()
        Catch oledbexcpt As OleDb.OleDbException
            MessageBox.Show(oledbexcpt.Message)
        Catch excpt As Exception
            MessageBox.Show(excpt.Message)
        End Try
        sqlcon.Close()
        UpdateDBBoolean = sqlret
    End Function

    ''' <summary>
    ''' With quoted True, adds an unnamed positional parameter holding the value (Nothing becomes an
    ''' empty string) and returns the ? marker to place in the SQL. Otherwise it returns the value
    ''' itself, to be pasted into the SQL text. Calls with quoted True must happen in the same order
    ''' as their markers appear in the statement.
    ''' </summary>
    Private Function ValueSql(ByVal cmd As OleDb.OleDbCommand, ByVal value As String, ByVal quoted As Boolean) As String
        If quoted Then
            cmd.Parameters.AddWithValue("?", If(value, String.Empty))
            Return "?"
        End If
        Return value
    End Function

    ''' <summary>
    ''' Creates a new empty Jet database file named export.tvb under the application base directory
    ''' through the ADOX catalog. Returns True on success and False if the COM call throws a
    ''' COMException; other exception types propagate to the caller.
    ''' </summary>
    Function CreateAccessDatabase() As Boolean

        Dim cat As ADOX.Catalog

        cat = New ADOX.CatalogClass()
        Dim targetmdb As String = System.AppDomain.CurrentDomain.BaseDirectory + "\export.tvb"

        Try
            Dim connStr As String = _
            "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
            targetmdb
            cat.Create(connStr)
            Return True
        Catch ex As System.Runtime.InteropServices.COMException
            Return False
        Finally
            ' Finally clears the catalog reference on both the success and failure paths.
            cat = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds collectorchart.xls in the application base directory with one worksheet per row of
    ''' the manufacturers table. Each sheet lists that manufacturer's games for LangID ordered by
    ''' title, marks owned games, and ends with totals. It takes the database path from
    ''' General.targetmdb rather than a parameter and drives a visible Excel instance through COM.
    ''' </summary>
    Function CreateExcelSheet(ByVal LangID As Long)

        Dim p As FileInfo
        Dim fn As String = AppDomain.CurrentDomain.BaseDirectory & "collectorchart.xls"
        p = New FileInfo(fn)
        ' Any earlier chart is deleted first, so the SaveAs at the end writes a fresh file.
        If p.Exists Then
            p.Delete()
        End If
        Dim manufs(100) As String
        Dim nr As Long = 0
        Dim strcon As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & General.targetmdb
        Dim adoCon As OleDbConnection = New OleDbConnection
        adoCon.ConnectionString = strcon
        Dim adoCmd As OleDbDataAdapter = New OleDbDataAdapter("select * from manufacturers", adoCon)
        Dim adoDs As DataSet = New DataSet
        adoCmd.Fill(adoDs, "manufacturers")
        ' The array is resized to exactly the number of manufacturers, so nr ends equal to the row
        ' count with indexes 0 to nr - 1 filled.
        ReDim manufs(adoDs.Tables("manufacturers").Rows.Count - 1)
        For Each ooRow As DataRow In adoDs.Tables("manufacturers").Rows
            manufs(nr) = ooRow("manufacturer")
            nr = nr + 1
        Next
        Dim ooApp As Excel.Application
        Dim ooBook As Excel.Workbook
        Dim ooSheet As Excel.Worksheet
        Dim ooRng As Excel.Range
        ooApp = New Excel.Application
        ooApp.Visible = True
        ooBook = ooApp.Workbooks.Add
        ' A new workbook starts with Excel's default number of sheets, and sheets are added until
        ' there is at least one per manufacturer. Any extra default sheets stay empty.
        Do While ooBook.Worksheets.Count < nr
            ooBook.Worksheets.Add()
        Loop
        Dim into As Long = 1
        Dim incol As Long = 0
        For i As Long = 0 To nr - 1
            into = 1
            incol = 0
            ooSheet = ooBook.Worksheets(i + 1)
            ooSheet.Name = manufs(i)
            Dim strmanuf As String
            ' The manufacturer name is bound to the positional ? marker; OLE DB matches by
            ' position, so the parameter's name plays no part. LangID is a Long appended as
            ' digits.
            strmanuf = "select * from games_total where manufacturer=? AND [LangID]=" & LangID & " ORDER BY Title"
            adoCmd = New OleDbDataAdapter(strmanuf, adoCon)
            adoCmd.SelectCommand.Parameters.AddWithValue("@manufacturer", manufs(i))
            adoDs = New DataSet
            adoCmd.Fill(adoDs, "games_total")
            ooRng = ooSheet.Range("A1")
            Dim nrr As Integer
            ' On a fresh sheet A1 is empty, so its current region is A1 alone. That gives nrr = 0
            ' and puts the header in row 1.
            nrr = ooRng.CurrentRegion.Rows.Count - 1
            ooRng.Offset(nrr, 0).Font.Bold = True
            ooRng.Offset(nrr, 0).Value = "Product Number"
            ooRng.Offset(nrr, 1).Font.Bold = True
            ooRng.Offset(nrr, 1).Value = "Title"
            ooRng.Offset(nrr, 2).Font.Bold = True
            ooRng.Offset(nrr, 2).Value = "Version"
            ' Data rows start at offset into = 1, which is row 2. Column D gets an X on a black
            ' fill when isincollection is true, and incol counts those rows.
            For Each ooRow As DataRow In adoDs.Tables("games_total").Rows
                ooRng = ooSheet.Range("A1")
                nrr = into
                ' Text format keeps the product number as entered, instead of letting Excel
                ' convert it to a number.
                ooRng.Offset(nrr, 0).NumberFormat = "@"
                ooRng.Offset(nrr, 0).Value = ooRow("InstrNr")
                ooRng.Offset(nrr, 1).Value = ooRow("Title")
                ooRng.Offset(nrr, 2).Value = ooRow("Version")
                If ooRow("isincollection") = True Then
                    ooRng.Offset(nrr, 3).Interior.Color = RGB(0, 0, 0)
                    ooRng.Offset(nrr, 3).Value = "X"
                    incol = incol + 1
                Else
                    ooRng.Offset(nrr, 3).Value = " "
                End If
                into = into + 1
            Next
            ' nrr now holds the offset of the last data row, so the totals land two and three rows
            ' below it. With three games, data fills rows 2 to 4, nrr is 3, and the totals go to
            ' rows 6 and 7 showing into - 1 = 3. With no games, nrr stays 0, so the totals go to
            ' rows 3 and 4 and show 0.
            ooRng.Offset(nrr + 2, 1).Font.Bold = True
            ooRng.Offset(nrr + 2, 1).Value = "Total games:"
            ooRng.Offset(nrr + 2, 2).Font.Bold = True
            ooRng.Offset(nrr + 2, 2).NumberFormat = "@"
            ooRng.Offset(nrr + 2, 2).Value = into - 1
            ooRng.Offset(nrr + 3, 1).Font.Bold = True
            ooRng.Offset(nrr + 3, 1).Value = "In your collection:"
            ooRng.Offset(nrr + 3, 2).Font.Bold = True
            ooRng.Offset(nrr + 3, 2).NumberFormat = "@"
            ooRng.Offset(nrr + 3, 2).Value = incol
            ooSheet.Columns.AutoFit()
        Next
        ' The workbook is saved and closed, and the Excel instance started above is quit, before
        ' the COM references are cleared and the database connection is closed.
        ooBook.SaveAs(fn)
        ooBook.Close()
        ooApp.Quit()
        ooRng = Nothing
        ooSheet = Nothing
        ooBook = Nothing
        ooApp = Nothing
        adoCon.Close()
        adoCon = Nothing
        MsgBox("Collectorchart at " + fn + " created!")

    End Function

End Module
