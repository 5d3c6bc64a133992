''' <summary>
''' These tests drive the favourites panel, its tree and the AddFavorite dialog against a favourites
''' file written by WriteFavorites, checking the tree through TreeText and the saved XML. TreeText
''' writes each folder as "Folder(title,title)", and folders are joined by ";".
''' </summary>
Public Class FavoritesTests
    ''' <summary>
    ''' Each row holds an address, a title and a folder. The expected trees never show the "Hidden"
    ''' entry, yet the file still keeps it after a folder delete.
    ''' </summary>
    Private Shared ReadOnly TwoFolders()() As String = {
        New String() {"http://127.0.0.1/a.html", "Page A", "News"},
        New String() {"http://127.0.0.1/b.html", "Page B", "News"},
        New String() {"http://127.0.0.1/s.html", "Page S", "Sport"},
        New String() {"http://127.0.0.1/h.html", "Page H", "Hidden"}}

    Public Sub PanelShowsTheTreeAndHideHidesIt()
        WriteFavorites(TwoFolders)
        Dim main As Form1 = OpenMainWindow()
        AreEqual(False, main.FavPanel.Visible, "panel at start")
        ' ToolStripButton5 shows the panel and ToolStripButton4 hides it.
        main.ToolStripButton5.PerformClick()
        AreEqual(True, main.FavPanel.Visible AndAlso main.FavTreeView.Visible, "panel after Favorites")
        AreEqual("News(Page A,Page B);Sport(Page S)", TreeText(main.FavTreeView), "tree")
        main.ToolStripButton4.PerformClick()
        AreEqual(False, main.FavPanel.Visible, "panel after Hide")
    End Sub

    Public Sub AddFavoriteSavesTheCurrentPageInANewFolder()
        WriteFavorites(TwoFolders)
        Dim main As Form1 = OpenMainWindow()
        Dim page As String = WritePage("c.html", "Page C")
        Visit(main, page, "Page C")
        ' ToolStripButton6 opens the dialog, with the visited page's title as the name and only
        ' the News and Sport folders listed.
        main.ToolStripButton6.PerformClick()
        Dim dialog As AddFavorite = My.MyProject.Forms.AddFavorite
        AreEqual("Page C", dialog.TextBox1.Text, "name")
        AreEqual("News;Sport", String.Join(";", dialog.ComboBox1.Items.Cast(Of String)), "folders")
        ' Answering with nothing adds no folder, so the count stays at 2.
        Answer(Sub() dialog.NewFolderBtn.PerformClick())
        AreEqual(2, dialog.ComboBox1.Items.Count, "folders after an empty answer")
        Answer(Sub() dialog.NewFolderBtn.PerformClick(), Sub(box) box.Controls.OfType(Of TextBox).Single().Text = "Blogs")
        AreEqual("Blogs", dialog.ComboBox1.SelectedItem, "new folder selected")
        dialog.AddBtn.PerformClick()
        AreEqual(False, dialog.Visible, "dialog after Add")
        ' The new folder is placed after the existing ones, holding the new favourite.
        AreEqual("News(Page A,Page B);Sport(Page S);Blogs(Page C)", TreeText(main.FavTreeView), "tree")
        AreEqual(page, XDocument.Load(FavoritesFile).Descendants("Favorite").Last().Element("WebPage").Value, "saved address")
        ' This snapshot lets the test check that Cancel writes nothing to the file.
        Dim saved As String = File.ReadAllText(FavoritesFile)
        main.ToolStripButton6.PerformClick()
        My.MyProject.Forms.AddFavorite.CancelBtn.PerformClick()
        AreEqual(False, My.MyProject.Forms.AddFavorite.Visible, "dialog after Cancel")
        AreEqual(saved, File.ReadAllText(FavoritesFile), "file after Cancel")
    End Sub

    Public Sub DoubleClickOpensAFavoriteButNotAFolder()
        Dim page As String = WritePage("a.html", "Page A")
        ' The file holds the address's ampersand escaped, as the program saves it.
        WriteFavorites({page & "?a=1&amp;b=2", "Page A", "News"})
        Dim main As Form1 = OpenMainWindow()
        main.ToolStripButton5.PerformClick()
        Dim folder As TreeNode = main.FavTreeView.Nodes("News")
        main.FavTreeView.SelectedNode = folder
        ' A double-click on a folder node brings up a message instead of opening anything.
        AreEqual("No clicking on folders", Answer(Sub() Raise(main.FavTreeView, "NodeMouseDoubleClick", New TreeNodeMouseClickEventArgs(folder, MouseButtons.Left, 2, 0, 0))), "folder")
        main.FavTreeView.SelectedNode = folder.Nodes(0)
        Raise(main.FavTreeView, "NodeMouseDoubleClick", New TreeNodeMouseClickEventArgs(folder.Nodes(0), MouseButtons.Left, 2, 0, 0))
        WaitForTitle(main, "Page A")
        ' The opened address has the ampersand unescaped.
        AreEqual(page & "?a=1&b=2", Browser(main).Url.ToString(), "opened address")
        AreEqual(False, main.FavPanel.Visible, "panel after opening")
    End Sub

    Public Sub DeleteAndDeleteFolderRemoveFromFileAndTree()
        WriteFavorites(TwoFolders)
        Dim main As Form1 = OpenMainWindow()
        main.FavTreeView.SelectedNode = main.FavTreeView.Nodes("News").Nodes(0)
        ' ToolStripButton3 deletes the selected favourite, Page A, leaving three entries in the
        ' file.
        main.ToolStripButton3.PerformClick()
        AreEqual("News(Page B);Sport(Page S)", TreeText(main.FavTreeView), "tree after Delete")
        AreEqual(3, XDocument.Load(FavoritesFile).Descendants("Favorite").Count(), "favourites in the file")
        main.FavTreeView.SelectedNode = main.FavTreeView.Nodes("Sport")
        ' Delete on a folder node finds no favourite and says so; ToolStripButton2 then removes
        ' the selected Sport folder and its page.
        AreEqual("Favorite not found", Answer(Sub() main.ToolStripButton3.PerformClick()), "Delete on a folder")
        AreEqual("Folder and contents deleted", Answer(Sub() main.ToolStripButton2.PerformClick()), "Delete Folder")
        AreEqual("News(Page B)", TreeText(main.FavTreeView), "tree after Delete Folder")
        AreEqual("Page B;Page H", String.Join(";", XDocument.Load(FavoritesFile).Descendants("WebPageTitle").Select(Function(t) t.Value)), "file after Delete Folder")
    End Sub
End Class
