''' <summary>
''' Part of the stand-in browser engine (see Engine.vb): the document, or one of its elements. The
''' document holds a root element whose children are the page's links (a href), the images
''' (img src) that stand outside links and the text fields (input, of type text or search, or
''' none); an image inside a link is that link's child. Addresses are made absolute against the
''' page's. Each link, image and field is laid out as a row of text; a field's row shows its value.
''' </summary>
Public Class PageNode
    Private ReadOnly attributes As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly children As New List(Of PageNode)
    Private parentNode As PageNode
    Private ownerDocument As PageNode
    Private root As PageNode
    Private pressed As PageNode
    Private address As String
    Private titleText As String = ""
    Private tag As String
    Private view As Rectangle
    Public Caption As String
    Public Bounds As Rectangle
    Public ReadOnly Rows As New List(Of PageNode)
    ''' <summary>On the document: called when an element's attribute is set, to draw the page again.</summary>
    Public Changed As Action

    Public ReadOnly Property Title() As String
        Get
            Return titleText
        End Get
    End Property

    Public ReadOnly Property Url() As String
        Get
            Return address
        End Get
    End Property

    Public ReadOnly Property TagName() As String
        Get
            Return tag
        End Get
    End Property

    Public ReadOnly Property Owner() As IDocument
        Get
            Return ownerDocument
        End Get
    End Property

    Public ReadOnly Property FirstChild() As INode
        Get
            Return children.FirstOrDefault()
        End Get
    End Property

    Public ReadOnly Property Active() As IElement
        Get
            Return pressed
        End Get
    End Property

    Public Function GetAttribute(ByVal name As String) As String
        Dim value As String = Nothing
        attributes.TryGetValue(name, value)
        Return If(value, "")
    End Function

    Public Sub SetAttribute(ByVal name As String, ByVal value As String)
        attributes(name) = value
        If tag = "INPUT" Then Caption = "[field] " & GetAttribute("value")
        If ownerDocument.Changed IsNot Nothing Then ownerDocument.Changed()
    End Sub

    ''' <summary>The row at the point, in the control's coordinates; elsewhere in the control the root element, outside it nothing.</summary>
    Public Function GetElement(ByVal x As Integer, ByVal y As Integer) As IElement
        If Not view.Contains(x, y) Then Return Nothing
        Return If(Rows.FirstOrDefault(Function(r) r.Bounds.Contains(x, y)), root)
    End Function

    ''' <summary>A press makes the element under it (a link, an image or a field) active; on an image inside a link, the link.</summary>
    Public Sub Press(ByVal x As Integer, ByVal y As Integer)
        pressed = GetElement(x, y)
        If pressed.parentNode IsNot root AndAlso pressed.parentNode IsNot Nothing Then pressed = pressed.parentNode
    End Sub

    Public Sub Layout(ByVal rowHeight As Integer, ByVal view As Rectangle)
        Me.view = view
        For i As Integer = 0 To Rows.Count - 1
            Rows(i).Bounds = New Rectangle(If(Rows(i).parentNode Is root, 4, 24), 4 + (i + 1) * rowHeight, 2000, rowHeight)
        Next
    End Sub

    Public Shared Function Parse(ByVal make As Func(Of PageNode), ByVal address As String, ByVal html As String) As PageNode
        Dim document As PageNode = make()
        document.address = address
        document.ownerDocument = document
        document.titleText = WebUtility.HtmlDecode(Regex.Match(html, "<title[^>]*>(.*?)</title>", RegexOptions.IgnoreCase Or RegexOptions.Singleline).Groups(1).Value).Trim()
        document.root = document.Append(document, make(), "HTML", Nothing, address)
        document.pressed = document.root
        For Each found As Match In Regex.Matches(html, "<a\b([^>]*)>(.*?)</a>|<img\b([^>]*)>|<input\b([^>]*)>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If found.Groups(1).Success Then
                Dim link As PageNode = document.Append(document.root, make(), "A", found.Groups(1).Value, address)
                Dim text As String = WebUtility.HtmlDecode(Regex.Replace(found.Groups(2).Value, "<[^>]*>", "")).Trim()
                link.Caption = If(text = "", "(link)", text) & "  ->  " & link.GetAttribute("href")
                document.Rows.Add(link)
                For Each image As Match In Regex.Matches(found.Groups(2).Value, "<img\b([^>]*)>", RegexOptions.IgnoreCase)
                    document.Rows.Add(document.Append(link, make(), "IMG", image.Groups(1).Value, address))
                Next
            ElseIf found.Groups(3).Success Then
                document.Rows.Add(document.Append(document.root, make(), "IMG", found.Groups(3).Value, address))
            Else
                Dim field As PageNode = document.Append(document.root, make(), "INPUT", found.Groups(4).Value, address)
                If {"", "text", "search"}.Contains(field.GetAttribute("type").ToLower()) Then document.Rows.Add(field) Else document.root.children.Remove(field)
            End If
        Next
        Return document
    End Function

    Private Function Append(ByVal parent As PageNode, ByVal child As PageNode, ByVal tag As String, ByVal attributeText As String, ByVal baseAddress As String) As PageNode
        child.tag = tag
        child.parentNode = parent
        child.ownerDocument = Me
        parent.children.Add(child)
        If attributeText IsNot Nothing Then
            For Each pair As Match In Regex.Matches(attributeText, "([\w-]+)\s*=\s*(?:""([^""]*)""|'([^']*)'|([^\s>]+))")
                Dim value As String = WebUtility.HtmlDecode(pair.Groups(2).Value & pair.Groups(3).Value & pair.Groups(4).Value)
                If pair.Groups(1).Value.ToLower() = "href" OrElse pair.Groups(1).Value.ToLower() = "src" Then
                    Dim absolute As Uri = Nothing
                    If Uri.TryCreate(New Uri(baseAddress), value, absolute) Then value = absolute.AbsoluteUri
                End If
                child.attributes(pair.Groups(1).Value) = value
            Next
        End If
        If tag = "IMG" Then child.Caption = "[image] " & child.GetAttribute("src")
        If tag = "INPUT" Then child.Caption = "[field] " & child.GetAttribute("value")
        Return child
    End Function
End Class
