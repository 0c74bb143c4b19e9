Namespace WPF_XML_Split
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class XMLSplit
        Inherits System.Windows.Forms.Form

        Public Sub New()
            InitializeComponent()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.txtXML = New System.Windows.Forms.TextBox()
            Me.btnLoad = New System.Windows.Forms.Button()
            Me.txtXPath = New System.Windows.Forms.TextBox()
            Me.btnCheck = New System.Windows.Forms.Button()
            Me.lstNodes = New System.Windows.Forms.ListBox()
            Me.lblStatus = New System.Windows.Forms.Label()
            Me.SuspendLayout()
            Me.txtXML.Multiline = True
            Me.txtXML.ScrollBars = System.Windows.Forms.ScrollBars.Both
            Me.txtXML.Location = New System.Drawing.Point(12, 12)
            Me.txtXML.Name = "txtXML"
            Me.txtXML.Size = New System.Drawing.Size(560, 200)
            Me.btnLoad.Location = New System.Drawing.Point(582, 12)
            Me.btnLoad.Name = "btnLoad"
            Me.btnLoad.Size = New System.Drawing.Size(90, 23)
            Me.btnLoad.Text = "Load XML..."
            Me.txtXPath.Location = New System.Drawing.Point(12, 222)
            Me.txtXPath.Name = "txtXPath"
            Me.txtXPath.Size = New System.Drawing.Size(560, 20)
            Me.btnCheck.Location = New System.Drawing.Point(582, 220)
            Me.btnCheck.Name = "btnCheck"
            Me.btnCheck.Size = New System.Drawing.Size(90, 23)
            Me.btnCheck.Text = "Check XPath"
            Me.lstNodes.Location = New System.Drawing.Point(12, 252)
            Me.lstNodes.Name = "lstNodes"
            Me.lstNodes.Size = New System.Drawing.Size(660, 160)
            Me.lblStatus.Location = New System.Drawing.Point(12, 418)
            Me.lblStatus.Name = "lblStatus"
            Me.lblStatus.Size = New System.Drawing.Size(660, 20)
            Me.AcceptButton = Me.btnCheck
            Me.ClientSize = New System.Drawing.Size(684, 446)
            Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtXML, Me.btnLoad, Me.txtXPath, Me.btnCheck, Me.lstNodes, Me.lblStatus})
            Me.Name = "XMLSplit"
            Me.Text = "XPath Checker"
            Me.ResumeLayout(False)
            Me.PerformLayout()
        End Sub

        Friend WithEvents txtXML As System.Windows.Forms.TextBox
        Friend WithEvents btnLoad As System.Windows.Forms.Button
        Friend WithEvents txtXPath As System.Windows.Forms.TextBox
        Friend WithEvents btnCheck As System.Windows.Forms.Button
        Friend WithEvents lstNodes As System.Windows.Forms.ListBox
        Friend WithEvents lblStatus As System.Windows.Forms.Label
    End Class
End Namespace
