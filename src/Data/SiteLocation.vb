Namespace Passwordstate

    Public Class SiteLocation

        ''' <summary>SiteID and SiteLocation of the sites whose name contains any of the terms.</summary>
        Public Shared Function QuerySiteLocations(SiteFilter() As String) As DataTable
            Return Common.QueryContainingAny("SELECT SiteID, SiteLocation FROM SiteLocations", "SiteLocation", SiteFilter)
        End Function

    End Class

End Namespace
