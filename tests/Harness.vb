''' <summary>
''' What the tests share: the main window as the program opens it (its default instance), pumping
''' its messages, and checks that throw on a mismatch.
''' </summary>
Module Harness
    ''' <summary>The favourites file: Form1's own filename field.</summary>
    ReadOnly Property FavoritesFile() As String
        Get
            Return CStr(GetType(Form1).GetField("filename", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(My.MyProject.Forms.Form1))
        End Get
    End Property

    Function OpenMainWindow() As Form1
        Dim main As Form1 = My.MyProject.Forms.Form1
        main.Show()
        Return main
    End Function

    Sub Pump(Optional ByVal until As Func(Of Boolean) = Nothing)
        Dim deadline As Date = Date.Now.AddSeconds(If(until Is Nothing, 0.3, 10))
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop Until Date.Now > deadline OrElse (until IsNot Nothing AndAlso until())
    End Sub

    Function WritePage(ByVal name As String, ByVal title As String, Optional ByVal body As String = "") As String
        File.WriteAllText(name, "<html><head><title>" & title & "</title></head><body>" & body & "</body></html>")
        Return New Uri(Path.GetFullPath(name)).AbsoluteUri
    End Function

    Function Browser(ByVal main As Form1) As WebBrowser
        Return CType(main.TabControl11.SelectedTab.Controls(0), WebBrowser)
    End Function

    Sub WaitForTitle(ByVal main As Form1, ByVal title As String)
        Pump(Function() main.TabControl11.SelectedTab.Text = title)
        AreEqual(title, main.TabControl11.SelectedTab.Text, "tab text")
    End Sub

    ''' <summary>Types the address into the address box, presses Go and waits for the page's title.</summary>
    Sub Visit(ByVal main As Form1, ByVal address As String, ByVal title As String)
        main.addressbox.Text = address
        main.gobut.PerformClick()
        WaitForTitle(main, title)
    End Sub

    ''' <summary>A point in row n of the stand-in engine's page (0 is the title), as high as the browser's font.</summary>
    Function RowPoint(ByVal main As Form1, ByVal n As Integer) As Point
        Dim height As Integer = Browser(main).Font.Height
        Return New Point(30, 4 + n * height + height \ 2)
    End Function

    ''' <summary>Raises a control's own event (such as "Click" or "DoubleClick") as a user's action does.</summary>
    Sub Raise(ByVal target As Control, ByVal eventName As String, Optional ByVal e As EventArgs = Nothing)
        target.GetType().GetMethod("On" & eventName, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>
    ''' Runs action while a timer answers each dialog it opens in turn: fill gets the dialog to fill
    ''' in, then the dialog's accept button is pressed. Returns the last message box's text, or caption.
    ''' </summary>
    Function Answer(ByVal action As Action, Optional ByVal fill As Action(Of Form) = Nothing) As String
        Dim seen As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList()
        Dim message As String = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim dialog As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) Not seen.Contains(f) AndAlso f.Visible)
                                   If dialog Is Nothing Then Return
                                   seen.Add(dialog)
                                   Dim text As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                   message = If(text Is Nothing, dialog.Text, CStr(text.GetValue(dialog)))
                                   If fill IsNot Nothing Then fill(dialog)
                                   If dialog.AcceptButton IsNot Nothing Then dialog.AcceptButton.PerformClick() Else dialog.DialogResult = DialogResult.OK
                               End Sub
        timer.Start()
        action()
        Pump(Function() message IsNot Nothing)
        timer.Dispose()
        Return message
    End Function

    ''' <summary>Serves body over HTTP on this machine, each answer after delay milliseconds; returns its address.</summary>
    Function ServeSlowly(ByVal body As Byte(), ByVal delay As Integer) As String
        Dim server As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        server.Start()
        Dim serving As New Threading.Thread(Sub()
                                                Do
                                                    Using client As Net.Sockets.TcpClient = server.AcceptTcpClient(), stream As Stream = client.GetStream()
                                                        stream.Read(New Byte(8191) {}, 0, 8192)
                                                        Threading.Thread.Sleep(delay)
                                                        Dim head As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & "Content-Length: " & body.Length & vbCrLf & vbCrLf)
                                                        stream.Write(head.Concat(body).ToArray(), 0, head.Length + body.Length)
                                                    End Using
                                                Loop
                                            End Sub) With {.IsBackground = True}
        serving.Start()
        Return "http://127.0.0.1:" & CType(server.LocalEndpoint, Net.IPEndPoint).Port & "/"
    End Function

    Sub WriteFavorites(ByVal ParamArray favorites()() As String)
        Directory.CreateDirectory(Path.GetDirectoryName(FavoritesFile))
        File.WriteAllText(FavoritesFile, "<Favorites>" & String.Concat(favorites.Select(Function(f) _
            "<Favorite><WebPage>" & f(0) & "</WebPage><WebPageTitle>" & f(1) & "</WebPageTitle><WebPageFolder>" & f(2) & "</WebPageFolder></Favorite>")) & "</Favorites>")
    End Sub

    Function TreeText(ByVal tree As TreeView) As String
        Return String.Join(";", tree.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text & "(" & String.Join(",", n.Nodes.Cast(Of TreeNode).Select(Function(c) c.Text)) & ")"))
    End Function

    Sub AreEqual(ByVal expected As Object, ByVal actual As Object, ByVal what As String)
        If Not Object.Equals(expected, actual) Then
            Throw New Exception(what & ": expected <" & If(expected, "Nothing").ToString() & "> but was <" & If(actual, "Nothing").ToString() & ">")
        End If
    End Sub

    Sub CloseAll()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        Pump()
    End Sub
End Module
