' Stand-in for the commercial Telerik.Web.UI control library, which no registry serves: only the
' members that the folder editor uses, rendered as plain HTML.
Imports System.Collections.ObjectModel
Imports System.Collections.Specialized
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Telerik.Web.UI

    ''' <summary>
    ''' A <c>select</c>, or with CheckBoxes a check box per item. Items are kept in view state.
    ''' </summary>
    Public Class RadComboBox
        Inherits WebControl
        Implements IPostBackDataHandler

        ''' <summary>
        ''' Skin, MaxHeight, DropDownWidth, NoWrap, Filter, AllowCustomText, MarkFirstMatch and
        ''' EmptyMessage are only stored in this stub and change nothing rendered. Telerik's combo
        ''' uses them to style, size and filter its drop-down, and it shows EmptyMessage when
        ''' nothing is chosen.
        ''' </summary>
        Public Property Skin As String
        Public Property MaxHeight As Unit
        Public Property DropDownWidth As Unit
        Public Property NoWrap As Boolean
        Public Property Filter As RadComboBoxFilter
        Public Property AllowCustomText As Boolean
        Public Property MarkFirstMatch As Boolean
        Public Property AutoPostBack As Boolean
        Public Property CausesValidation As Boolean
        Public Property CheckBoxes As Boolean
        Public Property EmptyMessage As String
        Public ReadOnly Property Items As New RadComboBoxItemCollection

        Public Event SelectedIndexChanged As EventHandler(Of RadComboBoxSelectedIndexChangedEventArgs)

        Public ReadOnly Property SelectedItem As RadComboBoxItem
            Get
                Return Items.FirstOrDefault(Function(Item) Item.Selected)
            End Get
        End Property

        ''' <summary>Setting a value that no item has changes nothing.</summary>
        Public Property SelectedValue As String
            Get
                Return If(SelectedItem Is Nothing, "", SelectedItem.Value)
            End Get
            Set(value As String)
                Dim Chosen As RadComboBoxItem = FindItemByValue(value)
                If Chosen Is Nothing Then Return
                For Each Item In Items
                    Item.Selected = Item Is Chosen
                Next
            End Set
        End Property

        Public ReadOnly Property CheckedItems As IList(Of RadComboBoxItem)
            Get
                Return Items.Where(Function(Item) Item.Checked).ToList()
            End Get
        End Property

        Public Function FindItemByValue(Value As String) As RadComboBoxItem
            Return Items.FirstOrDefault(Function(Item) Item.Value = Value)
        End Function

        Protected Overrides Function SaveViewState() As Object
            Dim State As New List(Of Object)
            For Each Item In Items
                State.AddRange({Item.Text, Item.Value, Item.Selected, Item.Checked})
            Next
            Return New Pair(MyBase.SaveViewState(), State.ToArray())
        End Function

        Protected Overrides Sub LoadViewState(savedState As Object)
            Dim State As Pair = savedState
            MyBase.LoadViewState(State.First)
            Dim Saved As Object() = State.Second
            Items.Clear()
            For i = 0 To Saved.Length - 1 Step 4
                Items.Add(New RadComboBoxItem With {.Text = Saved(i), .Value = Saved(i + 1), .Selected = Saved(i + 2), .Checked = Saved(i + 3)})
            Next
        End Sub

        ''' <summary>Asks for LoadPostData on every postback, so that no box checked clears them.</summary>
        Protected Overrides Sub OnPreRender(e As EventArgs)
            MyBase.OnPreRender(e)
            Page.RegisterRequiresPostBack(Me)
        End Sub

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            Dim Script As String = If(AutoPostBack, Page.ClientScript.GetPostBackEventReference(Me, ""), Nothing)
            If Not CheckBoxes Then
                writer.AddAttribute(HtmlTextWriterAttribute.Name, UniqueID)
                If Not Enabled Then writer.AddAttribute(HtmlTextWriterAttribute.Disabled, "disabled")
                If Script IsNot Nothing Then writer.AddAttribute(HtmlTextWriterAttribute.Onchange, Script)
                writer.RenderBeginTag(HtmlTextWriterTag.Select)
            End If
            For Each Item In Items
                If CheckBoxes Then
                    writer.AddStyleAttribute(HtmlTextWriterStyle.Display, "block")
                    writer.RenderBeginTag(HtmlTextWriterTag.Label)
                    writer.AddAttribute(HtmlTextWriterAttribute.Type, "checkbox")
                    writer.AddAttribute(HtmlTextWriterAttribute.Name, UniqueID)
                    If Item.Checked Then writer.AddAttribute(HtmlTextWriterAttribute.Checked, "checked")
                    If Not Enabled Then writer.AddAttribute(HtmlTextWriterAttribute.Disabled, "disabled")
                    If Script IsNot Nothing Then writer.AddAttribute(HtmlTextWriterAttribute.Onclick, Script)
                    writer.AddAttribute(HtmlTextWriterAttribute.Value, Item.Value)
                    writer.RenderBeginTag(HtmlTextWriterTag.Input)
                    writer.RenderEndTag()
                Else
                    If Item.Selected Then writer.AddAttribute(HtmlTextWriterAttribute.Selected, "selected")
                    writer.AddAttribute(HtmlTextWriterAttribute.Value, Item.Value)
                    writer.RenderBeginTag(HtmlTextWriterTag.Option)
                End If
                writer.WriteEncodedText(Item.Text)
                writer.RenderEndTag()
            Next
            If Not CheckBoxes Then writer.RenderEndTag()
        End Sub

        ''' <summary>A disabled combo posts nothing and keeps its state.</summary>
        Public Function LoadPostData(postDataKey As String, postCollection As NameValueCollection) As Boolean Implements IPostBackDataHandler.LoadPostData
            If Not Enabled Then Return False
            Dim Posted As String() = If(postCollection.GetValues(postDataKey), New String() {})
            If CheckBoxes Then
                For Each Item In Items
                    Item.Checked = Posted.Contains(Item.Value)
                Next
                Return False
            End If
            Dim Chosen As RadComboBoxItem = If(Posted.Length = 0, Nothing, FindItemByValue(Posted(0)))
            If Chosen Is Nothing OrElse Chosen.Selected Then Return False
            SelectedValue = Chosen.Value
            Return True
        End Function

        Public Sub RaisePostDataChangedEvent() Implements IPostBackDataHandler.RaisePostDataChangedEvent
            RaiseEvent SelectedIndexChanged(Me, New RadComboBoxSelectedIndexChangedEventArgs())
        End Sub
    End Class

    Public Class RadComboBoxItem
        Inherits Control

        Public Property Text As String
        Public Property Value As String
        Public Property Selected As Boolean
        Public Property Checked As Boolean
    End Class

    Public Class RadComboBoxItemCollection
        Inherits Collection(Of RadComboBoxItem)
    End Class

    ''' <summary>
    ''' Telerik's version of these arguments carries the old and new Text and Value. This stub's
    ''' carries nothing, so a handler has to read the combo itself.
    ''' </summary>
    Public Class RadComboBoxSelectedIndexChangedEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>
    ''' Telerik's enum also has None and StartsWith. This stub has only Contains, which it stores
    ''' but never applies.
    ''' </summary>
    Public Enum RadComboBoxFilter
        Contains
    End Enum

End Namespace
