' Stand-in for the web engine behind Mono's WebBrowser control, which Mono.WebBrowser.Manager loads
' when MONO_BROWSER_ENGINE=webkit (as Mono.WebKit.WebBrowser, stubs/mono-webkit). It renders nothing:
' it reads the page (file:// or http://), parses it with HtmlAgilityPack, gives the parsed document to
' the control, reports "Done" once loaded and keeps the history for back and forward.
Imports System.Collections
Imports System.Threading
Imports HtmlAgilityPack
Imports Mono.WebBrowser
Imports Mono.WebBrowser.DOM

' The members of IWebBrowser, which Mono.WebKit.WebBrowser implements with them.
Public Class Engine
    Implements INavigation

    Private ReadOnly History As New List(Of String)
    Private Index As Integer = -1
    Private Loading As Integer

    ''' <summary>
    ''' Returns True without creating any window or engine, where a real engine starts up here and
    ''' reports whether that worked.
    ''' </summary>
    Public Function Load(ByVal handle As IntPtr, ByVal width As Integer, ByVal height As Integer) As Boolean
        Return True
    End Function
    Public Sub Shutdown() : End Sub
    Public Sub FocusOut() : End Sub
    Public Sub Activate() : End Sub
    Public Sub Deactivate() : End Sub
    Public Sub FocusIn(ByVal focus As FocusOption) : End Sub
    Public Sub Resize(ByVal width As Integer, ByVal height As Integer) : End Sub
    ''' <summary>
    ''' The Render overloads and ExecuteScript throw, where a real engine displays the given HTML or
    ''' runs the script in the page.
    ''' </summary>
    Public Sub Render(ByVal data As Byte())
        Throw New NotSupportedException()
    End Sub
    Public Sub Render(ByVal html As String)
        Throw New NotSupportedException()
    End Sub
    Public Sub ExecuteScript(ByVal script As String)
        Throw New NotSupportedException()
    End Sub
    Public Sub Render(ByVal html As String, ByVal uri As String, ByVal contentType As String)
        Throw New NotSupportedException()
    End Sub
    Public Property Initialized As Boolean = True
    Public Property Window As IWindow
    Public Property Document As IDocument
    Public Property Offline As Boolean
    Public ReadOnly Property Navigation As INavigation
        Get
            Return Me
        End Get
    End Property

    Public Event KeyDown As NodeEventHandler
    Public Event KeyPress As NodeEventHandler
    Public Event KeyUp As NodeEventHandler
    Public Event MouseClick As NodeEventHandler
    Public Event MouseDoubleClick As NodeEventHandler
    Public Event MouseDown As NodeEventHandler
    Public Event MouseEnter As NodeEventHandler
    Public Event MouseLeave As NodeEventHandler
    Public Event MouseMove As NodeEventHandler
    Public Event MouseUp As NodeEventHandler
    Public Event Focus As EventHandler
    Public Event Alert As AlertEventHandler
    Public Event LoadStarted As LoadStartedEventHandler
    Public Event LoadCommited As LoadCommitedEventHandler
    ''' <summary>
    ''' Never raised by this stub, so the host's progress display changes only when the host sets
    ''' it, unlike a real engine, which reports progress while a page loads.
    ''' </summary>
    Public Event ProgressChanged As ProgressChangedEventHandler
    Public Event LoadFinished As LoadFinishedEventHandler
    Public Event StatusChanged As StatusChangedEventHandler
    Public Event SecurityChanged As SecurityChangedEventHandler
    Public Event ContextMenuShown As ContextMenuEventHandler
    Public Event NavigationRequested As NavigationRequestedEventHandler

    Public Sub Go(ByVal url As String) Implements INavigation.Go
        Dim address As Uri = Nothing
        If Not Uri.TryCreate(url, UriKind.Absolute, address) Then address = New Uri("http://" & url)
        History.RemoveRange(Index + 1, History.Count - Index - 1)
        History.Add(address.ToString())
        Open(History.Count - 1)
    End Sub
    Public Function Back() As Boolean Implements INavigation.Back
        Return CanGoBack AndAlso Open(Index - 1)
    End Function
    Public Function Forward() As Boolean Implements INavigation.Forward
        Return CanGoForward AndAlso Open(Index + 1)
    End Function
    Public Sub [Stop]() Implements INavigation.Stop
        Loading += 1
    End Sub
    Public ReadOnly Property CanGoBack As Boolean Implements INavigation.CanGoBack
        Get
            Return Index > 0
        End Get
    End Property
    Public ReadOnly Property CanGoForward As Boolean Implements INavigation.CanGoForward
        Get
            Return Index < History.Count - 1
        End Get
    End Property
    Public ReadOnly Property HistoryCount As Integer Implements INavigation.HistoryCount
        Get
            Return History.Count
        End Get
    End Property
    ''' <summary>
    ''' Home and the Reload without an option throw, where a real engine goes to the home page or
    ''' loads the current page again.
    ''' </summary>
    Public Sub NotSupported() Implements INavigation.Home, INavigation.Reload
        Throw New NotSupportedException()
    End Sub
    ' The control reloads as it is enabled or disabled (a modal dialog): nothing is drawn, nothing to do.
    Public Sub Reload(ByVal reloadOption As ReloadOption) Implements INavigation.Reload : End Sub
    ''' <summary>
    ''' Going to a history index, going relative to the current entry and going with load flags all
    ''' throw; only Go with a plain address opens a page.
    ''' </summary>
    Public Sub NotSupported(ByVal index As Integer) Implements INavigation.Go
        Throw New NotSupportedException()
    End Sub
    Public Sub NotSupported(ByVal index As Integer, ByVal relative As Boolean) Implements INavigation.Go
        Throw New NotSupportedException()
    End Sub
    Public Sub NotSupported(ByVal url As String, ByVal flags As LoadFlags) Implements INavigation.Go
        Throw New NotSupportedException()
    End Sub

    ' Reads the page in the background and hands it to the control on its own thread, unless stopped. The
    ' page's document, empty until then, stands from the start: the control's Url is already its address.
    Private Function Open(ByVal entry As Integer) As Boolean
        Index = entry
        Dim url As String = History(entry)
        Dim page As New Node(New HtmlDocument().DocumentNode, url)
        Document = page
        Loading += 1
        Dim load As Integer = Loading
        Dim ui As SynchronizationContext = SynchronizationContext.Current
        RaiseEvent LoadStarted(Me, New LoadStartedEventArgs(url, ""))
        RaiseEvent StatusChanged(Me, New StatusChangedEventArgs("Opening " & url, 0))
        ThreadPool.QueueUserWorkItem(
            Sub(state)
                Dim html As New HtmlDocument, status As String = "Done"
                Try
                    ' The page is read whole and parsed as text; no scripts run and no images or
                    ' style sheets are fetched, as a real engine would do.
                    html.LoadHtml(New Net.WebClient().DownloadString(url))
                Catch ex As Exception
                    status = ex.Message
                End Try
                ui.Post(
                    Sub(state2)
                        ' A load that Stop or a later navigation has overtaken only has its result
                        ' dropped here; its download is not cancelled, where a real engine aborts
                        ' the request.
                        If load <> Loading Then Return
                        page.Html = html.DocumentNode
                        RaiseEvent LoadCommited(Me, New LoadCommitedEventArgs(url))
                        RaiseEvent LoadFinished(Me, New LoadFinishedEventArgs(url))
                        RaiseEvent StatusChanged(Me, New StatusChangedEventArgs(status, 0))
                    End Sub, Nothing)
            End Sub)
        Return True
    End Function
