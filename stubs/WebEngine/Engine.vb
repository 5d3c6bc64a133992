''' <summary>
''' Stand-in browser engine, not a renderer. Mono's WebBrowser control has no engine here; with
''' MONO_BROWSER_ENGINE=webkit it loads "mono-webkit" (emitted from this class by Emitter.vb) and
''' drives it through IWebBrowser. This fetches http, https and file pages with System.Net (about:blank
''' is empty), keeps a copy of each http and https page in the Internet cache folder
''' (stubs/Environment.vb), keeps the page's title, links, images and text fields (PageNode), draws
''' each as a row of text in the control's font (rows as high as the font, so they follow a zoom),
''' keeps the history for back and forward, and raises its load events on the UI thread.
''' </summary>
Public Class Engine
    Private host As Control
    Private page As PageNode
    Private ReadOnly history As New List(Of String)
    Private position As Integer = -1
    ' Each load takes a ticket; a load whose ticket is no longer current was stopped or replaced.
    Private ticket As Integer
    ' Mono's Control.OnEnabledChanged calls Refresh, a reload here, before it raises EnabledChanged:
    ' whenever a modal dialog disables or enables the window. Such a Refresh is not a reload, but Mono
    ' has dropped its document, so the page as it stands is finished again.
    Private enabledSeen As Boolean

    Public Event LoadStarted As LoadStartedEventHandler
    Public Event LoadCommited As LoadCommitedEventHandler
    Public Event LoadFinished As LoadFinishedEventHandler

    Public Function Load(ByVal handle As IntPtr, ByVal width As Integer, ByVal height As Integer) As Boolean
        host = Control.FromHandle(handle)
        AddHandler host.Paint, AddressOf Draw
        AddHandler host.MouseDown, AddressOf Press
        enabledSeen = host.Enabled
        AddHandler host.EnabledChanged, Sub() enabledSeen = host.Enabled
        AddHandler host.FontChanged, AddressOf Relayout
        ' WebBrowser.DocumentTitle is read from the document only once something has asked for it.
        AddHandler CType(host, System.Windows.Forms.WebBrowser).DocumentCompleted, Sub(sender, e) sender.Document.ToString()
        Return True
    End Function

    Public ReadOnly Property Document() As IDocument
        Get
            Return page
        End Get
    End Property

    Public ReadOnly Property Navigation() As INavigation
        Get
            Return Me
        End Get
    End Property

    Public ReadOnly Property CanGoBack() As Boolean
        Get
            Return position > 0
        End Get
    End Property

    Public ReadOnly Property CanGoForward() As Boolean
        Get
            Return position < history.Count - 1
        End Get
    End Property

    Public Sub Go(ByVal address As String)
        Open(address, -1)
    End Sub

    Public Function Back() As Boolean
        If CanGoBack Then Open(history(position - 1), position - 1)
        Return CanGoBack
    End Function

    Public Function Forward() As Boolean
        If CanGoForward Then Open(history(position + 1), position + 1)
        Return CanGoForward
    End Function

    Public Sub Home()
        Go("about:blank")
    End Sub

    Public Sub Reload(ByVal options As ReloadOption)
        If position < 0 Then Return
        Dim address As String = history(position)
        If host.Enabled = enabledSeen Then Open(address, position) Else Post(Sub() RaiseEvent LoadFinished(Me, New LoadFinishedEventArgs(address)))
    End Sub

    Public Sub [Stop]()
        ticket += 1
    End Sub

    Public Sub Resize(ByVal width As Integer, ByVal height As Integer)
        Relayout()
    End Sub

    Public Sub Activate()
    End Sub

    Public Sub Deactivate()
    End Sub

    Public Sub FocusOut()
    End Sub

    Public Sub Shutdown()
        ticket += 1
    End Sub

    ''' <summary>
    ''' Fetches on a worker thread; the page is built and the events raised on the UI thread. index is
    ''' the history entry being revisited, or -1 for a new one that drops the forward history.
    ''' </summary>
    Private Sub Open(ByVal address As String, ByVal index As Integer)
        If Not address.Contains("://") AndAlso Not address.StartsWith("about:") Then address = "http://" & address
        ticket += 1
        Dim mine As Integer = ticket
        Post(Sub()
                 RaiseEvent LoadStarted(Me, New LoadStartedEventArgs(address, ""))
                 ' A Navigating handler that stops the load keeps it from being fetched at all.
                 If mine <> ticket Then Return
                 ThreadPool.QueueUserWorkItem(Sub(state)
                                                  Dim html As String
                                                  Try
                                                      html = Fetch(address)
                                                  Catch ex As System.Exception
                                                      html = "<title>Error: " & WebUtility.HtmlEncode(ex.GetBaseException().Message) & "</title>"
                                                  End Try
                                                  Post(Sub() Finish(mine, address, index, html))
                                              End Sub)
             End Sub)
    End Sub

    Private Shared Function Fetch(ByVal address As String) As String
        If address = "about:blank" Then Return ""
        Using client As New WebClient()
            client.Encoding = Text.Encoding.UTF8
            Dim html As String = client.DownloadString(address)
            Dim target As New Uri(address)
            If target.Scheme = Uri.UriSchemeHttp OrElse target.Scheme = Uri.UriSchemeHttps Then Keep(target, html)
            Return html
        End Using
    End Function

    ''' <summary>Keeps a copy of the page in the Internet cache folder, in a subfolder for its host.</summary>
    Private Shared Sub Keep(ByVal address As Uri, ByVal html As String)
        Dim cache As String = WindowsApplication1.Environment.GetFolderPath(WindowsApplication1.Environment.SpecialFolder.InternetCache)
        Dim folder As IO.DirectoryInfo = IO.Directory.CreateDirectory(IO.Path.Combine(cache, address.Host))
        IO.File.WriteAllText(IO.Path.Combine(folder.FullName, address.AbsoluteUri.GetHashCode().ToString("x8") & ".htm"), html)
    End Sub

    Private Sub Finish(ByVal mine As Integer, ByVal address As String, ByVal index As Integer, ByVal html As String)
        If mine <> ticket Then Return
        If index < 0 Then
            history.RemoveRange(position + 1, history.Count - position - 1)
            history.Add(address)
            index = history.Count - 1
        End If
        position = index
        RaiseEvent LoadCommited(Me, New LoadCommitedEventArgs(address))
        page = PageNode.Parse(Function() CType(Activator.CreateInstance(Me.GetType().Assembly.GetType("Mono.WebKit.Node")), PageNode), address, html)
        page.Changed = AddressOf host.Invalidate
        Relayout()
        RaiseEvent LoadFinished(Me, New LoadFinishedEventArgs(address))
    End Sub

    ' Mono does not marshal engine events to the UI thread; a control disposed meanwhile gets none.
    Private Sub Post(ByVal action As Action)
        Try
            If Not host.IsDisposed Then host.BeginInvoke(action)
        Catch ex As InvalidOperationException
        End Try
    End Sub

    Private Sub Relayout()
        If page IsNot Nothing Then page.Layout(host.Font.Height, host.ClientRectangle)
        host.Invalidate()
    End Sub

    Private Sub Draw(ByVal sender As Object, ByVal e As PaintEventArgs)
        e.Graphics.Clear(Color.White)
        If page Is Nothing Then Return
        Using bold As New Font(host.Font, FontStyle.Bold)
            e.Graphics.DrawString(page.Title, bold, Brushes.Black, 4, 4)
        End Using
        For Each row As PageNode In page.Rows
            e.Graphics.DrawString(row.Caption, host.Font, If(row.TagName = "A", Brushes.Blue, Brushes.DarkGreen), row.Bounds.X, row.Bounds.Y)
        Next
    End Sub

    Private Sub Press(ByVal sender As Object, ByVal e As MouseEventArgs)
        If page IsNot Nothing Then page.Press(e.X, e.Y)
    End Sub
End Class
