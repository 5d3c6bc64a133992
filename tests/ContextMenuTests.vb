Public Class ContextMenuTests
    ' Rows of the stand-in engine: the title, the link, a second link, its image, then the text field.
    Private Const OnLink As Integer = 1, OnImage As Integer = 3, OnField As Integer = 4
    Private main As Form1
    Private two, picture As String

    Private Sub OpenPageAndPress(ByVal row As Integer)
        two = WritePage("two.html", "Two")
        WritePage("big.html", "Big")
        Dim image As New Bitmap(2, 2)
        image.Save("pic.png", Imaging.ImageFormat.Png)
        ' The image comes over HTTP from a server that takes 300 ms to answer.
        picture = ServeSlowly(File.ReadAllBytes("pic.png"), 300)
        ' The favourite page is set before the window opens, and the wait for the title "Page"
        ' below relies on the window starting there.
        My.MySettings.Default.FavoritePage = WritePage("page.html", "Page", "<a href=""two.html"">Two</a><a href=""big.html""><img src=""" & picture & """></a><input name=""q"">")
        main = OpenMainWindow()
        WaitForTitle(main, "Page")
        ' The window stands away from the screen's origin, and the pointer is on the row.
        main.Bounds = New Rectangle(400, 400, 600, 400)
        Pump()
        Dim where As Point = RowPoint(main, row)
        Cursor.Position = Browser(main).PointToScreen(where)
        ' The right-button MouseDown reaches the engine's Press handler before the menu is shown,
        ' so the pressed element is already set when the menu opens; on the image row, the engine
        ' makes the enclosing link active rather than the image.
        Raise(Browser(main), "MouseDown", New MouseEventArgs(MouseButtons.Right, 1, where.X, where.Y, 0))
        main.ContextMenuStrip1.Show(Browser(main), where)
        Pump()
    End Sub

    Public Sub LinkOpensInNewTabAndThisTabAndCopies()
        OpenPageAndPress(OnLink)
        main.CopyLinkToolStripMenuItem.PerformClick()
        ' The href "two.html" is made absolute against the page's address when parsed, so the
        ' copied text equals the address WritePage returned.
        AreEqual(two, Clipboard.GetText(), "copied link")
        main.OpenLinkInNewTabToolStripMenuItem1.PerformClick()
        WaitForTitle(main, "Two")
        AreEqual(2, main.TabControl11.TabPages.Count, "tabs")
        ' Going back to the first tab makes "this tab" act on the original page rather than on the
        ' new tab.
        main.TabControl11.SelectTab(0)
        main.OpenLinkInThisTabToolStripMenuItem1.PerformClick()
        WaitForTitle(main, "Two")
        AreEqual(two, Browser(main).Url.ToString(), "first tab's page")
    End Sub

    Public Sub ImageLocationViewAndSave()
        OpenPageAndPress(OnImage)
        main.CopyImageLocationToolStripMenuItem.PerformClick()
        AreEqual(picture, Clipboard.GetText(), "copied image location")
        Dim target As String = Path.GetFullPath("saved.png")
        ' In the save dialog, the combo box that has focus is taken as the file-name box and given
        ' the full target path.
        Answer(Sub() main.SaveImageToolStripMenuItem1.PerformClick(), Sub(dialog) AllControls(dialog).OfType(Of ComboBox).First(Function(c) c.Focused).Text = target)
        ' Pumping waits for the file, since the image comes from the server that answers after 300
        ' ms.
        Pump(Function() File.Exists(target))
        AreEqual(True, File.ReadAllBytes("pic.png").SequenceEqual(File.ReadAllBytes(target)), "saved image")
        main.ViewImageToolStripMenuItem.PerformClick()
        Pump(Function() Browser(main).Url.ToString() = picture)
        AreEqual(picture, Browser(main).Url.ToString(), "viewed image")
    End Sub

    Public Sub PasteLinkFillsThePressedField()
        OpenPageAndPress(OnField)
        Clipboard.SetText(two)
        main.PasteLinkToolStripMenuItem.PerformClick()
        ' The value is read back through the field's row, where the pasted text landed as its
        ' "value" attribute.
        AreEqual(two, Browser(main).Document.GetElementFromPoint(RowPoint(main, OnField)).GetAttribute("value"), "field's value")
        AreEqual(True, main.Visible, "window still open")
    End Sub

    Public Sub LinkAndImageItemsOnAFieldChangeNothing()
        OpenPageAndPress(OnField)
        Clipboard.SetText("kept")
        main.CopyLinkToolStripMenuItem.PerformClick()
        main.CopyImageLocationToolStripMenuItem.PerformClick()
        AreEqual("kept", Clipboard.GetText(), "clipboard")
        main.ViewImageToolStripMenuItem.PerformClick()
        ' Mono's save dialog opens again in its last folder, which is gone, else on the desktop.
        Directory.CreateDirectory(System.Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop))
        ' Every editable combo box in the dialog gets the path, so whichever one holds the file
        ' name is filled; the expected result is the program's refusal message.
        AreEqual("File cannot be saved, navigate to page containing image and try again", Answer(Sub() main.SaveImageToolStripMenuItem1.PerformClick(), Sub(dialog) AllControls(dialog).OfType(Of ComboBox).Where(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).ToList().ForEach(Sub(c) c.Text = Path.GetFullPath("none.png"))), "Save image")
        Pump()
        AreEqual("Page", main.TabControl11.SelectedTab.Text, "page after View image")
    End Sub

    Public Sub MenuBeforeAnyPageHasLoadedClosesAgain()
        ' An empty body served after 10 seconds keeps any page from finishing while the test runs.
        My.MySettings.Default.FavoritePage = ServeSlowly({}, 10000)
        main = OpenMainWindow()
        main.ContextMenuStrip1.Show(Browser(main), New Point(30, 30))
        Pump()
        AreEqual(False, main.ContextMenuStrip1.Visible, "menu before the page has loaded")
    End Sub

    Public Sub CloseCurrentTabKeepsTheLast()
        OpenPageAndPress(OnLink)
        main.newtabbut.PerformClick()
        main.CloseCurrentTabToolStripMenuItem.PerformClick()
        ' The second close acts on the only tab left, which must stay.
        main.CloseCurrentTabToolStripMenuItem.PerformClick()
        AreEqual("Page", main.TabControl11.TabPages.Cast(Of TabPage).Single().Text, "the last tab stays")
    End Sub

    ''' <summary>
    ''' Walks the tree depth-first, yielding each control before its descendants.
    ''' </summary>
    Private Shared Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function
End Class