End Class

' A parsed page, or one of its elements.
Public Class Node
    Implements IDocument, IElement

    Public Html As HtmlNode

    Public Sub New(ByVal html As HtmlNode, Optional ByVal url As String = Nothing)
        Me.Html = html
        Me.Url = url
    End Sub

    Public Function GetElementsByTagName(ByVal id As String) As IElementCollection Implements IDocument.GetElementsByTagName, IElement.GetElementsByTagName
        Dim found As New Elements
        For Each element As HtmlNode In Html.Descendants(id)
            found.Add(New Node(element))
        Next
        Return found
    End Function
    Public Function GetAttribute(ByVal name As String) As String Implements IElement.GetAttribute
        Dim attribute As HtmlAttribute = Html.Attributes(name)
        Return If(attribute Is Nothing, "", attribute.Value)
    End Function
    Public Sub SetAttribute(ByVal name As String, ByVal value As String) Implements IElement.SetAttribute
        Html.SetAttributeValue(name, value)
    End Sub
    Public Overrides Function GetHashCode() As Integer Implements INode.GetHashCode, IDocument.GetHashCode, IElement.GetHashCode
        Return Html.GetHashCode()
    End Function
    Public Overrides Function Equals(ByVal obj As Object) As Boolean Implements INode.Equals
        Return TypeOf obj Is Node AndAlso CType(obj, Node).Html Is Html
    End Function

    ''' <summary>
    ''' Changing the tree, handling events, running scripts, creating elements and moving focus all
    ''' throw, where a real DOM performs them.
    ''' </summary>
    Public Function InsertBefore(ByVal newChild As INode, ByVal refChild As INode) As INode Implements INode.InsertBefore, INode.ReplaceChild
        Throw New NotSupportedException()
    End Function
    Public Function AppendChild(ByVal child As INode) As INode Implements INode.AppendChild, INode.RemoveChild
        Throw New NotSupportedException()
    End Function
    Public Function AppendChild(ByVal child As IElement) As IElement Implements IElement.AppendChild
        Throw New NotSupportedException()
    End Function
    Public Sub Write(ByVal text As String) Implements IDocument.Write, INode.FireEvent
        Throw New NotSupportedException()
    End Sub
    Public Sub AttachEventHandler(ByVal eventName As String, ByVal handler As EventHandler) Implements INode.AttachEventHandler, INode.DetachEventHandler
        Throw New NotSupportedException()
    End Sub
    Public Sub AttachEventHandler(ByVal eventName As String, ByVal handler As [Delegate]) Implements INode.AttachEventHandler, INode.DetachEventHandler
        Throw New NotSupportedException()
    End Sub
    Public Function CreateAttribute(ByVal name As String) As IAttribute Implements IDocument.CreateAttribute
        Throw New NotSupportedException()
    End Function
    Public Function CreateElement(ByVal tagName As String) As IElement Implements IDocument.CreateElement, IDocument.GetElementById
        Throw New NotSupportedException()
    End Function
    Public Function GetElement(ByVal x As Integer, ByVal y As Integer) As IElement Implements IDocument.GetElement
        Throw New NotSupportedException()
    End Function
    Public Function InvokeScript(ByVal script As String) As String Implements IDocument.InvokeScript
        Throw New NotSupportedException()
    End Function
    Public Function HasAttribute(ByVal name As String) As Boolean Implements IElement.HasAttribute
        Throw New NotSupportedException()
    End Function
    Public Sub Blur() Implements IElement.Blur, IElement.Focus
        Throw New NotSupportedException()
    End Sub
    Public Sub ScrollIntoView(ByVal alignWithTop As Boolean) Implements IElement.ScrollIntoView
        Throw New NotSupportedException()
    End Sub

    Public Property Url As String Implements IDocument.Url
    ''' <summary>
    ''' These DOM properties are plain auto-properties that nothing here fills, so Title, Body,
    ''' Links, InnerText and the rest stay Nothing or zero, unlike a real document, where they
    ''' reflect the parsed page.
    ''' </summary>
    Public Property Active As IElement Implements IDocument.Active
    Public Property ActiveLinkColor As String Implements IDocument.ActiveLinkColor
    Public Property Anchors As IElementCollection Implements IDocument.Anchors
    Public Property Applets As IElementCollection Implements IDocument.Applets
    Public Property Background As String Implements IDocument.Background
    Public Property BackColor As String Implements IDocument.BackColor
    Public Property Body As IElement Implements IDocument.Body
    Public Property Charset As String Implements IDocument.Charset
    Public Property Cookie As String Implements IDocument.Cookie
    Public Property DocumentElement As IElement Implements IDocument.DocumentElement
    Public Property DocType As IDocumentType Implements IDocument.DocType
    Public Property Domain As String Implements IDocument.Domain
    Public Property ForeColor As String Implements IDocument.ForeColor
    Public Property Forms As IElementCollection Implements IDocument.Forms
    Public Property Images As IElementCollection Implements IDocument.Images
    Public Property Implementation As IDOMImplementation Implements IDocument.Implementation
    Public Property LinkColor As String Implements IDocument.LinkColor
    Public Property Links As IElementCollection Implements IDocument.Links
    Public Property Stylesheets As IStylesheetList Implements IDocument.Stylesheets
    Public Property Title As String Implements IDocument.Title
    Public Property VisitedLinkColor As String Implements IDocument.VisitedLinkColor
    Public Property Window As IWindow Implements IDocument.Window
    Public Event LoadStopped As EventHandler Implements IDocument.LoadStopped

    Public Property All As IElementCollection Implements IElement.All
    Public Property Children As IElementCollection Implements IElement.Children
    Public Property ClientWidth As Integer Implements IElement.ClientWidth
    Public Property ClientHeight As Integer Implements IElement.ClientHeight
    Public Property ScrollHeight As Integer Implements IElement.ScrollHeight
    Public Property ScrollWidth As Integer Implements IElement.ScrollWidth
    Public Property ScrollLeft As Integer Implements IElement.ScrollLeft
    Public Property ScrollTop As Integer Implements IElement.ScrollTop
    Public Property OffsetHeight As Integer Implements IElement.OffsetHeight
    Public Property OffsetWidth As Integer Implements IElement.OffsetWidth
    Public Property OffsetLeft As Integer Implements IElement.OffsetLeft
    Public Property OffsetTop As Integer Implements IElement.OffsetTop
    Public Property OffsetParent As IElement Implements IElement.OffsetParent
    Public Property InnerText As String Implements IElement.InnerText
    Public Property InnerHTML As String Implements IElement.InnerHTML
    Public Property OuterText As String Implements IElement.OuterText
    Public Property OuterHTML As String Implements IElement.OuterHTML
    Public Property Style As String Implements IElement.Style
    Public Property TabIndex As Integer Implements IElement.TabIndex
    Public Property TagName As String Implements IElement.TagName
    Public Property Disabled As Boolean Implements IElement.Disabled
    Public Property ContentStream As IO.Stream Implements IElement.ContentStream

    Public Property Attributes As IAttributeCollection Implements INode.Attributes
    Public Property ChildNodes As INodeList Implements INode.ChildNodes
    Public Property FirstChild As INode Implements INode.FirstChild
    Public Property LastChild As INode Implements INode.LastChild
    Public Property LocalName As String Implements INode.LocalName
    Public Property [Next] As INode Implements INode.Next
    Public Property Owner As IDocument Implements INode.Owner
    Public Property Parent As INode Implements INode.Parent
    Public Property Previous As INode Implements INode.Previous
    Public Property [Type] As NodeType Implements INode.Type
    Public Property Value As String Implements INode.Value
    Public Property AccessibleObject As IntPtr Implements INode.AccessibleObject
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
End Class

' The elements that GetElementsByTagName found.
Public Class Elements
    Inherits ArrayList
    Implements IElementCollection

    Public Property Element(ByVal index As Integer) As IElement Implements IElementCollection.Item
        Get
            Return MyBase.Item(index)
        End Get
        Set(ByVal value As IElement)
            MyBase.Item(index) = value
        End Set
    End Property
    Public Property Node(ByVal index As Integer) As INode Implements INodeList.Item
        Get
            Return MyBase.Item(index)
        End Get
        Set(ByVal value As INode)
            MyBase.Item(index) = value
        End Set
    End Property
    Public Overrides Function GetHashCode() As Integer Implements INodeList.GetHashCode, IElementCollection.GetHashCode
        Return MyBase.GetHashCode()
    End Function
End Class
