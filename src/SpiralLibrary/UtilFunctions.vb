Public Class UtilFunctions
    ''' <summary>Creates the folder when it is missing; a path that cannot be made is left alone.</summary>
    Public Shared Sub CreateDirectory(ByVal sPath As String)
        Try
            If Not IO.Directory.Exists(sPath) Then IO.Directory.CreateDirectory(sPath)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Appends a line to the main window's message pane (its RichTextBox rtbMessage).</summary>
    Public Shared Sub ShowMessage(ByVal sMessage As String)
        For Each frmOpen As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms
            For Each rtbMessage As System.Windows.Forms.RichTextBox In frmOpen.Controls.Find("rtbMessage", True)
                rtbMessage.AppendText(Environment.NewLine & " - " & sMessage)
                rtbMessage.ScrollToCaret()
            Next
        Next
    End Sub

    ''' <summary>Ends the process with the given id, such as a helper started during a run.</summary>
    Public Shared Sub CloseApplication(ByVal sProcessID As String)
        Diagnostics.Process.GetProcessById(CInt(sProcessID)).Kill()
    End Sub
End Class
