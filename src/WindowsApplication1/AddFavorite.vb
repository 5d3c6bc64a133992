' Dialog that saves the current tab's page as a favorite. On load it prefills the title from the
' selected tab's WebBrowser and fills the folder list from Form1._favs, one entry per folder,
' leaving out "Hidden" when Form1.hidden is set. Edits to the text box and combo box are copied
' into fields, which AddBtn reads to build a Favorites entry before handing the list back to Form1
' and closing.
Namespace WindowsApplication1
Public Class AddFavorite
    Dim favtitle As String
    Dim combo As String
    Dim userin As String
    Private Sub AddFavorite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' CType throws InvalidCastException unless the selected tab's first control is a
        ' WebBrowser.
        Form1.title = CType(Form1.TabControl11.SelectedTab.Controls(0), WebBrowser).DocumentTitle
        ' Setting the text raises TextChanged and so fills favtitle, but only if the text changes;
        ' an empty title leaves favtitle Nothing.
        TextBox1.Text = Form1.title
        For Each fv As Favorites In Form1._favs
            If Form1.hidden Then
                If fv.webpageFolder = "Hidden" Then
                    Continue For
                End If
            End If
            ' Three favorites in "News" give one "News" entry.
            If ComboBox1.Items.Contains(fv.webpageFolder) Then
                Continue For
            End If
            ComboBox1.Items.Add(fv.webpageFolder)
        Next
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        favtitle = TextBox1.Text
    End Sub

    Private Sub AddBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddBtn.Click
        Form1.page = CType(Form1.TabControl11.SelectedTab.Controls(0), WebBrowser).Url.ToString
        Dim fv As New Favorites
        fv.webpage = Form1.page
        fv.webpagetitle = favtitle
        ' combo stays Nothing if no folder was picked or typed.
        fv.webpageFolder = combo
        Form1._favs.Add(fv)
        Form1.ConvertToXML()
        ' _favs is emptied before ReadXML, so afterwards it holds only what ReadXML adds.
        Form1._favs.Clear()
        Form1.ReadXML()
        Form1.LoadFavorites()
        Me.Close()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged, ComboBox1.TextChanged
        ' A folder typed into the box counts as well as one picked from the list.
        combo = ComboBox1.Text
    End Sub

    Private Sub NewFolderBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewFolderBtn.Click
        userin = InputBox("Enter name of new folder", "New folder")
        ' InputBox returns an empty string on Cancel, so nothing is added.
        If userin = "" Then
            Exit Sub
        Else
            ComboBox1.Items.Add(userin)
            ' Selecting the item raises SelectedIndexChanged, which copies it into combo.
            ComboBox1.SelectedItem = userin
        End If
    End Sub

    Private Sub CancelBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBtn.Click
        Me.Close()
    End Sub
End Class
End Namespace
