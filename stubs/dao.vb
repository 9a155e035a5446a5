' Stand-in for DAO's DBEngine (the Jet engine's COM library), of which the program calls only
' CompactDatabase. The databases here are SQLite files, so the compacted copy is written by
' SQLite's VACUUM INTO.

Namespace Global.dao

    Public Class DBEngine

        Public Sub CompactDatabase(ByVal SrcName As String, ByVal DstName As String)
            Using Source As New SqliteConnection("Data Source=" & Replace(SrcName, "\", IO.Path.DirectorySeparatorChar) & ";Version=3;FailIfMissing=True")
                Source.Open()
                Using Command As New SqliteCommand("VACUUM INTO ?", Source)
                    Command.Parameters.Add(New SqliteParameter With {.Value = Replace(DstName, "\", IO.Path.DirectorySeparatorChar)})
                    Command.ExecuteNonQuery()
                End Using
            End Using
        End Sub
    End Class
End Namespace
