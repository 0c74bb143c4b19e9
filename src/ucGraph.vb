' Tallies pass, fail and not-run results from spreadsheet logs under a run folder and shows them
' as label counts and four pie charts. GetResults walks each machine subfolder of the project's
' Logs\<folder> directory. It imports every file in three fixed log subfolders through SpiralExcel
' and counts the Result column separately for each log kind. It then writes the counts to labels
' and derives totals from those labels. Finally it calls PaintPieCharts once per kind and once for
' the totals, and each call draws a bitmap and hands it to the matching picture box.
Imports SpiralLibrary
Public Class ucGraph

    Dim strFileName As String
    Dim strLogName As String
    ''' <summary>
    ''' Holds the name of the machine subfolder currently being scanned; GetResults overwrites it on
    ''' each pass, so after a call it keeps the last folder visited.
    ''' </summary>
    Dim strMachineName As String

    ''' <summary>
    ''' LogName and FileName only store and return what callers set; GetResults reads neither.
    ''' </summary>
    Public Property LogName() As String
        Get
            Return (strLogName)
        End Get
        Set(ByVal value As String)
            strLogName = value
        End Set
    End Property


    Public Property FileName() As String
        Get
            Return (strFileName)
        End Get
        Set(ByVal value As String)
            strFileName = value
        End Set
    End Property


    ''' <summary>
    ''' strFolderName names a folder under the project's Logs directory whose direct subfolders are
    ''' treated as machine names. That folder must exist, since GetDirectories throws otherwise.
    ''' Each imported file must yield at least one table that has a Result column.
    ''' </summary>
    Public Sub GetResults(strFolderName As String)
        ' Counters per log kind: Step comes from Test Script Component Logs, Suite from Test
        ' Script Logs and Cycle from Batch Script Logs, summed across all machine folders.
        Dim intStepPassed As Integer = 0
        Dim intStepFailed As Integer = 0
        Dim intStepNotRun As Integer = 0

        Dim intSuitePassed As Integer = 0
        Dim intSuiteFailed As Integer = 0
        Dim intSuiteNotRun As Integer = 0

        Dim intCyclePassed As Integer = 0
        Dim intCycleFailed As Integer = 0
        Dim intCycleNotRun As Integer = 0

        Dim objSpiralExcel As New SpiralExcel
        Dim objDirInfo As New System.IO.DirectoryInfo(GlobalVariables.ProjectDirectory & "\Logs\" & strFolderName)
        Dim objArray() As System.IO.DirectoryInfo
        Dim dirFile As System.IO.DirectoryInfo
        Dim ufile As System.IO.FileInfo
        Dim ds As DataSet
        Dim dr As DataRow

        objArray = objDirInfo.GetDirectories
        For Each dirFile In objArray
            strMachineName = dirFile.Name

            ' A machine folder without one of the three log subfolders adds nothing for that kind.
            ' Every file in a present subfolder is imported, whatever its extension.
            If System.IO.Directory.Exists(GlobalVariables.ProjectDirectory & "\Logs\" & strFolderName & "\" & strMachineName & "\Batch Script Logs") Then
                Dim objLogFolder As New System.IO.DirectoryInfo(GlobalVariables.ProjectDirectory & "\Logs\" & strFolderName & "\" & strMachineName & "\Batch Script Logs")
                Dim arrFiles As System.IO.FileInfo() = objLogFolder.GetFiles()
                For Each ufile In arrFiles
                    ds = New DataSet
                    ds = objSpiralExcel.Import(ufile.FullName)
                    For Each dr In ds.Tables(0).Rows
                        ' A DBNull or empty Result counts as not run. PASS and FAIL are matched in
                        ' any letter case through ToUpper, and a non-empty value other than these
                        ' two is counted in none of the three.
                        If (String.IsNullOrEmpty(dr.Item("Result").ToString)) Then
                            intCycleNotRun = intCycleNotRun + 1
                        Else
                            If dr.Item("Result").ToString.ToUpper = "PASS" Then
                                intCyclePassed = intCyclePassed + 1
                            ElseIf dr.Item("Result").ToString.ToUpper = "FAIL" Then
                                intCycleFailed = intCycleFailed + 1
                            End If
                        End If
                    Next
                Next
            End If

            If System.IO.Directory.Exists(GlobalVariables.ProjectDirectory & "\Logs\" & strFolderName & "\" & strMachineName & "\Test Script Component Logs") Then
                Dim objLogFolder As New System.IO.DirectoryInfo(GlobalVariables.ProjectDirectory & "\Logs\" & strFolderName & "\" & strMachineName & "\Test Script Component Logs")
                Dim arrFiles As System.IO.FileInfo() = objLogFolder.GetFiles()
                For Each ufile In arrFiles
                    ds = New DataSet
                    ds = objSpiralExcel.Import(ufile.FullName)
                    For Each dr In ds.Tables(0).Rows
                        If (String.IsNullOrEmpty(dr.Item("Result").ToString)) Then
                            intStepNotRun = intStepNotRun + 1
                        Else
                            If dr.Item("Result").ToString.ToUpper = "PASS" Then
                                intStepPassed = intStepPassed + 1
                            ElseIf dr.Item("Result").ToString.ToUpper = "FAIL" Then
                                intStepFailed = intStepFailed + 1
                            End If
                        End If
                    Next
                Next
            End If

            If System.IO.Directory.Exists(GlobalVariables.ProjectDirectory & "\Logs\" & strFolderName & "\" & strMachineName & "\Test Script Logs") Then
                Dim objLogFolder As New System.IO.DirectoryInfo(GlobalVariables.ProjectDirectory & "\Logs\" & strFolderName & "\" & strMachineName & "\Test Script Logs")
                Dim arrFiles As System.IO.FileInfo() = objLogFolder.GetFiles()
                For Each ufile In arrFiles
                    ds = New DataSet
                    ds = objSpiralExcel.Import(ufile.FullName)
                    For Each dr In ds.Tables(0).Rows
                        If (String.IsNullOrEmpty(dr.Item("Result").ToString)) Then
                            intSuiteNotRun = intSuiteNotRun + 1
                        Else
                            If dr.Item("Result").ToString.ToUpper = "PASS" Then
                                intSuitePassed = intSuitePassed + 1
                            ElseIf dr.Item("Result").ToString.ToUpper = "FAIL" Then
                                intSuiteFailed = intSuiteFailed + 1
                            End If
                        End If
                    Next
                Next
            End If
        Next

        ' The labels must be filled before the totals below are computed, because the totals are
        ' parsed back from these label texts.
        lblCyclePassed.Text = intCyclePassed.ToString
        lblCycleFailed.Text = intCycleFailed.ToString
        lblCycleNotRun.Text = intCycleNotRun.ToString

        PaintPieCharts(intCyclePassed, intCycleFailed, intCycleNotRun, "Cycle")

        lblStepPassed.Text = intStepPassed.ToString
        lblStepFailed.Text = intStepFailed.ToString
        lblStepNotRun.Text = intStepNotRun.ToString

        PaintPieCharts(intStepPassed, intStepFailed, intStepNotRun, "Step")

        lblSuitePassed.Text = intSuitePassed.ToString
        lblSuiteFailed.Text = intSuiteFailed.ToString
        lblSuiteNotRun.Text = intSuiteNotRun.ToString

        PaintPieCharts(intSuitePassed, intSuiteFailed, intSuiteNotRun, "Suite")

        Dim intTotalPassed As Integer
        Dim intTotalFailed As Integer
        Dim intTotalNotRun As Integer

        ' Example: step 2/1/0, suite 1/0/1 and cycle 3/0/0 (passed/failed/not run) give totals of
        ' 6 passed, 1 failed and 1 not run.
        intTotalPassed = Integer.Parse(lblStepPassed.Text) + Integer.Parse(lblSuitePassed.Text) + Integer.Parse(lblCyclePassed.Text)
        intTotalFailed = Integer.Parse(lblStepFailed.Text) + Integer.Parse(lblSuiteFailed.Text) + Integer.Parse(lblCycleFailed.Text)
        intTotalNotRun = Integer.Parse(lblStepNotRun.Text) + Integer.Parse(lblSuiteNotRun.Text) + Integer.Parse(lblCycleNotRun.Text)

        lblTotalPassed.Text = intTotalPassed.ToString
        lblTotalFailed.Text = intTotalFailed.ToString
        lblTotalNotRun.Text = intTotalNotRun.ToString

        PaintPieCharts(intTotalPassed, intTotalFailed, intTotalNotRun, "Total")

    End Sub

    Private Sub PaintPieCharts(Passed As Integer, Failed As Integer, NotRun As Integer, strType As String)
        ' The pie is drawn in a 100-pixel square at the top-left corner of this 110-pixel bitmap.
        Dim objImage As New Bitmap(110, 110)
        Dim grGraphics As Graphics
        grGraphics = Graphics.FromImage(objImage)
        grGraphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        ' total number of results; with none, every sweep is 0 and the chart stays empty
        Dim resultsTotal As Single = Passed + Failed + NotRun
        ' Replacing 0 with 1 keeps the divisions below from producing NaN when there are no
        ' results.
        If resultsTotal = 0 Then resultsTotal = 1

        ' sweep angle of each result group
        Dim PassedPercentage As Single = (Passed / resultsTotal) * 360
        ' Example: 3 passed, 1 failed and 0 not run give a total of 4 and sweeps of 270, 90 and 0
        ' degrees.
        Dim FailedPercentage As Single = (Failed / resultsTotal) * 360
        Dim NotRunPercentage As Single = (NotRun / resultsTotal) * 360

        Dim redPen As New Pen(Color.Black, 2)

        Dim g As Graphics
        g = Me.CreateGraphics
        Dim rect As New Rectangle(0, 0, 100, 100)
        Dim redBrush As Brush = New SolidBrush(Color.Red)
        Dim greenBrush As Brush = New SolidBrush(Color.Green)
        Dim yellowBrush As Brush = New SolidBrush(Color.Yellow)
        ' Slices are laid end to end clockwise from the 0-degree axis. Passed starts at 0, failed
        ' starts where passed ends, and not run starts at passed plus failed. With the sweeps in
        ' the example above, failed spans 270 to 360 degrees.
        grGraphics.DrawPie(redPen, rect, 0, PassedPercentage)
        grGraphics.FillPie(greenBrush, rect, 0, PassedPercentage)
        grGraphics.DrawPie(redPen, rect, PassedPercentage, FailedPercentage)
        grGraphics.FillPie(redBrush, rect, PassedPercentage, FailedPercentage)
        grGraphics.DrawPie(redPen, rect, FailedPercentage + PassedPercentage, NotRunPercentage)
        grGraphics.FillPie(yellowBrush, rect, FailedPercentage + PassedPercentage, NotRunPercentage)
        ' The pen, the brushes and both Graphics objects are released here, but objImage is kept
        ' because a picture box below displays it.
        For Each oDrawing As IDisposable In {grGraphics, g, redPen, redBrush, greenBrush, yellowBrush}
            oDrawing.Dispose()
        Next

        ' Only the four strings passed by GetResults select a picture box; any other strType
        ' leaves every picture box unchanged.
        If strType = "Total" Then
            pbTotal.Image = objImage
        ElseIf strType = "Step" Then
            pbStep.Image = objImage
        ElseIf strType = "Suite" Then
            pbSuite.Image = objImage
        ElseIf strType = "Cycle" Then
            pbCycle.Image = objImage
        End If

    End Sub
End Class
