' Stand-in for the commercial Telerik.Web.UI control library, which no registry serves: only the
' members that the folder editor uses. Postbacks stay ordinary full postbacks.
Imports System.Collections.ObjectModel
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Telerik.Web.UI

    ''' <summary>Holds its settings and renders nothing.</summary>
    Public Class RadAjaxManager
        Inherits WebControl

        Public ReadOnly Property AjaxSettings As New AjaxSettingsCollection

        Protected Overrides Sub Render(writer As HtmlTextWriter)
        End Sub
    End Class

    Public Class AjaxSetting
        Public Property AjaxControlID As String
        Public ReadOnly Property UpdatedControls As New AjaxUpdatedControlsCollection
    End Class

    Public Class AjaxSettingsCollection
        Inherits Collection(Of AjaxSetting)
    End Class

    Public Class AjaxUpdatedControl
        Public Property ControlID As String
        Public Property UpdatePanelRenderMode As UpdatePanelRenderMode
    End Class

    Public Class AjaxUpdatedControlsCollection
        Inherits Collection(Of AjaxUpdatedControl)
    End Class

    Public Class RadAjaxPanel
        Inherits Panel
    End Class

    Public Class RadScriptManager
        Inherits ScriptManager
    End Class

    ''' <summary>Renders its content.</summary>
    Public Class RadCodeBlock
        Inherits Control
    End Class

End Namespace
