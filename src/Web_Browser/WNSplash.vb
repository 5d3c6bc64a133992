Namespace Web_Browser
Public NotInheritable Class WNSplash

    Private Sub WNSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If My.Application.Info.Title <> "" Then
            ApplicationTitle.Text = "WebNavigator"
        Else
            ApplicationTitle.Text = "WebNavigator"
        End If

        Version.Text = "Version 1.16"
        Copyright.Text = "Copyright ©2020"
        ' Showing the splash first keeps it on screen behind the two modal message boxes that
        ' follow.
        Show()
        MsgBox("Custom Theme was going to be added, but for now, it won't be until 1.17 comes out. You do have a new about page, a setup, a splash screen, and a icon that comes in various sizes including 256x256, so what else do you need? ;)", MsgBoxStyle.Information, "But this doesn't mean it'll never come!")
        MsgBox("Yes, I was in a rush during this day, I'm sorry. But the good thing is the splash screen does contain text related to the web browser!", MsgBoxStyle.Information, "Sorry if these message boxes annoy you.")
        ' The main form opens only after both boxes are dismissed, and the splash then closes
        ' itself.
        Form1.Show()
        Me.Close()
    End Sub

End Class
End Namespace
