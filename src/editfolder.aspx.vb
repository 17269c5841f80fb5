' Edits one host folder's properties in a popup page. On the first request it settles which folder
' is being edited (from the query string or the session) and stores that ID in
' Session("FolderHostID"). It then fills the site, host type and operating system lists before
' loading the stored folder row into the fields, because loading selects and checks list items by
' value. Postbacks then toggle the filter controls or reload the operating systems for a chosen
' host type. Saving joins the checked items into comma-separated strings and passes every field to
' Passwordstate.Host.UpdateHostFolder, then calls a startup script that closes the window.
Imports System.Reflection
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Telerik.Web.UI
Imports System.Data
Imports Ganss.XSS

Partial Class hosts_editfolder
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Data loads only on the first request, so the save and checkbox handlers work on the
        ' values the user posted rather than on reloaded ones.
        If Not Page.IsPostBack Then
            Passwordstate.Common.QuerySessionStatus(Page.Request.Url.AbsolutePath)
            litHead.Text = Environment.NewLine & Passwordstate.Common.ReturnCSSStyling()

            ' Coming from the nav tree, the query-string HostID wins; otherwise the HostID already
            ' in session is used. Every later method reads the folder ID from FolderHostID.
            If Request.QueryString("NavigatedFrom") = "HostsNavTree" Then
                Session("FolderHostID") = Request.QueryString("HostID")
            Else
                Session("FolderHostID") = Session("HostID")
            End If

            ' The operating system list is loaded without a host type filter so that every stored
            ' operating system can be found and checked by PopulateFields.
            QuerySites()
            QueryHostTypes()
            QueryOperatingSystems("")
            PopulateFields()

            ' site location cannot be changed once it has already been used for a site, so disabling the fields here
            Sites.Enabled = False
            Sites.ToolTip = "You cannot change the Site Location once it has already been set."

            ' The tab and its page view are selected together so the tab strip and the multipage
            ' stay in step.
            If Request.QueryString("EditGuide") = "True" Then
                RadTabStrip1.FindTabByText("Guide").Selected = True
                RadMultiPage1.FindPageViewByID("GuidePage").Selected = True
            End If

            If Session("PassiveNode") = True Then ' disabling save function just in case user gains access to save button
                ' The button is disabled on the server and its client click is cleared, so it
                ' neither posts back nor runs its script.
                SaveButton.Enabled = False
                SaveButton.OnClientClick = Nothing
                SaveButton.CssClass = "stLink2_Disabled"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reads the folder row for FolderHostID into the controls. If there are no rows, it records
    ''' the page and method in Session("FunctionCall") and redirects without ending the response, so
    ''' DataTable.Dispose still runs.
    ''' </summary>
    Sub PopulateFields()

        Dim StoredOperatingSystems() As String
        Dim StoredDatabaseServerTypes() As String

        Dim DataTable As DataTable
        DataTable = Passwordstate.Host.QueryHostFolderProperties(Session("FolderHostID"))

        If DataTable.Rows.Count = 0 Then
            HttpContext.Current.Session("FunctionCall") = "Page = " & Page.Request.Url.AbsolutePath & ", Method = " & MethodBase.GetCurrentMethod().Name
            Response.Redirect("/error/recordnotfound.aspx", False)
        Else
            ' If more than one row comes back, each one overwrites the fields, so the last row
            ' wins.
            For Each Row As DataRow In DataTable.Rows
                Session("HostName") = Row("HostName").ToString
                FolderName.Text = Row("HostName").ToString
                OriginalFolderName.Text = Row("HostName").ToString
                Description.Text = Row("Description").ToString
                ' The value must match an item added by QuerySites, where "0" is the Internal
                ' entry.
                Sites.SelectedValue = Row("SiteID").ToString
                PropagatePermissions.Checked = Row("PropagatePermissions")
                ' OriginalFolderName and OriginalPropagatePermissions keep the load-time values so
                ' SaveButton_Click can detect a rename or a permission change.
                OriginalPropagatePermissions.Text = Row("PropagatePermissions")
                Session("PropagatePermissions") = Row("PropagatePermissions")

                HostsFilter.Checked = Row("HostsFilter")
                HostNameMatch.Text = Row("HostNameMatch").ToString
                TagMatch.Text = Row("TagMatch").ToString
                ' This rewrites the text of the item QueryHostTypes marked selected (the "All Host
                ' Types" entry) instead of selecting an item by value.
                HostTypes.SelectedItem.Text = Row("HostType").ToString

                ' A stored value such as "Windows,Linux" splits into two entries. Each entry found
                ' in the list is checked and unknown ones are skipped; setting SelectedValue first
                ' makes SelectedItem the matched item.
                StoredOperatingSystems = Row("OperatingSystem").Split(New Char() {","c})

                For i = 0 To StoredOperatingSystems.Count - 1
                    If OperatingSystems.FindItemByValue(StoredOperatingSystems(i)) IsNot Nothing Then
                        OperatingSystems.SelectedValue = StoredOperatingSystems(i)
                        OperatingSystems.SelectedItem.Checked = True
                    End If
                Next

                StoredDatabaseServerTypes = Row("DatabaseServerType").Split(New Char() {","c})

                For i = 0 To StoredDatabaseServerTypes.Count - 1
                    If DatabaseServerType.FindItemByValue(StoredDatabaseServerTypes(i)) IsNot Nothing Then
                        DatabaseServerType.SelectedValue = StoredDatabaseServerTypes(i)
                        DatabaseServerType.SelectedItem.Checked = True
                    End If
                Next

                ' This applies the same enable rule as HostsFilter_CheckedChanged, so the initial
                ' state matches the checkbox.
                If HostsFilter.Checked = False Then
                    HostNameMatch.Enabled = False
                    TagMatch.Enabled = False
                    HostTypes.Enabled = False
                    OperatingSystems.Enabled = False
                    DatabaseServerType.Enabled = False
                Else
                    HostNameMatch.Enabled = True
                    TagMatch.Enabled = True
                    HostTypes.Enabled = True
                    OperatingSystems.Enabled = True
                    DatabaseServerType.Enabled = True
                End If

                ' Create a new HtmlSanitizer object
                Dim sanitizer = New HtmlSanitizer()
                ' The guide HTML is sanitized before it enters the editor. Anything the sanitizer
                ' strips is therefore missing from RadEditor1.Content when the folder is saved
                ' again.
                RadEditor1.Content = sanitizer.Sanitize(Row("Guide").ToString())

            Next
        End If

        DataTable.Dispose()

    End Sub

    ''' <summary>
    ''' Each site is inserted at an increasing index, which keeps query order. "Internal" with value
    ''' "0" then goes to index 0, already selected, giving Internal, then the sites.
    ''' </summary>
    Sub QuerySites()

        Dim Counter As Integer
        Dim DataTable As DataTable

        Dim SiteFilter() As String = {""}
        DataTable = Passwordstate.SiteLocation.QuerySiteLocations(SiteFilter)

        Counter = 0

        For Each Row As DataRow In DataTable.Rows

            Dim RadItem As New RadComboBoxItem
            RadItem.Text = Row("SiteLocation").ToString
            RadItem.Value = Row("SiteID")
            Sites.Items.Insert(Counter, RadItem)

            Counter = Counter + 1
        Next

        Dim ComboItem As New RadComboBoxItem
        ComboItem.Text = "Internal"
        ComboItem.Value = "0"
        ComboItem.Selected = True
        Sites.Items.Insert(0, ComboItem)
        Sites.DataBind()

        DataTable.Dispose()

    End Sub


    ''' <summary>
    ''' Even when no rows come back and a redirect is queued, the empty-valued "All Host Types" item
    ''' is still inserted at index 0 and selected. An empty value means no host type filter.
    ''' </summary>
    Sub QueryHostTypes()

        Dim ComboItem As RadComboBoxItem
        Dim Counter As Integer = 0
        Dim DataTable As DataTable

        Dim HostTypeFilter() As String = {""}
        DataTable = Passwordstate.HostType.QueryHostTypes(HostTypeFilter)

        If DataTable.Rows.Count = 0 Then
            HttpContext.Current.Session("FunctionCall") = "Page = " & Page.Request.Url.AbsolutePath & ", Method = " & MethodBase.GetCurrentMethod().Name
            Response.Redirect("/error/recordnotfound.aspx", False)
        Else
            For Each Row As DataRow In DataTable.Rows

                Dim RadItem As New RadComboBoxItem
                RadItem.Text = Row("HostType").ToString
                RadItem.Value = Row("HostTypeID").ToString
                HostTypes.Items.Insert(Counter, RadItem)

                Counter = Counter + 1
            Next
        End If

        DataTable.Dispose()

        ComboItem = New RadComboBoxItem
        ComboItem.Text = "All Host Types"
        ComboItem.Value = ""
        ComboItem.Selected = True
        HostTypes.Items.Insert(0, ComboItem)

    End Sub


    ''' <summary>
    ''' The list is cleared first, so a host type change replaces the items and drops earlier
    ''' checks. Only consecutive duplicates are skipped: rows Windows, Windows, Linux give two
    ''' items, but Windows, Linux, Windows gives three.
    ''' </summary>
    Sub QueryOperatingSystems(ByVal HostTypeID As String)

        Dim Counter As Integer = 0
        Dim DataTable As DataTable
        Dim PreviousOperatingSystem As String = ""

        OperatingSystems.Items.Clear()

        DataTable = Passwordstate.OperatingSystem.QueryOperatingSystems(HostTypeID, "")

        ' An empty result redirects here too, including on a host type change postback.
        If DataTable.Rows.Count = 0 Then
            HttpContext.Current.Session("FunctionCall") = "Page = " & Page.Request.Url.AbsolutePath & ", Method = " & MethodBase.GetCurrentMethod().Name
            Response.Redirect("/error/recordnotfound.aspx", False)
        Else
            For Each Row As DataRow In DataTable.Rows

                If PreviousOperatingSystem <> Row("OperatingSystem").ToString Then
                    Dim RadItem As New RadComboBoxItem
                    RadItem.Text = Row("OperatingSystem").ToString
                    RadItem.Value = Row("OperatingSystem").ToString
                    OperatingSystems.Items.Insert(Counter, RadItem)

                    Counter = Counter + 1
                End If
                PreviousOperatingSystem = Row("OperatingSystem").ToString

            Next
        End If

        DataTable.Dispose()

    End Sub


    Protected Sub HostTypes_SelectedIndexChanged(sender As Object, e As Telerik.Web.UI.RadComboBoxSelectedIndexChangedEventArgs) Handles HostTypes.SelectedIndexChanged
        ' Both branches hand SelectedValue on, with "" standing for all host types.
        If HostTypes.SelectedValue = "" Then
            QueryOperatingSystems("")
        Else
            QueryOperatingSystems(HostTypes.SelectedValue)
        End If
    End Sub


    Protected Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        Dim SelectedOperatingSystems As String = ""
        Dim SelectedDatabaseServerTypes As String = ""

        ' With the filter off, the match texts and the host type text are blanked and the
        ' operating system and database strings stay empty, so every filter field is saved empty.
        If HostsFilter.Checked = False Then
            HostNameMatch.Text = ""
            TagMatch.Text = ""
            HostTypes.SelectedItem.Text = ""
        Else
            ' Checking Windows and Linux builds "Windows,Linux,", and the TrimEnd below leaves
            ' "Windows,Linux", the format PopulateFields splits.
            For Each item In OperatingSystems.CheckedItems
                SelectedOperatingSystems += item.Value + ","
            Next

            For Each item In DatabaseServerType.CheckedItems
                SelectedDatabaseServerTypes += item.Value + ","
            Next
        End If

        SelectedOperatingSystems = SelectedOperatingSystems.TrimEnd(",")
        SelectedDatabaseServerTypes = SelectedDatabaseServerTypes.TrimEnd(",")

        ' The host type goes in as the selected item's text, not its ID, matching how
        ' PopulateFields restores it.
        Passwordstate.Host.UpdateHostFolder(Session("FolderHostID"),
                                            FolderName.Text,
                                            Description.Text,
                                            PropagatePermissions.Checked,
                                            HostsFilter.Checked,
                                            HostNameMatch.Text,
                                            TagMatch.Text,
                                            HostTypes.SelectedItem.Text,
                                            SelectedOperatingSystems,
                                            SelectedDatabaseServerTypes,
                                            RadEditor1.Content)


        If FolderName.Text <> OriginalFolderName.Text Then ' if a folder rename, we have to update the tree path for the folder and it's children
            Passwordstate.Host.UpdateTreePath(Session("FolderHostID"))
        End If


        ' The stored text is a Boolean turned into a string, so both sides are compared as
        ' lowercased "true" or "false". Permissions are cloned only when the setting changes from
        ' off to on; turning it off triggers nothing more.
        If OriginalPropagatePermissions.Text.ToLower <> PropagatePermissions.Checked.ToString.ToLower Then
            If PropagatePermissions.Checked = True Then
                Passwordstate.Host.CloneFolderPermissions(Session("FolderHostID"), True)
            End If
        End If

        ' The opening page's HostID session value now points at the folder just saved.
        Session("HostID") = Session("FolderHostID")

        ' Javascript for closing popup module/window and then call function in opening page to refresh accordingly
        Dim FolderHostID As String = Convert.ToString(Session("FolderHostID"))
        Dim NumericFolderHostID As Long
        Dim FolderHostIDScript As String
        ' A numeric ID is written as invariant digits, so 42 yields FolderSaved(42, 'True');. Any
        ' other ID is encoded as a quoted JavaScript string literal.
        If Long.TryParse(FolderHostID, NumericFolderHostID) Then
            FolderHostIDScript = NumericFolderHostID.ToString(System.Globalization.CultureInfo.InvariantCulture)
        Else
            FolderHostIDScript = HttpUtility.JavaScriptStringEncode(FolderHostID, True)
        End If
        Dim FolderSavedScript As String = "FolderSaved(" & FolderHostIDScript & ", 'True');"
        ' The script is registered under the key "CloseWindow", so it is added once per response.
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "CloseWindow", FolderSavedScript, True)
    End Sub

    ''' <summary>
    ''' Enables or disables the five filter controls to match the checkbox without clearing their
    ''' values; clearing happens only in SaveButton_Click.
    ''' </summary>
    Private Sub HostsFilter_CheckedChanged(sender As Object, e As EventArgs) Handles HostsFilter.CheckedChanged
        If HostsFilter.Checked = True Then
            HostNameMatch.Enabled = True
            TagMatch.Enabled = True
            HostTypes.Enabled = True
            OperatingSystems.Enabled = True
            DatabaseServerType.Enabled = True
        Else
            HostNameMatch.Enabled = False
            TagMatch.Enabled = False
            HostTypes.Enabled = False
            OperatingSystems.Enabled = False
            DatabaseServerType.Enabled = False
        End If
    End Sub
End Class
