' Stand-in for the browser's ActiveX object (Internet Explorer's, reached through ActiveXInstance),
' compiled into the program: under Mono ActiveXInstance always throws NotSupportedException, as there
' is no COM. In namespace WindowsApplication1 this class is found before
' System.Windows.Forms.WebBrowser, so Form1's New WebBrowser and its casts get it unchanged. The
' object's ExecWB does the one command the program sends, optical zoom (63): the value is a
' percentage of the control's starting font size, which the stand-in engine draws and lays out with.
Namespace WindowsApplication1
    Friend Class WebBrowser
        Inherits System.Windows.Forms.WebBrowser

        Private ReadOnly startingFont As Font = Font

        Public Shadows ReadOnly Property ActiveXInstance() As Object
            Get
                Return New ActiveXObject(Me)
            End Get
        End Property

        Private Class ActiveXObject
            Private Const OLECMDID_OPTICAL_ZOOM As Integer = 63
            Private ReadOnly browser As WebBrowser

            Public Sub New(ByVal browser As WebBrowser)
                Me.browser = browser
            End Sub

            Public Sub ExecWB(ByVal command As Integer, ByVal options As Integer, ByVal value As Object, ByVal output As Object)
                If command <> OLECMDID_OPTICAL_ZOOM Then Throw New NotSupportedException("ExecWB " & command)
                Dim percent As Integer = CInt(value)
                If percent <= 0 Then Throw New ArgumentOutOfRangeException("value", percent, "The zoom must be a positive percentage.")
                browser.Font = New Font(browser.startingFont.FontFamily, browser.startingFont.Size * percent / 100, browser.startingFont.Style)
            End Sub
        End Class
    End Class
End Namespace
