' Stand-in for the Jet 4.0 OLE DB provider (System.Data.OleDb), which Mono does not implement.
' Only the members the program calls are here. The file named by "Data Source=" is an SQLite
' file, and the work is handed to SQLite through Mono.Data.Sqlite. A reader takes all its rows
' when it is opened, so any number of readers may stay open on a connection while it writes, as
' they could under Jet; the WAL journal lets two connections on one file read and write.

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend Sqlite As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim Part As String, FileName As String = ""
            For Each Part In Split(connectionString, ";")
                If LCase(Trim(Split(Part, "=")(0))) = "data source" Then FileName = Trim(Mid(Part, InStr(Part, "=") + 1))
            Next
            Sqlite = New SqliteConnection("Data Source=" & Replace(FileName, "\", IO.Path.DirectorySeparatorChar) & ";Version=3;FailIfMissing=True;Journal Mode=Wal")
        End Sub

        Public Sub Open()
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend Values As New List(Of Object)

        ' The name is not used: Jet binds the ? markers in the order the values were added.
        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As Object
            Values.Add(value)
            Return value
        End Function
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

        Friend Function SqliteCommand() As SqliteCommand
            Dim Command As New SqliteCommand(CommandText, Connection.Sqlite)
            For Each Value As Object In Parameters.Values
                Command.Parameters.Add(New SqliteParameter With {.Value = If(Value Is Nothing, DBNull.Value, Value)})
            Next
            Return Command
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using Command As SqliteCommand = SqliteCommand()
                Return Command.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Dim Rows As New DataTable
            Using Command As SqliteCommand = SqliteCommand(), Reader As SqliteDataReader = Command.ExecuteReader()
                For i As Integer = 0 To Reader.FieldCount - 1
                    Rows.Columns.Add(Reader.GetName(i), GetType(Object))
                Next
                Do While Reader.Read()
                    Dim Values(Reader.FieldCount - 1) As Object
                    Reader.GetValues(Values)
                    Rows.Rows.Add(Values)
                Loop
            End Using
            Return New OleDbDataReader(Rows)
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly Rows As DataTable
        Private Position As Integer = -1

        Friend Sub New(ByVal table As DataTable)
            Rows = table
        End Sub

        Public Function Read() As Boolean
            Position += 1
            Return Position < Rows.Rows.Count
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return Rows.Rows(Position)(name)
            End Get
        End Property

        Public Sub Close()
            Position = Rows.Rows.Count
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Public ReadOnly Property SelectCommand As OleDbCommand

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Using Command As SqliteCommand = SelectCommand.SqliteCommand(), Adapter As New SqliteDataAdapter(Command)
                Return Adapter.Fill(dataSet, srcTable)
            End Using
        End Function

        Public Sub Dispose()
        End Sub
    End Class
End Namespace
