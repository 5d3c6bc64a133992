' Holds one favorite: its address, title and folder, each a plain string property over a private
' field with no checks, so any may be Nothing or empty. AddFavorite fills all three and compares
' webpageFolder with "Hidden".
Namespace WindowsApplication1
Public Class Favorites
    Private _webpage As String
    Private _webpagetitle As String
    Private _webpageFolder As String

    Public Property webpage() As String
        Get
            Return _webpage
        End Get
        Set(ByVal value As String)
            _webpage = value
        End Set
    End Property

    Public Property webpagetitle() As String
        Get
            Return _webpagetitle
        End Get
        Set(ByVal value As String)
            _webpagetitle = value
        End Set
    End Property

    Public Property webpageFolder() As String
        Get
            Return _webpageFolder
        End Get
        Set(ByVal value As String)
            _webpageFolder = value
        End Set
    End Property


End Class
End Namespace
