Imports Mono.Data.Sqlite

''' <summary>Reads the run folder's databases directly, to check what a part wrote there.</summary>
Public Module Database
    Public Const Northwind As String = "C:/Program Files/Microsoft Office/Office10/Samples/Northwind.mdb"

    ''' <summary>The first value that the SQL returns, with its ? marks taking the values given.</summary>
    Public Function Scalar(ByVal file As String, ByVal sql As String, ByVal ParamArray values As Object()) As Object
        Using connection As New SqliteConnection("Data Source=" & file)
            connection.Open()
            Dim command As SqliteCommand = connection.CreateCommand()
            command.CommandText = sql
            For Each value As Object In values
                command.Parameters.Add(New SqliteParameter() With {.Value = value})
            Next
            Return command.ExecuteScalar()
        End Using
    End Function

    ''' <summary>How many more handles this process holds open on the file after work than before it.</summary>
    Public Function HandlesLeftOpen(ByVal file As String, ByVal work As Action) As Integer
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Dim before As Integer = OpenHandles(file)
        work()
        Return OpenHandles(file) - before
    End Function

    Private Function OpenHandles(ByVal file As String) As Integer
        Dim count As Integer
        For Each handle As String In IO.Directory.GetFiles("/proc/self/fd")
            Dim link As New Mono.Unix.UnixSymbolicLinkInfo(handle)
            If link.Exists AndAlso link.ContentsPath = IO.Path.GetFullPath(file) Then count += 1
        Next
        Return count
    End Function
End Module
