''' <summary>
''' Checks the window's look and its closing behaviour. Each theme menu item restyles the bottom bar
''' and the tool strip and stores a theme name, and a saved theme is reapplied when a window opens.
''' With the delete-on-exit tick set, closing empties the cache folder. Closing also releases both
''' hot keys, saves the settings and disposes the start form. Persistence is checked by reading
''' My.MySettings after Reload, or by opening a fresh window.
''' </summary>
Public Class SettingsTests
    ''' <summary>
    ''' UnregisterHotKey returns nonzero only when the id was still registered for that window.
    ''' </summary>
    Declare Function UnregisterHotKey Lib "User32.dll" (ByVal hwnd As IntPtr, ByVal id As Integer) As Integer

    Public Sub EachThemeSetsTheBottomBarsAndIsSaved()
        Dim main As Form1 = OpenMainWindow()
        ' Each menu item is paired with the name it stores in the Theme setting. Some stored names
        ' differ from the menu text, such as "L" for BahamaBlue.
        Dim themes As New Dictionary(Of ToolStripMenuItem, String) From {
            {main.GreenToolStripMenuItem1, "aqua green"}, {main.MaroonToolStripMenuItem1, "maroon"},
            {main.RainbowToolStripMenuItem1, "rainbow"}, {main.BahamaBlueToolStripMenuItem1, "L"},
            {main.PatriotToolStripMenuItem, "ColorExplosion"}, {main.OfficeToolStripMenuItem, "Office"}}
        For Each theme As KeyValuePair(Of ToolStripMenuItem, String) In themes
            theme.Key.PerformClick()
            ' Uses reference comparison: both bars must show the very image object the menu item
            ' carries.
            AreEqual(True, main.ToolStrip1.BackgroundImage Is theme.Key.BackgroundImage AndAlso main.Panel1.BackgroundImage Is theme.Key.BackgroundImage, theme.Value & " background")
            AreEqual(Color.AntiqueWhite, main.ToolStrip1.ForeColor, theme.Value & " font colour")
            AreEqual(theme.Value, My.MySettings.Default.Theme, "saved theme")
        Next
    End Sub

    Public Sub SavedThemesAreAppliedAtTheNextStart()
        ' Set before opening, so the window must read it while starting. Maroon is recognised by
        ' its image, and velvet is recognised by its Navy colours.
        My.MySettings.Default.Theme = "maroon"
        Dim main As Form1 = OpenMainWindow()
        AreEqual(True, main.Panel1.BackgroundImage Is main.MaroonToolStripMenuItem1.BackgroundImage, "maroon restored")
        main.Close()
        My.MySettings.Default.Theme = "velvet"
        main = OpenMainWindow()
        AreEqual(Color.Navy, main.Panel1.BackColor, "velvet bottom bar")
        AreEqual(Color.Navy, main.ToolStrip1.BackColor, "velvet tool strip")
        AreEqual(Color.AntiqueWhite, main.ToolStrip1.ForeColor, "velvet font colour")
    End Sub

    Private Shared Function CacheFolder() As String
        ' Resolved through WindowsApplication1.Environment, not System.Environment.
        Return WindowsApplication1.Environment.GetFolderPath(WindowsApplication1.Environment.SpecialFolder.InternetCache)
    End Function

    Public Sub DeleteOnExitTickEmptiesTheCacheAtClosingAndIsRestored()
        Dim main As Form1 = OpenMainWindow()
        main.DeleteTemporaryInternetFilesOnExitToolStripMenuItem.PerformClick()
        ' Reload proves the tick reached storage rather than staying in memory only.
        My.MySettings.Default.Reload()
        AreEqual(True, My.MySettings.Default.delete, "saved tick")
        ' One nested folder and one loose file, so both recursive folder removal and file deletion
        ' are exercised.
        Directory.CreateDirectory(Path.Combine(CacheFolder(), "host"))
        File.WriteAllText(Path.Combine(CacheFolder(), "host", "page.htm"), "")
        File.WriteAllText(Path.Combine(CacheFolder(), "page.htm"), "")
        ' Closing runs the deletion and shows a message box; Answer dismisses it so that Close can
        ' return.
        AreEqual("All files and folders deleted successfully.", Answer(Sub() main.Close()), "message")
        AreEqual(0, Directory.GetFileSystemEntries(CacheFolder()).Length, "entries left in the cache")
        main = OpenMainWindow()
        ' A new window must show the tick restored; clicking it again unticks it and saves False.
        AreEqual(True, main.DeleteTemporaryInternetFilesOnExitToolStripMenuItem.Checked, "tick at the next start")
        main.DeleteTemporaryInternetFilesOnExitToolStripMenuItem.PerformClick()
        AreEqual(False, My.MySettings.Default.delete, "saved untick")
    End Sub

    Public Sub ClosingFreesHotKeysSavesSettingsAndClosesTheStartForm()
        Dim splash As Web_Browser.WNSplash = My.MyProject.Forms.WNSplash
        Dim main As Form1 = OpenMainWindow()
        ' The handle is captured before closing, because the hot keys are registered against this
        ' window.
        Dim handle As IntPtr = main.Handle
        My.MySettings.Default.WhoNow = "Yahoo"
        File.WriteAllText(Path.Combine(CacheFolder(), "kept.htm"), "")
        main.Close()
        AreEqual(True, File.Exists(Path.Combine(CacheFolder(), "kept.htm")), "cache kept without the tick")
        ' A sum of zero means neither id 100 nor id 200 was still registered, so closing freed
        ' both.
        AreEqual(0, UnregisterHotKey(handle, 100) + UnregisterHotKey(handle, 200), "hot keys still held")
        My.MySettings.Default.Reload()
        AreEqual("Yahoo", My.MySettings.Default.WhoNow, "settings saved")
        ' The start form is fetched before the main window opens, so its disposal at closing can
        ' be checked.
        AreEqual(True, splash.IsDisposed, "start form closed")
    End Sub
End Class
