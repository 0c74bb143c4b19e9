' Connects the main window's tool menus, context-menu commands and project-explorer drag and drop
' to the project database and to the tool dialogs. Component sync reads component folders, their
' components and each component's steps, and writes one Java class per folder; AutoTestStep
' appends Java statements to the shared SAutoTestScript buffer, which CreateAutoTestCaseComponents
' drains after each component. The Object Spy button is enabled only for ObjectMap tabs, and its
' handler turns that tab's grid rows into XML for the property dialog, then rebuilds the grid from
' the dialog's results. Drag and drop moves an item between folders of one category by updating
' its database row first and then moving its tree node.
Imports System.IO
Imports WinObjects
Imports SpiralLibrary.SpiralExcel
Imports System.ComponentModel
Imports SpiralALM
Imports XMLParser.WebObjProp
Imports System.Drawing.Imaging
Imports System.Threading.Thread
Imports XMLParser
Imports System.Xml
Imports System.Drawing
Imports System.Data.Common

Partial Public Class SpiralParent
    Inherits System.Windows.Forms.Form

#Region "Automation Project Sync: components"

    ''' <summary>
    ''' For each component folder of the current project, fills a template with one static Java
    ''' method per component and writes the result as a .java file named after the folder. For
    ''' example, a folder "Login" holding components "Open" and "Submit" becomes Login.java with
    ''' methods Open and Submit, each taking the dicTestData map.
    ''' </summary>
    Public Sub CreateAutoTestCaseComponents()
        ''Create Test Case components automatically in JAVA by giving name of static component (default code)
        Dim sFoldersQuery, sComponentsQuery, sStepsQuery As String
        Dim dsComponentFolders, dsComponents, dsComponentSteps As DataSet

        ' Columns are read by position: column 0 of a folder row is matched against
        ' testscriptcomponents.ComponentID, and column 1 becomes the class name and file name.
        sFoldersQuery = "SELECT * FROM testscriptcomponentPath where (ProjectID=" & GlobalVariables.ProjectID.ToString & ")"
        dsComponentFolders = objUTAF.Import(sFoldersQuery)
        For i As Integer = 0 To dsComponentFolders.Tables(0).Rows.Count - 1
            Dim sJavaClass As String
            ' The template is read again for each folder, because the Replace calls below change
            ' the text and the next folder needs fresh placeholders.
            sJavaClass = File.ReadAllText(Directory.GetCurrentDirectory & "\JavaTestComponent.txt")
            SAutoTestScript = ""
            SAutoTestScriptbefore = ""
            sJavaClass = sJavaClass.Replace("ClassName", dsComponentFolders.Tables(0).Rows(i).Item(1).ToString())
            ' ComponentID is compared as a quoted string, while the step query below compares the
            ' component ID unquoted.
            sComponentsQuery = "SELECT * FROM testscriptcomponents where (ProjectID=" & GlobalVariables.ProjectID.ToString & " And ComponentID= '" & dsComponentFolders.Tables(0).Rows(i).Item(0).ToString & "')"
            dsComponents = objUTAF.Import(sComponentsQuery)
            Dim sFunction As String = ""
            For x As Integer = 0 To dsComponents.Tables(0).Rows.Count - 1
                ' Starts the method header with the component name from column 1; the body comes
                ' from the steps and the closing brace is added after them.
                sFunction = sFunction + "public static void " + dsComponents.Tables(0).Rows(x).Item(1).ToString() + "(Map<String, String> dicTestData)" + vbCrLf + "{" + vbCrLf
                Dim sID = dsComponents.Tables(0).Rows(x).Item(0).ToString()
                sStepsQuery = "Select * FROM componentsteps where (ProjectID=" & GlobalVariables.ProjectID.ToString & " And TestScriptComponentID=" & sID & ")"
                dsComponentSteps = objUTAF.Import(sStepsQuery)
                For j As Integer = 0 To dsComponentSteps.Tables(0).Rows.Count - 1
                    ' Step columns 3 to 6 are passed as page name, element name, operation and
                    ' value; each call adds at most one line to SAutoTestScript.
                    AutoTestStep(dsComponentSteps.Tables(0).Rows(j).Item(3).ToString, dsComponentSteps.Tables(0).Rows(j).Item(4).ToString, dsComponentSteps.Tables(0).Rows(j).Item(5).ToString, dsComponentSteps.Tables(0).Rows(j).Item(6).ToString)
                Next
                ' The buffer is emptied right after use; otherwise the next component's method
                ' would repeat the steps of this one.
                sFunction = sFunction + SAutoTestScript + "}" + vbCrLf
                SAutoTestScript = ""
            Next
            ' Replace substitutes every occurrence of the placeholder; a folder with no components
            ' gets an empty string, so the class has no methods.
            sJavaClass = sJavaClass.Replace("TestComponentSteps", sFunction)
            ' WriteAllText replaces any file already there, and it throws if the project's
            ' functions directory does not exist; nothing here catches that.
            File.WriteAllText("C:/SVN/Functional_Automation/JAVA/Projects/" & GlobalVariables.ProjectName & "/src/project/functions/" & dsComponentFolders.Tables(0).Rows(i).Item(1).ToString & ".java", sJavaClass)
        Next
    End Sub


    ''' <summary>
    ''' Turns one step into a Java statement appended to SAutoTestScript. Object-map elements
    ''' contain "::", which becomes "_" in both the quoted label and the page field: page
    ''' "LoginPage", element "Button::Submit" and operation Click give
    ''' ObjectOp.click("Button_Submit",LoginPage.Button_Submit);. Unknown operations add nothing,
    ''' and any exception is shown in a message box, so generation goes on with the next step.
    ''' </summary>
    Private Function AutoTestStep(ByVal sObjectPageName As String, ByVal sObjectMapElementName As String, ByVal sOperation As String, ByVal sValue As String)
        Try

            Dim sTestStepIcon As String
            Dim sObjectType As String

            sTestStepIcon = ""

            If sObjectMapElementName.Contains("::") = True Then

                ' Split on ':' keeps the text before the first colon, e.g. "Button" from
                ' "Button::Submit".
                sObjectType = sObjectMapElementName.Split(New Char() {":"})(0)
                Select Case sOperation

                    Case "SyncAndVerify"
                        SAutoTestScript = SAutoTestScript + "ObjectOp.isElementPresent(""" + sObjectMapElementName.Replace("::", "_") + """," + sObjectPageName + "." + sObjectMapElementName.Replace("::", "_") + ");" + vbCrLf
                    Case "Click"
                        SAutoTestScript = SAutoTestScript + "ObjectOp.click(""" + sObjectMapElementName.Replace("::", "_") + """," + sObjectPageName + "." + sObjectMapElementName.Replace("::", "_") + ");" + vbCrLf
                    Case "SetText"
                        ' Typed text is not put into the code; the generated call reads it at run
                        ' time from dicTestData under the key held in sValue.
                        SAutoTestScript = SAutoTestScript + "ObjectOp.type(""" + sObjectMapElementName.Replace("::", "_") + """," + sObjectPageName + "." + sObjectMapElementName.Replace("::", "_") + ",dicTestData.get(""" + sValue + """),true);" + vbCrLf
                    Case "Select"
                        SAutoTestScript = SAutoTestScript + "ObjectOp.select(""" + sObjectMapElementName.Replace("::", "_") + """," + sObjectPageName + "." + sObjectMapElementName.Replace("::", "_") + ",dicTestData.get(""" + sValue + """));" + vbCrLf
                    Case "GetCellData"
                        ' This branch is only reached when "::" is present, so splitting on ':'
                        ' gives at least three parts; for "Table::Orders" the parts are "Table",
                        ' "" and "Orders", and index 2 is the column-name argument.
                        SAutoTestScript = SAutoTestScript + "ObjectOp.getTableCellData(""" + sObjectMapElementName.Replace("::", "_") + """," + sObjectPageName + "." + sObjectMapElementName.Replace("::", "_") + ",""" + sObjectMapElementName.Split(New Char() {":"})(2) + """,dicTestData.get(""" + sValue + """));" + vbCrLf
                    Case Else
                        sTestStepIcon = ""
                End Select


            Else

                Select Case sOperation

                    Case "StartWebApplication"
                        ' The value must be "first,second"; both parts become string arguments. A
                        ' value without a comma makes index 1 throw, the Catch shows the message,
                        ' and no line is added.
                        SAutoTestScript = SAutoTestScript + "BrowserOp.openApplication(""" + sValue.Split(New Char() {","})(0) + """,""" + sValue.Split(New Char() {","})(1) + """);" + vbCrLf

                    Case Else
                        sTestStepIcon = ""
                End Select
            End If

            Return sTestStepIcon

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Function

#End Region

#Region "Menu Items"

    ''' <summary>
    ''' The menu item only forwards to the toolbar button, so both routes run the same handler under
    ''' the same enabled rule.
    ''' </summary>
    Private Sub ObjectSpyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ObjectSpyToolStripMenuItem.Click

        If ObjectSpySC.Enabled = True Then
            ObjectSpySC.PerformClick()
        Else
            Exit Sub
        End If

    End Sub

#End Region

#Region "Method : Tab Page changes"

    ''' <summary>
    ''' The button is disabled first and enabled again only for a tab whose text contains
    ''' "ObjectMap". The count check keeps SelectedTab from being read when no tabs are left.
    ''' </summary>
    Private Sub tabMain_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabMain.SelectedIndexChanged
        ObjectSpySC.Enabled = False
        If tabMain.TabPages.Count > 0 Then
            If tabMain.SelectedTab.Text.Contains("ObjectMap") Then
                ObjectSpySC.Enabled = True
            Else
                ObjectSpySC.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the button state from the text of the page just added, not from the selected tab.
    ''' </summary>
    Private Sub tabMain_ControlAdded(sender As Object, e As ControlEventArgs) Handles tabMain.ControlAdded
        If e.Control.Text.Contains("ObjectMap") Then
            ObjectSpySC.Enabled = True
        Else
            ObjectSpySC.Enabled = False
        End If
    End Sub

