Namespace Passwordstate

    Public Class HostType

        ''' <summary>HostTypeID and HostType of the host types whose name contains any of the terms.</summary>
        Public Shared Function QueryHostTypes(HostTypeFilter() As String) As DataTable
            Return Common.QueryContainingAny("SELECT HostTypeID, HostType FROM HostTypes", "HostType", HostTypeFilter)
        End Function

    End Class

End Namespace
