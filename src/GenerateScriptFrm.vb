''' <summary>
''' Collects a table selection, Windows credentials and QC connection details, then has a batch file
''' built and run through a one-time scheduled task. The Generate button checks the first tab's
''' inputs and then the second tab's, switching to whichever tab is incomplete, before
''' GenerateScript runs and the form closes. GenerateScript computes tomorrow's date in the current
''' culture's short date pattern and keeps it in taskCreationDate. It then asks
''' SpiralLibrary.GenerateScript for the batch file path, and creates, runs and deletes a task under
''' the entered Windows user. Choosing a table type fills the table name list from the files in the
''' matching project folder.
''' </summary>
Public Class GenerateScriptFrm
    Private taskCreationDate As String = String.Empty
    ''' <summary>
    ''' Loads the GenerateScriptFrm form.
    ''' </summary>
    Private Sub GenerateScriptFrm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Prefills the Windows account that the scheduled task is created and run under; the
        ' password must still be typed.
        txtUsername.Text = Environment.UserName
    End Sub

    Private Sub btnGenerateScript_Click(sender As Object, e As EventArgs) Handles btnGenerateScript.Click
    ' The first tab holds the table and Windows credential inputs, so a gap here sends the user
    ' back to tab 0.
    If cmbTableType.SelectedIndex < 0 Or cmbTableName.SelectedIndex < 0 Or txtPassword.Text = String.Empty Then
                ScriptTabControl.SelectedIndex = 0
                MessageBox.Show("Please provide all the inputs")
                GlobalFunctions.DisplayMessage("All the inputs are mandatory. Please provide all the inputs.", MessageType.ErrorMessage)
                Exit Sub
            End If
            If txtQCUrl.Text = String.Empty Or txtQCFolderPath.Text = String.Empty Or txtQCUsername.Text = String.Empty Or txtQCPassword.Text = String.Empty Or txtDomain.Text = String.Empty Or txtProject.Text = String.Empty Then
                ScriptTabControl.SelectedIndex = 1
                MessageBox.Show("Please provide all the inputs")
                GlobalFunctions.DisplayMessage("All the inputs are mandatory. Please provide all the inputs.", MessageType.ErrorMessage)
                Exit Sub
            End If
            GenerateScript()
        ' GenerateScript catches its own exceptions, so the form closes whether or not the script
        ' was produced.
        Me.Close()
    End Sub
    ''' <summary>
    ''' Creates a batch file and calls methods to create and delete a task in Task Scheduler which executes the batch file.
    ''' </summary>
    Private Sub GenerateScript()
        Try
            GlobalFunctions.DisplayMessage("Generating Script", MessageType.None)
            Dim tempFolderPath As String = SpiralLibrary.GlobalVariables.ProjectDirectory & "\\" & "Temp"
            If Not IO.Directory.Exists(tempFolderPath) Then
                IO.Directory.CreateDirectory(tempFolderPath)
            End If
            Dim objGenerateScript As New SpiralLibrary.GenerateScript
            Dim task As New SpiralLibrary.Task
            Dim taskName As String
            Dim scriptPath As String
            Dim tcFoldername As String = String.Empty
            Dim CurrentDateFormat As String = System.Globalization.DateTimeFormatInfo.CurrentInfo.ShortDatePattern
            CurrentDateFormat = "{0:" + CurrentDateFormat + "}"
            Dim CurrentDateSeparator As String = System.Globalization.DateTimeFormatInfo.CurrentInfo.DateSeparator

            ' With a pattern of "M/d/yyyy" the format string becomes "{0:M/d/yyyy}", and
            ' tomorrow's date is rendered in that pattern before ConvertDateFormat receives the
            ' same pattern and separator.
            taskCreationDate = String.Format(CurrentDateFormat, DateTime.Now.AddDays(1).Date)
            taskCreationDate = GlobalFunctions.ConvertDateFormat(taskCreationDate, CurrentDateFormat, CurrentDateSeparator)
            scriptPath = objGenerateScript.CreateBatchFileToRun(SpiralLibrary.GlobalVariables.TestingTool, cmbTableType.SelectedItem.ToString(), cmbTableName.SelectedItem.ToString(),
              txtQCUrl.Text, txtQCFolderPath.Text, txtQCUsername.Text, txtQCPassword.Text, txtDomain.Text, txtProject.Text)
            ' Replacing slashes, colons and spaces in the current timestamp gives each run its own
            ' task name without those characters.
            taskName = "UTAFScriptGeneration_" & DateTime.Now.ToString.Replace("/", "-").Replace(":", "-").Replace(" ", "_")
            Try
                ' The trigger is set once, for tomorrow at the current time, but RunTask below
                ' starts the task straight away.
                task.CreateTask("", txtUsername.Text, txtPassword.Text, taskCreationDate, String.Format("{0:HH:mm:ss}", DateTime.Now), scriptPath,
                                 "once", taskName)

                task.RunTask("", txtUsername.Text, txtPassword.Text, taskName)
                Me.TopMost = False
            Catch ex As Exception
                GlobalFunctions.DisplayMessage(ex.Message, MessageType.ErrorMessage)
            Finally
                ' Runs even when CreateTask or RunTask threw, so the task is removed in every
                ' case.
                task.DeleteTask("", txtUsername.Text, txtPassword.Text, taskName)
            End Try

        Catch ex As Exception
            ' Reached for failures outside the inner Try, such as creating the Temp folder or the
            ' batch file, or if DeleteTask throws.
            GlobalFunctions.DisplayMessage("Script could not be generated successfully.", MessageType.ErrorMessage)
        End Try
    End Sub

    ''' <summary>
    ''' Close the form if Cancel button is clicked.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Populates the Table Name combo box based on the Table Type selected.
    ''' </summary>
    Private Sub cmbTableType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTableType.SelectedIndexChanged
        cmbTableName.Items.Clear()
        Dim tableName As String
        Dim info = New IO.DirectoryInfo(SpiralLibrary.GlobalVariables.ProjectDirectory & "\" & cmbTableType.SelectedItem.ToString())
        ' Starting at -1 leaves count as the highest index, which VB takes as the array's upper
        ' bound: 3 files give count 2 and a three-element array, and an empty folder gives a
        ' zero-length one.
        Dim count As Integer = -1
        Dim fileinfo As Object
        For Each fileinfo In info.GetFiles
            count = count + 1

        Next

        Dim TableFiles(count) As String
        Dim i As Integer = 0
        For Each fileinfo In info.GetFiles
            tableName = fileinfo.Name
            ' "Orders.xls" is listed as "Orders".
            tableName = tableName.Replace(".xls", "")
            TableFiles(i) = tableName
            i = i + 1
        Next
        cmbTableName.Items.AddRange(TableFiles)
    End Sub
End Class
