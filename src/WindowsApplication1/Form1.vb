Imports System.Drawing.Printing
Imports System.Xml
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Namespace WindowsApplication1
Public Class Form1

    Dim theme As String
    Dim favoritepage As String
    Public _favs As New List(Of Favorites)
    ''' <summary>
    ''' nextTabNumber is always one more than the number of tab pages. Adding a tab uses
    ''' nextTabNumber - 1 as the new page's index and increments nextTabNumber, and removing a tab
    ''' decrements it. For example, with two tabs nextTabNumber is 3, the new tab lands at index 2,
    ''' and nextTabNumber becomes 4.
    ''' </summary>
    Private nextTabNumber As Integer = 1
    Dim searchpro As String 'holds the search address that goes before the search text
    Dim searchproend As String
    Dim TABTEXT As String
    Dim inNewWindow As Boolean = False
    Dim zoomlevel As Integer
    Private exists As Boolean
    Public page As String 'public variable title because i use them in the css menu form
    Public title As String
    Dim aa As String
    ''' <summary>
    ''' Every favourites read, write and delete uses this one path, in the user's own application
    ''' data folder, which a user without administrator rights may write.
    ''' </summary>
    Dim filename As String = Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData), "PELVAVIO Beltanix", "PELVAVIO Beltanix Web Browser", "Favorites.xml")
    ''' <summary>
    ''' When True, the folder named exactly "Hidden" and its favourites are left out of the tree.
    ''' </summary>
    Public hidden As Boolean = True 'used to tell code to not show hidden files
    'HotKey code
    '------------------------------
    Declare Function RegisterHotKey Lib "User32.dll" (ByVal hwnd As IntPtr, ByVal id As Integer, ByVal fsModifiers As Integer, ByVal vk As Integer) As Integer
    Declare Function UnregisterHotKey Lib "User32.dll" (ByVal hwnd As IntPtr, ByVal id As Integer) As Integer
    ''' <summary>
    ''' This is the Win32 modifier flag for Alt in RegisterHotKey.
    ''' </summary>
    Public Const MOD_ALT As Integer = 1
    Public Const WM_HOTKEY As Integer = 786
    Private deletefiles As Boolean  'used in the exiting program

    Private WithEvents CurrentDocument As HtmlDocument
    Private MousePoint As Point
    Private Ele As HtmlElement
    Dim teststring As String

    Private Sub Done(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)

        ' This always reads the selected tab, not the sender. When a background tab finishes
        ' loading, the selected tab's title and address are refreshed instead.
        TabControl11.SelectedTab.Text = DirectCast(TabControl11.SelectedTab.Controls.Item(0), WebBrowser).DocumentTitle
        addressbox.Text = DirectCast(TabControl11.SelectedTab.Controls.Item(0), WebBrowser).Url.ToString()
        CurrentDocument = DirectCast(TabControl11.SelectedTab.Controls.Item(0), WebBrowser).Document
    End Sub
    ''' <summary>
    ''' WM_HOTKEY (786) carries the id given to RegisterHotKey in WParam. 100 shows the Hidden
    ''' folder and 200 hides it again.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message) 'override wndproc to intercept hotkeys
        If m.Msg = WM_HOTKEY Then
            Select Case m.WParam.ToString 'convert the hotkey id into a string I can compare
                Case "100"
                    hidden = False
                    FavTreeView.Nodes.Clear()
                    LoadFavorites()
                Case "200"
                    hidden = True
                    FavTreeView.Nodes.Clear()
                    LoadFavorites()

            End Select


        End If


        ' Every message, hotkey or not, is still passed to the base form.
        MyBase.WndProc(m)
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Dim w As New WebBrowser
        ' The built-in browser menu is turned off so that ContextMenuStrip1 opens instead.
        w.IsWebBrowserContextMenuEnabled = False
        w.ContextMenuStrip = Me.ContextMenuStrip1
        ' The ids 100 and 200 must match the cases in WndProc and the UnregisterHotKey calls on
        ' closing.
        RegisterHotKey(Me.Handle, 100, MOD_ALT, Keys.S)  'register new alt+s hotkey for showing
        RegisterHotKey(Me.Handle, 200, MOD_ALT, Keys.H)  'register new alt+h hotkey for hiding
        ' Index 0 is "Bing" in the designer list. Selecting it fires SelectedIndexChanged, so
        ' searchpro and searchproend have values before any saved provider is restored.
        SearchProvider.SelectedIndex = 0
        TabControl11.TabPages.Add(nextTabNumber, "Tab " & nextTabNumber)
        ' SelectTab works by index here. nextTabNumber - 1 equals the index of the page just added
        ' only while nextTabNumber matches TabPages.Count + 1.
        TabControl11.SelectTab(nextTabNumber - 1)
        w.Name = "WebBrowsing"
        w.Dock = DockStyle.Fill
        ' Every tab holds its WebBrowser as control 0. All handlers fetch the browser through
        ' Controls.Item(0), so nothing may be added to a tab page ahead of it.
        TabControl11.SelectedTab.Controls.Add(w) 'new code code add new tab
        nextTabNumber = nextTabNumber + 1

        AddHandler w.DocumentCompleted, AddressOf Me.Done

        favoritepage = My.Settings.FavoritePage 'use usre settings to see what to assign the favorite page
        Dim wb As WebBrowser = DirectCast(TabControl11.SelectedTab.Controls.Item(0), WebBrowser)
        wb.Navigate(favoritepage)


        theme = My.Settings.Theme
        ' These strings must equal the values each theme handler saves. "L" belongs to Bahama Blue
        ' and "ColorExplosion" to the Patriot item. A missing or unknown value applies no theme.
        If theme = "Office" Then
            OfficeToolStripMenuItem_Click(sender, New System.EventArgs)
        End If

        If theme = "velvet" Then
            VelvetBlueToolStripMenuItem1_Click(sender, New System.EventArgs)
        End If

        If theme = "maroon" Then
            MaroonToolStripMenuItem1_Click(sender, New System.EventArgs)
        End If


        If theme = "aqua green" Then
            GreenToolStripMenuItem1_Click(sender, New System.EventArgs)
        End If

        If theme = "rainbow" Then
            RainbowToolStripMenuItem1_Click(sender, New System.EventArgs)
        End If

        If theme = "L" Then
            BahamaBlueToolStripMenuItem1_Click(sender, New System.EventArgs)
        End If
        If theme = "ColorExplosion" Then
            PatriotToolStripMenuItem_Click(sender, New System.EventArgs)
        End If
        ReadXML()
        LoadFavorites()
        FavPanel.Hide()
        FavToolStrip.Hide()
        FavTreeView.Hide()
        deletefiles = My.Settings.delete  'load up the users settings re: the delete temp files on exit
        ' The menu tick is restored from the setting to match deletefiles.
        DeleteTemporaryInternetFilesOnExitToolStripMenuItem.Checked = My.Settings.delete

        ' The provider saved by the last search is restored here, which fires SelectedIndexChanged
        ' again.
        SearchProvider.SelectedItem = My.Settings.WhoNow
    End Sub
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The window is minimized and hidden before the cache is cleared, so only the result
        ' message box is visible during the deletion.
        WindowState = FormWindowState.Minimized
        Hide()
        ' These are unregistered with the same window handle and ids used at load, while the
        ' handle still exists.
        UnregisterHotKey(Me.Handle, 100)
        UnregisterHotKey(Me.Handle, 200)


        'now do code to delete temp and cache
        If deletefiles = True Then
            Dim Error1 As Boolean = False

            ' Get the root folder that Internet caches are stored in.
            Dim InternetCache As String = Environment.GetFolderPath(Environment.SpecialFolder.InternetCache)

            ' Delete each cache subfolder.
            For Each CacheSubfolder As String In Directory.GetDirectories(InternetCache)
                ' Each subfolder and file is tried on its own. One failure only sets Error1 and
                ' the rest are still deleted.
                Try
                    Directory.Delete(CacheSubfolder, True)
                Catch ex As Exception
                    Error1 = True
                End Try
            Next

            ' Delete any files that are in the root folder.
            For Each CacheFile As String In Directory.GetFiles(InternetCache)
                Try
                    File.Delete(CacheFile)
                Catch ex As Exception
                    Error1 = True
                End Try
            Next

            ' Alert the user if any files or folders couldn't be deleted.
            If Error1 = True Then
                MessageBox.Show("Some files and folders could not be deleted.")
            Else
                MessageBox.Show("All files and folders deleted successfully.") 'testing purposes only
            End If
        End If
        ' The setting is written back whether or not deletion was enabled.
        My.Settings.delete = deletefiles 'assing the none user settings back to the users settings
        My.Settings.Save() 'save the users settings - see form.load to see how load the users settings
        WNSplash.Close()
    End Sub

    Private Sub newtabbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles newtabbut.Click
        newtab()
    End Sub
    Private Sub newtab()
        Dim w As New WebBrowser
        w.IsWebBrowserContextMenuEnabled = False
        w.ContextMenuStrip = Me.ContextMenuStrip1
        TabControl11.TabPages.Add(nextTabNumber, "Tab " & nextTabNumber)
        TabControl11.SelectTab(nextTabNumber - 1)
        w.Name = "WebBrowsing"
        w.Dock = DockStyle.Fill
        TabControl11.SelectedTab.Controls.Add(w) 'new code code add new tab
        nextTabNumber = nextTabNumber + 1
        AddHandler w.DocumentCompleted, AddressOf Me.Done
        Dim wb As WebBrowser = DirectCast(TabControl11.SelectedTab.Controls.Item(0), WebBrowser)
        ' GoHome opens the WebBrowser control's own home page, not favoritepage, so new tabs and
        ' the Home button can open different pages.
        wb.GoHome()
        TabControl11.ShowToolTips = True
        TabControl11.SelectedTab.ToolTipText = "Triple Click to Close"
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        newtab()
    End Sub

    Public Sub TabControl11_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl11.DoubleClick
        ' The last remaining tab is never removed. After a removal, the last tab is selected and
        ' nextTabNumber is decremented to keep it matching the count.
        If Me.TabControl11.TabPages.Count = 1 Then
        Else
            Me.TabControl11.SelectedTab.Dispose()
            Me.TabControl11.SelectTab(TabControl11.TabPages.Count - 1)
            nextTabNumber = nextTabNumber - 1

        End If
    End Sub

    Private Sub AddTabToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddTabToolStripMenuItem1.Click
        newtab()
    End Sub

    Private Sub DeleteTabToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteTabToolStripMenuItem2.Click
        If Me.TabControl11.TabPages.Count = 1 Then
        Else
            Me.TabControl11.SelectedTab.Dispose()
            Me.TabControl11.SelectTab(TabControl11.TabPages.Count - 1)
            nextTabNumber = nextTabNumber - 1
        End If
    End Sub

    Private Sub gobut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gobut.Click
        If addressbox.Text = "" Then
            MsgBox("Enter a URL before pressing the Navigate to button", MsgBoxStyle.Critical)
        Else
            Dim wb As WebBrowser = DirectCast(TabControl11.SelectedTab.Controls.Item(0), WebBrowser)
            wb.Navigate(addressbox.Text)
        End If
    End Sub

    Private Sub backbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles backbut.Click
        Dim wb As WebBrowser = DirectCast(TabControl11.SelectedTab.Controls.Item(0), WebBrowser)
        wb.GoBack()
    End Sub

    Private Sub fowardBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fowardBut.Click
        Dim wb As WebBrowser = DirectCast(TabControl11.SelectedTab.Controls.Item(0), WebBrowser)
        wb.GoForward()
    End Sub

    Private Sub Homebut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Homebut.Click

        Dim wb As WebBrowser = DirectCast(TabControl11.SelectedTab.Controls.Item(0), WebBrowser)
        wb.Navigate(favoritepage)

    End Sub

    Private Sub searchbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles searchbut.Click
        If searchbox.Text = "" Then
            MsgBox("You must enter something in the searchbox before pressing the search button", MsgBoxStyle.Critical)
        Else
            Dim wb As WebBrowser = DirectCast(TabControl11.SelectedTab.Controls.Item(0), WebBrowser)
            wb.Navigate(searchpro & Uri.EscapeDataString(searchbox.Text) & searchproend)
            ' The provider is saved only when a search is made, not when the selection changes.
            My.Settings.WhoNow = SearchProvider.SelectedItem
            My.Settings.Save()
        End If

    End Sub

    Private Sub refreshbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles refreshbut.Click
        Dim wb As WebBrowser = DirectCast(TabControl11.SelectedTab.Controls.Item(0), WebBrowser)
        wb.Refresh()

    End Sub

    Private Sub stopbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stopbut.Click
        Dim wb As WebBrowser = DirectCast(TabControl11.SelectedTab.Controls.Item(0), WebBrowser)
        wb.Stop()

    End Sub

    Private Sub rbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbutton.Click
        Dim wb As WebBrowser = DirectCast(TabControl11.SelectedTab.Controls.Item(0), WebBrowser)
        wb.Navigate(favoritepage)
    End Sub

    ''' <summary>
    ''' These names must match the designer items exactly. An item with no matching block leaves the
    ''' previous prefix and suffix in place.
    ''' </summary>
    Private Sub SearchProvider_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchProvider.SelectedIndexChanged
        If SearchProvider.SelectedItem = "Google" Then
            searchpro = "http://www.google.com/search?hl=en&source=hp&q="
            searchproend = "&aq=f&aqi=g10&aql=&oq="
        End If

        If SearchProvider.SelectedItem = "Yahoo" Then
            searchpro = "http://search.yahoo.com/search?p="
            searchproend = "&toggle=1&cop=mss&ei=UTF-8&fr=yfp-t-701"
        End If
        If SearchProvider.SelectedItem = "YouTube" Then
            searchpro = "http://www.youtube.com/results?search_query="
            searchproend = "&search_type=&aq=f"
        End If

        If SearchProvider.SelectedItem = "Bing" Then
            searchpro = "http://www.bing.com/search?q="
            searchproend = "&form=QBLH&qs=n&sk=&sc=8-5"
        End If

        If SearchProvider.SelectedItem = "DogPile" Then
            searchpro = "http://www.dogpile.com/dogpile/ws/results/Web/"
            searchproend = "/1/417/TopNavigation/Relevance/iq=true/zoom=off/_iceUrlFlag=7?_IceUrl=true"
        End If
    End Sub

    Private Sub addressbox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles addressbox.KeyDown
        If e.KeyData = Keys.Enter Then
            gobut.PerformClick()
            e.SuppressKeyPress = True
        End If

    End Sub

    Private Sub searchbox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles searchbox.KeyDown
        If e.KeyData = Keys.Enter Then
            searchbut.PerformClick()
            e.SuppressKeyPress = True
        End If
    End Sub
    Public Sub cleanup()
        ' The list is cleared before ReadXML because ReadXML appends. Without this, every refresh
        ' would duplicate all favourites.
        _favs.Clear()
        ReadXML()
        FavTreeView.Nodes.Clear()
        LoadFavorites()
    End Sub



    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            PrintDialog1.ShowDialog()
        End If

    End Sub

    Private Sub PrintPreviewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PrintPreviewDialog1.WindowState = System.Windows.Forms.FormWindowState.Maximized
        PrintPreviewDialog1.ShowDialog()
    End Sub
    Private Enum ExecOpt
        OLECMDEXECOPT_DODEFAULT = 0
        OLECMDEXECOPT_PROMPTUSER = 1
        OLECMDEXECOPT_DONTPROMPTUSER = 2
        OLECMDEXECOPT_SHOWHELP = 3
    End Enum

    Private Enum Exec
        ''' <summary>
        ''' 63 is the OLE command id for optical zoom. The value passed with it is the zoom
        ''' percentage.
        ''' </summary>
        OLECMDID_OPTICAL_ZOOM = 63
    End Enum

    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click

        Dim objActiveXinst As Object

        Try
            objActiveXinst = DirectCast(TabControl11.SelectedTab.Controls.Item(0), WebBrowser).ActiveXInstance
            ' ExecWB is late bound on the ActiveX object. Any failure, such as no document yet, is
            ' swallowed and the zoom stays unchanged.
            objActiveXinst.ExecWB(Exec.OLECMDID_OPTICAL_ZOOM, ExecOpt.OLECMDEXECOPT_PROMPTUSER, 50, IntPtr.Zero)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        Dim objActiveXinst As Object

        Try
            objActiveXinst = DirectCast(TabControl11.SelectedTab.Controls.Item(0), WebBrowser).ActiveXInstance
            objActiveXinst.ExecWB(Exec.OLECMDID_OPTICAL_ZOOM, ExecOpt.OLECMDEXECOPT_PROMPTUSER, 75, IntPtr.Zero)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click
        Dim objActiveXinst As Object

        Try
            objActiveXinst = DirectCast(TabControl11.SelectedTab.Controls.Item(0), WebBrowser).ActiveXInstance
            objActiveXinst.ExecWB(Exec.OLECMDID_OPTICAL_ZOOM, ExecOpt.OLECMDEXECOPT_PROMPTUSER, 100, IntPtr.Zero)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        Dim objActiveXinst As Object

        Try
            objActiveXinst = DirectCast(TabControl11.SelectedTab.Controls.Item(0), WebBrowser).ActiveXInstance
            objActiveXinst.ExecWB(Exec.OLECMDID_OPTICAL_ZOOM, ExecOpt.OLECMDEXECOPT_PROMPTUSER, 125, IntPtr.Zero)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripMenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem12.Click
        Dim objActiveXinst As Object

        Try
            objActiveXinst = DirectCast(TabControl11.SelectedTab.Controls.Item(0), WebBrowser).ActiveXInstance
            objActiveXinst.ExecWB(Exec.OLECMDID_OPTICAL_ZOOM, ExecOpt.OLECMDEXECOPT_PROMPTUSER, 150, IntPtr.Zero)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripMenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem13.Click
        Dim objActiveXinst As Object

        Try
            objActiveXinst = DirectCast(TabControl11.SelectedTab.Controls.Item(0), WebBrowser).ActiveXInstance
            objActiveXinst.ExecWB(Exec.OLECMDID_OPTICAL_ZOOM, ExecOpt.OLECMDEXECOPT_PROMPTUSER, 200, IntPtr.Zero)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub CustomToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomToolStripMenuItem1.Click
        Dim myString As String 'declare a string as I cant declarae a variable to lateuser
        myString = InputBox("Enter zoom level below", "User Input")
        If myString = "" Then
            MsgBox("You must enter a value")
        End If

        ' Val reads the leading number. "150%" gives 150, "abc" or an empty entry gives 0, and
        ' CInt rounds "12.6" to 13. After the empty-input message, execution continues with 0.
        zoomlevel = CInt(Val(myString)) 'convert my string into a number

        Dim objActiveXinst As Object

        Try
            objActiveXinst = DirectCast(TabControl11.SelectedTab.Controls.Item(0), WebBrowser).ActiveXInstance
            objActiveXinst.ExecWB(Exec.OLECMDID_OPTICAL_ZOOM, ExecOpt.OLECMDEXECOPT_PROMPTUSER, zoomlevel, IntPtr.Zero)

        Catch ex As Exception

        End Try
    End Sub


    'code to handle xml - Favorites section
    Function ConvertToXML() 'create our xml file by wrinting out the list of favorites
        ''------------------------------------------------------------
        Dim doc As XmlDocument 'create - as yet invisible to user
        doc = New XmlDocument

        ' this is the root element  
        Dim favorites_node As XmlElement
        favorites_node = doc.CreateElement("Favorites") 'this is the root node of our xml file
        ' node to hold each favorite element.  
        Dim fav_node As XmlElement

        Dim wp_node As XmlElement
        Dim fo_node As XmlElement 'name each node
        Dim wpt_node As XmlElement

        For Each favs As Favorites In _favs 'loop throught the list of favorites
            fav_node = doc.CreateElement("Favorite") 'passed in value into the first node text
            wp_node = MakeElement(doc, "WebPage", favs.webpage)
            wpt_node = MakeElement(doc, "WebPageTitle", favs.webpagetitle)
            fo_node = MakeElement(doc, "WebPageFolder", favs.webpageFolder)

            ' This append order is the contract that ReadXML, LoadFavorites and the double click
            ' handler all depend on.
            With fav_node
                .AppendChild(wp_node)
                .AppendChild(wpt_node)
                .AppendChild(fo_node)

            End With

            favorites_node.AppendChild(fav_node) 'add to a branch to the root node
        Next

        doc.AppendChild(favorites_node) 'add the branch node to the root node
        ' The whole file at filename is rewritten from _favs. Entries not in the list are not
        ' kept. Its folder is created on the first save.
        Directory.CreateDirectory(Path.GetDirectoryName(filename))
        doc.Save(filename)
        Return doc.InnerXml 'willl use this to write alll data into the file
    End Function
    Private Function MakeElement(ByVal doc As XmlDocument, ByVal elementName As _
    String, ByVal value As String) As XmlElement
        Dim new_element As XmlElement

        new_element = doc.CreateElement(elementName)
        new_element.InnerText = value
        Return new_element
    End Function

    Public Sub ReadXML()
        Dim node As XmlNode
        Dim favorite_nodes As XmlNodeList

        Dim doc As XmlDocument = New XmlDocument
        exists = My.Computer.FileSystem.FileExists(filename)


        ' When the file is absent, _favs is left as it was. Entries are appended, never replaced,
        ' so callers must clear _favs first, as cleanup does.
        If exists = True Then 'load favorites to the list and to the active document
            doc.Load(filename)
            favorite_nodes = doc.SelectNodes("/Favorites/Favorite")
            For Each node In favorite_nodes
                ' Children are read by position, not by name: 0 is WebPage, 1 is WebPageTitle, 2
                ' is WebPageFolder, the order ConvertToXML appends them. Reordering the appends in
                ' ConvertToXML breaks this and LoadFavorites.
                Dim strFolder As String = node.ChildNodes.Item(2).InnerText
                Dim strTitle As String = node.ChildNodes.Item(1).InnerText
                Dim strPage As String = node.ChildNodes.Item(0).InnerText
                Dim favs As New Favorites
                favs.webpage = strPage
                favs.webpagetitle = strTitle
                favs.webpageFolder = strFolder
                _favs.Add(favs)
            Next
        End If
    End Sub


    Public Sub LoadFavorites()
        FavTreeView.Nodes.Clear()
        Dim node As XmlNode
        Dim favorite_nodes As XmlNodeList

        Dim doc As XmlDocument = New XmlDocument
        exists = My.Computer.FileSystem.FileExists(filename)
        If exists = True Then 'load favorites to the list and to the active document
            doc.Load(filename)
        End If

        ' If the file does not exist, doc stays empty and no Favorite nodes are found, so the tree
        ' stays empty.
        favorite_nodes = doc.SelectNodes("/Favorites/Favorite")
        ' The first pass creates one root node per folder. The folder name is the node key, so
        ' ContainsKey skips folders already added.
        For Each node In favorite_nodes  'this is to create our folders - dont create those with the same name: hidden or have yet to be created

            Dim strFolder As String = node.ChildNodes.Item(2).InnerText 'read the folder
            Dim tn As New TreeNode()
            tn.Name = strFolder
            tn.Text = strFolder
            tn.Tag = strFolder
            tn.ImageIndex = 0
            If FavTreeView.Nodes.ContainsKey(strFolder) Then

            Else
                ' While hidden is True, the folder named exactly "Hidden" is never added. The
                ' second pass skips the same name, so its Nodes lookup is never run for a folder
                ' that was not created.
                If hidden = True AndAlso tn.Name = "Hidden" Then  'this is to tell the code to ignore if the text reads hidden
                Else : FavTreeView.Nodes.Add(tn)
                End If

            End If
        Next


        'this code creates our favorites
        For Each node In favorite_nodes
            Dim strFolder As String = node.ChildNodes.Item(2).InnerText
            Dim strTitle As String = node.ChildNodes.Item(1).InnerText
            ' create a treenode for each element in the XML file.  
            If hidden = True AndAlso strFolder = "Hidden" Then 'create file, iterate through and locate and set it to ignore hidden (used in wndproc
            Else
                Dim tn2 As New TreeNode()
                tn2.Name = strTitle
                tn2.Text = strTitle
                tn2.Tag = strTitle
                tn2.ImageIndex = 1
                ' Nodes(strFolder) looks up by the Name key set in the first pass, so both passes
                ' must run in this order.
                FavTreeView.SelectedNode = FavTreeView.Nodes(strFolder)
                FavTreeView.SelectedNode.Nodes.Add(tn2)
            End If
        Next
    End Sub
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        FavPanel.Hide()
        FavToolStrip.Hide()
        FavTreeView.Hide()

    End Sub


    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        FavPanel.Show()
        FavToolStrip.Show()
        FavTreeView.Show()
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        AddFavorite.Show()
    End Sub
    'Themes

    Private Sub VelvetBlueToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.BackColor = Color.Navy
        Panel1.BackColor = Color.Navy
        Panel1.BorderStyle = BorderStyle.Fixed3D
        ToolStrip1.BackColor = Color.Navy
        ToolStrip1.ForeColor = Color.AntiqueWhite
        Try
            ' The empty Catch covers a missing background image, but the statements after the
            ' failing Dispose are then skipped.
            ToolStrip1.BackgroundImage.Dispose()
            ToolStrip1.BackgroundImage = Nothing
            Panel1.BackgroundImage.Dispose()
            Panel1.BackgroundImage = Nothing
        Catch
        Finally

        End Try
        My.Settings.Theme = "velvet"
        My.Settings.Save()


    End Sub
    Private Sub CustomToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The custom colours are not written to settings, so they last only until exit.
        MsgBox("Pick bottom bar color now", MsgBoxStyle.Information)
        ColorDialog1.ShowDialog()
        Panel1.BackColor = ColorDialog1.Color
        Try
            ToolStrip1.BackgroundImage.Dispose()
            ToolStrip1.BackgroundImage = Nothing
            Panel1.BackgroundImage.Dispose()
            Panel1.BackgroundImage = Nothing
        Catch
        Finally
        End Try
        ToolStrip1.BackColor = ColorDialog1.Color
        MsgBox("Choose font color next", MsgBoxStyle.Information)
        ColorDialog1.ShowDialog()
        ToolStrip1.ForeColor = ColorDialog1.Color

    End Sub

    Private Sub GreenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GreenToolStripMenuItem1.Click
        ToolStrip1.BackgroundImage = GreenToolStripMenuItem1.BackgroundImage
        Panel1.BackgroundImage = GreenToolStripMenuItem1.BackgroundImage
        Panel1.BorderStyle = BorderStyle.Fixed3D
        ToolStrip1.ForeColor = Color.AntiqueWhite
        My.Settings.Theme = "aqua green"
        My.Settings.Save()
    End Sub

    Private Sub MaroonToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaroonToolStripMenuItem1.Click
        ToolStrip1.BackgroundImage = MaroonToolStripMenuItem1.BackgroundImage
        Panel1.BackgroundImage = MaroonToolStripMenuItem1.BackgroundImage
        Panel1.BorderStyle = BorderStyle.Fixed3D
        ToolStrip1.ForeColor = Color.AntiqueWhite
        My.Settings.Theme = "maroon"
        My.Settings.Save()
    End Sub

    Private Sub RainbowToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RainbowToolStripMenuItem1.Click
        ToolStrip1.BackgroundImage = RainbowToolStripMenuItem1.BackgroundImage
        Panel1.BackgroundImage = RainbowToolStripMenuItem1.BackgroundImage
        Panel1.BorderStyle = BorderStyle.Fixed3D
        ToolStrip1.ForeColor = Color.AntiqueWhite
        My.Settings.Theme = "rainbow"
        My.Settings.Save()
    End Sub

    Private Sub BahamaBlueToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BahamaBlueToolStripMenuItem1.Click
        ToolStrip1.BackgroundImage = BahamaBlueToolStripMenuItem1.BackgroundImage
        Panel1.BackgroundImage = BahamaBlueToolStripMenuItem1.BackgroundImage
        Panel1.BorderStyle = BorderStyle.Fixed3D
        ToolStrip1.ForeColor = Color.AntiqueWhite
        My.Settings.Theme = "L"
        My.Settings.Save()
    End Sub

    Private Sub PatriotToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PatriotToolStripMenuItem.Click
        ToolStrip1.BackgroundImage = PatriotToolStripMenuItem.BackgroundImage
        Panel1.BackgroundImage = PatriotToolStripMenuItem.BackgroundImage
        Panel1.BorderStyle = BorderStyle.Fixed3D
        ToolStrip1.ForeColor = Color.AntiqueWhite
        My.Settings.Theme = "ColorExplosion"
        My.Settings.Save()
    End Sub

    Private Sub OfficeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OfficeToolStripMenuItem.Click
        ToolStrip1.BackgroundImage = OfficeToolStripMenuItem.BackgroundImage
        Panel1.BackgroundImage = OfficeToolStripMenuItem.BackgroundImage
        Panel1.BorderStyle = BorderStyle.Fixed3D
        ToolStrip1.ForeColor = Color.AntiqueWhite
        My.Settings.Theme = "Office"
        My.Settings.Save()
    End Sub


    Private Sub FavTreeView_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles FavTreeView.NodeMouseDoubleClick
        'hide the treeview and load the selected page via an xml search
        Try
            Dim strTitle As String
            Dim tempstring As String
            Dim doc As XDocument
            tempstring = FavTreeView.SelectedNode.ToString()
            ' TreeNode.ToString returns "TreeNode: " followed by the node text, and that prefix is
            ' 10 characters, so removing them leaves the title. For example, "TreeNode: News"
            ' becomes "News".
            strTitle = tempstring.Remove(0, 10)

            doc = XDocument.Load(filename)
            ' Only the first favourite with a matching title is used. Favourites that share a
            ' title always open the first one in the file.
            Dim query = (From xe In doc.Descendants("Favorite") _
                      Where xe.<WebPageTitle>.Value = strTitle).FirstOrDefault

            Dim webaddress As String
            webaddress = query.DescendantNodes.First.ToString()
            webaddress = webaddress.Remove(0, 9)
            Dim endTagStart As Integer = webaddress.Count - 10
            webaddress = webaddress.Remove(endTagStart, 10)
            ' The element's text is still escaped as XML (an ampersand reads "&amp;"), so it is decoded.
            webaddress = System.Net.WebUtility.HtmlDecode(webaddress)
            DirectCast(TabControl11.SelectedTab.Controls.Item(0), WebBrowser).Navigate(webaddress)
            FavPanel.Hide()
            FavToolStrip.Hide()
            FavTreeView.Hide()
        Catch
            ' Double clicking a folder gives a folder name that matches no WebPageTitle, so query
            ' is Nothing and the next line throws into this message.
            MsgBox("No clicking on folders", MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Try
            Dim tempstring As String
            Dim doc As XDocument
            Dim strTitle As String
            tempstring = FavTreeView.SelectedNode.ToString()
            ' This strips the same 10 character "TreeNode: " prefix. If no favourite has this
            ' title, query is Nothing, Remove throws, and the Catch reports "Favorite not found".
            strTitle = tempstring.Remove(0, 10)
            doc = XDocument.Load(filename)
            Dim query = (From xe In doc.Descendants("Favorite") _
                        Where xe.<WebPageTitle>.Value = strTitle).FirstOrDefault
            query.Remove()
            doc.Save(filename)
            cleanup()
        Catch
            MsgBox("Favorite not found", MsgBoxStyle.Critical, "Error")
        End Try

    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Try
            Dim tempstring As String
            Dim doc As XDocument
            Dim strFolder As String
            tempstring = FavTreeView.SelectedNode.ToString()
            strFolder = tempstring.Remove(0, 10)
            doc = XDocument.Load(filename)
            ' The loop ends when FirstOrDefault finds no more favourites in the folder. The file is
            ' saved after each removal, so every deleted favourite is already on disk. A missing or
            ' unwritable file, no selected node, or a node that is no folder (Remove on Nothing
            ' before anything was removed) throws into the Catch.
            Dim removed As Integer = 0
            While True
                Dim query = (From xe In doc.Descendants("Favorite") _
                            Where xe.<WebPageFolder>.Value = strFolder).FirstOrDefault
                If query Is Nothing AndAlso removed > 0 Then Exit While
                query.Remove()
                removed = removed + 1
                doc.Save(filename)
            End While
            MsgBox("Folder and contents deleted", MsgBoxStyle.Critical, "Complete")
        Catch
            MsgBox("Folder not found", MsgBoxStyle.Critical, "Error")
        End Try
        ' cleanup sits outside the Try, so it runs however the loop ended.
        cleanup()
    End Sub

    Private Sub MakeCurrentPageHomePageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MakeCurrentPageHomePageToolStripMenuItem.Click
        'code to serialize currntly displayed address to the user settings file - so makes homepage
        My.Settings.FavoritePage = addressbox.Text
        ' The field is updated as well, so Home uses the new page without a restart.
        favoritepage = My.Settings.FavoritePage
        My.Settings.Save()
    End Sub

    Private Sub SaveFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk

    End Sub

    Private Sub DeleteTemporaryInternetFilesOnExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteTemporaryInternetFilesOnExitToolStripMenuItem.Click
        'this code is ot sete the checked state on the contextmenu and to change the none user settings var deletefiles and to save to the user settings 
        'var for if the temp files are deleted

        If DeleteTemporaryInternetFilesOnExitToolStripMenuItem.Checked = True Then
            deletefiles = True

        Else
            deletefiles = False
        End If

        My.Settings.delete = deletefiles
        My.Settings.Save()
    End Sub

    Private Sub ContextMenuStrip1_Opened(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenuStrip1.Opened
        ' The pointer's screen position is turned into the browser's own coordinates for the lookup.
        MousePoint = DirectCast(TabControl11.SelectedTab.Controls.Item(0), WebBrowser).PointToClient(System.Windows.Forms.Control.MousePosition)
        ' Before any page has finished loading there is no document to act on, so the menu closes.
        If CurrentDocument Is Nothing Then
            ContextMenuStrip1.Close()
            Exit Sub
        End If
        ' Ele is replaced by the document's active element. The link and image items all act on
        ' whatever element was stored when the menu last opened.
        Ele = CurrentDocument.GetElementFromPoint(MousePoint)
        Ele = Ele.Document.ActiveElement
    End Sub

    Private Sub OpenLinkInNewTabToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenLinkInNewTabToolStripMenuItem1.Click

        Dim str As String
        newtab()

        str = Ele.GetAttribute("href")
        DirectCast(TabControl11.SelectedTab.Controls.Item(0), WebBrowser).Navigate(str)
        TabControl11.ShowToolTips = True
        TabControl11.SelectedTab.ToolTipText = "Triple Click to Close"
    End Sub

    Private Sub OpenLinkInThisTabToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenLinkInThisTabToolStripMenuItem1.Click
        Dim str As String
        str = Ele.GetAttribute("href")
        DirectCast(TabControl11.SelectedTab.Controls.Item(0), WebBrowser).Navigate(str)
        TabControl11.ShowToolTips = True
        TabControl11.SelectedTab.ToolTipText = "Triple Click to Close"
    End Sub

    Private Sub PasteLinkToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteLinkToolStripMenuItem.Click
        'paste the clipboard text into the element under the mouse
        Dim domElement As Object = Ele.DomElement
        Dim str As String
        str = Clipboard.GetText()
        ' The value is set through late binding on the DOM object, so the text lands in whatever
        ' input the element is.
        domElement.value = str
    End Sub

    Private Sub CopyLinkToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyLinkToolStripMenuItem.Click
        ' An element that is no link has no address to copy, and the clipboard takes no empty text.
        If Ele.GetAttribute("href") <> "" Then Clipboard.SetText(Ele.GetAttribute("href"))
    End Sub

    Private Sub SaveImageToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveImageToolStripMenuItem1.Click
        'new code in to save an image or get around webbrowser control saves without save file option 
        'store the image location thenstore it in a new varialbe
        Dim ImageLocation As String
        ' The image is taken from the first child of the stored element, so this only finds an
        ' image placed first inside that element. With no child, ImageLocation stays empty.
        If Ele.FirstChild IsNot Nothing Then ImageLocation = Ele.FirstChild.GetAttribute("src")

        Dim save As New SaveFileDialog()
        'open dialog box by selecting filename
        save.CreatePrompt = True
        save.FileName = ""
        save.OverwritePrompt = True
        ' CreatePrompt ends up False. Only the overwrite prompt is shown.
        save.CreatePrompt = False
        save.Filter = "Paint (*.bmp) |*.bmp|JPEG (*.jpg)|*.jpg|PNG (*.png)|*.png|GIF (*.gif)|*.gif|AllFiles (*.*) |*.*"
        If save.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim FileName As String
            FileName = save.FileName
            'check the image location var - if it is "" then say file cannot be saved sice it is not a image file

            If ImageLocation = "" Then
                MsgBox("File cannot be saved, navigate to page containing image and try again", MsgBoxStyle.Information, "Error")
            Else ' save the picture

                ' The arguments are: no user name or password, show progress UI, a 100 second
                ' connection timeout, and overwrite the file the user already agreed to replace.
                My.Computer.Network.DownloadFile(ImageLocation, FileName, "", "", True, 100000, True)

            End If


        End If

    End Sub

    Private Sub CopyImageLocationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyImageLocationToolStripMenuItem.Click
        If Ele.FirstChild IsNot Nothing AndAlso Ele.FirstChild.GetAttribute("src") <> "" Then Clipboard.SetText(Ele.FirstChild.GetAttribute("src"))
    End Sub

    Private Sub ViewImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewImageToolStripMenuItem.Click
        If Ele.FirstChild IsNot Nothing Then DirectCast(TabControl11.SelectedTab.Controls.Item(0), WebBrowser).Navigate(Ele.FirstChild.GetAttribute("src"))
    End Sub

    Private Sub CloseCurrentTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseCurrentTabToolStripMenuItem.Click
        Try
            If Me.TabControl11.TabPages.Count = 1 Then
            Else
                Me.TabControl11.SelectedTab.Dispose()
                Me.TabControl11.SelectTab(TabControl11.TabPages.Count - 1)
                nextTabNumber = nextTabNumber - 1
            End If
        Catch
            MsgBox("Cannot close last tab", MsgBoxStyle.Information, "Information")
        End Try
    End Sub

    Private Sub addressbox_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles addressbox.MouseUp

    End Sub


End Class
End Namespace