#End Region

#Region "Code for Object Spy"

    ''' <summary>
    ''' The tab text must contain a backslash; the part after the first one names the object page.
    ''' Page type 1 opens the Windows property dialog, and any other type runs the web flow, which
    ''' passes the grid to the web property dialog and writes back what it returns.
    ''' </summary>
    Private Sub ObjectSpySC_Click(sender As Object, e As EventArgs) Handles ObjectSpySC.Click

        Dim objSpiralDatabase As New SpiralLibrary.SpiralDatabase
        GlobalVariables.ActiveObjectMap = tabMain.SelectedTab.Text

        Dim propertyform As WinPropertyObject
        If objSpiralDatabase.getObjectPageType(GlobalVariables.ActiveObjectMap.Split("\")(1), 3) = 1 Then
            propertyform = New WinObjects.WinPropertyObject()
            propertyform.ShowDialog()
        Else

            Dim objWebObjProp As WebObjProp
            Dim dsXMLTable As New DataSet
            Dim objGrid As New DataGridView
            ' Each row sent to the dialog carries a display name, a locator and that object's
            ' property XML.
            Dim dsXMLList As New DataTable
            dsXMLList.Columns.Add("DisplayName")
            dsXMLList.Columns.Add("RefXpath")
            dsXMLList.Columns.Add("Properties")
            Dim sValueXML As String
            Dim dRow As DataRow
            If tabMain.SelectedTab.Controls.Count > 0 Then
                objGrid = CType(tabMain.SelectedTab.Controls.Item(0), ucObjectMap).dgvObjectMapTable
                ' Stops one row short of the end, leaving out the grid's last row, which is the
                ' blank entry row when the grid lets users add rows.
                For i As Integer = 0 To objGrid.Rows.Count - 2
                    ' Column 3 holds stored property XML. When it is empty, a minimal XML document
                    ' is built from the display name and, for xpath locators only, the xpath in
                    ' column 2.
                    If String.IsNullOrEmpty(Convert.ToString(objGrid.Rows(i).Cells(3).Value)) = True Then
                        Dim dsTable As New DataTable
                        dsTable.Columns.Add("Attribute Name")
                        dsTable.Columns.Add("Attribute Value")
                        Dim dtRow As DataRow = dsTable.NewRow
                        dtRow(0) = "DisplayName"
                        dtRow(1) = Convert.ToString(objGrid.Rows(i).Cells(0).Value)
                        dsTable.Rows.Add(dtRow)
                        ' For locator types other than XPATH this second row is still added, with
                        ' both cells empty.
                        Dim dtRow2 As DataRow = dsTable.NewRow
                        If (Convert.ToString(objGrid.Rows(i).Cells(1).Value).ToUpper = "XPATH") Then
                            dtRow2(0) = "RefXpath"
                            dtRow2(1) = Convert.ToString(objGrid.Rows(i).Cells(2).Value)
                        End If
                        dsTable.Rows.Add(dtRow2)
                        ' WriteXml uses the table name as the element name for each row, so the
                        ' dialog receives XMLPUBLIC elements inside the data set's root.
                        dsTable.TableName = "XMLPUBLIC"
                        Dim dsXml As New DataSet
                        dsXml.Tables.Add(dsTable)
                        Dim stringWriter As New StringWriter()
                        dsXml.WriteXml(stringWriter)
                        sValueXML = stringWriter.ToString()

                        Dim dRow2 As DataRow = dsXMLList.NewRow
                        dRow2(0) = Convert.ToString(objGrid.Rows(i).Cells(0).Value)
                        dRow2(1) = Convert.ToString(objGrid.Rows(i).Cells(2).Value)
                        dRow2(2) = sValueXML
                        dsXMLList.Rows.Add(dRow2)
                    Else
                        dRow = dsXMLList.NewRow
                        sValueXML = Convert.ToString(objGrid.Rows(i).Cells(3).Value)
                        dRow(0) = Convert.ToString(objGrid.Rows(i).Cells(0).Value)
                        dRow(1) = Convert.ToString(objGrid.Rows(i).Cells(2).Value)
                        dRow(2) = sValueXML
                        dsXMLList.Rows.Add(dRow)
                    End If
                Next
            End If
            objWebObjProp = New WebObjProp("", True, dsXMLList, Me)
            objWebObjProp.ShowDialog()

            ' The grid is rebuilt only when the dialog reports ReturnAllProperties; otherwise the
            ' existing rows stay as they are.
            If objWebObjProp.ReturnAllProperties = True Then
                objGrid.Rows.Clear()
                ' c walks ATTRIBUTECHAIN in step with SLIST, so both must list the objects in the
                ' same order, and ATTRIBUTECHAIN needs at least as many rows as SLIST.
                Dim c As Integer = 0

                For Each rowvalue As STEPOBJECT In objWebObjProp.SLIST
                    Dim ivalue As Integer = objGrid.Rows.Add
                    objGrid.Rows(ivalue).Cells(0).Value = rowvalue.DisplayName
                    ' Names starting with "WinImage" are stored as image locators, with the image
                    ' bytes as Base64 in column 2; all others are stored as xpath locators.
                    If rowvalue.DisplayName.StartsWith("WinImage") = False Then

                        objGrid.Rows(ivalue).Cells(1).Value = "xpath"
                        objGrid.Rows(ivalue).Cells(2).Value = rowvalue.RefXpath
                    Else
                        objGrid.Rows(ivalue).Cells(1).Value = "image"
                        Dim sImagesName As String
                        ' Base64 keeps the bytes as grid text; for example, the bytes 1, 2, 3
                        ' become "AQID".
                        sImagesName = Convert.ToBase64String(CType(rowvalue.ObjectImage, Byte()))
                        objGrid.Rows(ivalue).Cells(2).Value = sImagesName

                    End If

                    objGrid.Rows(ivalue).Cells(3).Value = Convert.ToString(objWebObjProp.ATTRIBUTECHAIN.Rows(c)("Value XML"))
                    ' A value that is not a valid image, or not a byte array, leaves the thumbnail
                    ' cell empty instead of stopping the loop. The MemoryStream stays open because
                    ' Image.FromStream needs its stream for as long as the image is used.
                    Try
                        If (Not IsDBNull(rowvalue.ObjectImage)) Then
                            Dim bImage As Byte()
                            bImage = CType(rowvalue.ObjectImage, Byte())
                            Dim memStream As New MemoryStream(bImage)

                            objGrid.Rows(ivalue).Cells(4).Value = Image.FromStream(memStream)
                        End If
                    Catch ex As Exception

                    End Try
                    c = c + 1

                Next
                objGrid.AllowUserToResizeColumns = True
                CType(tabMain.SelectedTab.Controls.Item(0), ucObjectMap).dgvObjectMapTable = objGrid
            End If

        End If

    End Sub

#End Region

#Region "Delete Component Group"

    Private Sub cmsPEDeleteFolder_Click(sender As Object, e As EventArgs) Handles cmsPEDeleteFolder.Click

        DeleteSelectedComponentGroup()
    End Sub
#End Region

#Region "Test Data Export"

    Private Sub ExportTestDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportTestDataToolStripMenuItem.Click
        exportTestData()
    End Sub

#End Region

#Region "Encode Password"

    Private Sub PasswordEncoderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PasswordEncoderToolStripMenuItem.Click
        PasswordEncoder.Show()
    End Sub

#End Region

#Region "About"

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.Show()
    End Sub

#End Region

#Region "Other methods"

    Private Sub CopyColumnHeader_Click(sender As Object, e As EventArgs) Handles CopyColumnHeader.Click
        Dim objTestData As ucTestData
        ' Assumes the selected tab's first control is a ucTestData; on any other tab the CType
        ' throws.
        objTestData = CType(tabMain.TabPages(tabMain.SelectedIndex).Controls(0), ucTestData)

        My.Computer.Clipboard.SetText(objTestData.getCurrentColumnName().ToString())


    End Sub

    Private Sub cmsRun_Click(sender As Object, e As EventArgs) Handles cmsRun.Click
        Try
            ' A node in a folder of "Batch Scripts" runs as a batch; any other selected node runs
            ' as a test script.
            If tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Batch Scripts" Then
                Dim objRunOption As New RunOptionFrm(UserName, Password, "Batch Scripts", tvwProjectExplorer.SelectedNode.Text, Me)
                objRunOption.ShowDialog()
            Else
                Dim objRunOption As New RunOptionFrm(UserName, Password, "Test Scripts", tvwProjectExplorer.SelectedNode.Text, Me)
                objRunOption.ShowDialog()
            End If
        Catch ex As Exception
            ' Shows the stack trace, not the message; for example, a selected node too shallow to
            ' have a grandparent throws here.
            MsgBox(ex.StackTrace.ToString())
        End Try
    End Sub

    Private Sub cmsInsertBreakpoint_Click(sender As Object, e As EventArgs) Handles cmsInsertBreakpoint.Click
        Dim type As System.Type
        type = tabMain.TabPages(tabMain.SelectedIndex).Controls(0).[GetType]
        ' Matches the control by type name, so on tabs that are not step tables nothing happens.
        If type.Name = "ucStepTable" Then
            Dim objStepTable As ucStepTable
            objStepTable = CType(tabMain.TabPages(tabMain.SelectedIndex).Controls(0), ucStepTable)
            objStepTable.InsertBreakPoint()
        End If
    End Sub

    Private Sub cmsRemoveBreakpoint_Click(sender As Object, e As EventArgs) Handles cmsRemoveBreakpoint.Click
        Dim type As System.Type
        type = tabMain.TabPages(tabMain.SelectedIndex).Controls(0).[GetType]
        If type.Name = "ucStepTable" Then
            Dim objStepTable As ucStepTable
            objStepTable = CType(tabMain.TabPages(tabMain.SelectedIndex).Controls(0), ucStepTable)
            objStepTable.RemoveBreakPoint()

        End If
    End Sub

    Private Sub cmsRemoveAllBreakpoints_Click(sender As Object, e As EventArgs) Handles cmsRemoveAllBreakpoints.Click
        ' Clears the PAUSE marker from every step in the project, not only the open table; this
        ' handler does not refresh any open step table.
        Dim squery = "Update componentsteps Set IsCommented='' where (ProjectID=" & GlobalVariables.ProjectID.ToString & " and IsCommented='PAUSE')"
        objUTAF.ExecuteSQLQuery(squery)
    End Sub

    Private Sub StopSc_Click(sender As Object, e As EventArgs) Handles StopSC.Click
        GlobalVariables.TestExecutionStatus = "Stop"
    End Sub

    Private Sub XMLNotepadToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub PauseSC_Click(sender As Object, e As EventArgs) Handles PauseSC.Click
        ' Status changes Run to Pause, Pause to Resume and Resume to Pause, and the icon changes
        ' with it. Any other status, such as "Stop", leaves both unchanged.
        If GlobalVariables.TestExecutionStatus = "Run" Then
            GlobalVariables.TestExecutionStatus = "Pause"
            PauseSC.Image = My.Resources._Resume
        ElseIf GlobalVariables.TestExecutionStatus = "Pause" Then
            GlobalVariables.TestExecutionStatus = "Resume"
            PauseSC.Image = My.Resources.Pause_1
        ElseIf GlobalVariables.TestExecutionStatus = "Resume" Then
            GlobalVariables.TestExecutionStatus = "Pause"
            PauseSC.Image = My.Resources.Resume_New
        End If
    End Sub

    Private Sub XPathCheckerToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub SpiralParent_Leave(sender As Object, e As EventArgs) Handles Me.Leave
    End Sub

    Private Sub XMLNotepadToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles XMLNotepadToolStripMenuItem1.Click
        ' The relative path is resolved against the process's current working directory.
        System.Diagnostics.Process.Start("XMLDiff\\XmlNotepad.exe")
    End Sub

    Private Sub XPathCheckerToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles XPathCheckerToolStripMenuItem1.Click
        Dim xpathchecker As New XMLParser.WPF_XML_Split.XMLSplit
        xpathchecker.ShowDialog()
    End Sub
#End Region

#Region " Drag and Drop "
    Private Sub tvwProjectExplorer_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) Handles tvwProjectExplorer.DragOver
        ' Move is offered for any dragged data; the drop handler decides what is accepted.
        e.Effect = DragDropEffects.Move
    End Sub

    ''' <summary>
    ''' A drop is applied only when the target's parent appears in TestItemTypes and the dragged
    ''' item's category root, its grandparent, is the target's parent, so items move only between
    ''' folders of one category. The row's folder reference is updated first, then the node moves
    ''' under the target with that category's icon.
    ''' </summary>
    Private Sub tvwProjectExplorer_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles tvwProjectExplorer.DragDrop
        Try
            e.Effect = DragDropEffects.Move

            If Not e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
                Exit Sub
            End If

            Dim tree As TreeView = CType(sender, TreeView)
            Dim pt As Point = CType(sender, TreeView).PointToClient(New Point(e.X, e.Y))

            Dim targetNode As TreeNode
            ' Dropping on empty space gives no node here; the exception on the next line ends in
            ' the Catch, which shows it.
            targetNode = tree.GetNodeAt(pt)

            Dim sTargetType As String
            sTargetType = targetNode.Parent.Text

            ' InStr returns a 1-based position, or 0 when the category text is missing, so this is
            ' a substring test. A category root as target has no parent and throws on the line
            ' above, ending in the Catch.
            If InStr(TestItemTypes, sTargetType) > 0 Then

                If tree.SelectedNode.Parent.Parent Is targetNode.Parent Then

                    ' Dropping an item onto its own folder does nothing.
                    If tree.SelectedNode.Parent Is targetNode Then Exit Sub

                    If tree.SelectedNode.Parent.Parent.Text.ToString.Equals("Test Data") Then

                        Dim sourcePath As String = tree.SelectedNode.Text
                        ' Folder and file IDs are looked up by node text and put straight into the
                        ' UPDATE statement.
                        Dim targetPathID As Integer = objUTAF.getTestDataPathID(targetNode.Text)

                        Dim testdataFileID As Integer = objUTAF.getTestDataFileID(sourcePath)

                        Dim sQuery As String
                        sQuery = "UPDATE testdata SET FolderPath=" & targetPathID.ToString() & " where (ProjectID=" & GlobalVariables.ProjectID.ToString() & " And ID=" & testdataFileID & ")"

                        objUTAF.ExecuteSQLQuery(sQuery)

                        ' The node is removed only after the update succeeds; a failed query
                        ' throws into the Catch first, so the tree still matches the database.
                        tree.SelectedNode.Remove()

                        Dim newchildNode As TreeNode
                        ' The new node has only the text; the old node's other properties and
                        ' children are not copied.
                        newchildNode = targetNode.Nodes.Add(sourcePath)
                        newchildNode.ImageIndex = 8
                        newchildNode.SelectedImageIndex = 8


                    ElseIf tree.SelectedNode.Parent.Parent.Text.ToString.Equals("Object Map") Then

                        Dim sourcePath As String = tree.SelectedNode.Text
                        Dim targetPathID As Integer = objUTAF.getObjectPathID(targetNode.Text)
                        ' Uses the same page-type argument, 3, as the Object Spy lookup.
                        Dim objectpageID As Integer = objUTAF.getObjectPageID(sourcePath, 3)

                        Dim sQuery As String
                        sQuery = "UPDATE objectpages SET FolderPath=" & targetPathID.ToString() & " where (ProjectID=" & GlobalVariables.ProjectID.ToString() & " And ID=" & objectpageID & ")"

                        objUTAF.ExecuteSQLQuery(sQuery)

                        tree.SelectedNode.Remove()

                        Dim newchildNode As TreeNode
                        newchildNode = targetNode.Nodes.Add(sourcePath)
                        newchildNode.ImageIndex = 5
                        newchildNode.SelectedImageIndex = 5


                    ElseIf tree.SelectedNode.Parent.Parent.Text.ToString.Equals("Test Script Components") Then

                        Dim sourcePath As String = tree.SelectedNode.Text
                        ' The component ID is looked up within its source folder, and the change
                        ' goes into ComponentID, the column that component sync matches against
                        ' each folder's ID.
                        Dim sourceTestComponentPathID As Integer = objUTAF.getTestScriptComponentPathID(tree.SelectedNode.Parent.Text)
                        Dim testcomponentID As Integer = objUTAF.getTestScriptComponentID(sourcePath, sourceTestComponentPathID)
                        Dim targettestcomponentPathID As Integer = objUTAF.getTestScriptComponentPathID(targetNode.Text)


                        Dim sQuery As String
                        sQuery = "UPDATE testscriptcomponents SET ComponentID=" & targettestcomponentPathID.ToString() & " where (ProjectID=" & GlobalVariables.ProjectID.ToString() & " And Id=" & testcomponentID & ")"
                        objUTAF.ExecuteSQLQuery(sQuery)
                        tree.SelectedNode.Remove()

                        Dim newchildNode As TreeNode
                        newchildNode = targetNode.Nodes.Add(sourcePath)
                        newchildNode.ImageIndex = 6
                        newchildNode.SelectedImageIndex = 6


                    ElseIf tree.SelectedNode.Parent.Parent.Text.ToString.Equals("Test Scripts") Then

                        Dim sourcePath As String = tree.SelectedNode.Text
                        Dim targetPathID As Integer = objUTAF.getTestScriptPathID(targetNode.Text)
                        Dim scriptID As Integer = objUTAF.getTestScriptID(sourcePath)

                        Dim sQuery As String
                        sQuery = "UPDATE testscripts SET FolderPath=" & targetPathID.ToString() & " where (ProjectID=" & GlobalVariables.ProjectID.ToString() & " And Id=" & scriptID & ")"

                        objUTAF.ExecuteSQLQuery(sQuery)

                        tree.SelectedNode.Remove()

                        Dim newchildNode As TreeNode
                        newchildNode = targetNode.Nodes.Add(sourcePath)
                        newchildNode.ImageIndex = 10
                        newchildNode.SelectedImageIndex = 10

                    ElseIf tree.SelectedNode.Parent.Parent.Text.ToString.Equals("Batch Scripts") Then

                        Dim sourcePath As String = tree.SelectedNode.Text
                        Dim targetPathID As Integer = objUTAF.getBatchScriptPathID(targetNode.Text)
                        Dim batchscriptID As Integer = objUTAF.getBatchScriptID(sourcePath)

                        Dim sQuery As String
                        sQuery = "UPDATE batchscripts SET FolderPath=" & targetPathID.ToString() & " where (ProjectID=" & GlobalVariables.ProjectID.ToString() & " And ID=" & batchscriptID & ")"

                        objUTAF.ExecuteSQLQuery(sQuery)

                        tree.SelectedNode.Remove()

                        Dim newchildNode As TreeNode
                        newchildNode = targetNode.Nodes.Add(sourcePath)
                        newchildNode.ImageIndex = 12
                        newchildNode.SelectedImageIndex = 12
                    End If
                Else
                    ' Reached when the dragged item and the target belong to different category
                    ' roots; nothing is changed.
                    MsgBox(tree.SelectedNode.Parent.Parent.Text + " File cannot move into" + targetNode.Parent.Text)
                End If
            End If

        Catch ex As Exception
            GlobalFunctions.DisplayMessage(ex.Message, MessageType.ErrorMessage)
        End Try
    End Sub

#End Region

#Region "Environment, Credentials, ALM Sync and imports"

    ''' <summary>
    ''' Focuses an open ProjectProperties form if one exists; otherwise shows EnvironmentDetails
    ''' modally.
    ''' </summary>
    Private Sub EnvironmentToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnvironmentToolStripMenuItem.Click
        Dim isfound As Boolean = False
        For Each frm As Form In Application.OpenForms
            If TypeOf frm Is ProjectProperties Then
                isfound = True
                frm.Focus()
                Exit For
            End If
        Next
        If isfound = False Then
            Dim objProperties As New EnvironmentDetails()
            objProperties.ShowDialog()
        End If
    End Sub

    Private Sub UpdateToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Same check as above; when no ProjectProperties form is open, shows Credentials modally.
    ''' </summary>
    Private Sub CredentialsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CredentialsToolStripMenuItem.Click
        Dim isfound As Boolean = False

        For Each frm As Form In Application.OpenForms
            If TypeOf frm Is ProjectProperties Then
                isfound = True
                frm.Focus()
                Exit For
            End If
        Next
        If isfound = False Then
            Dim objProperties As New Credentials()
            objProperties.ShowDialog()
        End If
    End Sub

    Private Sub cmsALMSync_Click(sender As Object, e As EventArgs) Handles cmsALMSync.Click
        Try
            ' A node whose grandparent is "Test Scripts" uploads that script; a node whose parent
            ' is "Test Scripts" uploads that whole folder.
            If tvwProjectExplorer.SelectedNode.Parent.Parent.Text = "Test Scripts" Then
                Dim objALMUpload As New ALMUpload(tvwProjectExplorer.SelectedNode.Text, "TestScripts", Me)
                objALMUpload.ShowDialog()
            ElseIf tvwProjectExplorer.SelectedNode.Parent.Text = "Test Scripts" Then
                Dim objALMUpload As New ALMUpload(tvwProjectExplorer.SelectedNode.Text, "TestScriptsFolder", Me)
                objALMUpload.ShowDialog()
            End If
        Catch ex As Exception
            MsgBox(ex.StackTrace.ToString())
        End Try
    End Sub

    Private Sub ImportSeleniumIDEToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportSeleniumIDEToolStripMenuItem.Click
        Dim fileDialog As FileDialog
        fileDialog = New OpenFileDialog()

        'Set Dialog box Properties
        fileDialog.Title = "Spiral - Import IDE File"
        fileDialog.InitialDirectory = "c:\"
        fileDialog.Filter = "Seleniu IDE files (*.side)|*.side"
        fileDialog.FilterIndex = 2
        fileDialog.RestoreDirectory = False

        If fileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' The chosen file path is passed on unchanged; the import itself happens in that
            ' library call.
            SpiralLibrary.XMLOperations.importSeleniumIDEFile(fileDialog.FileName)
        End If
    End Sub

    Private Sub EditObjectName_Click(sender As Object, e As EventArgs) Handles EditObjectName.Click
        Dim sObjectName = tvwProjectExplorer.SelectedNode.Text

        ' The dialog receives the selected node's text and sObjectRename.
        Dim objrenameObject As New dlgRenameObject(sObjectName, sObjectRename)
        objrenameObject.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reads rows from the chosen spreadsheet and inserts one test script for each. Columns are
    ''' read by position: 0 name, 1 ALM path, 2 folder path, 3 description, 4 status, 5 type, 6
    ''' source. Each row is inserted separately, so an error part way through stops the loop and
    ''' keeps the rows already inserted.
    ''' </summary>
    Private Sub ImportTestScriptsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportTestScriptsToolStripMenuItem.Click
        Try
            Dim fileDialog As FileDialog
            fileDialog = New OpenFileDialog()

            'Set Dialog box Properties
            fileDialog.Title = "Spiral - Import Test Scripts"
            fileDialog.InitialDirectory = GlobalVariables.InstallationPath
            fileDialog.Filter = "Spiral files (*.xls)|*.xls|xls files (*.xls)|*.xls"
            fileDialog.FilterIndex = 2
            fileDialog.RestoreDirectory = False

            If fileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then


                Dim objSpiralExcel = New SpiralLibrary.SpiralExcel

                Dim ds As DataSet = objSpiralExcel.Import(fileDialog.FileName)
                Dim strInsertScript As String

                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1

                    Dim strFolderPath = ds.Tables(0).Rows(i).Item(2).ToString

                    Dim iPathID = objUTAF.getTestScriptPathID(strFolderPath)
                    ' An ID of 0 means no folder with that path exists; the folder is inserted and
                    ' its new ID read back before the script row refers to it.
                    If iPathID.Equals(0) Then
                        Dim strInsertPath As String
                        ' Single quotes are doubled for SQL string literals, e.g. Don't becomes
                        ' Don''t.
                        strInsertPath = "INSERT INTO testscriptpath (Path,ProjectID) VALUES ('" & strFolderPath.Replace("'", "''") & "'," & GlobalVariables.ProjectID.ToString & ")"
                        objUTAF.ExecuteSQLQuery(strInsertPath)
                        iPathID = objUTAF.getTestScriptPathID(strFolderPath)
                    End If

                    ' The folder ID is written as a quoted value, unlike the project ID next to
                    ' it.
                    strInsertScript = "INSERT INTO testscripts (TestScriptName,ProjectID,ALMPath,FolderPath,Description,TestStatus,TestType,TestSource) VALUES " & "('" & ds.Tables(0).Rows(i).Item(0).ToString.Replace("'", "''") &
                    "'," & GlobalVariables.ProjectID.ToString & ",'" & ds.Tables(0).Rows(i).Item(1).ToString.Replace("'", "''") & "','" & iPathID & "','" & ds.Tables(0).Rows(i).Item(3).ToString.Replace("'", "''") & "','" & ds.Tables(0).Rows(i).Item(4).ToString.Replace("'", "''") & "','" & ds.Tables(0).Rows(i).Item(5).ToString.Replace("'", "''") & "','" & ds.Tables(0).Rows(i).Item(6).ToString.Replace("'", "''") & "')"
                    objUTAF.ExecuteSQLQuery(strInsertScript)

                Next

            End If
        Catch ex As Exception
            GlobalFunctions.DisplayMessage(ex.Message, MessageType.ErrorMessage)
        End Try
    End Sub
#End Region

End Class
