' Stand-in for a browser engine of Mono's WebBrowser control (Mono.WebBrowser.IWebBrowser), which Mono
' creates as Mono.WebKit.WebBrowser from the assembly mono-webkit beside the program when
' MONO_BROWSER_ENGINE=webkit (WebKit/: that class is this Engine, and answers IWebBrowser with its public
' members). It is no browser: it reads a page and shows the page's form in the control as WinForms
' controls, the text before each visible text input as a label, the input as a text box (a readonly one
' can't be edited) and the submit input as a button, which posts the form's fields to its action. The
' page and its inputs answer Mono's HtmlDocument and HtmlElement. Every other member has the plainest body.
Imports System.Collections.Generic
Imports System.Linq
Imports System.Net
Imports System.Text.RegularExpressions

Namespace Mono.WebKit

    Public Class Engine
        Implements INavigation

        Private host As Control
        Private page As Node

        ''' <summary>The control whose window Mono hands over is where the page is shown.</summary>
        Public Function Load(ByVal handle As IntPtr, ByVal width As Integer, ByVal height As Integer) As Boolean
            host = Control.FromHandle(handle)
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

        ''' <summary>Opens the page at an address or a path.</summary>
        Public Sub Go(ByVal url As String) Implements INavigation.Go
            Dim address As New Uri(url)
            ' Each page is fetched by a new WebClient, so no cookies carry from one page to the
            ' next, unlike a browser, and no history is kept: CanGoBack stays False and Back does
            ' nothing.
            Using client As New WebClient()
                Show(client.DownloadString(address), address.AbsoluteUri)
            End Using
        End Sub

        ''' <summary>Makes the page's elements and the controls of its form.</summary>
        Private Sub Show(ByVal html As String, ByVal url As String)
            page = New Node("#document", "", url)
            page.Title = WebUtility.HtmlDecode(Regex.Match(html, "<title>(.*?)</title>", RegexOptions.IgnoreCase Or RegexOptions.Singleline).Groups(1).Value)
            host.Controls.Clear()
            Dim x As Integer = 10, y As Integer = 10
            Dim form As Node = Nothing
            ' With no body tag the scan starts at the top, so the title text is shown as a label
            ' too, which a browser does not show in the page.
            Dim body As Integer = Math.Max(html.IndexOf("<body", StringComparison.OrdinalIgnoreCase), 0)
            ' Tags not handled below add nothing, and text inside script or style tags becomes
            ' labels, where a browser runs or applies it instead of showing it.
            For Each part As Match In Regex.Matches(html.Substring(body), "<(/?\w+)([^>]*)>|[^<]+")
                Dim shown As Control = Nothing
                Select Case part.Groups(1).Value.ToLowerInvariant()
                    Case ""
                        If part.Value.Trim() <> "" Then shown = New Label With {.Text = WebUtility.HtmlDecode(part.Value.Trim()), .AutoSize = True}
                    Case "p", "/p", "br", "/form"
                        If x > 10 Then x = 10 : y += 30
                    Case "form"
                        form = New Node("FORM", part.Groups(2).Value, Nothing)
                    Case "input"
                        Dim input As New Node("INPUT", part.Groups(2).Value, Nothing) With {.Form = form}
                        page.Elements.Add(input)
                        Select Case input.GetAttribute("type").ToLowerInvariant()
                            ' Inputs of other types, such as password, checkbox or hidden, get no
                            ' control, unlike a browser, which shows password and checkbox fields;
                            ' they are still posted with their value attribute.
                            Case "text", ""
                                shown = New TextBox With {.Width = 200, .ReadOnly = input.HasAttribute("readonly")}
                            Case "submit"
                                shown = New Button With {.AutoSize = True, .Text = "Submit"}
                                AddHandler shown.Click, Sub() Submit(input.Form)
                        End Select
                        If shown IsNot Nothing Then
                            shown.Name = input.GetAttribute("id")
                            If input.HasAttribute("value") Then shown.Text = input.GetAttribute("value")
                            input.Box = shown
                        End If
                End Select
                If shown IsNot Nothing Then
                    shown.Location = New Drawing.Point(x, y)
                    host.Controls.Add(shown)
                    x += shown.Width + 5
                End If
            Next
            Reload(ReloadOption.None)
        End Sub

        ''' <summary>Tells the control that the page is loaded. Mono reloads the page whenever the control is
        ''' enabled or disabled (a dialog comes and goes): the page stays, with what its boxes hold, as a
        ''' browser keeps a form's input on a reload.</summary>
        Public Sub Reload(ByVal options As ReloadOption) Implements INavigation.Reload
            If page Is Nothing Then Exit Sub
            RaiseEvent LoadStarted(Me, New LoadStartedEventArgs(page.Url, ""))
            RaiseEvent LoadFinished(Me, New LoadFinishedEventArgs(page.Url))
        End Sub

        ''' <summary>Posts the form's named fields to its action, as a browser does, and shows the answer.
        ''' A post that fails leaves the form as it is and shows the failure's message.</summary>
        Private Sub Submit(ByVal form As Node)
            ' Every named input of the form is posted, unchecked checkboxes and every submit
            ' button included, where a browser leaves out unchecked boxes and sends only the
            ' button clicked; the form's method is ignored, so a form without one is posted rather
            ' than sent as a GET query.
            Dim fields = page.Elements.Where(Function(e) e.Form Is form AndAlso e.GetAttribute("name") <> "")
            Dim data As String = String.Join("&", fields.Select(Function(e) WebUtility.UrlEncode(e.GetAttribute("name")) & "=" & WebUtility.UrlEncode(e.GetAttribute("value"))))
            Dim action As New Uri(New Uri(page.Url), form.GetAttribute("action"))
            Try
                Using client As New WebClient()
                    client.Headers(HttpRequestHeader.ContentType) = "application/x-www-form-urlencoded"
                    Show(client.UploadString(action, data), action.AbsoluteUri)
                End Using
            Catch ex As WebException
                RaiseEvent Alert(Me, New AlertEventArgs With {.Type = DialogType.Alert, .Title = page.Title, .Text = ex.Message})
            End Try
        End Sub

        Public Event Alert As AlertEventHandler
        Public Event LoadStarted As LoadStartedEventHandler
        Public Event LoadFinished As LoadFinishedEventHandler

        Public Sub Shutdown() : End Sub
        Public Sub FocusIn(ByVal focus As FocusOption) : End Sub
        Public Sub FocusOut() : End Sub
        Public Sub Activate() : End Sub
        Public Sub Deactivate() : End Sub
        Public Sub Resize(ByVal width As Integer, ByVal height As Integer) : End Sub
        Public Sub Render(ByVal data As Byte()) : End Sub
        Public Sub Render(ByVal html As String) : End Sub
        Public Sub Render(ByVal html As String, ByVal uri As String, ByVal contentType As String) : End Sub
        Public Sub ExecuteScript(ByVal script As String) : End Sub
        Public ReadOnly Property Initialized As Boolean
        Public ReadOnly Property Window As IWindow
        Public Property Offline As Boolean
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
        Public Event LoadCommited As LoadCommitedEventHandler
        Public Event ProgressChanged As ProgressChangedEventHandler
        Public Event StatusChanged As StatusChangedEventHandler
        Public Event SecurityChanged As SecurityChangedEventHandler
        Public Event ContextMenuShown As ContextMenuEventHandler
        Public Event NavigationRequested As NavigationRequestedEventHandler

        Public ReadOnly Property CanGoBack As Boolean Implements INavigation.CanGoBack
        Public ReadOnly Property CanGoForward As Boolean Implements INavigation.CanGoForward
        Public ReadOnly Property HistoryCount As Integer Implements INavigation.HistoryCount
        Public Function Back() As Boolean Implements INavigation.Back : End Function
        Public Function Forward() As Boolean Implements INavigation.Forward : End Function
        Public Sub Home() Implements INavigation.Home : End Sub
        Public Sub Reload() Implements INavigation.Reload : End Sub
        Public Sub StopLoading() Implements INavigation.Stop : End Sub
        Public Sub Go(ByVal offset As Integer) Implements INavigation.Go : End Sub
        Public Sub Go(ByVal offset As Integer, ByVal relative As Boolean) Implements INavigation.Go : End Sub
        Public Sub Go(ByVal url As String, ByVal flags As LoadFlags) Implements INavigation.Go : End Sub
    End Class

    ''' <summary>The page (Mono's IDocument) and each of its elements (IElement): the element's attributes,
    ''' and the control that shows an input, which holds its value.</summary>
    Public Class Node
        Implements IDocument, IElement

        Private ReadOnly values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Friend ReadOnly Elements As New List(Of Node)
        Friend Form As Node
        Friend Box As Control

        Friend Sub New(ByVal tagName As String, ByVal attributeText As String, ByVal url As String)
            Me.TagName = tagName
            Me.Url = url
            For Each attribute As Match In Regex.Matches(attributeText, "([\w-]+)(?:\s*=\s*(?:""([^""]*)""|'([^']*)'|([^\s>]+)))?")
                values(attribute.Groups(1).Value) = WebUtility.HtmlDecode(attribute.Groups(2).Value & attribute.Groups(3).Value & attribute.Groups(4).Value)
            Next
        End Sub

        Public ReadOnly Property TagName As String Implements IElement.TagName
        Public ReadOnly Property Url As String Implements IDocument.Url
        Public Property Title As String Implements IDocument.Title

        Public Function GetElementById(ByVal id As String) As IElement Implements IDocument.GetElementById
            ' Only inputs are in Elements, so an id on any other element gives Nothing, where a
            ' browser finds any element of the page by its id.
            Return Elements.Find(Function(e) e.GetAttribute("id") = id)
        End Function

        ''' <summary>An attribute, "" where the element has none; an input's value is what its box holds now.</summary>
        Public Function GetAttribute(ByVal name As String) As String Implements IElement.GetAttribute
            If Box IsNot Nothing AndAlso String.Equals(name, "value", StringComparison.OrdinalIgnoreCase) Then Return Box.Text
            Return If(values.ContainsKey(name), values(name), "")
        End Function

        Public Sub SetAttribute(ByVal name As String, ByVal value As String) Implements IElement.SetAttribute
            values(name) = value
            ' Only value reaches the box: setting readonly or another attribute changes what
            ' GetAttribute and HasAttribute report but not the control, unlike a browser, where
            ' the field follows.
            If Box IsNot Nothing AndAlso String.Equals(name, "value", StringComparison.OrdinalIgnoreCase) Then Box.Text = value
        End Sub

        Public Function HasAttribute(ByVal name As String) As Boolean Implements IElement.HasAttribute
            Return values.ContainsKey(name)
        End Function

        Public ReadOnly Property Attributes As IAttributeCollection Implements INode.Attributes
        Public ReadOnly Property ChildNodes As INodeList Implements INode.ChildNodes
        Public ReadOnly Property FirstChild As INode Implements INode.FirstChild
        Public ReadOnly Property LastChild As INode Implements INode.LastChild
        Public ReadOnly Property LocalName As String Implements INode.LocalName
        Public ReadOnly Property NextNode As INode Implements INode.Next
        Public ReadOnly Property Owner As IDocument Implements INode.Owner
        Public ReadOnly Property Parent As INode Implements INode.Parent
        Public ReadOnly Property Previous As INode Implements INode.Previous
        Public ReadOnly Property NodeType As NodeType Implements INode.Type
        Public Property Value As String Implements INode.Value
        Public ReadOnly Property AccessibleObject As IntPtr Implements INode.AccessibleObject
        Public Function InsertBefore(ByVal newChild As INode, ByVal refChild As INode) As INode Implements INode.InsertBefore : End Function
        Public Function ReplaceChild(ByVal newChild As INode, ByVal oldChild As INode) As INode Implements INode.ReplaceChild : End Function
        Public Function RemoveChild(ByVal child As INode) As INode Implements INode.RemoveChild : End Function
        Public Function AppendChild(ByVal child As INode) As INode Implements INode.AppendChild : End Function
        Public Sub FireEvent(ByVal eventName As String) Implements INode.FireEvent : End Sub
        Public Function NodeHashCode() As Integer Implements INode.GetHashCode, IDocument.GetHashCode, IElement.GetHashCode : End Function
        Public Function NodeEquals(ByVal other As Object) As Boolean Implements INode.Equals : End Function
        Public Sub AttachEventHandler(ByVal eventName As String, ByVal handler As EventHandler) Implements INode.AttachEventHandler : End Sub
        Public Sub DetachEventHandler(ByVal eventName As String, ByVal handler As EventHandler) Implements INode.DetachEventHandler : End Sub
        Public Sub AttachEventHandler(ByVal eventName As String, ByVal handler As [Delegate]) Implements INode.AttachEventHandler : End Sub
        Public Sub DetachEventHandler(ByVal eventName As String, ByVal handler As [Delegate]) Implements INode.DetachEventHandler : End Sub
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

        Public ReadOnly Property Active As IElement Implements IDocument.Active
        Public Property ActiveLinkColor As String Implements IDocument.ActiveLinkColor
        Public ReadOnly Property Anchors As IElementCollection Implements IDocument.Anchors
        Public ReadOnly Property Applets As IElementCollection Implements IDocument.Applets
        Public Property Background As String Implements IDocument.Background
        Public Property BackColor As String Implements IDocument.BackColor
        Public ReadOnly Property Body As IElement Implements IDocument.Body
        Public Property Charset As String Implements IDocument.Charset
        Public Property Cookie As String Implements IDocument.Cookie
        Public ReadOnly Property DocumentElement As IElement Implements IDocument.DocumentElement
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
        Public Function CreateAttribute(ByVal name As String) As IAttribute Implements IDocument.CreateAttribute : End Function
        Public Function CreateElement(ByVal tagName As String) As IElement Implements IDocument.CreateElement : End Function
        Public Function GetElement(ByVal x As Integer, ByVal y As Integer) As IElement Implements IDocument.GetElement : End Function
        Public Function GetElementsByTagName(ByVal name As String) As IElementCollection Implements IDocument.GetElementsByTagName, IElement.GetElementsByTagName : End Function
        Public Sub Write(ByVal text As String) Implements IDocument.Write : End Sub
        Public Function InvokeScript(ByVal script As String) As String Implements IDocument.InvokeScript : End Function
        Public Event LoadStopped As EventHandler Implements IDocument.LoadStopped

        Public ReadOnly Property All As IElementCollection Implements IElement.All
        Public ReadOnly Property Children As IElementCollection Implements IElement.Children
        Public ReadOnly Property ClientWidth As Integer Implements IElement.ClientWidth
        Public ReadOnly Property ClientHeight As Integer Implements IElement.ClientHeight
        Public ReadOnly Property ScrollHeight As Integer Implements IElement.ScrollHeight
        Public ReadOnly Property ScrollWidth As Integer Implements IElement.ScrollWidth
        Public Property ScrollLeft As Integer Implements IElement.ScrollLeft
        Public Property ScrollTop As Integer Implements IElement.ScrollTop
        Public ReadOnly Property OffsetHeight As Integer Implements IElement.OffsetHeight
        Public ReadOnly Property OffsetWidth As Integer Implements IElement.OffsetWidth
        Public ReadOnly Property OffsetLeft As Integer Implements IElement.OffsetLeft
        Public ReadOnly Property OffsetTop As Integer Implements IElement.OffsetTop
        Public ReadOnly Property OffsetParent As IElement Implements IElement.OffsetParent
        Public Property InnerText As String Implements IElement.InnerText
        Public Property InnerHTML As String Implements IElement.InnerHTML
        Public Property OuterText As String Implements IElement.OuterText
        Public Property OuterHTML As String Implements IElement.OuterHTML
        Public Property Style As String Implements IElement.Style
        Public Property TabIndex As Integer Implements IElement.TabIndex
        Public Property Disabled As Boolean Implements IElement.Disabled
        Public ReadOnly Property ContentStream As IO.Stream Implements IElement.ContentStream
        Public Function AppendChild(ByVal child As IElement) As IElement Implements IElement.AppendChild : End Function
        Public Sub Blur() Implements IElement.Blur : End Sub
        Public Sub Focus() Implements IElement.Focus : End Sub
        Public Sub ScrollIntoView(ByVal alignWithTop As Boolean) Implements IElement.ScrollIntoView : End Sub
    End Class
End Namespace
