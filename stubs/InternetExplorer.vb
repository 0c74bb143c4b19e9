' Stand-in for the Internet Explorer COM libraries (SHDocVw, mshtml), which exist only on Windows.
' It declares the members the program uses; there is no Internet Explorer here, so ShellWindows
' lists no windows.
Namespace SHDocVw
    Public Class ShellWindows
        Implements IEnumerable

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return New List(Of InternetExplorer)().GetEnumerator()
        End Function
    End Class

    Public Class InternetExplorer
        Public ReadOnly Property Application As Object
            Get
                Return Me
            End Get
        End Property
        Public ReadOnly Property Name As String = "Internet Explorer"
        Public ReadOnly Property LocationURL As String = ""
        Public Sub Quit()
        End Sub
    End Class

    Public Interface WebBrowser_V1
    End Interface
End Namespace

Namespace mshtml
    Public Interface IHTMLElement
    End Interface

    Public Interface IHTMLDOMNode
        ReadOnly Property nodeName As String
        ReadOnly Property nextSibling As IHTMLDOMNode
    End Interface
End Namespace
