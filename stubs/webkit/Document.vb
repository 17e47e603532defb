' Part of the browser-engine stand-in (see WebBrowser.vb): the page as HtmlAgilityPack parsed it,
' with the DOM members that Mono's HtmlDocument, HtmlElement and HtmlElementCollection call.
Imports HtmlAgilityPack

Namespace Mono.WebKit

    'INode's members, none of which the program reaches.
    Public MustInherit Class Node
        Implements INode

        Public Function AppendChild(ByVal child As INode) As INode Implements INode.AppendChild
            Return Nothing
        End Function
        Public Sub AttachEventHandler(ByVal eventName As String, ByVal handler As [Delegate]) Implements INode.AttachEventHandler
        End Sub
        Public Sub AttachEventHandler(ByVal eventName As String, ByVal handler As EventHandler) Implements INode.AttachEventHandler
        End Sub
        Public Sub DetachEventHandler(ByVal eventName As String, ByVal handler As [Delegate]) Implements INode.DetachEventHandler
        End Sub
        Public Sub DetachEventHandler(ByVal eventName As String, ByVal handler As EventHandler) Implements INode.DetachEventHandler
        End Sub
        Public Function SameNode(ByVal obj As Object) As Boolean Implements INode.Equals
            Return Equals(obj)
        End Function
        Public Sub FireEvent(ByVal eventName As String) Implements INode.FireEvent
        End Sub
        Public Function NodeHash() As Integer Implements INode.GetHashCode
            Return GetHashCode()
        End Function
        Public Function InsertBefore(ByVal newChild As INode, ByVal refChild As INode) As INode Implements INode.InsertBefore
            Return Nothing
        End Function
        Public Function RemoveChild(ByVal child As INode) As INode Implements INode.RemoveChild
            Return Nothing
        End Function
        Public Function ReplaceChild(ByVal newChild As INode, ByVal oldChild As INode) As INode Implements INode.ReplaceChild
            Return Nothing
        End Function
        Public ReadOnly Property AccessibleObject As IntPtr Implements INode.AccessibleObject
        Public ReadOnly Property Attributes As IAttributeCollection Implements INode.Attributes
        Public ReadOnly Property ChildNodes As INodeList Implements INode.ChildNodes
        Public ReadOnly Property FirstChild As INode Implements INode.FirstChild
        Public ReadOnly Property LastChild As INode Implements INode.LastChild
        Public ReadOnly Property LocalName As String Implements INode.LocalName
        Public ReadOnly Property [Next] As INode Implements INode.Next
        Public ReadOnly Property Owner As IDocument Implements INode.Owner
        Public ReadOnly Property Parent As INode Implements INode.Parent
        Public ReadOnly Property Previous As INode Implements INode.Previous
        Public ReadOnly Property Type As NodeType Implements INode.Type
        Public Property Value As String Implements INode.Value
        Public Event Click As NodeEventHandler Implements INode.Click
        Public Event DoubleClick As NodeEventHandler Implements INode.DoubleClick
        Public Event KeyDown As NodeEventHandler Implements INode.KeyDown
        Public Event KeyPress As NodeEventHandler Implements INode.KeyPress
        Public Event KeyUp As NodeEventHandler Implements INode.KeyUp
        Public Event MouseDown As NodeEventHandler Implements INode.MouseDown
        Public Event MouseEnter As NodeEventHandler Implements INode.MouseEnter
        Public Event MouseLeave As NodeEventHandler Implements INode.MouseLeave
        Public Event MouseMove As NodeEventHandler Implements INode.MouseMove
        Public Event MouseOver As NodeEventHandler Implements INode.MouseOver
        Public Event MouseUp As NodeEventHandler Implements INode.MouseUp
        Public Event OnBlur As NodeEventHandler Implements INode.OnBlur
        Public Event OnFocus As NodeEventHandler Implements INode.OnFocus
    End Class

    Public Class Document
        Inherits Node
        Implements IDocument

        Friend ReadOnly Html As New HtmlAgilityPack.HtmlDocument()
        Private ReadOnly address As String
        Private ReadOnly view As TextBox

        Public Sub New(ByVal address As String, ByVal text As String, ByVal view As TextBox)
            Me.address = address
            Me.view = view
            Load(text)
        End Sub

        'Parses the text as the whole page and shows the page's text.
        Friend Sub Load(ByVal text As String)
            Html.LoadHtml(text)
            If view IsNot Nothing Then view.Text = HtmlEntity.DeEntitize(Html.DocumentNode.InnerText).Trim()
        End Sub

        Public ReadOnly Property Url As String Implements IDocument.Url
            Get
                Return address
            End Get
        End Property

        ''' <summary>
        ''' Setting Title does nothing here, whereas a DOM document's title setter changes the
        ''' page's title.
        ''' </summary>
        Public Property Title As String Implements IDocument.Title
            Get
                Dim titleNode As HtmlNode = Html.DocumentNode.SelectSingleNode("//title")
                If titleNode Is Nothing Then Return ""
                Return HtmlEntity.DeEntitize(titleNode.InnerText)
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        'The whole page: its OuterHTML setter parses a new page.
        Public ReadOnly Property DocumentElement As IElement Implements IDocument.DocumentElement
            Get
                Return New Element(Html.DocumentNode, Me)
            End Get
        End Property

        Public Function GetElementById(ByVal id As String) As IElement Implements IDocument.GetElementById
            Dim found As HtmlNode = Html.GetElementbyId(id)
            If found Is Nothing Then Return Nothing
            Return New Element(found, Me)
        End Function

        Public Function GetElementsByTagName(ByVal tagName As String) As IElementCollection Implements IDocument.GetElementsByTagName
            Return New ElementList(Html.DocumentNode.Descendants(tagName.ToLowerInvariant()).Select(Function(n) New Element(n, Me)))
        End Function

        ''' <summary>
        ''' CreateAttribute and CreateElement give Nothing here, where a DOM document returns a new
        ''' node that is not yet in the page.
        ''' </summary>
        Public Function CreateAttribute(ByVal name As String) As IAttribute Implements IDocument.CreateAttribute
            Return Nothing
        End Function
        Public Function CreateElement(ByVal tagName As String) As IElement Implements IDocument.CreateElement
            Return Nothing
        End Function
        ''' <summary>
        ''' No layout exists, so no point is mapped to an element and this always gives Nothing,
        ''' unlike a browser, which returns the topmost element at that point.
        ''' </summary>
        Public Function GetElement(ByVal x As Integer, ByVal y As Integer) As IElement Implements IDocument.GetElement
            Return Nothing
        End Function
        Public Function DocumentHash() As Integer Implements IDocument.GetHashCode
            Return GetHashCode()
        End Function
        ''' <summary>
        ''' No script runs here: InvokeScript gives Nothing and Write leaves the page as it is,
        ''' whereas a browser document runs the script or adds the written text.
        ''' </summary>
        Public Function InvokeScript(ByVal script As String) As String Implements IDocument.InvokeScript
            Return Nothing
        End Function
        Public Sub Write(ByVal text As String) Implements IDocument.Write
        End Sub
        ''' <summary>
        ''' Body, Forms, Links, Images and the other properties below are never set, so they read as
        ''' Nothing or empty, where a DOM document fills them from the loaded page.
        ''' </summary>
        Public ReadOnly Property Active As IElement Implements IDocument.Active
        Public Property ActiveLinkColor As String Implements IDocument.ActiveLinkColor
        Public ReadOnly Property Anchors As IElementCollection Implements IDocument.Anchors
        Public ReadOnly Property Applets As IElementCollection Implements IDocument.Applets
        Public Property BackColor As String Implements IDocument.BackColor
        Public Property Background As String Implements IDocument.Background
        Public ReadOnly Property Body As IElement Implements IDocument.Body
        Public Property Charset As String Implements IDocument.Charset
        Public Property Cookie As String Implements IDocument.Cookie
        Public ReadOnly Property DocType As IDocumentType Implements IDocument.DocType
        Public ReadOnly Property Domain As String Implements IDocument.Domain
        Public Property ForeColor As String Implements IDocument.ForeColor
        Public ReadOnly Property Forms As IElementCollection Implements IDocument.Forms
        Public ReadOnly Property Images As IElementCollection Implements IDocument.Images
        Public ReadOnly Property Implementation As IDOMImplementation Implements IDocument.Implementation
        Public Property LinkColor As String Implements IDocument.LinkColor
        Public ReadOnly Property Links As IElementCollection Implements IDocument.Links
        Public ReadOnly Property Stylesheets As IStylesheetList Implements IDocument.Stylesheets
        Public Property VisitedLinkColor As String Implements IDocument.VisitedLinkColor
        Public ReadOnly Property Window As IWindow Implements IDocument.Window
        Public Event LoadStopped As EventHandler Implements IDocument.LoadStopped
    End Class

    Public Class Element
        Inherits Node
        Implements IElement

        Private node As HtmlNode
        Private ReadOnly page As Document

        Public Sub New(ByVal node As HtmlNode, ByVal page As Document)
            Me.node = node
            Me.page = page
        End Sub

        'As the Internet Explorer engine answers: innerText and innerHTML give those properties,
        'src and href the address resolved against the page's address.
        Public Function GetAttribute(ByVal name As String) As String Implements IElement.GetAttribute
            If name = "innerText" Then Return InnerText
            If name = "innerHTML" Then Return InnerHTML
            Dim value As String = HtmlEntity.DeEntitize(node.GetAttributeValue(name, ""))
            Dim resolved As Uri = Nothing
            If (name = "src" OrElse name = "href") AndAlso value <> "" AndAlso Uri.TryCreate(New Uri(page.Url), value, resolved) Then
                Return resolved.AbsoluteUri
            End If
            Return value
        End Function

        Public Sub SetAttribute(ByVal name As String, ByVal value As String) Implements IElement.SetAttribute
            node.SetAttributeValue(name, value)
        End Sub


        Public Property InnerText As String Implements IElement.InnerText
            Get
                Return HtmlEntity.DeEntitize(node.InnerText)
            End Get
            Set(ByVal value As String)
                node.InnerHtml = HtmlAgilityPack.HtmlDocument.HtmlEncode(value)
            End Set
        End Property

        Public Property InnerHTML As String Implements IElement.InnerHTML
            Get
                Return node.InnerHtml
            End Get
            Set(ByVal value As String)
                node.InnerHtml = value
            End Set
        End Property

        Public Property OuterHTML As String Implements IElement.OuterHTML
            Get
                Return node.OuterHtml
            End Get
            Set(ByVal value As String)
                If node.ParentNode Is Nothing Then
                    page.Load(value)
                    node = page.Html.DocumentNode
                Else
                    Dim parsed As HtmlNode = HtmlNode.CreateNode(value)
                    node.ParentNode.ReplaceChild(parsed, node)
                    node = parsed
                End If
            End Set
        End Property

        Public Function AppendChild(ByVal child As IElement) As IElement Implements IElement.AppendChild
            Return Nothing
        End Function
        ''' <summary>
        ''' An element's GetElementsByTagName gives Nothing here, where a DOM element returns a
        ''' collection of its matching descendants, empty when none match.
        ''' </summary>
        Public Function GetElementsByTagName(ByVal tagName As String) As IElementCollection Implements IElement.GetElementsByTagName
            Return Nothing
        End Function
        ''' <summary>
        ''' HasAttribute is always False, even when GetAttribute finds a value, whereas a DOM
        ''' element reports whether the attribute is present.
        ''' </summary>
        Public Function HasAttribute(ByVal name As String) As Boolean Implements IElement.HasAttribute
            Return False
        End Function
        Public Sub Blur() Implements IElement.Blur
        End Sub
        Public Sub Focus() Implements IElement.Focus
        End Sub
        Public Function ElementHash() As Integer Implements IElement.GetHashCode
            Return GetHashCode()
        End Function
        Public Sub ScrollIntoView(ByVal alignWithTop As Boolean) Implements IElement.ScrollIntoView
        End Sub
        ''' <summary>
        ''' TagName reads Nothing rather than the element's tag name, and the size, offset and
        ''' scroll values read 0, since nothing here sets them.
        ''' </summary>
        Public ReadOnly Property All As IElementCollection Implements IElement.All
        Public ReadOnly Property Children As IElementCollection Implements IElement.Children
        Public ReadOnly Property ClientHeight As Integer Implements IElement.ClientHeight
        Public ReadOnly Property ClientWidth As Integer Implements IElement.ClientWidth
        Public ReadOnly Property ContentStream As IO.Stream Implements IElement.ContentStream
        Public Property Disabled As Boolean Implements IElement.Disabled
        Public ReadOnly Property OffsetHeight As Integer Implements IElement.OffsetHeight
        Public ReadOnly Property OffsetLeft As Integer Implements IElement.OffsetLeft
        Public ReadOnly Property OffsetParent As IElement Implements IElement.OffsetParent
        Public ReadOnly Property OffsetTop As Integer Implements IElement.OffsetTop
        Public ReadOnly Property OffsetWidth As Integer Implements IElement.OffsetWidth
        Public Property OuterText As String Implements IElement.OuterText
        Public ReadOnly Property ScrollHeight As Integer Implements IElement.ScrollHeight
        Public Property ScrollLeft As Integer Implements IElement.ScrollLeft
        Public Property ScrollTop As Integer Implements IElement.ScrollTop
        Public ReadOnly Property ScrollWidth As Integer Implements IElement.ScrollWidth
        Public Property Style As String Implements IElement.Style
        Public Property TabIndex As Integer Implements IElement.TabIndex
        Public ReadOnly Property TagName As String Implements IElement.TagName
    End Class

    'A list of elements that Mono's HtmlElementCollection walks.
    Public Class ElementList
        Inherits ArrayList
        Implements IElementCollection

        Public Sub New(ByVal elements As IEnumerable(Of Element))
            For Each found As Element In elements
                Add(found)
            Next
        End Sub

        Public Property ElementAt(ByVal index As Integer) As IElement Implements IElementCollection.Item
            Get
                Return CType(Me(index), IElement)
            End Get
            Set(ByVal value As IElement)
                Me(index) = value
            End Set
        End Property

        Public Property NodeAt(ByVal index As Integer) As INode Implements INodeList.Item
            Get
                Return CType(Me(index), INode)
            End Get
            Set(ByVal value As INode)
                Me(index) = value
            End Set
        End Property

        Public Function ListHash() As Integer Implements IElementCollection.GetHashCode, INodeList.GetHashCode
            Return GetHashCode()
        End Function
    End Class
End Namespace
