''' <summary>
''' Drives the main window the way a user would, through the address box, the navigation buttons,
''' the search box, the tabs and the home-page menu item. After each step it checks the tab title,
''' the address or the saved setting that results. Each test writes small local pages with
''' WritePage, so every title it waits for is known in advance. Navigation finishes on the form's
''' message loop, so every check waits through Pump first. Tests that need a known start page set
''' FavoritePage before OpenMainWindow, because the first tab loads that setting when the window
''' opens.
''' </summary>
Public Class NavigationTests
    Public Sub HomePageLoadsIntoFirstTab()
        ' The setting must be written before the window opens. The address box is then expected to
        ' show this exact file URI.
        My.MySettings.Default.FavoritePage = WritePage("home.html", "Home")
        Dim main As Form1 = OpenMainWindow()
        WaitForTitle(main, "Home")
        AreEqual(My.MySettings.Default.FavoritePage, main.addressbox.Text, "address box")
    End Sub

    Public Sub AddressLoadsWithGoAndEnter()
        Dim main As Form1 = OpenMainWindow()
        Visit(main, WritePage("one.html", "One"), "One")
        main.addressbox.Text = WritePage("two.html", "Two")
        ' Enter is delivered through OnKeyDown rather than a real keystroke, so this checks that
        ' the address box's KeyDown path loads the page just as Go does.
        Raise(main.addressbox, "KeyDown", New KeyEventArgs(Keys.Enter))
        WaitForTitle(main, "Two")
        main.addressbox.Text = ""
        ' With an empty address, Go shows a message box instead of navigating; Answer dismisses it
        ' and returns its text.
        AreEqual("Enter a URL before pressing the Navigate to button", Answer(Sub() main.gobut.PerformClick()), "empty address")
    End Sub

    Public Sub BackForwardHomeRefreshAndStop()
        Dim home As String = WritePage("home.html", "Home")
        My.MySettings.Default.FavoritePage = home
        Dim main As Form1 = OpenMainWindow()
        WaitForTitle(main, "Home")
        Visit(main, WritePage("one.html", "One"), "One")
        ' History is now Home then One, so Back and Forward move between those two entries.
        main.backbut.PerformClick()
        WaitForTitle(main, "Home")
        main.fowardBut.PerformClick()
        WaitForTitle(main, "One")
        main.Homebut.PerformClick()
        WaitForTitle(main, "Home")
        ' Home was added as a new entry after One, so Back returns to One and does not go further
        ' back.
        main.backbut.PerformClick()
        WaitForTitle(main, "One")
        ' rbutton is raised through OnClick, and the expected result is the home page.
        Raise(main.rbutton, "Click")
        WaitForTitle(main, "Home")
        ' Rewriting home.html with a new title makes Refresh visible: the tab shows "Home again"
        ' only if the page is fetched again.
        WritePage("home.html", "Home again")
        main.refreshbut.PerformClick()
        WaitForTitle(main, "Home again")
        main.addressbox.Text = WritePage("two.html", "Two")
        main.gobut.PerformClick()
        ' Stop follows Go with no pumping in between, so the load of two.html never completes. The
        ' tab and the URL must still belong to the refreshed home page.
        main.stopbut.PerformClick()
        Pump()
        AreEqual("Home again", main.TabControl11.SelectedTab.Text, "tab text after Stop")
        AreEqual(home, Browser(main).Url.ToString(), "page after Stop")
    End Sub

    Public Sub SearchBuildsEachProvidersAddressAndSavesIt()
        Dim main As Form1 = OpenMainWindow()
        Dim started As New List(Of String)
        Dim wb As WebBrowser = Browser(main)
        ' Waiting for the start-up page first means the handler added below records only the
        ' search navigations.
        Pump(Function() wb.Url IsNot Nothing)
        ' The search pages are not fetched: stopping in Navigating keeps the engine off the network.
        AddHandler wb.Navigating, Sub(sender, e)
                                      started.Add(e.Url.ToString())
                                      wb.Stop()
                                  End Sub
        ' Each expected address is a provider's full URL with "cats" placed in that provider's own
        ' query position, compared as an exact string.
        Dim expected As New Dictionary(Of String, String) From {
            {"Bing", "http://www.bing.com/search?q=cats&form=QBLH&qs=n&sk=&sc=8-5"},
            {"DogPile", "http://www.dogpile.com/dogpile/ws/results/Web/cats/1/417/TopNavigation/Relevance/iq=true/zoom=off/_iceUrlFlag=7?_IceUrl=true"},
            {"Google", "http://www.google.com/search?hl=en&source=hp&q=cats&aq=f&aqi=g10&aql=&oq="},
            {"Yahoo", "http://search.yahoo.com/search?p=cats&toggle=1&cop=mss&ei=UTF-8&fr=yfp-t-701"},
            {"YouTube", "http://www.youtube.com/results?search_query=cats&search_type=&aq=f"}}
        main.searchbox.Text = "cats"
        For Each provider As String In expected.Keys
            main.SearchProvider.SelectedItem = provider
            ' Cleared before each search, so the first recorded URL belongs to this provider
            ' alone.
            started.Clear()
            ' One provider is searched with Enter in the search box and the others with the search
            ' button, so both paths are covered.
            If provider = "Google" Then Raise(main.searchbox, "KeyDown", New KeyEventArgs(Keys.Enter)) Else main.searchbut.PerformClick()
            Pump(Function() started.Count > 0)
            AreEqual(expected(provider), started.FirstOrDefault(), provider)
            ' WhoNow must hold the provider used for the latest search.
            AreEqual(provider, My.MySettings.Default.WhoNow, "saved provider")
        Next
        main.searchbox.Text = ""
        AreEqual("You must enter something in the searchbox before pressing the search button", Answer(Sub() main.searchbut.PerformClick()), "empty search")
    End Sub

    Public Sub TabsOpenOnEngineHomeAndCloseButNeverTheLast()
        Dim home As String = WritePage("home.html", "Home")
        My.MySettings.Default.FavoritePage = home
        Dim main As Form1 = OpenMainWindow()
        WaitForTitle(main, "Home")
        ' Three different controls each add a tab. The start tab keeps the home page and each new
        ' tab opens about:blank, giving four tabs.
        main.newtabbut.PerformClick()
        main.Button1.PerformClick()
        main.AddTabToolStripMenuItem1.PerformClick()
        Dim pages As Func(Of IEnumerable(Of TabPage)) = Function() main.TabControl11.TabPages.Cast(Of TabPage)()
        Pump(Function() pages().All(Function(t) CType(t.Controls(0), WebBrowser).Url IsNot Nothing))
        AreEqual(home & ";about:blank;about:blank;about:blank", String.Join(";", pages().Select(Function(t) CType(t.Controls(0), WebBrowser).Url.ToString())), "tabs")
        ' A double-click on the tab strip removes one tab, so four become three.
        Raise(main.TabControl11, "DoubleClick")
        AreEqual(3, main.TabControl11.TabPages.Count, "after a double-click")
        main.DeleteTabToolStripMenuItem2.PerformClick()
        main.DeleteTabToolStripMenuItem2.PerformClick()
        ' After two menu deletions only one tab is left, and this double-click must not remove it;
        ' the tab that remains must be Home.
        Raise(main.TabControl11, "DoubleClick")
        AreEqual("Home", main.TabControl11.TabPages.Cast(Of TabPage).Single().Text, "the last tab stays")
    End Sub

    Public Sub CurrentPageBecomesHomePageAlsoAfterRestart()
        Dim main As Form1 = OpenMainWindow()
        Dim one As String = WritePage("one.html", "One")
        Visit(main, one, "One")
        ' The menu item saves the current address as FavoritePage straight away, which is checked
        ' here without reloading the settings.
        main.MakeCurrentPageHomePageToolStripMenuItem.PerformClick()
        AreEqual(one, My.MySettings.Default.FavoritePage, "saved home page")
        Visit(main, WritePage("two.html", "Two"), "Two")
        main.Homebut.PerformClick()
        WaitForTitle(main, "One")
        main.Close()
        ' Reloading from storage before reopening shows that the home page was persisted and not
        ' only held in memory.
        My.MySettings.Default.Reload()
        WaitForTitle(OpenMainWindow(), "One")
    End Sub
End Class
