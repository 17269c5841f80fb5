Imports System.Net
Imports Xunit

''' <summary>The jobs of the folder editor, driven over HTTP as a browser does, checked in the database.</summary>
Public Class EditFolderTests
    Implements IClassFixture(Of Site)

    ''' <summary>
    ''' Site is one instance shared by every test of the class, as xUnit gives a class fixture, so
    ''' its database keeps what each test writes and each test makes its own folders. xUnit builds
    ''' the class anew for each test, so each test gets a new Browser.
    ''' </summary>
    Private ReadOnly Site As Site
    Private ReadOnly Browser As Browser

    Public Sub New(Site As Site)
        Me.Site = Site
        Browser = New Browser(Site)
    End Sub

    ''' <summary>
    ''' Returns the new folder's HostID from last_insert_rowid. TreePath defaults to an empty
    ''' string, and only the renaming test gives real paths, because UpdateTreePath reads the
    ''' parent's stored path.
    ''' </summary>
    Private Function NewFolder(Name As String, Optional ParentID As String = Nothing, Optional TreePath As String = "") As String
        Return Site.Sql("INSERT INTO HostFolders (ParentID, HostName, TreePath) VALUES (@p0, @p1, @p2); SELECT last_insert_rowid()", ParentID, Name, TreePath)
    End Function

    ''' <summary>
    ''' Query is appended as it stands, so it must begin with an ampersand, as "&amp;EditGuide=True"
    ''' does.
    ''' </summary>
    Private Sub OpenFromTree(HostID As String, Optional Query As String = "")
        Browser.Open("/hosts/editfolder.aspx?NavigatedFrom=HostsNavTree&HostID=" & HostID & Query)
    End Sub

    <Fact>
    Public Sub OpeningFromTheTreeShowsTheStoredFolder()
        Dim ID As String = NewFolder("Servers")
        ' Guide holds a script element after the paragraph so that the last assertion can check
        ' the script is gone from the editor while the paragraph stays.
        Site.Sql("UPDATE HostFolders SET Description = 'All servers', SiteID = 2, PropagatePermissions = 1, HostsFilter = 1, HostNameMatch = 'srv', TagMatch = 'prod', HostType = 'Linux',
                  OperatingSystem = 'Debian,Ubuntu', DatabaseServerType = 'MySQL,PostgreSQL', Guide = '<p>Read me</p><script>alert(1)</script>' WHERE HostID = @p0", ID)
        OpenFromTree(ID)

        Assert.Matches("<style type=""text/css"">[^<]+</style>", Browser.Html)
        Assert.Equal("Servers", Browser.Value("FolderName"))
        Assert.Equal("All servers", Browser.Value("Description"))
        ' Sites come ordered by name, not by ID, with London selected for SiteID 2, and the list
        ' is rendered disabled.
        Assert.Equal({("Internal", "0", False), ("London", "2", True), ("Sydney", "1", False)}, Browser.Options("Sites"))
        Assert.Contains("<select name=""Sites"" disabled=""disabled""", Browser.Html)
        Assert.Equal({"on"}, Browser.CheckedValues("PropagatePermissions"))
        Assert.Equal({"on"}, Browser.CheckedValues("HostsFilter"))
        Assert.Equal("srv", Browser.Value("HostNameMatch"))
        Assert.Equal("prod", Browser.Value("TagMatch"))
        Assert.Equal("Linux", Browser.Options("HostTypes").Single(Function(HostType) HostType.Selected).Text)
        Assert.Equal({"Debian", "Ubuntu"}, Browser.CheckedValues("OperatingSystems"))
        Assert.Equal({"MySQL", "PostgreSQL"}, Browser.CheckedValues("DatabaseServerType"))
        ' The editor's hidden field holds its content URI-escaped, as the RadEditor stub renders
        ' it, hence the unescaping before comparing.
        Assert.Equal("<p>Read me</p>", Uri.UnescapeDataString(Browser.Value("RadEditor1")))
    End Sub

    <Fact>
    Public Sub OpeningWithoutTheTreeShowsTheFolderSavedLast()
        ' The second open passes no HostID, so this expects the page to remember the folder saved
        ' earlier during the same browser's visit.
        OpenFromTree(NewFolder("Saved last"))
        Browser.Post("SaveButton")
        Browser.Open("/hosts/editfolder.aspx")
        Assert.Equal("Saved last", Browser.Value("FolderName"))
    End Sub

    <Fact>
    Public Sub EditGuideOpensOnTheGuideTab()
        OpenFromTree(NewFolder("Guide"), "&EditGuide=True")
        ' The multipage stub gives each unselected view the style display:none. The guide view
        ' without a style and the details view with one therefore show which tab was chosen.
        Assert.Contains("<div id=""GuidePage"">", Browser.Html)
        Assert.Contains("<div id=""FolderDetailsPage"" style=""display:none;"">", Browser.Html)
    End Sub

    <Fact>
    Public Sub MissingRecordsLandOnTheRecordNotFoundPage()
        ' HostID 999999 is taken to match no folder. The error page shows Session("FunctionCall")
        ' as set before the redirect, naming the page and the failing method.
        OpenFromTree("999999")
        Assert.Equal("/error/recordnotfound.aspx", Browser.Url.AbsolutePath)
        Assert.Contains("Page = /hosts/editfolder.aspx, Method = PopulateFields", Browser.Html)

        Dim ID As String = NewFolder("Empty lists")
        For Each Table In {"HostTypes", "OperatingSystems"}
            ' Each list table is emptied in turn and its rows are kept in Saved. The Finally block
            ' restores the rows and drops Saved even when an assertion fails, because the fixture
            ' database is shared with the other tests. Dropping Saved also lets the next pass
            ' create it again.
            Site.Sql("CREATE TABLE Saved AS SELECT * FROM " & Table & "; DELETE FROM " & Table)
            Try
                OpenFromTree(ID)
                Assert.Equal("/error/recordnotfound.aspx", Browser.Url.AbsolutePath)
                Assert.Contains("Method = Query" & Table, Browser.Html)
            Finally
                Site.Sql("INSERT INTO " & Table & " SELECT * FROM Saved; DROP TABLE Saved")
            End Try
        Next
    End Sub

    <Fact>
    Public Sub TickingHostsFilterEnablesTheCriteria()
        OpenFromTree(NewFolder("Filter"))
        ' Inputs gives the attributes of each input of that name, so a disabled input carries a
        ' disabled key.
        Assert.Contains("disabled", Browser.Inputs("HostNameMatch").Single().Keys)

        Browser.Post("HostsFilter", "HostsFilter", "on")
        Assert.DoesNotContain("disabled", Browser.Inputs("HostNameMatch").Single().Keys)
        Assert.DoesNotContain("disabled", Browser.Inputs("TagMatch").Single().Keys)
        Assert.DoesNotContain("<select name=""HostTypes"" disabled", Browser.Html)
        Assert.All(Browser.Inputs("OperatingSystems").Concat(Browser.Inputs("DatabaseServerType")), Sub(Box) Assert.DoesNotContain("disabled", Box.Keys))

        ' Posting Nothing for HostsFilter withdraws the tick, and the criteria go back to
        ' disabled.
        Browser.Post("HostsFilter", "HostsFilter", Nothing)
        Assert.Contains("disabled", Browser.Inputs("TagMatch").Single().Keys)
        Assert.Contains("<select name=""HostTypes"" disabled", Browser.Html)
    End Sub

    <Fact>
    Public Sub ChoosingAHostTypeListsItsOperatingSystems()
        Dim ID As String = NewFolder("Types")
        ' HostsFilter is set first because a disabled combo's LoadPostData returns at once and
        ' keeps its state, so the host type choice would not take effect.
        Site.Sql("UPDATE HostFolders SET HostsFilter = 1 WHERE HostID = @p0", ID)
        OpenFromTree(ID)

        Browser.Post("HostTypes", "HostTypes", "1")
        Assert.Equal({"Ubuntu", "Windows 11", "Windows Server 2022"}, Browser.Inputs("OperatingSystems").Select(Function(Box) Box("value")))

        ' A name listed for two host types comes once.
        Browser.Post("HostTypes", "HostTypes", "")
        ' QueryOperatingSystems orders by name, so the two Ubuntu rows are adjacent, and the list
        ' is expected to hold Ubuntu only once.
        Assert.Equal({"Debian", "Ubuntu", "Windows 11", "Windows Server 2022"}, Browser.Inputs("OperatingSystems").Select(Function(Box) Box("value")))
    End Sub

    <Fact>
    Public Sub SaveStoresTheFolder()
        Dim ID As String = NewFolder("Save")
        Site.Sql("UPDATE HostFolders SET HostsFilter = 1 WHERE HostID = @p0", ID)
        OpenFromTree(ID)

        ' Choosing host type 2 makes the later save store its text, Linux, not its ID.
        Browser.Post("HostTypes", "HostTypes", "2")
        ' RadEditor1 is posted URI-escaped, as the editor's hidden field sends it, and the
        ' editor's LoadPostData unescapes it.
        Browser.Post("SaveButton", "Description", "Saved folder", "HostNameMatch", "web", "TagMatch", "dmz",
                     "OperatingSystems", "Debian", "OperatingSystems", "Ubuntu", "DatabaseServerType", "Oracle", "DatabaseServerType", "SQL Server",
                     "RadEditor1", Uri.EscapeDataString("<b>How to</b>"))

        Assert.Contains("FolderSaved(" & ID & ", 'True');", Browser.Html)
        ' Ticked boxes are expected to be stored joined by commas in list order, and HostsFilter
        ' as 1.
        Assert.Equal("Saved folder|1|web|dmz|Linux|Debian,Ubuntu|Oracle,SQL Server|<b>How to</b>",
                     Site.Sql("SELECT Description || '|' || HostsFilter || '|' || HostNameMatch || '|' || TagMatch || '|' || HostType || '|' || OperatingSystem || '|' || DatabaseServerType || '|' || Guide FROM HostFolders WHERE HostID = @p0", ID))
    End Sub

    <Fact>
    Public Sub SaveClearsWhatIsUncheckedOrFilteredOff()
        Dim ID As String = NewFolder("Clear")
        Site.Sql("UPDATE HostFolders SET HostsFilter = 1, HostNameMatch = 'web', HostType = 'Linux', OperatingSystem = 'Debian', DatabaseServerType = 'MySQL' WHERE HostID = @p0", ID)
        OpenFromTree(ID)
        ' Posting no OperatingSystems unticks them all, so an empty string is stored, while
        ' DatabaseServerType keeps MySQL.
        Browser.Post("SaveButton", "OperatingSystems", Nothing)
        Assert.Equal("|MySQL", Site.Sql("SELECT OperatingSystem || '|' || DatabaseServerType FROM HostFolders WHERE HostID = @p0", ID))

        OpenFromTree(ID)
        Browser.Post("SaveButton", "HostsFilter", Nothing)
        ' With HostsFilter off, the save also clears the name match, the host type and both lists,
        ' giving 0 followed by four empty fields.
        Assert.Equal("0||||", Site.Sql("SELECT HostsFilter || '|' || HostNameMatch || '|' || HostType || '|' || OperatingSystem || '|' || DatabaseServerType FROM HostFolders WHERE HostID = @p0", ID))
    End Sub

    <Fact>
    Public Sub StoredItemsMissingFromTheListsAreSkipped()
        Dim ID As String = NewFolder("Missing")
        ' Solaris, Informix and SiteID 7 have no list entries. The page is expected to tick only
        ' the listed items and to fall back to the first site, Internal.
        Site.Sql("UPDATE HostFolders SET HostsFilter = 1, OperatingSystem = 'Solaris,Debian', DatabaseServerType = 'MySQL,Informix', SiteID = 7 WHERE HostID = @p0", ID)
        OpenFromTree(ID)
        Assert.Equal({"Debian"}, Browser.CheckedValues("OperatingSystems"))
        Assert.Equal({"MySQL"}, Browser.CheckedValues("DatabaseServerType"))
        Assert.Equal("Internal", Browser.Options("Sites").Single(Function(Site) Site.Selected).Text)
    End Sub

    <Fact>
    Public Sub RenamingMovesTheTreePathsOfNestedFolders()
        Dim Top As String = NewFolder("Top", Nothing, "\Top")
        Dim Middle As String = NewFolder("Middle", Top, "\Top\Middle")
        Dim Leaf As String = NewFolder("Leaf", Middle, "\Top\Middle\Leaf")
        OpenFromTree(Middle)
        ' Renaming Middle rewrites its own TreePath and Leaf's, while Top, above it, keeps \Top.
        Browser.Post("SaveButton", "FolderName", "Centre")
        Assert.Equal("\Top|\Top\Centre|\Top\Centre\Leaf", Site.Sql("SELECT group_concat(TreePath, '|') FROM (SELECT TreePath FROM HostFolders WHERE HostID IN (@p0, @p1, @p2) ORDER BY HostID)", Top, Middle, Leaf))
    End Sub

    <Fact>
    Public Sub TurningPropagationOnCopiesPermissionsToEveryNestedFolder()
        Dim Parent As String = NewFolder("Parent")
        Dim Child As String = NewFolder("Child", Parent)
        Dim Grandchild As String = NewFolder("Grandchild", Child)
        ' Child starts with its own row for carol, so the first assertion also shows that copying
        ' replaces a folder's rows rather than adding to them.
        Site.Sql("INSERT INTO HostFolderPermissions (HostID, UserID, Permissions) VALUES (@p0, 'alice', 'Modify'), (@p1, 'carol', 'Admin')", Parent, Child)
        Dim Permissions = Function() Site.Sql("SELECT group_concat(HostID || ':' || UserID || ':' || Permissions, ' ') FROM (SELECT * FROM HostFolderPermissions WHERE HostID IN (@p0, @p1) ORDER BY HostID, UserID)", Child, Grandchild)

        OpenFromTree(Parent)
        ' Ticking PropagatePermissions on a folder where it was off copies Parent's rows to Child
        ' and also to Grandchild.
        Browser.Post("SaveButton", "PropagatePermissions", "on")
        Assert.Equal(Child & ":alice:Modify " & Grandchild & ":alice:Modify", Permissions())

        ' Left on, nothing is copied.
        Site.Sql("INSERT INTO HostFolderPermissions (HostID, UserID, Permissions) VALUES (@p0, 'dave', 'View')", Parent)
        ' The dave row is added to Parent only, so its absence below shows that the second save,
        ' with the box already on, copied nothing.
        OpenFromTree(Parent)
        Browser.Post("SaveButton")
        Assert.Equal(Child & ":alice:Modify " & Grandchild & ":alice:Modify", Permissions())
    End Sub

    <Fact>
    Public Sub ATimedOutSessionLandsOnTheSessionTimeoutPage()
        ' A cookie for a session the server does not hold makes the first request a new session
        ' that still sends ASP.NET_SessionId, which QuerySessionStatus treats as a timeout.
        Browser.Cookies.Add(New Uri(Site.BaseUrl), New Cookie("ASP.NET_SessionId", "abcdefghijklmnopqrstuvwx"))
        OpenFromTree(NewFolder("Timed out"))
        Assert.Equal("/error/sessiontimeout.aspx", Browser.Url.AbsolutePath)
        Assert.Contains("Page = /hosts/editfolder.aspx, Method = QuerySessionStatus", Browser.Html)
    End Sub
End Class
