Namespace Passwordstate

    Public Class Host

        ''' <summary>
        ''' A HostID that no folder has gives a table with no rows rather than an error, so a caller
        ''' has to check the row count before reading the first row.
        ''' </summary>
        Public Shared Function QueryHostFolderProperties(HostID As Object) As DataTable
            Return Common.Query("SELECT HostName, Description, SiteID, PropagatePermissions, HostsFilter, HostNameMatch, TagMatch, HostType, OperatingSystem, DatabaseServerType, Guide FROM HostFolders WHERE HostID = @p0", HostID)
        End Function

        Public Shared Sub UpdateHostFolder(HostID As Object, HostName As String, Description As String, PropagatePermissions As Boolean, HostsFilter As Boolean, HostNameMatch As String, TagMatch As String, HostType As String, OperatingSystem As String, DatabaseServerType As String, Guide As String)
            ' Values bind by position, HostID to @p0 through Guide to @p10, so the argument order
            ' must follow the @p numbers. SiteID, ParentID and TreePath are left as they are, so a
            ' changed HostName reaches TreePath only through UpdateTreePath.
            Common.Execute("UPDATE HostFolders SET HostName = @p1, Description = @p2, PropagatePermissions = @p3, HostsFilter = @p4, HostNameMatch = @p5, TagMatch = @p6, HostType = @p7, OperatingSystem = @p8, DatabaseServerType = @p9, Guide = @p10 WHERE HostID = @p0",
                           HostID, HostName, Description, PropagatePermissions, HostsFilter, HostNameMatch, TagMatch, HostType, OperatingSystem, DatabaseServerType, Guide)
        End Sub

        ''' <summary>
        ''' Sets the TreePath of the folder and of every folder below it to its parent's TreePath,
        ''' a backslash and its name. A top folder's is a backslash and its name.
        ''' </summary>
        Public Shared Sub UpdateTreePath(HostID As Object)
            ' The anchor rebuilds the folder's path from its parent's stored TreePath, which must
            ' already be current, and the recursive step appends each child's name to the path
            ' just built. Renaming Middle under \Top to Centre gives \Top\Centre, then its child
            ' Leaf gets \Top\Centre\Leaf. Folders outside that subtree are not touched.
            Common.Execute("WITH RECURSIVE Tree(HostID, TreePath) AS (" &
                           "SELECT f.HostID, COALESCE((SELECT p.TreePath FROM HostFolders p WHERE p.HostID = f.ParentID), '') || '\' || f.HostName FROM HostFolders f WHERE f.HostID = @p0 " &
                           "UNION ALL SELECT c.HostID, t.TreePath || '\' || c.HostName FROM HostFolders c JOIN Tree t ON c.ParentID = t.HostID) " &
                           "UPDATE HostFolders SET TreePath = (SELECT TreePath FROM Tree WHERE Tree.HostID = HostFolders.HostID) WHERE HostID IN (SELECT HostID FROM Tree)", HostID)
        End Sub

        ''' <summary>
        ''' The folder's permission rows replace those of its child folders, and with IncludeNested
        ''' those of every folder below it.
        ''' </summary>
        Public Shared Sub CloneFolderPermissions(HostID As Object, IncludeNested As Boolean)
            ' Below starts at the direct children. The recursive step's WHERE @p1 yields no rows
            ' when IncludeNested is False, so only children are cloned. UNION drops any folder
            ' reached twice. The folder itself is never a target, so its own rows are never
            ' deleted before they are copied.
            Dim Folders As DataTable = Common.Query("WITH RECURSIVE Below(HostID) AS (SELECT HostID FROM HostFolders WHERE ParentID = @p0 " &
                                                    "UNION SELECT c.HostID FROM HostFolders c JOIN Below b ON c.ParentID = b.HostID WHERE @p1) SELECT HostID FROM Below", HostID, IncludeNested)
            For Each Row As DataRow In Folders.Rows
                Common.Execute("DELETE FROM HostFolderPermissions WHERE HostID = @p0", Row("HostID"))
                Common.Execute("INSERT INTO HostFolderPermissions (HostID, UserID, Permissions) SELECT @p0, UserID, Permissions FROM HostFolderPermissions WHERE HostID = @p1", Row("HostID"), HostID)
            Next
        End Sub

    End Class

End Namespace
