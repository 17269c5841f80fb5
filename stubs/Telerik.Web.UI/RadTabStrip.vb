' Stand-in for the commercial Telerik.Web.UI control library, which no registry serves: only the
' members that the folder editor uses, rendered as plain HTML.
Imports System.Collections.ObjectModel
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Telerik.Web.UI

    ''' <summary>
    ''' One link per tab. Clicking tab i shows page view i of the multipage named by MultiPageID, in
    ''' the browser.
    ''' </summary>
    Public Class RadTabStrip
        Inherits WebControl

        ''' <summary>
        ''' Orientation, Skin and CausesValidation are only stored, and tabs always render as a row
        ''' of plain links. Telerik's tab strip lays out and skins its tabs by these.
        ''' </summary>
        Public Property Orientation As TabStripOrientation
        Public Property SelectedIndex As Integer
        Public Property MultiPageID As String
        Public Property Skin As String
        Public Property CausesValidation As Boolean
        Public ReadOnly Property Tabs As New RadTabCollection

        Public Function FindTabByText(Text As String) As RadTab
            Return Tabs.FirstOrDefault(Function(Tab) Tab.Text = Text)
        End Function

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            Dim MultiPage As Control = NamingContainer.FindControl(MultiPageID)
            Dim Shown As Integer = Tabs.IndexOf(Tabs.FirstOrDefault(Function(Tab) Tab.Selected))
            If Shown < 0 Then Shown = SelectedIndex
            For i = 0 To Tabs.Count - 1
                writer.AddAttribute(HtmlTextWriterAttribute.Href, "#")
                writer.AddAttribute(HtmlTextWriterAttribute.Onclick,
                    "var v=document.getElementById('" & MultiPage.ClientID & "').children;for(var i=0;i<v.length;i++)v[i].style.display=i==" & i & "?'':'none';" &
                    "var t=this.parentNode.children;for(var i=0;i<t.length;i++)t[i].style.fontWeight=t[i]==this?'bold':'normal';return false;")
                writer.AddStyleAttribute(HtmlTextWriterStyle.MarginRight, "15px")
                writer.AddStyleAttribute(HtmlTextWriterStyle.FontWeight, If(i = Shown, "bold", "normal"))
                writer.RenderBeginTag(HtmlTextWriterTag.A)
                writer.WriteEncodedText(Tabs(i).Text)
                writer.RenderEndTag()
            Next
        End Sub
    End Class

    Public Class RadTab
        Inherits Control

        Public Property Text As String
        Public Property Selected As Boolean
    End Class

    Public Class RadTabCollection
        Inherits Collection(Of RadTab)
    End Class

    Public Enum TabStripOrientation
        HorizontalTop
    End Enum

    ''' <summary>Renders every page view; only the selected one is shown.</summary>
    Public Class RadMultiPage
        Inherits WebControl

        Public Property SelectedIndex As Integer

        Protected Overrides ReadOnly Property TagKey As HtmlTextWriterTag
            Get
                Return HtmlTextWriterTag.Div
            End Get
        End Property

        Public Function FindPageViewByID(ID As String) As RadPageView
            Return Controls.OfType(Of RadPageView)().FirstOrDefault(Function(View) View.ID = ID)
        End Function

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            Dim Views As List(Of RadPageView) = Controls.OfType(Of RadPageView)().ToList()
            Dim Shown As Integer = Views.FindIndex(Function(View) View.Selected)
            If Shown < 0 Then Shown = SelectedIndex
            For Each View In Views
                If Views.IndexOf(View) <> Shown Then View.Style(HtmlTextWriterStyle.Display) = "none"
            Next
            MyBase.RenderContents(writer)
        End Sub
    End Class

    Public Class RadPageView
        Inherits WebControl

        Public Property Selected As Boolean

        Protected Overrides ReadOnly Property TagKey As HtmlTextWriterTag
            Get
                Return HtmlTextWriterTag.Div
            End Get
        End Property
    End Class

End Namespace
