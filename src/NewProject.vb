' A dialog that creates a new project from a name, a database server and credentials, then hands
' the result to the parent window. The Create handler closes any open project and checks the name
' and required fields. It then resolves the testing tool, connects to the database and registers
' the project. It records the name, directory, tool and project ID in GlobalVariables before
' refreshing the parent's explorer tree. The Leave and TextChanged handlers call
' EnableCreateButton, which keeps the Create button disabled while any required field is empty.
Imports SpiralLibrary

Public Class NewProject
    Sub New()
        InitializeComponent()

        ' Set the form to start at the center of the screen
        Me.SetBounds((Screen.GetWorkingArea(Me).Width - Me.Width) / 2, (Screen.GetWorkingArea(Me).Height / 2) - (0.75 * Me.Height), Me.Width, Me.Height)
    End Sub

    Private Sub btnProjectLocation_Click(sender As Object, e As EventArgs)
        Dim ofdOpenProject As New FolderBrowserDialog
        ofdOpenProject.Description = "Please select Project Location"
        ofdOpenProject.RootFolder = Environment.SpecialFolder.Desktop
        ofdOpenProject.SelectedPath = My.Computer.FileSystem.SpecialDirectories.Desktop
        If ofdOpenProject.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtDatabaseServer.Text = ofdOpenProject.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' The parent's close-project handler runs first, and creation only goes ahead if no tab pages
    ''' remain afterwards; otherwise the click does nothing.
    ''' </summary>
    Private Sub btnCreateProject_Click(sender As Object, e As EventArgs) Handles btnCreateProject.Click
        Try
            SpiralParent.CloseProjectToolStripMenuItem_Click(sender, e)
            If SpiralParent.tabMain.TabPages.Count = 0 Then
                ' The pattern accepts letters, digits, underscore and hyphen, so "My Proj" fails
                ' on the space. Because * also matches an empty string, emptiness is checked
                ' separately below.
                Dim regex As String = "^[A-Za-z0-9_-]*$"
                Dim rgProject As New System.Text.RegularExpressions.Regex(regex)
                Dim isValidProjectName As Boolean = False
                If txtProjectName.Text = "" Then
                    isValidProjectName = False
                Else
                    isValidProjectName = rgProject.IsMatch(txtProjectName.Text)
                End If
                If isValidProjectName = False Then
                    MessageBox.Show("Invalid project name. Only alphabets, numbers are allowed.")
                    Exit Sub
                End If

                ' Unlike EnableCreateButton, these checks trim the fields, so a whitespace-only
                ' entry can enable the button but still ends here with "All parameters not
                ' filled".
                If Not String.IsNullOrEmpty(txtDatabaseServer.Text.Trim()) And Not String.IsNullOrEmpty(txtProjectName.Text.Trim()) And Not String.IsNullOrEmpty(txtPassword.Text.Trim()) Then
                    GlobalFunctions.DisplayMessage("Setting Project Name", MessageType.None)
                    GlobalVariables.ProjectName = txtProjectName.Text
                    GlobalVariables.ProjectDirectory = "C:\\Temp" + "\\" + GlobalVariables.ProjectName

                    GlobalFunctions.DisplayMessage("Creating Project Directory", MessageType.None)

                    ' The full-name lookup keeps the last matching key. If nothing matches,
                    ' TestingToolId keeps whatever value it already had, and the next loop maps
                    ' that ID to the short tool name.
                    For Each kvp As KeyValuePair(Of Integer, String) In GlobalVariables.AutomationToolsFullName
                        If String.Equals(txtPassword.Text, kvp.Value) Then
                            GlobalVariables.TestingToolId = kvp.Key
                        End If
                    Next

                    For Each kvp As KeyValuePair(Of Integer, String) In GlobalVariables.AutomationTools
                        If kvp.Key = GlobalVariables.TestingToolId Then
                            GlobalVariables.TestingTool = kvp.Value
                        End If
                    Next

                    Dim objDatabase As New SpiralLibrary.SpiralDatabase
                    ' The database name is fixed as "SpiralTest"; only the server and credentials
                    ' come from the form.
                    Dim bConnected As Boolean = objDatabase.ConnectDB(txtDatabaseServer.Text.Trim, "SpiralTest", txtUserName.Text.Trim, txtPassword.Text.Trim)

                    If bConnected = True Then
                        objDatabase.AddProject(txtProjectName.Text)
                        ' The ID is read back by name right after insertion, so it depends on the
                        ' project name identifying a single row.
                        GlobalVariables.ProjectID = objDatabase.getProjectID(txtProjectName.Text)
                        Me.Close()
                        GlobalFunctions.RefreshProject()
                        SpiralParent.EnableProjectSpecificSettings()
                        ' Both expansions assume the refreshed tree has a root node with at least
                        ' one child. An index error here is caught below, which clears the tree
                        ' and disables the project settings.
                        SpiralParent.tvwProjectExplorer.Nodes(0).Expand()
                        SpiralParent.tvwProjectExplorer.Nodes(0).Nodes(0).Expand()
                    Else
                        MessageBox.Show("Please enter valid details.")
                    End If
                Else
                    MessageBox.Show("All parameters not filled")
                End If
            End If
        Catch ex As Exception
            Dim ProjectName As String = txtProjectName.Text
            Dim ProjectFileName As String = ""
            If IO.Directory.Exists(ProjectFileName) Then
                IO.Directory.Delete(ProjectFileName, True)
            End If
            ' On any exception the parent is returned to a no-project state, the error message is
            ' shown and the dialog is closed.
            SpiralParent.tvwProjectExplorer.Nodes.Clear()
            SpiralParent.DisableProjectSpecificSettings()
            GlobalFunctions.DisplayMessage(ex.Message, MessageType.ErrorMessage)
            Me.Close()
        End Try
    End Sub

    Sub CreateNewObjectRepository(ByVal strFileName As String, ByVal strTool As String)
        ' The wait cursor is shown for the duration of the call and is set back to the default
        ' cursor before it returns.
        Cursor.Current = Cursors.WaitCursor

        If strTool = "SELENIUM" Then
        End If

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub btnObjectMap_Click(sender As Object, e As EventArgs)
        Dim ofdOpenProject As New OpenFileDialog
        ofdOpenProject.Title = "Keyword Driven Framework - New Project"
        ofdOpenProject.InitialDirectory = GlobalVariables.InstallationPath
        ofdOpenProject.Filter = "XML(*.xml)|*.xml"
        ofdOpenProject.FilterIndex = 2
        ofdOpenProject.RestoreDirectory = True
        If ofdOpenProject.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The chosen XML file path is stored in txtUserName, which SelectTestingTool later
            ' reads to work out the tool.
            txtUserName.Text = ofdOpenProject.FileName
        End If
    End Sub

    ''' <summary>
    ''' Copies a folder tree depth-first, creating each destination folder as needed. Within each
    ''' folder, files are copied, overwriting existing ones, before the method recurses into
    ''' subfolders.
    ''' </summary>
    Private Sub CopyDir(ByVal strSource As String, ByVal strDestination As String)
        If Not IO.Directory.Exists(strDestination) Then
            IO.Directory.CreateDirectory(strDestination)
        End If

        Dim diSource As New IO.DirectoryInfo(strSource)
        Dim diDestination As New IO.DirectoryInfo(strDestination)
        Dim arrFiles() As IO.FileInfo = diSource.GetFiles
        For Each fiNext As IO.FileInfo In arrFiles
            fiNext.CopyTo(strDestination + "\\" + fiNext.Name, True)
        Next

        For Each diSourceSubDir As IO.DirectoryInfo In diSource.GetDirectories
            CopyDir(strSource + "\\" + diSourceSubDir.Name, strDestination + "\\" + diSourceSubDir.Name)
        Next
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub NewProject_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub

    Private Sub txtProjectName_Leave(sender As Object, e As EventArgs) Handles txtProjectName.Leave
        EnableCreateButton()
    End Sub

    Private Sub EnableCreateButton()
        ' Or evaluates all three tests. A single empty field disables Create, and no trimming is
        ' done here.
        If String.IsNullOrEmpty(txtProjectName.Text) Or String.IsNullOrEmpty(txtDatabaseServer.Text) Or String.IsNullOrEmpty(txtPassword.Text) Then
            btnCreateProject.Enabled = False
        Else
            btnCreateProject.Enabled = True
        End If
    End Sub

    Private Sub txtDatabaseServer_Leave(sender As Object, e As EventArgs) Handles txtDatabaseServer.Leave
        EnableCreateButton()
    End Sub

    Private Sub btnProjectLocation_Leave(sender As Object, e As EventArgs)
        EnableCreateButton()
    End Sub

    Private Sub btnObjectMap_Leave(sender As Object, e As EventArgs)
        EnableCreateButton()
    End Sub

    Private Sub SelectTestingTool(sender As Object, e As EventArgs)
        If Not txtUserName.Text = String.Empty Then
            Dim strToolName As String = String.Empty
            ' The tool name is derived from the selected file. An empty result clears both fields,
            ' so the Create button stays disabled until a valid object map is chosen.
            strToolName = GlobalFunctions.AutoSelectTestTool(txtUserName.Text)
            If strToolName = String.Empty Then
                txtPassword.Text = String.Empty
                txtUserName.Text = String.Empty
                MessageBox.Show("Select a Valid Object Map.")
            Else
                txtPassword.Text = strToolName
            End If
        End If
    End Sub

    Private Sub txtPassword_TextChanged(sender As Object, e As EventArgs) Handles txtPassword.TextChanged
        ' Re-evaluated on every text change, so the button state follows the field as it is typed
        ' or set from code.
        EnableCreateButton()
    End Sub

    Private Sub lblPassword_Click(sender As Object, e As EventArgs) Handles lblPassword.Click

    End Sub

    Private Sub lblUserName_Click(sender As Object, e As EventArgs) Handles lblUserName.Click

    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs)

    End Sub
End Class
