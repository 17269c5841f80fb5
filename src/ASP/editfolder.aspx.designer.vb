Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope>
    Public Class hosts_editfolder_aspx
        Inherits Global.hosts_editfolder
        Implements System.Web.SessionState.IRequiresSessionState

        <DebuggerNonUserCode>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/hosts/editfolder.aspx"
            Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode>
        Private Function __BuildControl__control2() As LiteralControl
            Dim literal As New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf)
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control3() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "~/App_Themes/stylesheet-8000.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control4() As LiteralControl
            Dim literal As New LiteralControl(vbCrLf & "<script type=""text/javascript"" src=""/App_JScript/jquery-3.4.1.min.js""></script>" & vbCrLf & "<script type=""text/javascript"" src=""/App_JScript/cs_library-8806.min.js""></script>" & vbCrLf & "    ")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control5() As HtmlTitle
            Dim title As New HtmlTitle()
            Return title
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControllitHead() As Literal
            Dim headLiteral As New Literal()
            litHead = headLiteral
            headLiteral.ID = "litHead"
            Return headLiteral
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlRadCodeBlock1() As Telerik.Web.UI.RadCodeBlock
            Dim codeBlock As New Telerik.Web.UI.RadCodeBlock()
            RadCodeBlock1 = codeBlock
            codeBlock.ID = "RadCodeBlock1"
            codeBlock.SetRenderMethodDelegate(New RenderMethod(AddressOf __RenderRadCodeBlock1))
            Return codeBlock
        End Function

        Private Sub __RenderRadCodeBlock1(__w As HtmlTextWriter, parameterContainer As Control)
            __w.Write(vbCrLf & "    <script type=""text/javascript"">" & vbCrLf & "        function pageLoad() {" & vbCrLf & vbCrLf & "            //Give the RadComboBox focus - we need a delay for IE8 - seems to be a known issue" & vbCrLf & "            setTimeout(function () {" & vbCrLf & "                document.getElementById('")
            __w.Write(FolderName.ClientID)
            __w.Write("').focus();" & vbCrLf & "            }, 200);" & vbCrLf & "        }" & vbCrLf & "    </script>" & vbCrLf & vbCrLf)
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControlHead1() As HtmlHead
            Dim head As New HtmlHead("head")
            Head1 = head
            head.ID = "Head1"
            Dim parser As IParserAccessor = head
            parser.AddParsedSubObject(__BuildControl__control3())
            parser.AddParsedSubObject(__BuildControl__control4())
            parser.AddParsedSubObject(__BuildControl__control5())
            parser.AddParsedSubObject(__BuildControllitHead())
            parser.AddParsedSubObject(__BuildControlRadCodeBlock1())
            Return head
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control6() As LiteralControl
            Dim literal As New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    ")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control7() As LiteralControl
            Dim literal As New LiteralControl(vbCrLf & "     ")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlRadScriptManager1() As Telerik.Web.UI.RadScriptManager
            Dim scriptManager As New Telerik.Web.UI.RadScriptManager()
            RadScriptManager1 = scriptManager
            scriptManager.ID = "RadScriptManager1"
            scriptManager.AsyncPostBackTimeout = 3600
            Return scriptManager
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control8() As LiteralControl
            Dim literal As New LiteralControl(vbCrLf & "     ")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control12() As Telerik.Web.UI.AjaxUpdatedControl
            Dim updated As New Telerik.Web.UI.AjaxUpdatedControl()
            updated.ControlID = "RadAjaxPanel1"
            updated.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
            Return updated
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control13() As Telerik.Web.UI.AjaxUpdatedControl
            Dim updated As New Telerik.Web.UI.AjaxUpdatedControl()
            updated.ControlID = "SaveButton"
            updated.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
            Return updated
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control11(__ctrl As Telerik.Web.UI.AjaxUpdatedControlsCollection)
            __ctrl.Add(__BuildControl__control12())
            __ctrl.Add(__BuildControl__control13())
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control10() As Telerik.Web.UI.AjaxSetting
            Dim setting As New Telerik.Web.UI.AjaxSetting()
            setting.AjaxControlID = "SaveButton"
            __BuildControl__control11(setting.UpdatedControls)
            Return setting
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control16() As Telerik.Web.UI.AjaxUpdatedControl
            Dim updated As New Telerik.Web.UI.AjaxUpdatedControl()
            updated.ControlID = "RadAjaxPanel1"
            updated.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
            Return updated
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control17() As Telerik.Web.UI.AjaxUpdatedControl
            Dim updated As New Telerik.Web.UI.AjaxUpdatedControl()
            updated.ControlID = "SaveAddButton"
            updated.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
            Return updated
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control15(__ctrl As Telerik.Web.UI.AjaxUpdatedControlsCollection)
            __ctrl.Add(__BuildControl__control16())
            __ctrl.Add(__BuildControl__control17())
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control14() As Telerik.Web.UI.AjaxSetting
            Dim setting As New Telerik.Web.UI.AjaxSetting()
            setting.AjaxControlID = "SaveAddButton"
            __BuildControl__control15(setting.UpdatedControls)
            Return setting
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control20() As Telerik.Web.UI.AjaxUpdatedControl
            Dim updated As New Telerik.Web.UI.AjaxUpdatedControl()
            updated.ControlID = "MainPanel"
            updated.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
            Return updated
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control21() As Telerik.Web.UI.AjaxUpdatedControl
            Dim updated As New Telerik.Web.UI.AjaxUpdatedControl()
            updated.ControlID = "AllowPermissionProp"
            updated.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
            Return updated
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control19(__ctrl As Telerik.Web.UI.AjaxUpdatedControlsCollection)
            __ctrl.Add(__BuildControl__control20())
            __ctrl.Add(__BuildControl__control21())
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control18() As Telerik.Web.UI.AjaxSetting
            Dim setting As New Telerik.Web.UI.AjaxSetting()
            setting.AjaxControlID = "ManualFolderPermissions"
            __BuildControl__control19(setting.UpdatedControls)
            Return setting
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control9(__ctrl As Telerik.Web.UI.AjaxSettingsCollection)
            __ctrl.Add(__BuildControl__control10())
            __ctrl.Add(__BuildControl__control14())
            __ctrl.Add(__BuildControl__control18())
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControlRadAjaxManager1() As Telerik.Web.UI.RadAjaxManager
            Dim ajaxManager As New Telerik.Web.UI.RadAjaxManager()
            RadAjaxManager1 = ajaxManager
            ajaxManager.ApplyStyleSheetSkin(Me)
            ajaxManager.ID = "RadAjaxManager1"
            CType(ajaxManager, IAttributeAccessor).SetAttribute("AsyncPostBackTimeout", "3600")
            __BuildControl__control9(ajaxManager.AjaxSettings)
            Return ajaxManager
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control22() As LiteralControl
            Dim literal As New LiteralControl(vbCrLf & "    <div id=""outerPageContainer"" class=""outerPageContainer"">" & vbCrLf & "        ")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control23() As LiteralControl
            Dim literal As New LiteralControl(vbCrLf & "        <div id=""innerPageContainer"" class=""innerPageContainer"" style=""overflow: visible;"">" & vbCrLf & "            <div id=""paddingContainer"" class=""paddingContainer"">" & vbCrLf & "         <div class=""title"">")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlImage2() As Image
            Dim titleImage As New Image()
            Image2 = titleImage
            titleImage.ApplyStyleSheetSkin(Me)
            titleImage.ID = "Image2"
            titleImage.ImageUrl = "~/images/black-system-settings-16.png"
            titleImage.ImageAlign = ImageAlign.Baseline
            CType(titleImage, IAttributeAccessor).SetAttribute("style", "margin-right: 7px;")
            Return titleImage
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control24() As LiteralControl
            Dim literal As New LiteralControl("Edit Folder Properties</div> " & vbCrLf & "         <div class=""line"" style=""width: 220px;""></div>  " & vbCrLf & "        <table>" & vbCrLf & "             <tr>" & vbCrLf & "                <td>To edit the Folder properties, please make appropriate changes and click on the 'Save' button.<br /><br />" & vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "                <tr><td style=""padding-left: 3px;"">" & vbCrLf & "                         " & vbCrLf & "                ")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control26() As Telerik.Web.UI.RadTab
            Dim tab As New Telerik.Web.UI.RadTab()
            tab.ApplyStyleSheetSkin(Me)
            tab.Text = "Folder Details"
            Return tab
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control27() As Telerik.Web.UI.RadTab
            Dim tab As New Telerik.Web.UI.RadTab()
            tab.ApplyStyleSheetSkin(Me)
            tab.Text = "Guide"
            Return tab
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control25(__ctrl As Telerik.Web.UI.RadTabCollection)
            __ctrl.Add(__BuildControl__control26())
            __ctrl.Add(__BuildControl__control27())
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControlRadTabStrip1() As Telerik.Web.UI.RadTabStrip
            Dim tabStrip As New Telerik.Web.UI.RadTabStrip()
            RadTabStrip1 = tabStrip
            tabStrip.ApplyStyleSheetSkin(Me)
            tabStrip.ID = "RadTabStrip1"
            tabStrip.Orientation = Telerik.Web.UI.TabStripOrientation.HorizontalTop
            tabStrip.SelectedIndex = 0
            tabStrip.MultiPageID = "RadMultiPage1"
            tabStrip.Skin = "Metro"
            tabStrip.Width = New Unit(775, UnitType.Pixel)
            tabStrip.CausesValidation = False
            __BuildControl__control25(tabStrip.Tabs)
            Return tabStrip
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control28() As LiteralControl
            Dim literal As New LiteralControl(vbCrLf & "                        <!-- no spaces between the tabstrip and multipage, in order to remove unnecessary whitespace -->" & vbCrLf & "                        ")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control29() As LiteralControl
            Dim literal As New LiteralControl(vbCrLf & vbCrLf & "                        <!-- Beginning of Folder Details Tab -->" & vbCrLf & vbCrLf & "                            ")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control30() As LiteralControl
            Dim literal As New LiteralControl(vbCrLf & "                                <div style=""padding: 10px;"">" & vbCrLf & "                                    Please specify appropriate details below, then click on the Save Button." & vbCrLf & "                                    <br />" & vbCrLf & vbCrLf & "                                    <fieldset style=""height: 100%;"">" & vbCrLf & "                                    <legend class=""title"">Folder Settings</legend>" & vbCrLf & "                                        <table cellpadding=""0"" cellspacing=""0"">" & vbCrLf & "                                            <tr>" & vbCrLf & "                                                 <td style=""height: 25px; width: 135px;"">")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlLabel12() As Label
            Dim siteLabel As New Label()
            Label12 = siteLabel
            siteLabel.ApplyStyleSheetSkin(Me)
            siteLabel.ID = "Label12"
            siteLabel.Text = "Site Location"
            Return siteLabel
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control31() As LiteralControl
            Dim literal As New LiteralControl("<span class=""requiredField"">*</span></td>" & vbCrLf & "                                                <td style=""height: 25px;"">" & vbCrLf & "                                                     ")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlSites() As Telerik.Web.UI.RadComboBox
            Dim combo As New Telerik.Web.UI.RadComboBox()
            Sites = combo
            combo.ApplyStyleSheetSkin(Me)
            combo.ID = "Sites"
            combo.Skin = "Metro"
            combo.Width = New Unit(474, UnitType.Pixel)
            combo.MaxHeight = New Unit(300, UnitType.Pixel)
            combo.DropDownWidth = New Unit(474, UnitType.Pixel)
            combo.NoWrap = True
            combo.Filter = Telerik.Web.UI.RadComboBoxFilter.Contains
            combo.AllowCustomText = False
            combo.MarkFirstMatch = False
            Return combo
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control32() As LiteralControl
            Dim literal As New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                            </tr>" & vbCrLf & "                                             <tr>" & vbCrLf & "                                                <td style=""height: 30px; width: 135px;"">")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlLabel1() As Label
            Dim nameLabel As New Label()
            Label1 = nameLabel
            nameLabel.ApplyStyleSheetSkin(Me)
            nameLabel.ID = "Label1"
            nameLabel.Text = "Folder Name :"
            Return nameLabel
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control33() As LiteralControl
            Dim literal As New LiteralControl("<span class=""requiredField"">*</span>" & vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""height: 30px;"">")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlFolderName() As TextBox
            Dim textBox As New TextBox()
            FolderName = textBox
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "FolderName"
            textBox.Width = New Unit(470, UnitType.Pixel)
            textBox.MaxLength = 50
            Return textBox
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control34() As LiteralControl
            Dim literal As New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                            </tr>" & vbCrLf & "                                            <tr>" & vbCrLf & "                                                <td style=""height: 30px; width: 135px;"">")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlLabel3() As Label
            Dim descriptionLabel As New Label()
            Label3 = descriptionLabel
            descriptionLabel.ApplyStyleSheetSkin(Me)
            descriptionLabel.ID = "Label3"
            descriptionLabel.Text = "Description :"
            Return descriptionLabel
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control35() As LiteralControl
            Dim literal As New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""height: 30px;"">")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlDescription() As TextBox
            Dim textBox As New TextBox()
            Description = textBox
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "Description"
            textBox.Width = New Unit(470, UnitType.Pixel)
            textBox.MaxLength = 255
            Return textBox
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control36() As LiteralControl
            Dim literal As New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                            </tr>                                            " & vbCrLf & "                                            <tr>" & vbCrLf & "                                                <td style=""height: 30px; width: 135px;"">")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlLabel5() As Label
            Dim permissionLabel As New Label()
            Label5 = permissionLabel
            permissionLabel.ApplyStyleSheetSkin(Me)
            permissionLabel.ID = "Label5"
            permissionLabel.Text = "Permission Model :"
            Return permissionLabel
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control37() As LiteralControl
            Dim literal As New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""height: 30px;"">")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlPropagatePermissions() As CheckBox
            Dim checkBox As New CheckBox()
            PropagatePermissions = checkBox
            checkBox.ApplyStyleSheetSkin(Me)
            checkBox.ID = "PropagatePermissions"
            Return checkBox
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control38() As LiteralControl
            Dim literal As New LiteralControl("Propagate permissions from this Folder down to all nested Folders." & vbCrLf & "                                                </td>" & vbCrLf & "                                            </tr>      " & vbCrLf & "                                        </table>" & vbCrLf & vbCrLf & "                                    </fieldset>" & vbCrLf & vbCrLf & "                                    <fieldset style=""height: 100%;"">" & vbCrLf & "                                    <legend class=""title"">Adding Hosts into Folder</legend>" & vbCrLf & "                                           " & vbCrLf & "                                         <table style=""border: 0px;"">" & vbCrLf & "                                            <tr>" & vbCrLf & "                                                <td style=""vertical-align: top;"">")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlHostsFilter() As CheckBox
            Dim checkBox As New CheckBox()
            HostsFilter = checkBox
            checkBox.ApplyStyleSheetSkin(Me)
            checkBox.ID = "HostsFilter"
            checkBox.AutoPostBack = True
            checkBox.CausesValidation = False
            Return checkBox
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control39() As LiteralControl
            Dim literal As New LiteralControl("</td>" & vbCrLf & "                                                <td style=""vertical-align: top;"">When new Host records are added to Passwordstate which match the criteria below, also add them into this Folder.</td>" & vbCrLf & "                                                </tr>" & vbCrLf & "                                             </table>" & vbCrLf & "                                        <br />" & vbCrLf & "                                         <table style=""border: 0px;"">" & vbCrLf & "                                            <tr>" & vbCrLf & "                                                <td style=""vertical-align: top;"">" & vbCrLf & "                                                    Host Name or Title Match :<br />" & vbCrLf & "                                                    ")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlHostNameMatch() As TextBox
            Dim textBox As New TextBox()
            HostNameMatch = textBox
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "HostNameMatch"
            textBox.Width = New Unit(330, UnitType.Pixel)
            Return textBox
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control40() As LiteralControl
            Dim literal As New LiteralControl(vbCrLf & "                                                    <br />" & vbCrLf & "                                                    Separate search terms with a semicolon." & vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""vertical-align: top; width: 20px;"">&nbsp;</td>" & vbCrLf & "                                                <td style=""vertical-align: top;"">" & vbCrLf & "                                                    Tag Match :<br />" & vbCrLf & "                                                    ")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlTagMatch() As TextBox
            Dim textBox As New TextBox()
            TagMatch = textBox
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "TagMatch"
            textBox.Width = New Unit(330, UnitType.Pixel)
            Return textBox
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control41() As LiteralControl
            Dim literal As New LiteralControl(vbCrLf & "                                                    <br />" & vbCrLf & "                                                    Separate search terms with a semicolon." & vbCrLf & "                                                </td>" & vbCrLf & "                                           " & vbCrLf & "                                            </tr>" & vbCrLf & "                                            </table>" & vbCrLf & "                                        <table style=""border: 0px; padding-top: 10px;"">" & vbCrLf & "                                            <tr>" & vbCrLf & "                                                 <td style=""vertical-align: top; width: 180px;"">" & vbCrLf & "                                                    Host Type :<br />" & vbCrLf & "                                                    ")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlHostTypes() As Telerik.Web.UI.RadComboBox
            Dim combo As New Telerik.Web.UI.RadComboBox()
            HostTypes = combo
            combo.ApplyStyleSheetSkin(Me)
            combo.ID = "HostTypes"
            combo.Skin = "Metro"
            combo.Width = New Unit(180, UnitType.Pixel)
            combo.AutoPostBack = True
            combo.MaxHeight = New Unit(300, UnitType.Pixel)
            combo.CausesValidation = False
            combo.DropDownWidth = New Unit(350, UnitType.Pixel)
            combo.NoWrap = True
            combo.Filter = Telerik.Web.UI.RadComboBoxFilter.Contains
            combo.AllowCustomText = False
            combo.MarkFirstMatch = False
            Return combo
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control42() As LiteralControl
            Dim literal As New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""vertical-align: top; width: 20px;"">&nbsp;</td>" & vbCrLf & "                                                <td style=""vertical-align: top; width: 180px;"">" & vbCrLf & "                                                    Operating System :<br />" & vbCrLf & "                                                    ")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlOperatingSystems() As Telerik.Web.UI.RadComboBox
            Dim combo As New Telerik.Web.UI.RadComboBox()
            OperatingSystems = combo
            combo.ApplyStyleSheetSkin(Me)
            combo.ID = "OperatingSystems"
            combo.Skin = "Metro"
            combo.Width = New Unit(180, UnitType.Pixel)
            combo.AutoPostBack = True
            combo.MaxHeight = New Unit(300, UnitType.Pixel)
            combo.CausesValidation = False
            combo.CheckBoxes = True
            combo.DropDownWidth = New Unit(350, UnitType.Pixel)
            combo.NoWrap = True
            combo.EmptyMessage = "-- Select OS --"
            Return combo
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control43() As LiteralControl
            Dim literal As New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                   <td style=""vertical-align: top; width: 20px;"">&nbsp;</td>" & vbCrLf & "                                                <td style=""vertical-align: top;"">" & vbCrLf & "                                                     Database Server Type : <br />" & vbCrLf & "                                                    ")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control45() As Telerik.Web.UI.RadComboBoxItem
            Dim item As New Telerik.Web.UI.RadComboBoxItem()
            item.ApplyStyleSheetSkin(Me)
            item.Text = "MariaDB"
            item.Value = "MariaDB"
            Return item
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control46() As Telerik.Web.UI.RadComboBoxItem
            Dim item As New Telerik.Web.UI.RadComboBoxItem()
            item.ApplyStyleSheetSkin(Me)
            item.Text = "MySQL"
            item.Value = "MySQL"
            Return item
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control47() As Telerik.Web.UI.RadComboBoxItem
            Dim item As New Telerik.Web.UI.RadComboBoxItem()
            item.ApplyStyleSheetSkin(Me)
            item.Text = "Oracle"
            item.Value = "Oracle"
            Return item
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control48() As Telerik.Web.UI.RadComboBoxItem
            Dim item As New Telerik.Web.UI.RadComboBoxItem()
            item.ApplyStyleSheetSkin(Me)
            item.Text = "PostgreSQL"
            item.Value = "PostgreSQL"
            Return item
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control49() As Telerik.Web.UI.RadComboBoxItem
            Dim item As New Telerik.Web.UI.RadComboBoxItem()
            item.ApplyStyleSheetSkin(Me)
            item.Text = "SQL Server"
            item.Value = "SQL Server"
            Return item
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control44(__ctrl As Telerik.Web.UI.RadComboBoxItemCollection)
            __ctrl.Add(__BuildControl__control45())
            __ctrl.Add(__BuildControl__control46())
            __ctrl.Add(__BuildControl__control47())
            __ctrl.Add(__BuildControl__control48())
            __ctrl.Add(__BuildControl__control49())
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControlDatabaseServerType() As Telerik.Web.UI.RadComboBox
            Dim combo As New Telerik.Web.UI.RadComboBox()
            DatabaseServerType = combo
            combo.ApplyStyleSheetSkin(Me)
            combo.ID = "DatabaseServerType"
            combo.Skin = "Metro"
            combo.Width = New Unit(230, UnitType.Pixel)
            combo.MaxHeight = New Unit(300, UnitType.Pixel)
            combo.CheckBoxes = True
            combo.EmptyMessage = "-- Select Database Server Type --"
            __BuildControl__control44(combo.Items)
            Return combo
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control50() As LiteralControl
            Dim literal As New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                            </tr>" & vbCrLf & vbCrLf & "                                        </table>" & vbCrLf & "                                        <br />" & vbCrLf & "                                        (Hosts in this Folder will only be added based on matching Site Location above)" & vbCrLf & "                                    </fieldset>" & vbCrLf & "                                </div>" & vbCrLf & "                            ")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlFolderDetailsPage() As Telerik.Web.UI.RadPageView
            Dim pageView As New Telerik.Web.UI.RadPageView()
            FolderDetailsPage = pageView
            pageView.ApplyStyleSheetSkin(Me)
            pageView.ID = "FolderDetailsPage"
            Dim parser As IParserAccessor = pageView
            parser.AddParsedSubObject(__BuildControl__control30())
            parser.AddParsedSubObject(__BuildControlLabel12())
            parser.AddParsedSubObject(__BuildControl__control31())
            parser.AddParsedSubObject(__BuildControlSites())
            parser.AddParsedSubObject(__BuildControl__control32())
            parser.AddParsedSubObject(__BuildControlLabel1())
            parser.AddParsedSubObject(__BuildControl__control33())
            parser.AddParsedSubObject(__BuildControlFolderName())
            parser.AddParsedSubObject(__BuildControl__control34())
            parser.AddParsedSubObject(__BuildControlLabel3())
            parser.AddParsedSubObject(__BuildControl__control35())
            parser.AddParsedSubObject(__BuildControlDescription())
            parser.AddParsedSubObject(__BuildControl__control36())
            parser.AddParsedSubObject(__BuildControlLabel5())
            parser.AddParsedSubObject(__BuildControl__control37())
            parser.AddParsedSubObject(__BuildControlPropagatePermissions())
            parser.AddParsedSubObject(__BuildControl__control38())
            parser.AddParsedSubObject(__BuildControlHostsFilter())
            parser.AddParsedSubObject(__BuildControl__control39())
            parser.AddParsedSubObject(__BuildControlHostNameMatch())
            parser.AddParsedSubObject(__BuildControl__control40())
            parser.AddParsedSubObject(__BuildControlTagMatch())
            parser.AddParsedSubObject(__BuildControl__control41())
            parser.AddParsedSubObject(__BuildControlHostTypes())
            parser.AddParsedSubObject(__BuildControl__control42())
            parser.AddParsedSubObject(__BuildControlOperatingSystems())
            parser.AddParsedSubObject(__BuildControl__control43())
            parser.AddParsedSubObject(__BuildControlDatabaseServerType())
            parser.AddParsedSubObject(__BuildControl__control50())
            Return pageView
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control51() As LiteralControl
            Dim literal As New LiteralControl(vbCrLf & vbCrLf & "                        <!-- End of Folder Details Tab -->" & vbCrLf & vbCrLf & "                         <!-- Beginning of Guide Tab -->" & vbCrLf & "                            ")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control52() As LiteralControl
            Dim literal As New LiteralControl(vbCrLf & "                                ")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control54() As Telerik.Web.UI.EditorCssFile
            Dim cssFile As New Telerik.Web.UI.EditorCssFile()
            cssFile.Value = "~/App_Themes/EditorContentArea.css"
            Return cssFile
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control53(__ctrl As Telerik.Web.UI.EditorCssFileCollection)
            __ctrl.Add(__BuildControl__control54())
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControlRadEditor1() As Telerik.Web.UI.RadEditor
            Dim editor As New Telerik.Web.UI.RadEditor()
            RadEditor1 = editor
            editor.ApplyStyleSheetSkin(Me)
            editor.ID = "RadEditor1"
            editor.Skin = "Metro"
            editor.Height = New Unit(400, UnitType.Pixel)
            editor.AutoResizeHeight = False
            editor.Width = New Unit(755, UnitType.Pixel)
            editor.NewLineMode = Telerik.Web.UI.EditorNewLineModes.Br
            editor.ToolsFile = "~/App_Data/RadEditorToolbarBasic.xml"
            editor.ToolbarMode = Telerik.Web.UI.EditorToolbarMode.Floating
            editor.EnableResize = False
            editor.BorderStyle = BorderStyle.None
            editor.StripFormattingOptions = Telerik.Web.UI.EditorStripFormattingOptions.AllExceptNewLines
            editor.EditModes = Telerik.Web.UI.EditModes.Design Or Telerik.Web.UI.EditModes.Preview
            editor.ContentFilters = Telerik.Web.UI.EditorFilters.DefaultFilters Or Telerik.Web.UI.EditorFilters.PdfExport
            __BuildControl__control53(editor.CssFiles)
            Return editor
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control55() As LiteralControl
            Dim literal As New LiteralControl(vbCrLf & "                            ")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlGuidePage() As Telerik.Web.UI.RadPageView
            Dim pageView As New Telerik.Web.UI.RadPageView()
            GuidePage = pageView
            pageView.ApplyStyleSheetSkin(Me)
            pageView.ID = "GuidePage"
            Dim parser As IParserAccessor = pageView
            parser.AddParsedSubObject(__BuildControl__control52())
            parser.AddParsedSubObject(__BuildControlRadEditor1())
            parser.AddParsedSubObject(__BuildControl__control55())
            Return pageView
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control56() As LiteralControl
            Dim literal As New LiteralControl(vbCrLf & vbCrLf & "                        <!-- End of Guide Tab -->" & vbCrLf & "                        ")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlRadMultiPage1() As Telerik.Web.UI.RadMultiPage
            Dim multiPage As New Telerik.Web.UI.RadMultiPage()
            RadMultiPage1 = multiPage
            multiPage.ApplyStyleSheetSkin(Me)
            multiPage.ID = "RadMultiPage1"
            multiPage.SelectedIndex = 0
            multiPage.Width = New Unit(775, UnitType.Pixel)
            multiPage.CssClass = "multiPage"
            Dim parser As IParserAccessor = multiPage
            parser.AddParsedSubObject(__BuildControl__control29())
            parser.AddParsedSubObject(__BuildControlFolderDetailsPage())
            parser.AddParsedSubObject(__BuildControl__control51())
            parser.AddParsedSubObject(__BuildControlGuidePage())
            parser.AddParsedSubObject(__BuildControl__control56())
            Return multiPage
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control57() As LiteralControl
            Dim literal As New LiteralControl(vbCrLf & "                </td></tr>" & vbCrLf & "                <tr><td align=""right"" style=""padding-top: 8px; padding-right: 2px;"">" & vbCrLf & "                    ")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control58() As LiteralControl
            Dim literal As New LiteralControl("Save")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlSaveButton() As LinkButton
            Dim button As New LinkButton()
            SaveButton = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "SaveButton"
            button.CssClass = "stLink2"
            Dim parser As IParserAccessor = button
            parser.AddParsedSubObject(__BuildControl__control58())
            Return button
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control59() As LiteralControl
            Dim literal As New LiteralControl(vbCrLf & "                    ")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control60() As LiteralControl
            Dim literal As New LiteralControl("Cancel")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlCancelButton() As LinkButton
            Dim button As New LinkButton()
            CancelButton = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "CancelButton"
            button.CssClass = "stLink2"
            button.CausesValidation = False
            button.OnClientClick = "CancelButtonClicked();"
            Dim parser As IParserAccessor = button
            parser.AddParsedSubObject(__BuildControl__control60())
            Return button
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control61() As LiteralControl
            Dim literal As New LiteralControl(vbCrLf & "                </td></tr>" & vbCrLf & "                </table>" & vbCrLf & vbCrLf & "        ")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlRequiredFieldValidator1() As RequiredFieldValidator
            Dim validator As New RequiredFieldValidator()
            RequiredFieldValidator1 = validator
            validator.ApplyStyleSheetSkin(Me)
            validator.ID = "RequiredFieldValidator1"
            validator.ControlToValidate = "FolderName"
            validator.Display = ValidatorDisplay.None
            validator.ErrorMessage = "Folder Name is a required field"
            Return validator
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control62() As LiteralControl
            Dim literal As New LiteralControl(vbCrLf & "        ")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlValidationSummary1() As ValidationSummary
            Dim summary As New ValidationSummary()
            ValidationSummary1 = summary
            summary.ApplyStyleSheetSkin(Me)
            summary.ID = "ValidationSummary1"
            summary.Height = New Unit(67, UnitType.Pixel)
            summary.ShowMessageBox = True
            summary.ShowSummary = False
            Return summary
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control63() As LiteralControl
            Dim literal As New LiteralControl(vbCrLf & vbCrLf & "        </div>" & vbCrLf & "            </div>" & vbCrLf & "       ")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlMainPanel() As Telerik.Web.UI.RadAjaxPanel
            Dim panel As New Telerik.Web.UI.RadAjaxPanel()
            MainPanel = panel
            panel.ApplyStyleSheetSkin(Me)
            panel.ID = "MainPanel"
            panel.Width = New Unit(100, UnitType.Percentage)
            panel.Height = New Unit(100, UnitType.Percentage)
            panel.CssClass = "mainPanel"
            Dim parser As IParserAccessor = panel
            parser.AddParsedSubObject(__BuildControl__control23())
            parser.AddParsedSubObject(__BuildControlImage2())
            parser.AddParsedSubObject(__BuildControl__control24())
            parser.AddParsedSubObject(__BuildControlRadTabStrip1())
            parser.AddParsedSubObject(__BuildControl__control28())
            parser.AddParsedSubObject(__BuildControlRadMultiPage1())
            parser.AddParsedSubObject(__BuildControl__control57())
            parser.AddParsedSubObject(__BuildControlSaveButton())
            parser.AddParsedSubObject(__BuildControl__control59())
            parser.AddParsedSubObject(__BuildControlCancelButton())
            parser.AddParsedSubObject(__BuildControl__control61())
            parser.AddParsedSubObject(__BuildControlRequiredFieldValidator1())
            parser.AddParsedSubObject(__BuildControl__control62())
            parser.AddParsedSubObject(__BuildControlValidationSummary1())
            parser.AddParsedSubObject(__BuildControl__control63())
            Return panel
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control64() As LiteralControl
            Dim literal As New LiteralControl(vbCrLf & vbCrLf & "        </div>" & vbCrLf & "        " & vbCrLf & "        ")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlOriginalFolderName() As TextBox
            Dim textBox As New TextBox()
            OriginalFolderName = textBox
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "OriginalFolderName"
            textBox.Visible = False
            Return textBox
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control65() As LiteralControl
            Dim literal As New LiteralControl(vbCrLf & "        ")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlOriginalPropagatePermissions() As TextBox
            Dim textBox As New TextBox()
            OriginalPropagatePermissions = textBox
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "OriginalPropagatePermissions"
            textBox.Visible = False
            Return textBox
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control66() As LiteralControl
            Dim literal As New LiteralControl(vbCrLf & "    ")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlform1() As HtmlForm
            Dim form As New HtmlForm()
            form1 = form
            form.ID = "form1"
            Dim parser As IParserAccessor = form
            parser.AddParsedSubObject(__BuildControl__control7())
            parser.AddParsedSubObject(__BuildControlRadScriptManager1())
            parser.AddParsedSubObject(__BuildControl__control8())
            parser.AddParsedSubObject(__BuildControlRadAjaxManager1())
            parser.AddParsedSubObject(__BuildControl__control22())
            parser.AddParsedSubObject(__BuildControlMainPanel())
            parser.AddParsedSubObject(__BuildControl__control64())
            parser.AddParsedSubObject(__BuildControlOriginalFolderName())
            parser.AddParsedSubObject(__BuildControl__control65())
            parser.AddParsedSubObject(__BuildControlOriginalPropagatePermissions())
            parser.AddParsedSubObject(__BuildControl__control66())
            Return form
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control67() As LiteralControl
            Dim literal As New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>")
            Return literal
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControlTree(__ctrl As hosts_editfolder_aspx)
            __ctrl.ViewStateEncryptionMode = ViewStateEncryptionMode.Always
            InitializeCulture()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(__BuildControl__control2())
            parser.AddParsedSubObject(__BuildControlHead1())
            parser.AddParsedSubObject(__BuildControl__control6())
            parser.AddParsedSubObject(__BuildControlform1())
            parser.AddParsedSubObject(__BuildControl__control67())
        End Sub

        <DebuggerNonUserCode>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            __BuildControlTree(Me)
            Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 2067947216
        End Function

        <DebuggerNonUserCode>
        Public Overrides Sub ProcessRequest(context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
