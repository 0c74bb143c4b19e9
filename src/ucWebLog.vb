''' <summary>
''' Holds a WebBrowser filling the control to show the web log.
''' </summary>
Friend Class ucWebLog

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

End Class
