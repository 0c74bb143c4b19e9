' Imports test script definitions from a user-chosen .xls workbook into the testscripts table of
' the current project. Each row of the first imported table is read by column position. Its folder
' path is resolved to an ID through objUTAF, and a testscriptpath row is created first when none
' exists. Any exception ends the loop and is reported, keeping rows already inserted.
Option Explicit On
Imports SpiralLibrary
Imports SpiralRunner
Imports System.IO
Imports System.Data.SqlClient
Imports Excel = Microsoft.Office.Interop.Excel
Imports mshtml
Imports System.ComponentModel
Imports System.Data.OleDb


Partial Public Class SpiralParent
    Inherits System.Windows.Forms.Form

    Private Sub ImportTestScriptStepsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportTestScriptStepsToolStripMenuItem.Click

        Try

            Dim openFiledialog1 As FileDialog
            openFiledialog1 = New OpenFileDialog
            openFiledialog1.Title = "Spiral - Import Test Scripts"
            openFiledialog1.InitialDirectory = GlobalVariables.InstallationPath
            openFiledialog1.Filter = "Spiral files (*.xls)|*.xls|xls files (*.xls)|*.xls"
            ' FilterIndex is 1-based, so 2 selects the second entry; both entries match *.xls.
            openFiledialog1.FilterIndex = 2
            openFiledialog1.RestoreDirectory = False
            If openFiledialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim xls As SpiralExcel
                xls = New SpiralExcel
                Dim s_xls As DataSet = xls.Import(openFiledialog1.FileName)
                ' Only Tables(0) is read; an empty sheet inserts nothing.
                For i As Integer = 0 To s_xls.Tables(0).Rows.Count - 1
                    Dim testScriptFolderPath As String = s_xls.Tables(0).Rows(i).Item(2).ToString

                    Dim pathID = objUTAF.getTestScriptPathID(testScriptFolderPath)


                    ' An ID of 0 is treated as no stored path, so the path is inserted and then
                    ' looked up again so the script insert uses the new ID.
                    If pathID.Equals(0) Then
                        ' Quotes are doubled for the SQL literal, so a folder named Q'1 is written
                        ' as 'Q''1'.
                        Dim insertTestscriptPath = "INSERT INTO testscriptpath " & _
                        "(Path,ProjectID) " & _
                        "VALUES " & _
                        "('" & testScriptFolderPath.Replace("'", "''") & "'," & GlobalVariables.ProjectID.ToString() & ")"

                        objUTAF.ExecuteSQLQuery(insertTestscriptPath)
                        pathID = objUTAF.getTestScriptPathID(testScriptFolderPath)
                    End If

                    ' Columns 0, 1, 3, 4, 5 and 6 map to name, ALM path, description, status, type
                    ' and source, while FolderPath receives the resolved ID rather than the text
                    ' in column 2.
                    Dim insertTestScript = "INSERT INTO testscripts " & _
                            "(TestScriptName,ProjectID,ALMPath,FolderPath,Description,TestStatus,TestType,TestSource) " & _
                            "VALUES " & _
                            "('" & s_xls.Tables(0).Rows(i).Item(0).ToString().Replace("'", "''") & "'," & GlobalVariables.ProjectID.ToString() & ",'" & s_xls.Tables(0).Rows(i).Item(1).ToString.Replace("'", "''") & "'," & _
                            "'" & pathID & "','" & s_xls.Tables(0).Rows(i).Item(3).ToString.Replace("'", "''") & "','" & s_xls.Tables(0).Rows(i).Item(4).ToString.Replace("'", "''") & "'," & _
                            "'" & s_xls.Tables(0).Rows(i).Item(5).ToString.Replace("'", "''") & "','" & s_xls.Tables(0).Rows(i).Item(6).ToString.Replace("'", "''") & "')"


                    ' Each row is a separate statement, so a failure on row 5 leaves rows 1 to 4
                    ' stored.
                    objUTAF.ExecuteSQLQuery(insertTestScript)


                Next

            End If


        Catch ex As Exception
            ' Only the exception message is shown, with error severity.
            GlobalFunctions.DisplayMessage(ex.Message, MessageType.ErrorMessage)
        End Try

    End Sub


End Class
