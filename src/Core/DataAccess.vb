Imports System.Configuration
Imports System.Data
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Cylaza.Mediware.CAS.Core
    ' Opens the chart database (connection string "ChartDb"); a new, empty file gets the
    ' schema and seed of the "ChartDbSchema" setting first.
    Public Class DataAccess
        ''' <summary>
        ''' Serializes open-and-initialize within this process, so a second caller waits and then
        ''' sees the tables the first one created instead of running the schema script again.
        ''' </summary>
        Private Shared ReadOnly _createLock As New Object

        ''' <summary>
        ''' Replaces the |DataDirectory| token with the AppDomain's DataDirectory value, with
        ''' trailing slashes trimmed and one '/' added. For example, a value 'C:\data\' with
        ''' '|DataDirectory|x.db' gives 'C:\data/x.db'.
        ''' </summary>
        Public Shared Function ExpandDataDirectory(ByVal path As String) As String
            ' ASP.NET points DataDirectory at App_Data; the tests point it at a folder of their own.
            Return path.Replace("|DataDirectory|", CStr(AppDomain.CurrentDomain.GetData("DataDirectory")).TrimEnd("/"c, "\"c) & "/")
        End Function

        ''' <summary>
        ''' Returns an open connection that the caller owns and must dispose.
        ''' </summary>
        Public Shared Function OpenConnection() As SqliteConnection
            Dim con As New SqliteConnection(ExpandDataDirectory(ConfigurationManager.ConnectionStrings("ChartDb").ConnectionString))
            SyncLock _createLock
                con.Open()
                Using cmd As New SqliteCommand("SELECT count(*) FROM sqlite_master", con)
                    ' A count of zero in sqlite_master means the file holds no tables, indexes or
                    ' views, so it is new or empty.
                    If CLng(cmd.ExecuteScalar()) = 0 Then
                        cmd.CommandText = File.ReadAllText(ExpandDataDirectory(ConfigurationManager.AppSettings("ChartDbSchema")))
                        cmd.ExecuteNonQuery()
                    End If
                End Using
            End SyncLock
            Return con
        End Function

        ''' <summary>
        ''' Each call opens its own connection, fills a detached DataTable and closes the
        ''' connection, so the result is still usable after it returns.
        ''' </summary>
        Public Shared Function GetDataTable(ByVal sql As String, ByVal ParamArray nameValues() As Object) As DataTable
            Dim dt As New DataTable
            Using con As SqliteConnection = OpenConnection(), cmd As New SqliteCommand(sql, con)
                AddParameters(cmd, nameValues)
                Using adapter As New SqliteDataAdapter(cmd)
                    adapter.Fill(dt)
                End Using
            End Using
            Return dt
        End Function

        Public Shared Function ExecuteScalar(ByVal sql As String, ByVal ParamArray nameValues() As Object) As Object
            Using con As SqliteConnection = OpenConnection(), cmd As New SqliteCommand(sql, con)
                AddParameters(cmd, nameValues)
                Return cmd.ExecuteScalar()
            End Using
        End Function

        ''' <summary>
        ''' nameValues must alternate name and value, because an odd length reads past the end.
        ''' Parameters are cleared first so one command can be reused for each row. Dates go in as
        ''' sortable 'yyyy-MM-dd HH:mm:ss' text, so BETWEEN in the queries compares them in time
        ''' order. Nothing becomes DBNull.
        ''' </summary>
        Public Shared Sub AddParameters(ByVal cmd As SqliteCommand, ByVal nameValues() As Object)
            cmd.Parameters.Clear()
            For i As Integer = 0 To nameValues.Length - 1 Step 2
                Dim value As Object = nameValues(i + 1)
                If TypeOf value Is Date Then value = CDate(value).ToString("yyyy-MM-dd HH:mm:ss")
                cmd.Parameters.AddWithValue(CStr(nameValues(i)), If(value, DBNull.Value))
            Next
        End Sub
    End Class
End Namespace
