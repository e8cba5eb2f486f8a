' Part of the browser engine stand-in (see WebBrowser.vb): a loaded page, which stands as its own
' document and root element. It gives its URL, its title and its source; every other member is empty.
Imports System.Text.RegularExpressions

Namespace Mono.WebKit

    Friend Class Document
        Implements IDocument, IElement

        Private e_url As String
        Private e_source As String
        Private e_title As String

        Friend Sub New(ByVal url As String, ByVal source As String)
            e_url = url
            e_source = source
            Dim m As Match = Regex.Match(source, "<title[^>]*>(.*?)</title>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            e_title = If(m.Success, Net.WebUtility.HtmlDecode(m.Groups(1).Value.Trim()), "")
        End Sub

        Public ReadOnly Property Url() As String Implements IDocument.Url
            Get
                Return e_url
            End Get
        End Property

        ''' <summary>
        ''' Setting the title only stores the string; in a DOM document, setting title also rewrites
        ''' the page's title element, so OuterHTML here still shows the old title.
        ''' </summary>
        Public Property Title() As String Implements IDocument.Title
            Get
                Return e_title
            End Get
            Set(ByVal value As String)
                e_title = value
            End Set
        End Property

        ''' <summary>
        ''' Gives the document itself, whereas a DOM document's documentElement is its root html
        ''' element, a separate node.
        ''' </summary>
        Public ReadOnly Property DocumentElement() As IElement Implements IDocument.DocumentElement
            Get
                Return Me
            End Get
        End Property

        ''' <summary>
        ''' Gives the source text exactly as decoded from the response, where a DOM gives a
        ''' serialization of the parsed tree; a value set is ignored here, while in a DOM it
        ''' replaces the element.
        ''' </summary>
        Public Property OuterHTML() As String Implements IElement.OuterHTML
            Get
                Return e_source
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        Public Overrides Function GetHashCode() As Integer Implements INode.GetHashCode, IDocument.GetHashCode, IElement.GetHashCode
            Return MyBase.GetHashCode()
        End Function

        Public Overrides Function Equals(ByVal obj As Object) As Boolean Implements INode.Equals
            Return MyBase.Equals(obj)
        End Function

        ''' <summary>
        ''' None of these events is ever raised by this stub, whereas a DOM node raises its click,
        ''' key, mouse and focus events on user input.
        ''' </summary>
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
        Public Event OnFocus As NodeEventHandler Implements INode.OnFocus
        Public Event OnBlur As NodeEventHandler Implements INode.OnBlur
        Public Event LoadStopped As EventHandler Implements IDocument.LoadStopped

        Public Function InsertBefore(ByVal newChild As INode, ByVal refChild As INode) As INode Implements INode.InsertBefore
        End Function

        Public Function ReplaceChild(ByVal newChild As INode, ByVal oldChild As INode) As INode Implements INode.ReplaceChild
        End Function

        Public Function RemoveChild(ByVal child As INode) As INode Implements INode.RemoveChild
        End Function

        Public Function AppendChild(ByVal child As INode) As INode Implements INode.AppendChild
        End Function

        Public Sub FireEvent(ByVal eventName As String) Implements INode.FireEvent
        End Sub

        Public Sub AttachEventHandler(ByVal eventName As String, ByVal handler As EventHandler) Implements INode.AttachEventHandler
        End Sub

        Public Sub DetachEventHandler(ByVal eventName As String, ByVal handler As EventHandler) Implements INode.DetachEventHandler
        End Sub

        Public Sub AttachEventHandler(ByVal eventName As String, ByVal handler As [Delegate]) Implements INode.AttachEventHandler
        End Sub

        Public Sub DetachEventHandler(ByVal eventName As String, ByVal handler As [Delegate]) Implements INode.DetachEventHandler
        End Sub

        ''' <summary>
        ''' From here on every member returns Nothing, False or 0 and drops any value set; a DOM
        ''' document would, for example, give the element with a matching id from GetElementById and
        ''' the body element from Body.
        ''' </summary>
        Public Function CreateAttribute(ByVal name As String) As IAttribute Implements IDocument.CreateAttribute
        End Function

        Public Function CreateElement(ByVal tagName As String) As IElement Implements IDocument.CreateElement
        End Function

        Public Function GetElementById(ByVal id As String) As IElement Implements IDocument.GetElementById
        End Function

        Public Function GetElement(ByVal x As Integer, ByVal y As Integer) As IElement Implements IDocument.GetElement
        End Function

        Public Function GetElementsByTagName(ByVal name As String) As IElementCollection Implements IDocument.GetElementsByTagName, IElement.GetElementsByTagName
        End Function

        Public Sub Write(ByVal text As String) Implements IDocument.Write
        End Sub

        Public Function InvokeScript(ByVal script As String) As String Implements IDocument.InvokeScript
        End Function

        Public Function AppendChild(ByVal child As IElement) As IElement Implements IElement.AppendChild
        End Function

        Public Sub Blur() Implements IElement.Blur
        End Sub

        Public Sub Focus() Implements IElement.Focus
        End Sub

        Public Function HasAttribute(ByVal name As String) As Boolean Implements IElement.HasAttribute
        End Function

        Public Function GetAttribute(ByVal name As String) As String Implements IElement.GetAttribute
        End Function

        Public Sub ScrollIntoView(ByVal alignWithTop As Boolean) Implements IElement.ScrollIntoView
        End Sub

        Public Sub SetAttribute(ByVal name As String, ByVal value As String) Implements IElement.SetAttribute
        End Sub

        Public ReadOnly Property Attributes() As IAttributeCollection Implements INode.Attributes
            Get
            End Get
        End Property

        Public ReadOnly Property ChildNodes() As INodeList Implements INode.ChildNodes
            Get
            End Get
        End Property

        Public ReadOnly Property FirstChild() As INode Implements INode.FirstChild
            Get
            End Get
        End Property

        Public ReadOnly Property LastChild() As INode Implements INode.LastChild
            Get
            End Get
        End Property

        Public ReadOnly Property LocalName() As String Implements INode.LocalName
            Get
            End Get
        End Property

        Public ReadOnly Property [Next]() As INode Implements INode.Next
            Get
            End Get
        End Property

        Public ReadOnly Property Owner() As IDocument Implements INode.Owner
            Get
            End Get
        End Property

        Public ReadOnly Property Parent() As INode Implements INode.Parent
            Get
            End Get
        End Property

        Public ReadOnly Property Previous() As INode Implements INode.Previous
            Get
            End Get
        End Property

        Public ReadOnly Property Type() As NodeType Implements INode.Type
            Get
            End Get
        End Property

        Public Property Value() As String Implements INode.Value
            Get
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        Public ReadOnly Property AccessibleObject() As IntPtr Implements INode.AccessibleObject
            Get
            End Get
        End Property

        Public ReadOnly Property Active() As IElement Implements IDocument.Active
            Get
            End Get
        End Property

        Public Property ActiveLinkColor() As String Implements IDocument.ActiveLinkColor
            Get
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        Public ReadOnly Property Anchors() As IElementCollection Implements IDocument.Anchors
            Get
            End Get
        End Property

        Public ReadOnly Property Applets() As IElementCollection Implements IDocument.Applets
            Get
            End Get
        End Property

        Public Property Background() As String Implements IDocument.Background
            Get
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        Public Property BackColor() As String Implements IDocument.BackColor
            Get
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        Public ReadOnly Property Body() As IElement Implements IDocument.Body
            Get
            End Get
        End Property

        Public Property Charset() As String Implements IDocument.Charset
            Get
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        Public Property Cookie() As String Implements IDocument.Cookie
            Get
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        Public ReadOnly Property DocType() As IDocumentType Implements IDocument.DocType
            Get
            End Get
        End Property

        Public ReadOnly Property Domain() As String Implements IDocument.Domain
            Get
            End Get
        End Property

        Public Property ForeColor() As String Implements IDocument.ForeColor
            Get
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        Public ReadOnly Property Forms() As IElementCollection Implements IDocument.Forms
            Get
            End Get
        End Property

        Public ReadOnly Property Images() As IElementCollection Implements IDocument.Images
            Get
            End Get
        End Property

        Public ReadOnly Property Implementation() As IDOMImplementation Implements IDocument.Implementation
            Get
            End Get
        End Property

        Public Property LinkColor() As String Implements IDocument.LinkColor
            Get
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        Public ReadOnly Property Links() As IElementCollection Implements IDocument.Links
            Get
            End Get
        End Property

        Public ReadOnly Property Stylesheets() As IStylesheetList Implements IDocument.Stylesheets
            Get
            End Get
        End Property

        Public Property VisitedLinkColor() As String Implements IDocument.VisitedLinkColor
            Get
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        Public ReadOnly Property Window() As IWindow Implements IDocument.Window
            Get
            End Get
        End Property

        Public ReadOnly Property All() As IElementCollection Implements IElement.All
            Get
            End Get
        End Property

        Public ReadOnly Property Children() As IElementCollection Implements IElement.Children
            Get
            End Get
        End Property

        Public ReadOnly Property ClientWidth() As Integer Implements IElement.ClientWidth
            Get
            End Get
        End Property

        Public ReadOnly Property ClientHeight() As Integer Implements IElement.ClientHeight
            Get
            End Get
        End Property

        Public ReadOnly Property ScrollHeight() As Integer Implements IElement.ScrollHeight
            Get
            End Get
        End Property

        Public ReadOnly Property ScrollWidth() As Integer Implements IElement.ScrollWidth
            Get
            End Get
        End Property

        Public Property ScrollLeft() As Integer Implements IElement.ScrollLeft
            Get
            End Get
            Set(ByVal value As Integer)
            End Set
        End Property

        Public Property ScrollTop() As Integer Implements IElement.ScrollTop
            Get
            End Get
            Set(ByVal value As Integer)
            End Set
        End Property

        Public ReadOnly Property OffsetHeight() As Integer Implements IElement.OffsetHeight
            Get
            End Get
        End Property

        Public ReadOnly Property OffsetWidth() As Integer Implements IElement.OffsetWidth
            Get
            End Get
        End Property

        Public ReadOnly Property OffsetLeft() As Integer Implements IElement.OffsetLeft
            Get
            End Get
        End Property

        Public ReadOnly Property OffsetTop() As Integer Implements IElement.OffsetTop
            Get
            End Get
        End Property

        Public ReadOnly Property OffsetParent() As IElement Implements IElement.OffsetParent
            Get
            End Get
        End Property

        Public Property InnerText() As String Implements IElement.InnerText
            Get
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        Public Property InnerHTML() As String Implements IElement.InnerHTML
            Get
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        Public Property OuterText() As String Implements IElement.OuterText
            Get
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        Public Property Style() As String Implements IElement.Style
            Get
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        Public Property TabIndex() As Integer Implements IElement.TabIndex
            Get
            End Get
            Set(ByVal value As Integer)
            End Set
        End Property

        Public ReadOnly Property TagName() As String Implements IElement.TagName
            Get
            End Get
        End Property

        Public Property Disabled() As Boolean Implements IElement.Disabled
            Get
            End Get
            Set(ByVal value As Boolean)
            End Set
        End Property

        Public ReadOnly Property ContentStream() As IO.Stream Implements IElement.ContentStream
            Get
            End Get
        End Property

    End Class

End Namespace
