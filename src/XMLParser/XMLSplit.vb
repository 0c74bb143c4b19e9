Imports System.Xml

Namespace WPF_XML_Split
    ''' <summary>XPath Checker: loads or takes pasted XML and lists the nodes an XPath selects.</summary>
    Public Class XMLSplit
        Private Sub btnLoad_Click(sender As Object, e As EventArgs) Handles btnLoad.Click
            Dim ofdXML As New OpenFileDialog
            ofdXML.Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
            ' The text box is only filled here; parsing waits for Check.
            If ofdXML.ShowDialog() = DialogResult.OK Then txtXML.Text = IO.File.ReadAllText(ofdXML.FileName)
        End Sub

        Private Sub btnCheck_Click(sender As Object, e As EventArgs) Handles btnCheck.Click
            lstNodes.Items.Clear()
            ' Malformed XML from LoadXml or a bad expression from SelectNodes lands in the catch,
            ' so the status shows that message and the list, cleared first, stays empty.
            Try
                Dim oDocument As New XmlDocument()
                oDocument.LoadXml(txtXML.Text)
                Dim oNodes As XmlNodeList = oDocument.SelectNodes(txtXPath.Text)
                For Each oNode As XmlNode In oNodes
                    lstNodes.Items.Add(oNode.OuterXml)
                Next
                ' For example, //item on a document with three item elements lists three outer XML
                ' strings and shows "3 node(s) match."
                lblStatus.Text = oNodes.Count & " node(s) match."
            Catch ex As Exception
                lblStatus.Text = ex.Message
            End Try
        End Sub
    End Class
End Namespace
