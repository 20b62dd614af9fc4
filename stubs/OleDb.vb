' Small replacement for the Jet OLE DB provider: Mono's System.Data.OleDb is not implemented.
' The local database examc.dat is an SQLite file here; these classes hand on to Mono.Data.Sqlite
' with only the members the program calls. "?" marks bind by position, in the order the values
' are added.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Public Property ConnectionString As String = ""
        Friend Sqlite As SqliteConnection

        ''' <summary>Opens the file named by Data Source; like Jet, a missing file fails.</summary>
        Public Sub Open()
            Dim fileName As String = ""
            For Each part As String In ConnectionString.Split(";"c)
                Dim pair() As String = part.Split(New Char() {"="c}, 2)
                If pair.Length = 2 AndAlso pair(0).Trim().ToLowerInvariant() = "data source" Then fileName = pair(1).Trim()
            Next
            fileName = fileName.Replace("\"c, IO.Path.DirectorySeparatorChar)
            If Not IO.File.Exists(fileName) Then Throw New IO.FileNotFoundException("找不到文件“" & fileName & "”。", fileName)
            Sqlite = New SqliteConnection("Data Source=" & fileName)
            Sqlite.Open()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of Object)

        ''' <summary>The name is not used: the value binds to the next "?" mark.</summary>
        Public Function AddWithValue(parameterName As String, value As Object) As Object
            Add(value)
            Return value
        End Function
    End Class

    Public Class OleDbCommand
        Public Property Connection As OleDbConnection
        Public Property CommandText As String = ""
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        ''' <summary>A fresh SqliteCommand each time, holding the values of Parameters by position.</summary>
        Friend Function CreateSqliteCommand() As SqliteCommand
            If Connection Is Nothing OrElse Connection.Sqlite Is Nothing Then Throw New InvalidOperationException("ExecuteNonQuery: 连接尚未打开。")
            Dim command As SqliteCommand = Connection.Sqlite.CreateCommand()
            command.CommandText = CommandText
            For Each value As Object In Parameters
                command.Parameters.Add(New SqliteParameter() With {.Value = If(value, DBNull.Value)})
            Next
            Return command
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using command As SqliteCommand = CreateSqliteCommand()
                Return command.ExecuteNonQuery()
            End Using
        End Function
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand

        Public Function Fill(dataTable As DataTable) As Integer
            Using command As SqliteCommand = SelectCommand.CreateSqliteCommand()
                Using adapter As New SqliteDataAdapter(command)
                    Return adapter.Fill(dataTable)
                End Using
            End Using
        End Function
    End Class
End Namespace
