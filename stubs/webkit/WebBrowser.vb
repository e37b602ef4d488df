' Stand-in for the browser engine that Mono's WebBrowser control hosts: with MONO_BROWSER_ENGINE=webkit,
' Mono.WebBrowser.Manager loads this assembly (mono-webkit) and creates Mono.WebKit.WebBrowser. It shows
' nothing and runs no script. It fetches each page with HttpWebRequest (so through http_proxy), keeps its
' HTML as it came (a page that it cannot fetch as an empty one), hands out the page's body and elements by
' tag, and follows an anchor's href when the anchor is clicked. Members that the program's jobs do not reach
' do nothing.
Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Runtime.Remoting.Activation
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Services
Imports System.Text.RegularExpressions
Imports Mono.WebBrowser
Imports Mono.WebBrowser.DOM

Namespace Global.Mono.WebKit

    ' Visual Basic declares no event whose delegate returns a value, as IWebBrowser.CreateNewWindow's does,
    ' so no class of it can implement IWebBrowser: creating this class yields instead a proxy that hands
    ' the interface's calls to a Browser by name, and answers the default for members that Browser lacks.
    <Engine()> Public Class WebBrowser
        Inherits ContextBoundObject
    End Class

    <AttributeUsage(AttributeTargets.Class)> Public Class EngineAttribute
        Inherits ProxyAttribute

        Public Overrides Function CreateInstance(ByVal serverType As Type) As MarshalByRefObject
            Return New Engine().GetTransparentProxy()
        End Function
    End Class

    Public Class Engine
        Inherits RealProxy
        Implements IRemotingTypeInfo

        Dim target As New Browser

        Sub New()
            MyBase.New(GetType(WebBrowser))
        End Sub

        Public Overrides Function Invoke(ByVal message As IMessage) As IMessage
            If TypeOf message Is IConstructionCallMessage Then Return EnterpriseServicesHelper.CreateConstructionReturnMessage(message, GetTransparentProxy())
            Dim [call] As IMethodCallMessage = message
            Dim method As MethodInfo = [call].MethodBase
            Dim own As MethodInfo = GetType(Browser).GetMethod(method.Name, method.GetParameters().Select(Function(p) p.ParameterType).ToArray())
            Dim result As Object = Nothing
            If own IsNot Nothing Then
                result = own.Invoke(target, [call].Args)
            ElseIf method.ReturnType.IsValueType AndAlso method.ReturnType IsNot GetType(Void) Then
                result = Activator.CreateInstance(method.ReturnType)
            End If
            Return New ReturnMessage(result, Nothing, 0, [call].LogicalCallContext, [call])
        End Function

        Public Function CanCastTo(ByVal fromType As Type, ByVal o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
            Return fromType Is GetType(IWebBrowser)
        End Function

        Public Property TypeName As String Implements IRemotingTypeInfo.TypeName
    End Class

    ' The engine behind the proxy: IWebBrowser's members that the program's jobs reach, and its history.
    Public Class Browser
        Implements INavigation

        Dim history As New List(Of String)
        Dim index As Integer = -1
        Dim page As Node

        Public Event LoadStarted As LoadStartedEventHandler
        Public Event LoadCommited As LoadCommitedEventHandler
        Public Event LoadFinished As LoadFinishedEventHandler

        ' Loads url and raises the events by which the control hands out the new document.
        Sub Open(ByVal url As String)
            RaiseEvent LoadStarted(Me, New LoadStartedEventArgs(url, ""))
            Try
                ' The body is decoded as UTF-8, StreamReader's default, whatever charset the
                ' response or the page declares, unlike a browser, which decodes by the declared
                ' charset.
                Using reader As New StreamReader(WebRequest.Create(url).GetResponse().GetResponseStream())
                    page = New Node(Me, url, reader.ReadToEnd())
                End Using
            Catch ex As WebException
                page = New Node(Me, url, "")
            End Try
            RaiseEvent LoadCommited(Me, New LoadCommitedEventArgs(url))
            ' All three events fire before Open returns, inside the Go or Back call, whereas a
            ' real engine loads asynchronously and raises them later.
            RaiseEvent LoadFinished(Me, New LoadFinishedEventArgs(url))
        End Sub

        Public Function Load(ByVal handle As IntPtr, ByVal width As Integer, ByVal height As Integer) As Boolean
            Return True
        End Function

        Public ReadOnly Property Document As IDocument
            Get
                Return page
            End Get
        End Property

        Public ReadOnly Property Navigation As INavigation
            Get
                Return Me
            End Get
        End Property

        Public Sub Go(ByVal url As String) Implements INavigation.Go
            index += 1
            history.RemoveRange(index, history.Count - index)
            history.Add(url)
            Open(url)
        End Sub

        Public Function Back() As Boolean Implements INavigation.Back
            If index < 1 Then Return False
            index -= 1
            Open(history(index))
            Return True
        End Function

        Public ReadOnly Property CanGoBack As Boolean Implements INavigation.CanGoBack
            Get
                Return index > 0
            End Get
        End Property

        ' The control's Refresh, which Windows Forms also calls by itself, reloads the page.
        Public Sub Reload(ByVal options As ReloadOption) Implements INavigation.Reload
            If index >= 0 Then Open(history(index))
        End Sub

        Public Sub Reload() Implements INavigation.Reload
            Reload(ReloadOption.None)
        End Sub

        Public Sub Go(ByVal url As String, ByVal flags As LoadFlags) Implements INavigation.Go
            Go(url)
        End Sub
        ''' <summary>
        ''' Forward does nothing and returns False, and CanGoForward and HistoryCount always read
        ''' False and 0, though history keeps entries beyond index after Back; a browser would move
        ''' forward.
        ''' </summary>
        Public Function Forward() As Boolean Implements INavigation.Forward : End Function
        Public Sub Go(ByVal index As Integer) Implements INavigation.Go : End Sub
        Public Sub Go(ByVal index As Integer, ByVal relative As Boolean) Implements INavigation.Go : End Sub
        Public Sub Home() Implements INavigation.Home : End Sub
        Public Sub [Stop]() Implements INavigation.Stop : End Sub
        Public ReadOnly Property CanGoForward As Boolean Implements INavigation.CanGoForward
        Public ReadOnly Property HistoryCount As Integer Implements INavigation.HistoryCount
    End Class

    ' A page, or one element of it: outer is its markup with its own tags, inner the markup between them.
    Public Class Node
        Implements IDocument, IElement

        Dim browser As Browser
        Dim page As Node
        Dim address, outer, inner As String
        Dim clicked As Node

        Sub New(ByVal browser As Browser, ByVal url As String, ByVal html As String)
            Me.browser = browser
            page = Me
            address = url
            outer = html
            inner = html
        End Sub

        Sub New(ByVal page As Node, ByVal outer As String, ByVal inner As String)
            Me.page = page
            Me.outer = outer
            Me.inner = inner
        End Sub

        ' The elements with that tag inside this one, as served (no nesting of the same tag).
        Public Function GetElementsByTagName(ByVal tag As String) As IElementCollection Implements IElement.GetElementsByTagName, IDocument.GetElementsByTagName
            Dim found As New Nodes
            For Each m As Match In Regex.Matches(inner, "<" & tag & "\b[^>]*>([\s\S]*?)</" & tag & ">", RegexOptions.IgnoreCase)
                found.Add(New Node(page, m.Value, m.Groups(1).Value))
            Next
            Return found
        End Function

        Public ReadOnly Property Body As IElement Implements IDocument.Body
            Get
                ' With no body element, as on a page that failed to load, indexing the empty list
                ' throws, while an HTML parser always supplies a body.
                Return GetElementsByTagName("body")(0)
            End Get
        End Property

        ' HtmlElement.InvokeMember asks the element for its Owner, then has that document run the call:
        ' the element asked last is the one that the script acts on.
        Public ReadOnly Property Owner As IDocument Implements INode.Owner
            Get
                page.clicked = Me
                Return page
            End Get
        End Property

        Public Function InvokeScript(ByVal script As String) As String Implements IDocument.InvokeScript
            Dim href As Match = Regex.Match(clicked.outer, "^<a\b[^>]*?href=""?([^""\s>]+)", RegexOptions.IgnoreCase)
            ' No script runs: only a script containing click() on an element whose markup opens
            ' with an anchor carrying href navigates, resolved against the page address; any other
            ' script is ignored and gives an empty string.
            If script.Contains("click()") AndAlso href.Success Then browser.Go(New Uri(New Uri(address), href.Groups(1).Value).AbsoluteUri)
            Return ""
        End Function

        Public Property InnerHTML As String Implements IElement.InnerHTML
            Get
                Return inner
            End Get
            Set(ByVal value As String)
            End Set
        End Property
        Public Property OuterHTML As String Implements IElement.OuterHTML
            Get
                Return outer
            End Get
            Set(ByVal value As String)
            End Set
        End Property
        Public ReadOnly Property Url As String Implements IDocument.Url
            Get
                Return address
            End Get
        End Property
        Public ReadOnly Property DocumentElement As IElement Implements IDocument.DocumentElement
            Get
                Return Me
            End Get
        End Property

        Public Overrides Function GetHashCode() As Integer Implements INode.GetHashCode, IElement.GetHashCode, IDocument.GetHashCode
            Return MyBase.GetHashCode()
        End Function
        Public Overrides Function Equals(ByVal obj As Object) As Boolean Implements INode.Equals
            Return MyBase.Equals(obj)
        End Function
        Public Function AppendChild(ByVal child As INode) As INode Implements INode.AppendChild : End Function
        Public Sub AttachEventHandler(ByVal eventName As String, ByVal handler As [Delegate]) Implements INode.AttachEventHandler : End Sub
        Public Sub AttachEventHandler(ByVal eventName As String, ByVal handler As EventHandler) Implements INode.AttachEventHandler : End Sub
        Public Sub DetachEventHandler(ByVal eventName As String, ByVal handler As [Delegate]) Implements INode.DetachEventHandler : End Sub
        Public Sub DetachEventHandler(ByVal eventName As String, ByVal handler As EventHandler) Implements INode.DetachEventHandler : End Sub
        Public Sub FireEvent(ByVal eventName As String) Implements INode.FireEvent : End Sub
        Public Function InsertBefore(ByVal newChild As INode, ByVal refChild As INode) As INode Implements INode.InsertBefore : End Function
        Public Function RemoveChild(ByVal child As INode) As INode Implements INode.RemoveChild : End Function
        Public Function ReplaceChild(ByVal newChild As INode, ByVal oldChild As INode) As INode Implements INode.ReplaceChild : End Function
        Public ReadOnly Property AccessibleObject As IntPtr Implements INode.AccessibleObject
        Public ReadOnly Property Attributes As IAttributeCollection Implements INode.Attributes
        Public ReadOnly Property ChildNodes As INodeList Implements INode.ChildNodes
        Public ReadOnly Property FirstChild As INode Implements INode.FirstChild
        Public ReadOnly Property LastChild As INode Implements INode.LastChild
        Public ReadOnly Property LocalName As String Implements INode.LocalName
        Public ReadOnly Property [Next] As INode Implements INode.Next
        Public ReadOnly Property Parent As INode Implements INode.Parent
        Public ReadOnly Property Previous As INode Implements INode.Previous
        Public ReadOnly Property [Type] As NodeType Implements INode.Type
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

        Public Function AppendChild(ByVal child As IElement) As IElement Implements IElement.AppendChild : End Function
        Public Sub Blur() Implements IElement.Blur : End Sub
        Public Sub Focus() Implements IElement.Focus : End Sub
        ''' <summary>
        ''' GetAttribute returns Nothing and HasAttribute False for every name, even where the
        ''' markup carries that attribute.
        ''' </summary>
        Public Function GetAttribute(ByVal name As String) As String Implements IElement.GetAttribute : End Function
        Public Function HasAttribute(ByVal name As String) As Boolean Implements IElement.HasAttribute : End Function
        Public Sub ScrollIntoView(ByVal alignWithTop As Boolean) Implements IElement.ScrollIntoView : End Sub
        Public Sub SetAttribute(ByVal name As String, ByVal value As String) Implements IElement.SetAttribute : End Sub
        Public ReadOnly Property All As IElementCollection Implements IElement.All
        Public ReadOnly Property Children As IElementCollection Implements IElement.Children
        Public ReadOnly Property ClientHeight As Integer Implements IElement.ClientHeight
        Public ReadOnly Property ClientWidth As Integer Implements IElement.ClientWidth
        Public ReadOnly Property ContentStream As Stream Implements IElement.ContentStream
        Public Property Disabled As Boolean Implements IElement.Disabled
        ''' <summary>
        ''' InnerText, TagName and the other auto-properties are not derived from the markup; they
        ''' stay at their defaults unless set.
        ''' </summary>
        Public Property InnerText As String Implements IElement.InnerText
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

        Public Function CreateAttribute(ByVal name As String) As IAttribute Implements IDocument.CreateAttribute : End Function
        Public Function CreateElement(ByVal tagName As String) As IElement Implements IDocument.CreateElement : End Function
        Public Function GetElement(ByVal x As Integer, ByVal y As Integer) As IElement Implements IDocument.GetElement : End Function
        ''' <summary>
        ''' GetElementById gives Nothing for every id, as a document with no such element would.
        ''' </summary>
        Public Function GetElementById(ByVal id As String) As IElement Implements IDocument.GetElementById : End Function
        Public Sub Write(ByVal text As String) Implements IDocument.Write : End Sub
        Public ReadOnly Property Active As IElement Implements IDocument.Active
        Public Property ActiveLinkColor As String Implements IDocument.ActiveLinkColor
        Public ReadOnly Property Anchors As IElementCollection Implements IDocument.Anchors
        Public ReadOnly Property Applets As IElementCollection Implements IDocument.Applets
        Public Property BackColor As String Implements IDocument.BackColor
        Public Property Background As String Implements IDocument.Background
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
        ''' <summary>
        ''' Title is a plain property, never read from the page's title element as a browser's
        ''' document title is.
        ''' </summary>
        Public Property Title As String Implements IDocument.Title
        Public Property VisitedLinkColor As String Implements IDocument.VisitedLinkColor
        Public ReadOnly Property Window As IWindow Implements IDocument.Window
        Public Event LoadStopped As EventHandler Implements IDocument.LoadStopped
    End Class

    Public Class Nodes
        Inherits ArrayList
        Implements IElementCollection

        Public Overrides Function GetHashCode() As Integer Implements INodeList.GetHashCode, IElementCollection.GetHashCode
            Return MyBase.GetHashCode()
        End Function
        Private Property Node(ByVal i As Integer) As INode Implements INodeList.Item
            Get
                Return Me(i)
            End Get
            Set(ByVal value As INode)
            End Set
        End Property
        Private Property Element(ByVal i As Integer) As IElement Implements IElementCollection.Item
            Get
                Return Me(i)
            End Get
            Set(ByVal value As IElement)
            End Set
        End Property
    End Class
End Namespace
