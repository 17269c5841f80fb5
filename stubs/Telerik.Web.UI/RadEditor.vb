' Stand-in for the commercial Telerik.Web.UI control library, which no registry serves: only the
' members that the folder editor uses, rendered as plain HTML.
Imports System.Collections.ObjectModel
Imports System.Collections.Specialized
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Telerik.Web.UI

    ''' <summary>
    ''' An editable area showing Content. The browser posts the content URI-encoded in a hidden
    ''' field, as the page validates its input and raw HTML would be refused.
    ''' </summary>
    Public Class RadEditor
        Inherits WebControl
        Implements IPostBackDataHandler

        ''' <summary>
        ''' Skin, AutoResizeHeight, NewLineMode, ToolsFile, ToolbarMode, EnableResize,
        ''' StripFormattingOptions, EditModes, ContentFilters and CssFiles are only stored. This
        ''' stub renders a bare editable div with no toolbar or mode tabs and runs no content
        ''' filter, unlike Telerik's editor.
        ''' </summary>
        Public Property Skin As String
        Public Property AutoResizeHeight As Boolean
        Public Property NewLineMode As EditorNewLineModes
        Public Property ToolsFile As String
        Public Property ToolbarMode As EditorToolbarMode
        Public Property EnableResize As Boolean
        Public Property StripFormattingOptions As EditorStripFormattingOptions
        Public Property EditModes As EditModes
        Public Property ContentFilters As EditorFilters
        Public ReadOnly Property CssFiles As New EditorCssFileCollection
        Public Property Content As String = ""

        Protected Overrides ReadOnly Property TagKey As HtmlTextWriterTag
            Get
                Return HtmlTextWriterTag.Div
            End Get
        End Property

        Protected Overrides Sub AddAttributesToRender(writer As HtmlTextWriter)
            MyBase.AddAttributesToRender(writer)
            writer.AddAttribute("contenteditable", "true")
            writer.AddAttribute("oninput", "document.getElementById('" & ClientID & "_Content').value=encodeURIComponent(this.innerHTML.trim());")
            writer.AddStyleAttribute(HtmlTextWriterStyle.Overflow, "auto")
        End Sub

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            writer.Write(Content)
        End Sub

        Protected Overrides Sub Render(writer As HtmlTextWriter)
            MyBase.Render(writer)
            writer.AddAttribute(HtmlTextWriterAttribute.Type, "hidden")
            writer.AddAttribute(HtmlTextWriterAttribute.Id, ClientID & "_Content")
            writer.AddAttribute(HtmlTextWriterAttribute.Name, UniqueID)
            writer.AddAttribute(HtmlTextWriterAttribute.Value, Uri.EscapeDataString(Content))
            writer.RenderBeginTag(HtmlTextWriterTag.Input)
            writer.RenderEndTag()
        End Sub

        Public Function LoadPostData(postDataKey As String, postCollection As NameValueCollection) As Boolean Implements IPostBackDataHandler.LoadPostData
            Content = Uri.UnescapeDataString(postCollection(postDataKey))
            Return False
        End Function

        Public Sub RaisePostDataChangedEvent() Implements IPostBackDataHandler.RaisePostDataChangedEvent
        End Sub
    End Class

    Public Class EditorCssFile
        Public Property Value As String
    End Class

    Public Class EditorCssFileCollection
        Inherits Collection(Of EditorCssFile)
    End Class

    Public Enum EditorNewLineModes
        Br
    End Enum

    Public Enum EditorToolbarMode
        Floating
    End Enum

    Public Enum EditorStripFormattingOptions
        AllExceptNewLines
    End Enum

    <Flags>
    Public Enum EditModes
        Design = 1
        Preview = 2
    End Enum

    <Flags>
    Public Enum EditorFilters
        DefaultFilters = 1
        PdfExport = 2
    End Enum

End Namespace
