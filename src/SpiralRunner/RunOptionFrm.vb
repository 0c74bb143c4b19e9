Imports System.Globalization
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Support.UI

''' <summary>
''' The runner: the user picks a test script or batch script and an environment, and Run executes
''' it in the browser. Each run is a test set with rows in testresults, batchresults,
''' testscriptresults and testscriptcomponentresults, and a log workbook with one row per step.
''' </summary>
Public Class RunOptionFrm
    ''' <summary>
    ''' The owning main form. When it is Nothing, Run executes directly inside the click handler and
    ''' the Stop and Pause buttons are never touched.
    ''' </summary>
    Private ReadOnly frmOwner As Form
    Private ReadOnly objUTAF As New SpiralDatabase
    ''' <summary>
    ''' One browser is shared by every script and component of a run. The first StartWebApplication
    ''' step creates it, FindElement refuses to work while it is Nothing, and Run's Finally block
    ''' quits it.
    ''' </summary>
    Private oDriver As IWebDriver
    ''' <summary>
    ''' ID of the testresults row for the current run. Run sets it before RunBatch, and RunBatch and
    ''' RunScript use it to tie their result rows to the run.
    ''' </summary>
    Private iTestSetID As Integer
    ''' <summary>
    ''' Rebuilt on every Run. RunComponent appends one row per executed step, with its values in the
    ''' same order as the columns Run creates.
    ''' </summary>
    Private dtLog As DataTable
    ''' <summary>
    ''' Set only by WaitWhilePaused when the status becomes "Stop". RunBatch, RunScript and
    ''' RunComponent each check it to end early, and Run clears it at the start.
    ''' </summary>
    Private bStopped As Boolean

    Public Sub New(ByVal strUserName As String, ByVal strPassword As String, ByVal strItemType As String, ByVal strItemName As String, ByVal frmParent As Form)
        InitializeComponent()
        frmOwner = frmParent
        cmbItemType.Items.AddRange(New Object() {"Test Scripts", "Batch Scripts"})
        ' Setting SelectedItem raises SelectedIndexChanged, which fills the name list before Text
        ' is set to the requested item. An empty item type falls back to Test Scripts.
        cmbItemType.SelectedItem = If(strItemType = "", "Test Scripts", strItemType)
        cmbItemName.Text = strItemName
        For Each sEnvironment As String In objUTAF.getFoldersList("Environment")
            cmbEnvironment.Items.Add(sEnvironment)
        Next
    End Sub

    Private Sub cmbItemType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbItemType.SelectedIndexChanged
        cmbItemName.Items.Clear()
        If cmbItemType.Text = "Batch Scripts" Then
            ' Batch names are limited to the current project and listed in ID order.
            For Each drBatch As DataRow In objUTAF.Import("SELECT BatchScriptName FROM batchscripts WHERE ProjectID=@p0 ORDER BY ID", GlobalVariables.ProjectID).Tables(0).Rows
                cmbItemName.Items.Add(drBatch(0).ToString)
            Next
        Else
            cmbItemName.Items.AddRange(objUTAF.getTestScriptList().ToArray())
        End If
    End Sub

    ''' <summary>The run starts once the dialog has closed, so the main window's Stop and Pause work.</summary>
    Private Sub btnRun_Click(sender As Object, e As EventArgs) Handles btnRun.Click
        ' Only the item name is required. An empty environment just means Run loads no environment
        ' values.
        If cmbItemName.Text = "" Then
            MessageBox.Show("Select what to run.")
            Exit Sub
        End If
        ' The selections are copied into locals before Close, so the queued Run depends only on
        ' these strings and not on the closed form's controls.
        Dim sType As String = cmbItemType.Text, sName As String = cmbItemName.Text, sEnvironment As String = cmbEnvironment.Text
        Me.Close()
        If frmOwner Is Nothing Then
            Run(sType, sName, sEnvironment)
        Else
            ' BeginInvoke posts Run to the owner's message queue. It therefore starts on the UI
            ' thread after this handler returns and the dialog is gone, and it keeps the main
            ' window responsive only through WaitWhilePaused's DoEvents calls.
            frmOwner.BeginInvoke(New MethodInvoker(Sub() Run(sType, sName, sEnvironment)))
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub ShowRunButtons(ByVal bVisible As Boolean)
        If frmOwner Is Nothing Then Exit Sub
        ' The owner is reached late-bound through Object, so any owner passed in must expose
        ' StopSC and PauseSC, or this throws at run time.
        Dim oOwner As Object = frmOwner
        oOwner.StopSC.Visible = bVisible
        oOwner.PauseSC.Visible = bVisible
    End Sub

    Private Function LastID(ByVal sTable As String) As Integer
        ' Called right after each insert to get the new row's ID: the highest ID among the
        ' project's rows in that table. Only fixed table names are passed in.
        Return CInt(objUTAF.Import("SELECT MAX(ID) FROM " & sTable & " WHERE ProjectID=@p0", GlobalVariables.ProjectID).Tables(0).Rows(0)(0))
    End Function

    ''' <summary>Runs a test script or a batch script with the environment's values as runtime variables.</summary>
    Friend Sub Run(ByVal sItemType As String, ByVal sItemName As String, ByVal sEnvironment As String)
        ' Resetting the status and the flag means a "Stop" or "Pause" left over from an earlier
        ' run does not end or hold this one.
        GlobalVariables.TestExecutionStatus = "Run"
        bStopped = False
        ShowRunButtons(True)
        ' A run of "Login" started at 14:30:05 gets the test set name "Login_143005", which is
        ' also the log file name.
        Dim sTestSetName As String = sItemName & "_" & DateTime.Now.ToString("HHmmss")
        Try
            If sEnvironment <> "" Then
                ' Environment properties are loaded as runtime variables before any step runs, so
                ' ResolveValue's last fallback can find them.
                For Each drValue As DataRow In objUTAF.Import("SELECT PropName, PropValue FROM environmentdetails WHERE ENVID=@p0", objUTAF.getEnvironmentID(sEnvironment)).Tables(0).Rows
                    GlobalVariables.GlobalTestDataAddUpdate(drValue(0).ToString, drValue(1).ToString)
                Next
            End If
            ' The invariant culture keeps the English month name in RunDate whatever the machine's
            ' culture is.
            objUTAF.ExecuteSQLQuery("INSERT INTO testresults (TestSetName, RunDate, ProjectID) VALUES (@p0,@p1,@p2)", sTestSetName, DateTime.Now.ToString("dd/MMMM/yyyy", CultureInfo.InvariantCulture), GlobalVariables.ProjectID)
            iTestSetID = LastID("testresults")
            dtLog = New DataTable("Sheet1")
            For Each sColumn As String In {"Batch Script", "Test Script", "Component", "Step", "Action", "Actual Result", "Result", "Execution Time"}
                dtLog.Columns.Add(sColumn)
            Next
            UtilFunctions.ShowMessage("Running " & sItemName)
            If sItemType = "Batch Scripts" Then
                Dim lstScripts As New List(Of String)
                ' Only steps marked RunStatus "True" and not commented out are run. The script
                ' name comes from the third column, and the rows are taken in the order the query
                ' returns them.
                For Each drStep As DataRow In objUTAF.Import("SELECT * FROM batchscriptsteps WHERE ScriptID=@p0 AND ProjectID=@p1", objUTAF.getBatchScriptID(sItemName), GlobalVariables.ProjectID).Tables(0).Rows
                    If drStep("RunStatus").ToString = "True" AndAlso drStep("IsCommented").ToString <> "YES" Then lstScripts.Add(drStep(2).ToString)
                Next
                RunBatch(sItemName, lstScripts)
            Else
                ' A single test script runs as a one-script batch named after itself, so every run
                ' has exactly one batchresults row.
                RunBatch(sItemName, New List(Of String) From {sItemName})
            End If
            Dim dsLog As New DataSet
            dsLog.Tables.Add(dtLog)
            Dim oExcel As New SpiralExcel
            ' The log is written as Logs\<month name>\<day>\<test set>.xls, even after a Stop. For
            ' example, a run on the 7th goes into folder 7 under the month's name.
            oExcel.Export(dsLog, GlobalVariables.ProjectDirectory & "\Logs\" & MonthName(DateTime.Now.Month) & "\" & DateTime.Now.Day & "\" & sTestSetName & ".xls")
            UtilFunctions.ShowMessage("Run " & sTestSetName & If(bStopped, " stopped", " finished"))
        Catch ex As Exception
            UtilFunctions.ShowMessage("Run failed: " & ex.Message)
        Finally
            ' This runs on success, failure or stop. It closes the browser and clears the status
            ' so the next run starts with a fresh browser.
            If oDriver IsNot Nothing Then oDriver.Quit()
            oDriver = Nothing
            GlobalVariables.TestExecutionStatus = ""
            ShowRunButtons(False)
        End Try
    End Sub

    Private Sub RunBatch(ByVal sBatchName As String, ByVal lstScripts As List(Of String))
        Dim dtStart As DateTime = DateTime.Now
        ' The row is inserted with an empty result first, so its ID can link the script rows. It
        ' is updated once all scripts are done.
        objUTAF.ExecuteSQLQuery("INSERT INTO batchresults (TestSetID, BatchName, Description, Result, Duration, ProjectID) VALUES (@p0,@p1,'','','',@p2)", iTestSetID, sBatchName, GlobalVariables.ProjectID)
        Dim iBatchID As Integer = LastID("batchresults")
        Dim bPass As Boolean = True
        For Each sScript As String In lstScripts
            If bStopped Then Exit For
            ' A failing script marks the batch FAIL but does not stop the later scripts. A Stop
            ' always appears inside RunComponent as a failure, so the interrupted script, and the
            ' batch with it, end as FAIL.
            If Not RunScript(sScript, iBatchID, sBatchName) Then bPass = False
        Next
        ' CInt rounds the duration to whole seconds using banker's rounding, so 2.5 becomes 2 and
        ' 3.5 becomes 4.
        objUTAF.ExecuteSQLQuery("UPDATE batchresults SET Result=@p0, Duration=@p1 WHERE ID=@p2", If(bPass, "PASS", "FAIL"), CInt((DateTime.Now - dtStart).TotalSeconds), iBatchID)
    End Sub

    Private Function RunScript(ByVal sScript As String, ByVal iBatchID As Integer, ByVal sBatchName As String) As Boolean
        Dim dtStart As DateTime = DateTime.Now
        Dim iScriptID As Integer = objUTAF.getTestScriptID(sScript)
        Dim dtScript As DataTable = objUTAF.Import("SELECT Description FROM testscripts WHERE ID=@p0", iScriptID).Tables(0)
        objUTAF.ExecuteSQLQuery("INSERT INTO testscriptresults (TestSetID, BatchID, TestScriptName, Description, Result, ExecutionTime, ProjectID) VALUES (@p0,@p1,@p2,@p3,'','',@p4)", iTestSetID, iBatchID, sScript, If(dtScript.Rows.Count = 0, "", dtScript.Rows(0)(0).ToString), GlobalVariables.ProjectID)
        Dim iResultID As Integer = LastID("testscriptresults")
        ' A script with no testscripts row starts out failed, so its result row is written as FAIL
        ' and none of its steps run.
        Dim bPass As Boolean = dtScript.Rows.Count > 0
        UtilFunctions.ShowMessage("Test script " & sScript & If(bPass, "", " not found"))
        For Each drStep As DataRow In objUTAF.Import("SELECT * FROM scriptsteps WHERE ScriptID=@p0 AND ProjectID=@p1 ORDER BY ID", iScriptID, GlobalVariables.ProjectID).Tables(0).Rows
            ' Each component's result replaces bPass and the loop ends at the first failure. The
            ' script therefore passes only if every uncommented step passes, and a script with no
            ' steps passes.
            If bStopped OrElse Not bPass Then Exit For
            If drStep("IsCommented").ToString = "YES" Then Continue For
            Dim dictParameters As New Dictionary(Of String, String)
            For Each sPair As String In drStep("UserParameters").ToString.Split(","c)
                ' Splitting on the first colon keeps later colons in the value: "user: admin,
                ' key:a:b" gives user→"admin" and key→"a:b". Pairs without a colon are dropped,
                ' and a repeated key keeps its last value.
                If sPair.Contains(":") Then dictParameters(sPair.Split(":"c)(0).Trim) = sPair.Substring(sPair.IndexOf(":") + 1).Trim
            Next
            ' The "Aruguments" column supplies the name of the test data table that ResolveValue
            ' searches.
            bPass = RunComponent(drStep("ComponentGroupName").ToString, drStep("StepName").ToString, drStep("Aruguments").ToString, dictParameters, sScript, iResultID, sBatchName)
        Next
        objUTAF.ExecuteSQLQuery("UPDATE testscriptresults SET Result=@p0, ExecutionTime=@p1 WHERE ID=@p2", If(bPass, "PASS", "FAIL"), CInt((DateTime.Now - dtStart).TotalSeconds), iResultID)
        Return bPass
    End Function

    Private Function RunComponent(ByVal sGroup As String, ByVal sComponent As String, ByVal sTestDataTable As String, ByVal dictParameters As Dictionary(Of String, String), ByVal sScript As String, ByVal iResultID As Integer, ByVal sBatchName As String) As Boolean
        ' The component is looked up by name within its group's path ID, and its steps run in SrNo
        ' order.
        Dim iComponentID As Integer = objUTAF.getTestScriptComponentID(sComponent, objUTAF.getTestScriptComponentPathID(sGroup))
        For Each drStep As DataRow In objUTAF.Import("SELECT * FROM componentsteps WHERE TestScriptComponentID=@p0 AND ProjectID=@p1 ORDER BY SrNo", iComponentID, GlobalVariables.ProjectID).Tables(0).Rows
            If drStep("IsCommented").ToString = "YES" Then Continue For
            ' A PAUSE-marked step sets the status to Pause, so WaitWhilePaused holds until the
            ' main window changes it. The step itself still runs afterwards.
            If drStep("IsCommented").ToString = "PAUSE" Then GlobalVariables.TestExecutionStatus = "Pause"
            WaitWhilePaused()
            If bStopped Then Return False
            Dim dtStart As DateTime = DateTime.Now
            Dim sStep As String = drStep("Steps").ToString
            ' When no step text is stored, the label is built from the action and object, so
            ' "Click" on "btnLogin" becomes "Click btnLogin".
            If sStep = "" Then sStep = drStep("Action").ToString & " " & drStep("ObjectName").ToString
            Dim sActual As String, sResult As String = "PASS"
            Try
                sActual = RunStep(drStep("BrowserPage").ToString, drStep("ObjectName").ToString, drStep("Action").ToString,
                                  ResolveValue(drStep("TestData").ToString, sTestDataTable, sScript, dictParameters))
                ' Saves the step's actual result as a runtime variable, so later steps can read it
                ' with "PV#" plus that name.
                If drStep("ReUsableOutputData").ToString <> "" Then GlobalVariables.GlobalTestDataAddUpdate(drStep("ReUsableOutputData").ToString, sActual)
            Catch ex As Exception
                sActual = ex.Message
                sResult = "FAIL"
            End Try
            Dim sTime As String = CInt((DateTime.Now - dtStart).TotalSeconds).ToString
            objUTAF.ExecuteSQLQuery("INSERT INTO testscriptcomponentresults (TestScriptID, ComponentName, ProjectID, Step, ActualResult, Result, ExecutionDateTime, StepExecutionTime) VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7)",
                                    iResultID, sComponent, GlobalVariables.ProjectID, sStep, sActual, sResult, dtStart.ToString("dd/MM/yyyy HH:mm:ss"), sTime)
            dtLog.Rows.Add(sBatchName, sScript, sComponent, sStep, drStep("Action").ToString, sActual, sResult, sTime)
            UtilFunctions.ShowMessage(sComponent & ": " & sStep & " - " & sResult)
            If sResult = "FAIL" Then Return False
        Next
        Return True
    End Function

    ''' <summary>Holds before the next step while paused; Stop ends the run here.</summary>
    Private Sub WaitWhilePaused()
        ' Processes pending window messages before every step, so Pause and Stop clicks are seen.
        ' While paused it polls every 100 ms, and a Stop ends the wait because the status is no
        ' longer "Pause".
        Application.DoEvents()
        While GlobalVariables.TestExecutionStatus = "Pause"
            Threading.Thread.Sleep(100)
            Application.DoEvents()
        End While
        If GlobalVariables.TestExecutionStatus = "Stop" Then bStopped = True
    End Sub

    ''' <summary>
    ''' "PV#Name" is column Name of the step's test data table in the running script's row, else the
    ''' user parameter or runtime variable of that name; any other value is taken as it is.
    ''' </summary>
    Private Function ResolveValue(ByVal sTestData As String, ByVal sTable As String, ByVal sScript As String, ByVal dictParameters As Dictionary(Of String, String)) As String
        If Not sTestData.StartsWith("PV#") Then Return sTestData
        Dim sName As String = sTestData.Substring(3)
        ' Alias n is the data row whose first column holds the running script's name, and v is the
        ' value in that same row. A column's value is stored at ColID+1, so a column with ColID 1
        ' is read from value ColID 2. Lookup order is table, then user parameters, then runtime
        ' variables.
        Dim dtValue As DataTable = objUTAF.Import("SELECT v.Value FROM testdatavalues v JOIN testdatavalues n ON n.TableID=v.TableID AND n.ProjectID=v.ProjectID AND n.RowID=v.RowID AND n.ColID=1 " &
            "JOIN testdatacolumns c ON c.TableID=v.TableID AND c.ProjectID=v.ProjectID AND v.ColID=c.ColID+1 WHERE v.TableID=@p0 AND v.ProjectID=@p1 AND n.Value=@p2 AND c.ColumnName=@p3",
            objUTAF.getTestDataFileID(sTable), GlobalVariables.ProjectID, sScript, sName).Tables(0)
        If dtValue.Rows.Count > 0 Then Return dtValue.Rows(0)(0).ToString
        If dictParameters.ContainsKey(sName) Then Return dictParameters(sName)
        If GlobalVariables.objRuntimeTestData.ContainsKey(sName) Then Return GlobalVariables.objRuntimeTestData(sName)
        ' No match anywhere throws, which fails the step.
        Throw New ArgumentException("No test data value for " & sName)
    End Function

    Private Function FindElement(ByVal sPage As String, ByVal sObjectName As String) As IWebElement
        If oDriver Is Nothing Then Throw New InvalidOperationException("No browser is open; start one with StartWebApplication.")
        Dim dtObject As DataTable = objUTAF.Import("SELECT ObjectProperty, ObjectPropertyValue FROM objectsinfo WHERE PageID=@p0 AND ProjectID=@p1 AND ObjectName=@p2",
                                                   objUTAF.getObjectPageID(sPage, 3), GlobalVariables.ProjectID, sObjectName).Tables(0)
        If dtObject.Rows.Count = 0 Then Throw New ArgumentException(sObjectName & " is not in the object map of " & sPage)
        Dim sLocator As String = dtObject.Rows(0)(1).ToString
        ' The property name is matched case-insensitively, and any property not listed is used as
        ' an XPath. With the five-second implicit wait, a missing element throws after waiting,
        ' and the step fails.
        Select Case dtObject.Rows(0)(0).ToString.ToLower
            Case "id" : Return oDriver.FindElement(By.Id(sLocator))
            Case "name" : Return oDriver.FindElement(By.Name(sLocator))
            Case "css" : Return oDriver.FindElement(By.CssSelector(sLocator))
            Case "linktext" : Return oDriver.FindElement(By.LinkText(sLocator))
            Case Else : Return oDriver.FindElement(By.XPath(sLocator))
        End Select
    End Function

    Private Sub StartBrowser()
        Dim oOptions As New ChromeOptions()
        ' The system Chromium and chromedriver are used when installed, otherwise the driver's
        ' defaults. Each browser gets a new temporary profile directory, so runs share no profile
        ' state.
        If IO.File.Exists("/usr/bin/chromium") Then oOptions.BinaryLocation = "/usr/bin/chromium"
        oOptions.AddArguments("--headless", "--no-sandbox", "--disable-gpu", "--disable-dev-shm-usage", "--no-first-run", "--disable-background-networking",
                              "--disable-component-update", "--disable-sync", "--user-data-dir=" & IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N")))
        Dim oService As ChromeDriverService = If(IO.File.Exists("/usr/bin/chromedriver"), ChromeDriverService.CreateDefaultService("/usr/bin", "chromedriver"), ChromeDriverService.CreateDefaultService())
        oService.HideCommandPromptWindow = True
        oDriver = New ChromeDriver(oService, oOptions)
        oDriver.Manage().Timeouts().ImplicitWait = TimeSpan.FromSeconds(5)
    End Sub

    ''' <summary>Performs one action and returns its actual result; a failure throws.</summary>
    Private Function RunStep(ByVal sPage As String, ByVal sObjectName As String, ByVal sAction As String, ByVal sValue As String) As String
        Select Case sAction
            Case "StartWebApplication"
                ' Only the first comma-separated part is the URL. An already open browser is
                ' reused, and the returned URL reflects any redirect.
                Dim sUrl As String = sValue.Split(","c)(0).Trim
                If oDriver Is Nothing Then StartBrowser()
                oDriver.Navigate().GoToUrl(sUrl)
                Return oDriver.Url
            Case "SyncAndVerify"
                ' FindElement throws when the element is absent, so this step fails only then. A
                ' hidden element still passes with "Present".
                Return If(FindElement(sPage, sObjectName).Displayed, "Displayed", "Present")
            Case "Click"
                FindElement(sPage, sObjectName).Click()
                Return "Clicked"
            Case "SetText", "SetPassword"
                Dim oElement As IWebElement = FindElement(sPage, sObjectName)
                ' Clearing first makes the field end up holding exactly sValue.
                oElement.Clear()
                oElement.SendKeys(sValue)
                Return sValue
            Case "SelectItemFromList", "Select"
                Dim oList As New SelectElement(FindElement(sPage, sObjectName))
                ' The option is matched by its visible text, and the text actually selected is
                ' returned.
                oList.SelectByText(sValue)
                Return oList.SelectedOption.Text
            Case "GetTableCellData", "GetCellData"
                Dim aCell() As String = sValue.Split(","c)
                Return FindElement(sPage, sObjectName).FindElement(By.XPath(".//tr[" & aCell(0).Trim & "]/*[" & aCell(1).Trim & "]")).Text
            Case "VerifyXMLValueByXPath"
                Dim sText As String = FindElement(sPage, sObjectName).Text
                ' The comparison is exact and case-sensitive.
                If sText <> sValue Then Throw New Exception("Expected '" & sValue & "' but found '" & sText & "'")
                Return sText
            Case Else
                ' Unknown action names throw, so such steps are recorded as FAIL.
                Throw New NotSupportedException("Unknown action " & sAction)
        End Select
    End Function
End Class
