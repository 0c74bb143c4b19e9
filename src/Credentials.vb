' Keeps credentials for each environment. A tree lists the environment folders from the database
' under one root node. A grid shows the selected environment's property names, which come from the
' credentials table, with their values, which come from an XML file. On load the tree is built and
' the XML file is created or filled in, so that each environment and each stored name has an
' element under /Credentials/project/environment. Before the selection changes, and when the form
' closes, the user is offered a save for the environment being left; the grid is then reloaded for
' the new node.
Imports System.ComponentModel
Imports System.Data
Imports System.IO
Imports System.Xml
Imports SpiralLibrary
Public Class Credentials

    ' This Form will help capture credentials from customer. new credentials will bu adedd to DB

    Dim HasValueChanged = False
    Dim sCurrentEnv = ""
    ''' <summary>
    ''' Shared database object, used by the tree, by saving and by validation; PopulateGridview
    ''' creates its own instead.
    ''' </summary>
    Dim objUTAFDB = New SpiralLibrary.SpiralDatabase
    Dim sPreviousNode = ""

    ''' <summary>
    ''' Every method that reads or writes the XML file loads and saves this same path.
    ''' </summary>
    Dim sCredentialFile = "F:\Resources\SpiralCredentials.xml"
    ''' <summary>
    ''' Last selected node, kept so that its highlight can be cleared when another environment is
    ''' chosen.
    ''' </summary>
    Dim nodeCurrent As TreeNode

    ''' <summary>
    ''' CellEnter fires on focus rather than on edit, so clicking into the grid alone is enough to
    ''' trigger the save prompt.
    ''' </summary>
    Private Sub dgvCredentials_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCredentials.CellEnter
        HasValueChanged = True
    End Sub

    ''' <summary>
    ''' Each environment node uses the folder name as both key and text, and that text is later
    ''' passed to getEnvironmentID. The root's text "Credentials" is the parent test used by
    ''' SaveTable and AfterSelect to recognise environment nodes.
    ''' </summary>
    Public Function RefreshCredentials()
        tvwCredentials.Nodes.Clear()
        Dim nodeCredentials As TreeNode = tvwCredentials.Nodes.Add("Credentials", "Credentials")
        Dim sEnvList As List(Of String) = objUTAFDB.getFoldersList("Environment")
        nodeCredentials.Nodes.Clear()
        For Each sEnvName As Object In sEnvList
            Dim eNode As TreeNode = nodeCredentials.Nodes.Add(sEnvName, sEnvName)


        Next
        tvwCredentials.ExpandAll()
    End Function

    ''' <summary>
    ''' BeforeSelect runs while SelectedNode is still the node being left, so the prompt and save
    ''' apply to the environment whose rows are on screen.
    ''' </summary>
    Private Sub tvwCredentials_BeforeSelect(sender As Object, e As TreeViewCancelEventArgs) Handles tvwCredentials.BeforeSelect
        SaveTable()
    End Sub

    ''' <summary>
    ''' Reloads the grid for the new node before clearing the flag, so that the rows added by the
    ''' load are not taken for user edits.
    ''' </summary>
    Private Sub tvwCredentials_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles tvwCredentials.AfterSelect
        sCurrentEnv = tvwCredentials.SelectedNode.Text


        PopulateGridview(tvwCredentials.SelectedNode.Text)
        HasValueChanged = False

        tvwCredentials.SelectedNode = e.Node
        Try
            ' Only environment nodes are highlighted. The root has no parent, and the exception
            ' this raises is ignored here, as are other errors in this block.
            If tvwCredentials.SelectedNode.Parent.Text = "Credentials" Then
                nodeCurrent.BackColor = Color.White
                tvwCredentials.SelectedNode.BackColor = Color.AliceBlue
            End If
        Catch ex As Exception

        End Try
        nodeCurrent = e.Node
    End Sub

    ''' <summary>
    ''' Saves only when an environment node (a child of the root) is selected, a change is flagged
    ''' and the user answers Yes. A failure after the delete takes it back and is shown; with the
    ''' root selected nothing is saved or shown.
    ''' </summary>
    Public Function SaveTable()

        Dim datatable1 = New DataTable("Sheet1")
        datatable1.Columns.Add(New DataColumn("PropName"))
        datatable1.Columns.Add(New DataColumn("PropValue"))

        Try


            If tvwCredentials.SelectedNode.Parent.Text = "Credentials" Then
                Dim sEnv As String = tvwCredentials.SelectedNode.Text

                Dim nodeSelectedNode = tvwCredentials.SelectedNode
                If (HasValueChanged.Equals(True)) Then
                    Dim result As DialogResult = MessageBox.Show("Confirm update?", "Do  you want to save chnages?", MessageBoxButtons.YesNo)
                    If result.Equals(DialogResult.Yes) Then

                        Dim sEnvironmentID = objUTAFDB.getEnvironmentID(sEnv)

                        '________________________________________________________________________________________________________________________________________
                        'This part of code is to save the users crdential to XML file
                        '________________________________________________________________________________________________________________________________________
                        Dim objXMLDoc As New XmlDocument
                        objXMLDoc.Load(sCredentialFile)

                        ' All of the environment's database rows are deleted and then reinserted
                        ' from the grid in one transaction, so the grid order becomes the stored
                        ' list. Rows removed from the grid leave their XML element in the file.
                        objUTAFDB.BeginTransaction()
                        Dim sSQLQuery = "DELETE FROM credentials where ENVID=" & sEnvironmentID.ToString
                        objUTAFDB.ExecuteSQLQuery(sSQLQuery)


                        ' The loop stops one row short of Rows.Count, so the grid's last row is
                        ' not read; when the grid allows adding rows, that row is the blank entry
                        ' row.
                        For i As Integer = 0 To dgvCredentials.Rows.Count - 2
                            Dim newRowData = datatable1.NewRow()

                            ' EditedFormattedValue includes text still being typed in the current
                            ' cell, so an edit that has not been committed is saved as well.
                            Dim sPropName = dgvCredentials.Rows(i).Cells(0).EditedFormattedValue().ToString()
                            Dim sPropValue = dgvCredentials.Rows(i).Cells(1).EditedFormattedValue().ToString()

                            newRowData(0) = sPropName


                            ' Only the name goes to the database, with each quote doubled for the
                            ' SQL literal (O'Brien becomes O''Brien); the value is stored only in
                            ' the XML file.
                            sSQLQuery = "INSERT INTO credentials (ENVID,PropName) VALUES(" + sEnvironmentID.ToString() + ",'" + Replace(CStr(newRowData(0)), "'", "''") + "')"

                            ' Empty names are not written to the database or the file.
                            If String.IsNullOrEmpty(sPropName) Then Continue For
                            objUTAFDB.ExecuteSQLQuery(sSQLQuery)

                            ' The property name is used as the element name. For project P,
                            ' environment QA and name User, the path is /Credentials/P/QA/User. A
                            ' name that is not a valid XML name makes CreateElement or this lookup
                            ' throw, and that takes the whole save back.
                            Dim nodePropName As XmlNode = objXMLDoc.SelectSingleNode("/Credentials/" & SpiralLibrary.GlobalVariables.ProjectName & "/" & sEnv & "/" & sPropName)


                            If nodePropName Is Nothing Then
                                ' If the environment element is missing, this returns Nothing and
                                ' AppendChild throws, which rolls the transaction back.
                                ' validateXMLDocument adds the environment elements on load.
                                nodePropName = objXMLDoc.SelectSingleNode("/Credentials/" & SpiralLibrary.GlobalVariables.ProjectName & "/" & sEnv)
                                Dim eleNode As XmlElement = objXMLDoc.CreateElement(sPropName)
                                eleNode.InnerText = sPropValue
                                nodePropName.AppendChild(eleNode)
                            Else
                                nodePropName.InnerText = sPropValue
                            End If
                        Next
                        ' The file is written once, after all rows; an earlier exception takes
                        ' the database changes back and leaves the file as it was.
                        objXMLDoc.Save(sCredentialFile)
                        ' The commit comes after the file save, so a failed save also reaches the
                        ' rollback.
                        objUTAFDB.CommitTransaction()


                        '________________________________________________________________________________________________________________________________________
                        'End of Code 
                        '________________________________________________________________________________________________________________________________________

                    End If
                End If
            End If

        Catch ex As Exception
            ' The error text is shown only when RollbackTransaction returns True.
            If objUTAFDB.RollbackTransaction() Then MessageBox.Show(ex.Message)
        End Try


    End Function

    Private Sub Credentials_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The tree is built before the file is checked. Both use the same "Environment" folder
        ' list, so every node's environment has an element by the time it can be selected.
        RefreshCredentials()
        validateXMLDocument()
    End Sub

    Private Sub dgvCredentials_MouseClick(sender As Object, e As MouseEventArgs) Handles dgvCredentials.MouseClick
        Try
            ' A right click shows the grid's context menu at the cursor; any error here is
            ' swallowed.
            If e.Button = MouseButtons.Right And dgvCredentials.SelectedRows IsNot Nothing Then
                cmsEnvironmentDgv.Show(MousePosition)
            End If
        Catch ex As Exception
        End Try
    End Sub


    Public Sub PopulateGridview(sEnvironmentName As String)

        ' Uses a separate database object from the form-level one used for saving.
        Dim objDBEnvConfig = New SpiralLibrary.SpiralDatabase


        Try


            Dim iEnvironmentID = objDBEnvConfig.getEnvironmentID(sEnvironmentName)

            Dim sSQLQuery = "SELECT * FROM credentials where ENVID=" & iEnvironmentID.ToString()
            Dim dsEnvPropBindMethods = objDBEnvConfig.Import(sSQLQuery)
            ' The grid is cleared before the loop, so grid row i lines up with result row i.
            dgvCredentials.Rows.Clear()

            Dim objXMLDoc As New XmlDocument
            objXMLDoc.Load(sCredentialFile)

            For i As Integer = 0 To dsEnvPropBindMethods.Tables(0).Rows.Count - 1
                dgvCredentials.Rows.Add()

                ' Column index 2 of the credentials row holds the property name, matching the
                ' PropName column that SaveTable inserts.
                Dim sPropertyName = dsEnvPropBindMethods.Tables(0).Rows(i)(2).ToString
                Dim nodePropName
                Try
                    nodePropName = objXMLDoc.SelectSingleNode("/Credentials/" & SpiralLibrary.GlobalVariables.ProjectName & "/" & sEnvironmentName & "/" & sPropertyName)

                Catch ex As Exception

                End Try
                dgvCredentials.Rows(i).Cells(0).Value = dsEnvPropBindMethods.Tables(0).Rows(i)(2).ToString

                ' A stored name with no XML element shows an empty value. The element is created
                ' only in this in-memory copy, which is not saved here; it reaches the file only
                ' if SaveTable later writes that row.
                If nodePropName Is Nothing Then

                    nodePropName = objXMLDoc.SelectSingleNode("/Credentials/" + SpiralLibrary.GlobalVariables.ProjectName + "/" + sEnvironmentName)
                    Dim eleNode As XmlElement = objXMLDoc.CreateElement(dsEnvPropBindMethods.Tables(0).Rows(i)(2).ToString)
                    eleNode.InnerText = ""
                    nodePropName.AppendChild(eleNode)
                    dgvCredentials.Rows(i).Cells(1).Value = ""

                Else
                    dgvCredentials.Rows(i).Cells(1).Value = nodePropName.InnerText

                End If

            Next

        Catch ex As Exception
            ' Errors from lookup, load or element creation stop the loop, leave the grid partly
            ' filled and are shown to the user.
            MessageBox.Show(ex.Message.ToString)

        End Try

    End Sub
    ''' <summary>
    ''' This branch has no handler of its own, so its errors propagate to Credentials_Load; only the
    ''' create-new-file branch reports errors itself.
    ''' </summary>
    Public Function validateXMLDocument()

        '#A Folder must be added to Dictonary name Credentials
        ' PropName and Proper Binding methods should be added to the credential.xml file
        'If Credential file does not have an enviroment set, then this value must be grabbed from Envirommentconifg. 
        If IO.File.Exists(sCredentialFile) Then

            Dim lstEnvChngfromDB As List(Of String) = objUTAFDB.getFoldersList("Environment")

            Dim objXMLDoc As New XmlDocument
            objXMLDoc.Load(sCredentialFile)



            ' A missing project element means the file has nothing yet for this project. The whole
            ' subtree is built from the database, with empty elements for the stored names.
            Dim nodeProjectDetails = objXMLDoc.SelectSingleNode("/Credentials/" & SpiralLibrary.GlobalVariables.ProjectName)

            If nodeProjectDetails Is Nothing Then
                nodeProjectDetails = objXMLDoc.SelectSingleNode("/Credentials")

                Dim eleProjectDetails As XmlElement = objXMLDoc.CreateElement(SpiralLibrary.GlobalVariables.ProjectName)
                nodeProjectDetails.AppendChild(eleProjectDetails)


                For Each sEnvName In lstEnvChngfromDB
                    Dim elePropDetails As XmlElement = objXMLDoc.CreateElement(sEnvName)
                    eleProjectDetails.AppendChild(elePropDetails)

                    ''____________________________________________________________________________________________________________________________________________
                    ''Import Variables
                    Dim sEnvironmentID = objUTAFDB.getEnvironmentID(sEnvName)
                    Dim sSQLQuery = "SELECT * FROM credentials where ENVID=" & sEnvironmentID.ToString()
                    Dim dsEnvPropBindMethods = objUTAFDB.Import(sSQLQuery)

                    For i As Integer = 0 To dsEnvPropBindMethods.Tables(0).Rows.Count - 1
                        Dim ele As XmlElement = objXMLDoc.CreateElement(dsEnvPropBindMethods.Tables(0).Rows(i)(2).ToString())

                        elePropDetails.AppendChild(ele)
                    Next

                Next
                objXMLDoc.Save(sCredentialFile)
            Else
                ' The project element exists, so only environments missing from it are added, each
                ' with empty elements for its stored names. Environments already present are left
                ' untouched, even if names have been added to the database since.
                For Each sEnvName In lstEnvChngfromDB

                    Dim nodeEnvDetails = objXMLDoc.SelectSingleNode("/Credentials/" & SpiralLibrary.GlobalVariables.ProjectName + "/" + sEnvName)

                    If nodeEnvDetails Is Nothing Then
                        Dim eleEnvDetails As XmlElement = objXMLDoc.CreateElement(sEnvName)
                        nodeProjectDetails.AppendChild(eleEnvDetails)

                        ''____________________________________________________________________________________________________________________________________________
                        ''Import Variables
                        Dim sEnvironmentID = objUTAFDB.getEnvironmentID(sEnvName)
                        Dim sSQLQuery = "SELECT * FROM credentials where ENVID=" & sEnvironmentID.ToString()
                        Dim dsEnvPropBindMethods = objUTAFDB.Import(sSQLQuery)

                        For i As Integer = 0 To dsEnvPropBindMethods.Tables(0).Rows.Count - 1
                            Dim eleProperty As XmlElement = objXMLDoc.CreateElement(dsEnvPropBindMethods.Tables(0).Rows(i)(2).ToString())
                            eleEnvDetails.AppendChild(eleProperty)



                        Next

                    End If
                Next
                objXMLDoc.Save(sCredentialFile)

            End If

            ' Takes the first element in the whole document named after the project as the node to
            ' check.
            Dim nodeList = objXMLDoc.GetElementsByTagName(SpiralLibrary.GlobalVariables.ProjectName)
            Dim nodeChecked As XmlNode = nodeList.Item(0) ''genral node to be verified. 

            For Each sEnvName As String In lstEnvChngfromDB

                ' A path starting with // searches the whole document, so an element with this
                ' environment's name under another project also counts as found.
                Dim NodeToValidate = "//" & sEnvName
                ' Both earlier branches add every listed environment before saving, so this check
                ' normally finds nothing. Anything appended here is not saved by this method.
                If (nodeChecked.SelectSingleNode(NodeToValidate) Is Nothing) Then
                    Dim nodeEnvName As XmlElement = objXMLDoc.CreateElement(sEnvName)
                    nodeEnvName.InnerText = sEnvName
                    nodeChecked.AppendChild(nodeEnvName)

                    Dim sEnvironmentID = objUTAFDB.getEnvironmentID(sEnvName)
                    Dim sSQLQuery = "SELECT * FROM environmentdetails where ENVID=" & sEnvironmentID.ToString()
                    Dim dsEnvPropBindMethods = objUTAFDB.Import(sSQLQuery)
                    dgvCredentials.Rows.Clear()
                    For i As Integer = 0 To dsEnvPropBindMethods.Tables(0).Rows.Count - 1

                    Next

                End If
            Next

        Else
            Try


                Dim lstEnvChngfromDB As List(Of String) = objUTAFDB.getFoldersList("Environment")

                Dim objXMLDoc As New XmlDocument
                ' A new file starts with a declaration (version 1.0, encoding ISO-8859-1,
                ' standalone yes), then a Credentials root and the project element. Below that are
                ' the environments and empty name elements, built the same way as in the first
                ' branch.
                Dim declaration As XmlDeclaration = objXMLDoc.CreateXmlDeclaration("1.0", "ISO-8859-1", "yes")
                objXMLDoc.AppendChild(declaration)

                Dim nodeCredentials As XmlElement = objXMLDoc.CreateElement("Credentials")
                objXMLDoc.AppendChild(nodeCredentials)

                Dim nodeProjectDetails As XmlElement = objXMLDoc.CreateElement(SpiralLibrary.GlobalVariables.ProjectName)
                nodeCredentials.AppendChild(nodeProjectDetails)


                For Each sEnvName In lstEnvChngfromDB
                    Dim elePropDetails As XmlElement = objXMLDoc.CreateElement(sEnvName)
                    nodeProjectDetails.AppendChild(elePropDetails)

                    ''____________________________________________________________________________________________________________________________________________
                    ''Import Variables
                    Dim sEnvironmentID = objUTAFDB.getEnvironmentID(sEnvName)
                    Dim sSQLQuery = "SELECT * FROM credentials where ENVID=" & sEnvironmentID.ToString()
                    Dim dsEnvPropBindMethods = objUTAFDB.Import(sSQLQuery)

                    For i As Integer = 0 To dsEnvPropBindMethods.Tables(0).Rows.Count - 1
                        Dim ele As XmlElement = objXMLDoc.CreateElement(dsEnvPropBindMethods.Tables(0).Rows(i)(2).ToString())
                        elePropDetails.AppendChild(ele)
                    Next

                Next
                objXMLDoc.Save(sCredentialFile)


            Catch ex As Exception
                ' Errors while building or saving the new file are shown with MsgBox, and the form
                ' goes on loading.
                MsgBox(ex.Message)

            End Try


        End If

    End Function

    ''' <summary>
    ''' Gives the selected environment one last save prompt before the form closes. The close goes
    ''' ahead whatever is answered.
    ''' </summary>
    Private Sub Credentials_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        SaveTable()
    End Sub

End Class
