Imports System.Web
Imports System.Web.UI

Namespace ASP
    ''' <summary>
    ''' The error pages /error/recordnotfound.aspx and /error/sessiontimeout.aspx: a heading and what
    ''' failed, as set in Session("FunctionCall") before the redirect.
    ''' </summary>
    Public Class error_aspx
        Inherits System.Web.UI.Page
        Implements System.Web.SessionState.IRequiresSessionState

        Protected Overrides Sub Render(writer As HtmlTextWriter)
            Dim Heading As String = If(Request.Path.EndsWith("sessiontimeout.aspx"), "Your session has timed out", "The record could not be found")
            writer.Write("<!DOCTYPE html><html><head><title>" & Heading & "</title></head><body><h1>" & Heading & "</h1><p>" &
                         HttpUtility.HtmlEncode(Session("FunctionCall")) & "</p></body></html>")
        End Sub
    End Class
End Namespace
