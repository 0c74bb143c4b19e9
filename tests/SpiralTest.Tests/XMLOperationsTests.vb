Imports System.Windows.Forms

''' <summary>
''' Imports a Selenium IDE project into a fresh database project, then checks the unknown-command
''' report, the object map rows and the component steps that were stored.
''' </summary>
Public Class XMLOperationsTests
    <Fact>
    Public Sub ImportCreatesThePageObjectsAndComponentStepsAndReportsUnknownCommands()
        ' NewProject connects, creates a uniquely named project and sets the GlobalVariables
        ' project fields; the file name and the import below rely on them.
        Dim oDatabase = TestDatabase.NewProject()
        Dim sFile As String = IO.Path.Combine(IO.Path.GetTempPath(), GlobalVariables.ProjectName & ".side")
        ' The suite "Shop" holds one test, "Buy", with five commands: open, type, mouseOver,
        ' select and click.
        IO.File.WriteAllText(sFile, "{""name"":""Shop"",""url"":""http://shop.test/"",""tests"":[{""name"":""Buy"",""commands"":[" &
            "{""command"":""open"",""target"":""/cart"",""value"":""""},{""command"":""type"",""target"":""id=qty"",""value"":""2""}," &
            "{""command"":""mouseOver"",""target"":""id=qty"",""value"":""""},{""command"":""select"",""target"":""css=#size"",""value"":""label=Large""}," &
            "{""command"":""click"",""target"":""xpath=//button[@id='buy']"",""value"":""""}]}]}")
        ' The assertion on rtbMessage expects the import to report into this box, so the form is
        ' shown before the import runs.
        Using frmMain As New Form
            Dim rtbMessage As New RichTextBox With {.Name = "rtbMessage"}
            frmMain.Controls.Add(rtbMessage)
            frmMain.Show()
            ' The returned list holds the commands the import could not map; mouseOver is the only
            ' one expected here.
            Assert.Equal({"mouseOver"}, SpiralLibrary.XMLOperations.importSeleniumIDEFile(sFile).ToArray())
            Assert.Contains("mouseOver", rtbMessage.Text)
        End Using
        Dim iPageID As Integer = oDatabase.getObjectPageID("Shop", 3)
        Assert.Equal({"Shop"}, oDatabase.getTestItemsList(oDatabase.getPathID("SeleniumIDE", "ObjectMap"), "ObjectMap").ToArray())
        Dim dtObjects As DataTable = oDatabase.Import("SELECT ObjectName, ObjectProperty, ObjectPropertyValue FROM objectsinfo WHERE PageID=@p0 ORDER BY SrNo", iPageID).Tables(0)
        ' Each locator is split at its first "=", so "id=qty" gives property id and value qty.
        ' open and mouseOver add no object.
        Assert.Equal({"WebEdit::qty|id|qty", "WebSelect::size|css|#size", "WebElement::button_id_buy|xpath|//button[@id='buy']"},
                     dtObjects.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray())
        Dim iComponentID As Integer = oDatabase.getTestScriptComponentID("Buy", oDatabase.getPathID("SeleniumIDE", "ScriptComponent"))
        Dim dtSteps As DataTable = oDatabase.Import("SELECT BrowserPage, ObjectName, Action, TestData FROM componentsteps WHERE TestScriptComponentID=@p0 ORDER BY SrNo", iComponentID).Tables(0)
        ' open becomes a Browser step joining the base URL and "/cart" with ",chrome".
        ' "label=Large" is stored as Large, and mouseOver gives no step.
        Assert.Equal({"|Browser|StartWebApplication|http://shop.test/cart,chrome", "Shop|WebEdit::qty|SetText|2", "Shop|WebSelect::size|SelectItemFromList|Large", "Shop|WebElement::button_id_buy|Click|"},
                     dtSteps.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray())
    End Sub
End Class
