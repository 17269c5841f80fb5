Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports Microsoft.Data.Sqlite

''' <summary>
''' The site, served by the start script from a copy of the built src/ with its own fresh database
''' on a free port, with the lists that every test uses.
''' </summary>
Public Class Site
    Implements IDisposable

    ''' <summary>
    ''' Each Site gets its own temporary folder, so separate instances share no files or database,
    ''' and Dispose deletes the folder.
    ''' </summary>
    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "editfolder-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly BaseUrl As String
    Private ReadOnly Server As Process

    Public Sub New()
        Dim Repository As New DirectoryInfo(AppContext.BaseDirectory)
        ' Walks up from the test binaries' folder to the first ancestor holding start.sh; if none
        ' has it, Parent becomes Nothing and reading FullName throws.
        Do Until File.Exists(Path.Combine(Repository.FullName, "start.sh"))
            Repository = Repository.Parent
        Loop
        Dim Source As String = Path.Combine(Repository.FullName, "src")
        For Each SourceFile In Directory.EnumerateFiles(Source, "*", SearchOption.AllDirectories)
            Dim Relative As String = Path.GetRelativePath(Source, SourceFile)
            ' Skips every relative path starting with "obj", which also covers any top-level name
            ' beginning with those letters, and every App.db, so the copy brings along no database
            ' file.
            If Relative.StartsWith("obj") OrElse Relative.EndsWith("App.db") Then Continue For
            Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(Root, Relative)))
            File.Copy(SourceFile, Path.Combine(Root, Relative))
        Next

        ' Binding to port 0 makes the OS pick a free port, and stopping the listener at once
        ' leaves that port for the server to bind.
        Dim Listener As New TcpListener(IPAddress.Loopback, 0)
        Listener.Start()
        Dim Port As Integer = CType(Listener.LocalEndpoint, IPEndPoint).Port
        Listener.Stop()
        BaseUrl = "http://127.0.0.1:" & Port
        ' start.sh runs under bash and gets two arguments: the copy's folder and the port.
        Server = Process.Start("bash", {Path.Combine(Repository.FullName, "start.sh"), Root, Port.ToString()})

        Using Client As New HttpClient()
            ' Polls for up to 120 × 500 ms, about a minute. A refused connection surfaces from
            ' .Result as an AggregateException and is swallowed. If the site never answers, the
            ' loop just ends and the constructor carries on.
            For Attempt = 1 To 120
                Try
                    If Client.GetAsync(BaseUrl & "/App_Themes/stylesheet-8000.css").Result.IsSuccessStatusCode Then Exit For
                Catch ex As AggregateException
                End Try
                Threading.Thread.Sleep(500)
            Next
        End Using

        ' The seed rows are written only after the wait loop. 'Ubuntu' is listed under both host
        ' types, so one system name can belong to two types.
        Sql("INSERT INTO SiteLocations (SiteID, SiteLocation) VALUES (1, 'Sydney'), (2, 'London');
             INSERT INTO HostTypes (HostTypeID, HostType) VALUES (1, 'Windows'), (2, 'Linux');
             INSERT INTO OperatingSystems (HostTypeID, OperatingSystem) VALUES (1, 'Windows 11'), (1, 'Windows Server 2022'), (2, 'Debian'), (2, 'Ubuntu'), (1, 'Ubuntu')")
    End Sub

    ''' <summary>Runs Query against the site's database with Values as @p0, @p1 ... and returns the first value.</summary>
    Public Function Sql(Query As String, ParamArray Values() As Object) As String
        ' With pooling off, no pooled connection keeps the database file open after the Using
        ' block, which lets Dispose delete the folder.
        Using Connection As New SqliteConnection("Data Source=" & Path.Combine(Root, "App_Data", "App.db") & ";Pooling=False")
            Connection.Open()
            Dim Command As SqliteCommand = Connection.CreateCommand()
            Command.CommandText = Query
            For i = 0 To Values.Length - 1
                ' Parameters are numbered by position, so Values(0) binds to @p0. Nothing is sent
                ' as DBNull, which binds as SQL NULL.
                Command.Parameters.AddWithValue("@p" & i, If(Values(i), DBNull.Value))
            Next
            ' ExecuteScalar yields the first column of the first row, or Nothing when there are no
            ' rows. Convert.ToString turns both Nothing and DBNull into "".
            Return Convert.ToString(Command.ExecuteScalar())
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Kill(True) ends the whole process tree, not just bash. Waiting for exit lets the server
        ' release its files before the folder is deleted.
        Server.Kill(True)
        Server.WaitForExit()
        Directory.Delete(Root, True)
    End Sub
End Class

''' <summary>
''' Drives the page as a browser does: keeps cookies and follows redirects, and posts back every
''' enabled field of the form with the hidden fields and __EVENTTARGET.
''' </summary>
Public Class Browser
    Public ReadOnly Cookies As New CookieContainer
    Private ReadOnly Client As HttpClient
    Public Url As Uri
    Public Html As String

    Public Sub New(Site As Site)
        ' The handler shares Cookies, so session cookies carry across calls, and it follows
        ' redirects by default.
        Client = New HttpClient(New HttpClientHandler With {.CookieContainer = Cookies}) With {.BaseAddress = New Uri(Site.BaseUrl)}
    End Sub

    Public Sub Open(PathAndQuery As String)
        Receive(Client.GetAsync(PathAndQuery).Result)
    End Sub

    ''' <summary>Posts the form with __EVENTTARGET Target. Changes are name, value pairs; each name
    ''' named there takes only the values given (Nothing for none).</summary>
    Public Sub Post(Target As String, ParamArray Changes() As String)
        ' Even indices are names. For example, Post("Save", "Name", "x", "Tags", Nothing) removes
        ' every posted Name and Tags field, adds Name=x, and sends no Tags. An odd-length Changes
        ' throws at Changes(i + 1).
        Dim Names = Changes.Where(Function(Change, i) i Mod 2 = 0).ToList()
        Dim Fields = FormFields()
        Fields.RemoveAll(Function(Field) Field.Key = "__EVENTTARGET" OrElse Names.Contains(Field.Key))
        Fields.Add(New KeyValuePair(Of String, String)("__EVENTTARGET", Target))
        For i = 0 To Changes.Length - 1 Step 2
            If Changes(i + 1) IsNot Nothing Then Fields.Add(New KeyValuePair(Of String, String)(Changes(i), Changes(i + 1)))
        Next
        ' The action is HTML-decoded because entities such as &amp; appear in attributes, then
        ' resolved against Url. With no matching form it is "", which posts to Url itself.
        Dim Action As String = WebUtility.HtmlDecode(Regex.Match(Html, "<form method=""post"" action=""([^""]*)""").Groups(1).Value)
        Receive(Client.PostAsync(New Uri(Url, Action), New FormUrlEncodedContent(Fields)).Result)
    End Sub

    Private Sub Receive(Response As HttpResponseMessage)
        ' RequestUri here is the address after any redirects, so later relative actions resolve
        ' against the page actually shown.
        Url = Response.RequestMessage.RequestUri
        Html = Response.Content.ReadAsStringAsync().Result
    End Sub

    ''' <summary>The attributes of each input named Name.</summary>
    Public Function Inputs(Name As String) As List(Of Dictionary(Of String, String))
        Return AllInputs().Where(Function(Input) Input.GetValueOrDefault("name") = Name).ToList()
    End Function

    Public Function Value(Name As String) As String
        ' Single throws unless exactly one input has this name. A missing value attribute reads as
        ' "".
        Return Inputs(Name).Single().GetValueOrDefault("value", "")
    End Function

    Public Function CheckedValues(Name As String) As String()
        ' A checked box with no value attribute counts as "on".
        Return Inputs(Name).Where(Function(Input) Input.ContainsKey("checked")).Select(Function(Input) Input.GetValueOrDefault("value", "on")).ToArray()
    End Function

    ''' <summary>The text, value and selection of each option of the select named Name.</summary>
    Public Function Options(Name As String) As List(Of (Text As String, Value As String, Selected As Boolean))
        ' Name goes into the pattern unescaped. The body runs lazily to the first </select>, and a
        ' missing select gives "" and so an empty list.
        Dim Body As String = Regex.Match(Html, "<select name=""" & Name & """[^>]*>(.*?)</select>", RegexOptions.Singleline).Groups(1).Value
        Return Regex.Matches(Body, "<option( selected=""selected"")? value=""([^""]*)"">(.*?)</option>", RegexOptions.Singleline).
            Select(Function(Match) (WebUtility.HtmlDecode(Match.Groups(3).Value.Trim()), WebUtility.HtmlDecode(Match.Groups(2).Value), Match.Groups(1).Success)).ToList()
    End Function

    Private Function AllInputs() As List(Of Dictionary(Of String, String))
        ' Only quoted name="value" pairs are read, so a bare checked or disabled counts only when
        ' written with a value. A repeated attribute makes ToDictionary throw.
        Return Regex.Matches(Html, "<input ([^>]*)>").Select(Function(Input) Regex.Matches(Input.Groups(1).Value, "([\w-]+)=""([^""]*)""").
            ToDictionary(Function(Attribute) Attribute.Groups(1).Value, Function(Attribute) WebUtility.HtmlDecode(Attribute.Groups(2).Value))).ToList()
    End Function

    Private Function FormFields() As List(Of KeyValuePair(Of String, String))
        Dim Fields As New List(Of KeyValuePair(Of String, String))
        For Each Attributes In AllInputs()
            If Not Attributes.ContainsKey("name") OrElse Attributes.ContainsKey("disabled") Then Continue For
            ' A named input without a type attribute throws here. Unchecked boxes are left out, as
            ' a browser leaves them out.
            If Attributes("type") = "checkbox" AndAlso Not Attributes.ContainsKey("checked") Then Continue For
            Fields.Add(New KeyValuePair(Of String, String)(Attributes("name"), Attributes.GetValueOrDefault("value", "on")))
        Next
        ' The lookahead drops a select only when disabled comes straight after its name. Only
        ' names made of word characters match.
        For Each SelectList As Match In Regex.Matches(Html, "<select name=""(\w+)""(?! disabled)")
            Dim Choices = Options(SelectList.Groups(1).Value)
            ' Sends the selected option, or else the first. First throws on a select with no
            ' options.
            Fields.Add(New KeyValuePair(Of String, String)(SelectList.Groups(1).Value, Choices.FirstOrDefault(Function(Choice) Choice.Selected, Choices.First()).Value))
        Next
        Return Fields
    End Function
End Class
