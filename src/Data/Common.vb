Imports System.Configuration
Imports System.Web
Imports Mono.Data.Sqlite

Namespace Passwordstate

    Public Class Common

        ''' <summary>
        ''' A browser that sends a session cookie for a session the server no longer holds has timed
        ''' out: it is sent to the session-timeout page.
        ''' </summary>
        Public Shared Sub QuerySessionStatus(PageName As String)
            Dim Context As HttpContext = HttpContext.Current
            Dim Cookies As String = Context.Request.Headers("Cookie")
            If Context.Session.IsNewSession AndAlso Cookies IsNot Nothing AndAlso Cookies.Contains("ASP.NET_SessionId=") Then
                Context.Session("FunctionCall") = "Page = " & PageName & ", Method = QuerySessionStatus"
                Context.Response.Redirect("/error/sessiontimeout.aspx")
            End If
        End Sub

        ''' <summary>The styling set in the CSSStyling app setting, as a style element.</summary>
        Public Shared Function ReturnCSSStyling() As String
            Return "<style type=""text/css"">" & ConfigurationManager.AppSettings("CSSStyling") & "</style>"
        End Function

        ''' <summary>Runs Sql with Values bound to @p0, @p1 ... and returns its rows.</summary>
        Friend Shared Function Query(Sql As String, ParamArray Values() As Object) As DataTable
            Using Connection As SqliteConnection = Open(), Command As SqliteCommand = Prepare(Connection, Sql, Values)
                Dim Table As New DataTable
                Table.Load(Command.ExecuteReader())
                Return Table
            End Using
        End Function

        Friend Shared Sub Execute(Sql As String, ParamArray Values() As Object)
            Using Connection As SqliteConnection = Open(), Command As SqliteCommand = Prepare(Connection, Sql, Values)
                Command.ExecuteNonQuery()
            End Using
        End Sub

        ''' <summary>Rows of Sql whose Column contains any of Terms ("" matches all), ordered by Column.</summary>
        Friend Shared Function QueryContainingAny(Sql As String, Column As String, Terms() As String) As DataTable
            Dim Conditions As New List(Of String)
            For i = 0 To Terms.Length - 1
                Conditions.Add("instr(" & Column & ", @p" & i & ") > 0")
            Next
            Return Query(Sql & " WHERE " & String.Join(" OR ", Conditions) & " ORDER BY " & Column, Terms)
        End Function

        Private Shared Function Open() As SqliteConnection
            Dim Connection As New SqliteConnection(ConfigurationManager.ConnectionStrings("App").ConnectionString)
            Connection.Open()
            Return Connection
        End Function

        Private Shared Function Prepare(Connection As SqliteConnection, Sql As String, Values() As Object) As SqliteCommand
            Dim Command As New SqliteCommand(Sql, Connection)
            For i = 0 To Values.Length - 1
                Command.Parameters.AddWithValue("@p" & i, Values(i))
            Next
            Return Command
        End Function

    End Class

End Namespace
