''' <summary>
''' Checks that the 200 zoom item and the custom zoom dialog change the browser's font height, and
''' that the page's link still sits in the row computed from that font.
''' </summary>
Public Class ZoomTests
    Public Sub MenuAndCustomZoomLayThePageOut()
        My.MySettings.Default.FavoritePage = WritePage("page.html", "Page", "<a href=""two.html"">Two</a>")
        Dim main As Form1 = OpenMainWindow()
        WaitForTitle(main, "Page")
        Dim height As Integer = Browser(main).Font.Height
        main.ToolStripMenuItem13.PerformClick()
        ' At 200 the row height must grow by more than half.
        AreEqual(True, Browser(main).Font.Height > height * 3 \ 2, "taller rows at 200")
        AreEqual("A", Browser(main).Document.GetElementFromPoint(RowPoint(main, 1)).TagName, "link's row at 200")
        ' The custom dialog's single text box is filled with 50 before its accept button is
        ' pressed.
        Answer(Sub() main.CustomToolStripMenuItem1.PerformClick(), Sub(dialog) dialog.Controls.OfType(Of TextBox).Single().Text = "50")
        Dim zoomed As Font = Browser(main).Font
        AreEqual(True, zoomed.Height < height, "shorter rows at 50")
        AreEqual("A", Browser(main).Document.GetElementFromPoint(RowPoint(main, 1)).TagName, "link's row at 50")
        ' Accepting the dialog with an empty box shows a message, and the font from the 50 zoom
        ' must be kept.
        AreEqual("You must enter a value", Answer(Sub() main.CustomToolStripMenuItem1.PerformClick()), "empty entry")
        AreEqual(zoomed, Browser(main).Font, "zoom kept")
    End Sub
End Class
