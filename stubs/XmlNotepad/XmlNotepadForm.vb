' Stand-in for XML Notepad: a plain window that opens an XML file, shows it as text, checks that it
' is well-formed and saves it.
Imports System.Windows.Forms

Public Class XmlNotepadForm
    Inherits Form

    ''' <summary>
    ''' One text box holds the whole document here, where XML Notepad edits it as a tree of nodes
    ''' beside a text pane.
    ''' </summary>
    Private ReadOnly txtXml As New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill, .Font = New Drawing.Font(Drawing.FontFamily.GenericMonospace, 9)}
    Private ReadOnly mnuMain As New MenuStrip
    Private sFileName As String = ""

    Public Sub New()
        Me.Text = "XML Notepad"
        Me.Size = New Drawing.Size(800, 600)
        Dim mnuFile As New ToolStripMenuItem("&File")
        mnuFile.DropDownItems.Add("&Open...", Nothing, AddressOf OpenFile)
        mnuFile.DropDownItems.Add("&Save", Nothing, AddressOf SaveFile)
        mnuMain.Items.Add(mnuFile)
        Controls.Add(txtXml)
        Controls.Add(mnuMain)
        MainMenuStrip = mnuMain
    End Sub

    Private Sub OpenFile(sender As Object, e As EventArgs)
        Dim ofdXml As New OpenFileDialog With {.Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"}
        If ofdXml.ShowDialog() = DialogResult.OK Then
            sFileName = ofdXml.FileName
            txtXml.Text = IO.File.ReadAllText(sFileName)
            Me.Text = "XML Notepad - " & sFileName
        End If
    End Sub

    Private Sub SaveFile(sender As Object, e As EventArgs)
        Try
            Dim oDocument As New Xml.XmlDocument()
            oDocument.LoadXml(txtXml.Text)
            If sFileName = "" Then
                Dim sfdXml As New SaveFileDialog With {.Filter = "XML files (*.xml)|*.xml"}
                If sfdXml.ShowDialog() <> DialogResult.OK Then Exit Sub
                sFileName = sfdXml.FileName
            End If
            oDocument.Save(sFileName)
            Me.Text = "XML Notepad - " & sFileName
        Catch ex As Xml.XmlException
            MessageBox.Show(ex.Message, "XML Notepad")
        End Try
    End Sub

    <STAThread>
    Public Shared Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New XmlNotepadForm())
    End Sub
End Class
