' Stand-in for the page element's mshtml DOM object (HtmlElement.DomElement), compiled into the
' program: under Mono System.Windows.Forms.HtmlElement is sealed and its DomElement always throws
' NotSupportedException, as there is no mshtml. In namespace WindowsApplication1 this class is found
' before System.Windows.Forms.HtmlElement, so Form1's Ele field gets it unchanged. It wraps the
' element and passes on the members Form1 calls; the DOM object's value is the element's "value"
' attribute, which the engine sets. Mono wraps even a missing first child; here, as under .NET, an
' element with no child has FirstChild Nothing.
Namespace WindowsApplication1
    Friend Class HtmlElement
        Private ReadOnly element As System.Windows.Forms.HtmlElement

        Private Sub New(ByVal element As System.Windows.Forms.HtmlElement)
            Me.element = element
        End Sub

        Public Shared Widening Operator CType(ByVal element As System.Windows.Forms.HtmlElement) As HtmlElement
            Return If(element Is Nothing, Nothing, New HtmlElement(element))
        End Operator

        Public ReadOnly Property Document() As HtmlDocument
            Get
                Return element.Document
            End Get
        End Property

        Public ReadOnly Property FirstChild() As System.Windows.Forms.HtmlElement
            Get
                Dim child As System.Windows.Forms.HtmlElement = element.FirstChild
                Return If(GetType(System.Windows.Forms.HtmlElement).GetField("element", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance).GetValue(child) Is Nothing, Nothing, child)
            End Get
        End Property

        Public Function GetAttribute(ByVal attributeName As String) As String
            Return element.GetAttribute(attributeName)
        End Function

        Public ReadOnly Property DomElement() As Object
            Get
                Return New DomObject With {.element = element}
            End Get
        End Property

        Private Class DomObject
            Public element As System.Windows.Forms.HtmlElement

            Public WriteOnly Property value() As String
                Set(ByVal text As String)
                    element.SetAttribute("value", text)
                End Set
            End Property
        End Class
    End Class
End Namespace
