''' <summary>
''' What the tests share: the main window as the program opens it (its default instance), pumping
''' its messages, and checks that throw on a mismatch.
''' </summary>
Module Harness
    Public Const FavoritesFile As String = "C:\Program Files\PELVAVIO Beltanix\PELVAVIO Beltanix Web Browser\Favorites.xml"

    Function OpenMainWindow() As Form1
        Dim main As Form1 = My.MyProject.Forms.Form1
        main.Show()
        Pump()
        Return main
    End Function

    Sub Pump(Optional ByVal until As Func(Of Boolean) = Nothing)
        Dim deadline As Date = Date.Now.AddSeconds(If(until Is Nothing, 0.3, 10))
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop Until Date.Now > deadline OrElse (until IsNot Nothing AndAlso until())
    End Sub

    Sub WriteFavorites(ByVal ParamArray favorites()() As String)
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
