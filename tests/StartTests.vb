''' <summary>
''' Checks what the main window shows when it opens, and how two hot-key messages show and hide the
''' favourites folder named Hidden. Favourites are written to the file the window reads at start-up.
''' The tree is compared as a flat string of folders, each followed by its child titles.
''' </summary>
Public Class StartTests
    Public Sub MainWindowComesUpWithTabProviderAndFavorites()
        ' The Hidden folder must be left out of the tree at start-up, so only News appears.
        WriteFavorites({"http://127.0.0.1/a.html", "Page A", "News"}, {"http://127.0.0.1/b.html", "Secret B", "Hidden"})
        My.MySettings.Default.WhoNow = "Google"
        Dim main As Form1 = OpenMainWindow()
        AreEqual("Tab 1", main.TabControl11.TabPages(0).Text, "first tab")
        AreEqual("Google", main.SearchProvider.SelectedItem, "provider restored from WhoNow")
        AreEqual("News(Page A)", TreeText(main.FavTreeView), "favourites tree without Hidden")
    End Sub

    Public Sub HotKeysShowAndHideTheHiddenFolder()
        WriteFavorites({"http://127.0.0.1/a.html", "Page A", "News"}, {"http://127.0.0.1/b.html", "Secret B", "Hidden"})
        Dim main As Form1 = OpenMainWindow()
        Dim wndProc As MethodInfo = GetType(Form1).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' WndProc is invoked through reflection with a WM_HOTKEY message carrying the hot-key id
        ' in wParam. Id 100 shows the Hidden folder and id 200 hides it again.
        wndProc.Invoke(main, {Message.Create(main.Handle, Form1.WM_HOTKEY, New IntPtr(100), IntPtr.Zero)})
        AreEqual("News(Page A);Hidden(Secret B)", TreeText(main.FavTreeView), "after Alt+S")
        wndProc.Invoke(main, {Message.Create(main.Handle, Form1.WM_HOTKEY, New IntPtr(200), IntPtr.Zero)})
        AreEqual("News(Page A)", TreeText(main.FavTreeView), "after Alt+H")
    End Sub
End Class
