' Stand-in for the ADOX COM library (Microsoft ADO Ext. for DDL and Security). Create makes the
' empty database file named by the connection string's Data Source, through the Jet stand-in.
Namespace Global.ADOX

    Public Class Catalog
        Public Sub Create(ByVal ConnectString As String)
            Mono.Data.Sqlite.SqliteConnection.CreateFile(System.Data.OleDb.OleDbConnection.DataSourceOf(ConnectString))
        End Sub
    End Class

    Public Class CatalogClass
        Inherits Catalog
    End Class

End Namespace
