' Stand-in for the Jet OLE DB provider (System.Data.OleDb), which Mono does not have. Only the
' members that src/ calls, handed on to SQLite through Mono.Data.Sqlite: the Data Source of the
' Jet connection string names the database file, "?" parameters bind in order, and
' ExecuteNonQuery counts the rows that triggers change too, as Jet counts the rows of a query.
Imports System.Collections.ObjectModel
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbException
        Inherits DbException

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    ''' <summary>
    ''' A value for a "?" of the command; as with Jet, its name does not count.
    ''' </summary>
    Public Class OleDbParameter
        Public Property Value As Object

        Public Sub New(ByVal name As String, ByVal value As Object)
            Me.Value = value
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Inherits Collection(Of OleDbParameter)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim parameter As New OleDbParameter(parameterName, value)
            Add(parameter)
            Return parameter
        End Function
    End Class

    Public Class OleDbConnection
        Public Property ConnectionString As String
        Private sqlite As SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ''' <summary>
        ''' The file that a Jet connection string names; its backslashes become the platform's
        ''' separator.
        ''' </summary>
        Friend Shared Function DataSourceOf(ByVal connectionString As String) As String
            Dim builder As New DbConnectionStringBuilder()
            builder.ConnectionString = connectionString
            Return CStr(builder("Data Source")).Replace("\"c, IO.Path.DirectorySeparatorChar)
        End Function

        ''' <summary>
        ''' The SQLite connection behind this one. As with Jet, a missing database file is an error.
        ''' </summary>
        Friend Function Inner() As SqliteConnection
            If sqlite Is Nothing Then
                Dim file As String = DataSourceOf(ConnectionString)
                If Not IO.File.Exists(file) Then
                    Throw New OleDbException("Could not find file '" & file & "'.")
                End If
                sqlite = New SqliteConnection("Data Source=" & file)
            End If
            Return sqlite
        End Function

        Public Sub Open()
            Inner().Open()
        End Sub

        Public Sub Close()
            If sqlite IsNot Nothing Then sqlite.Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        ''' <summary>
        ''' The SQLite command for this text, with the parameters' values bound to the "?" in order;
        ''' their names do not count, as with Jet.
        ''' </summary>
        Friend Function Inner() As SqliteCommand
            Dim command As New SqliteCommand(CommandText, Connection.Inner())
            For Each parameter As OleDbParameter In Parameters
                command.Parameters.Add(New SqliteParameter() With {.Value = parameter.Value})
            Next
            Return command
        End Function

        Public Function ExecuteScalar() As Object
            Using command As SqliteCommand = Inner()
                Return command.ExecuteScalar()
            End Using
        End Function

        ''' <summary>
        ''' The rows changed, those that a view's trigger changes included: SQLite's changes()
        ''' leaves them out, its total_changes() counts them.
        ''' </summary>
        Public Function ExecuteNonQuery() As Integer
            Dim before As Long = TotalChanges()
            Using command As SqliteCommand = Inner()
                command.ExecuteNonQuery()
            End Using
            Return CInt(TotalChanges() - before)
        End Function

        Private Function TotalChanges() As Long
            Using command As New SqliteCommand("SELECT total_changes()", Connection.Inner())
                Return CLng(command.ExecuteScalar())
            End Using
        End Function
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Using command As SqliteCommand = SelectCommand.Inner(), adapter As New SqliteDataAdapter(command)
                Return adapter.Fill(dataSet, srcTable)
            End Using
        End Function

        Public Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType, ByVal srcTable As String) As DataTable()
            Using command As SqliteCommand = SelectCommand.Inner(), adapter As New SqliteDataAdapter(command)
                Return adapter.FillSchema(dataSet, schemaType, srcTable)
            End Using
        End Function
    End Class

End Namespace
