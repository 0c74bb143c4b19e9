Imports System.Windows.Forms
Public Class ucExcelLog
    ''' <summary>
    ''' The browser exists only after InitializeComponent runs.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
