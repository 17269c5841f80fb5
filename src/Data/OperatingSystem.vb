Namespace Passwordstate

    Public Class OperatingSystem

        ''' <summary>
        ''' The operating systems of a host type ("" for every type) whose name contains the filter,
        ''' ordered by name, so that a name listed for several types comes in adjacent rows.
        ''' </summary>
        Public Shared Function QueryOperatingSystems(HostTypeID As String, OperatingSystemFilter As String) As DataTable
            Return Common.Query("SELECT OperatingSystem FROM OperatingSystems WHERE (@p0 = '' OR HostTypeID = @p0) AND instr(OperatingSystem, @p1) > 0 ORDER BY OperatingSystem", HostTypeID, OperatingSystemFilter)
        End Function

    End Class

End Namespace
