' A dialog for inspecting a web page and recording its elements as object-map rows: it loads a URL
' in an embedded browser, highlights the element under the mouse, shows that element's id, tag,
' name, class, XPaths and frame, and adds a row when the user right-clicks. DocumentCompleted
' binds the page to the WithEvents field html. This attaches the hover, leave and right-click
' handlers. The hover handler keeps the last hovered element in curElement, which setValues and
' the right-click handler both read. Load must add the single details row and embed objectMap
' before any hover or right-click. The map is saved when the dialog closes or the save button is
' pressed.
Imports SpiralLibrary
Imports System.ComponentModel
Imports System.Text.RegularExpressions

Public Class dlgObjectSpywindow
    Private WithEvents html As HtmlDocument
    Private prevElement As mshtml.IHTMLElement
    Private prevElementAttribute As String
    Private curElement As HtmlElement

    Private WithEvents frame_html As HtmlDocument
    Private WithEvents wbrowser As SHDocVw.WebBrowser_V1

    Private frameName As String
    Private frameId As String
    Private frameUniqueId As String
    Private SheetRow As Integer
    Private maxLevel As Integer

    ''' <summary>
    ''' Gets three string columns in the constructor: ObjectName, ObjectProperty and ObjectValues.
    ''' </summary>
    Public objMapResult As System.Data.DataTable = New System.Data.DataTable
    ''' <summary>
    ''' Replaced in the constructor by the objectsinfo rows stored for the active map's page and the
    ''' current project.
    ''' </summary>
    Public objResult As System.Data.DataSet = New System.Data.DataSet
    ''' <summary>
    ''' Object-map grid that collects the rows added here; Load puts it in the first tab, and
    ''' SaveTable persists it.
    ''' </summary>
    Dim objectMap As ucObjectMap = New ucObjectMap
    Private ds As System.Data.DataSet = New System.Data.DataSet()
    Private dt As System.Data.DataTable = New System.Data.DataTable()

    Public Sub New()
        InitializeComponent()

        objMapResult.Columns.Add("ObjectName", GetType(String))
        objMapResult.Columns.Add("ObjectProperty", GetType(String))
        objMapResult.Columns.Add("ObjectValues", GetType(String))

        Dim db As SpiralDatabase = New SpiralDatabase()
        ' Looks up the page id of the active object map; the result is spliced into the query text
        ' below, together with the project id.
        Dim intMapId As Integer = db.getObjectPageID(GlobalVariables.ActiveObjectMap, 3)

        Dim strsql As String = "SELECT * FROM objectsinfo where (PageID=" & intMapId.ToString & " and ProjectID=" & GlobalVariables.ProjectID.ToString & ")"
        objResult = db.Import(strsql)
    End Sub

    Private Sub CommandButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton1.Click
        ' Hides script error dialogs from loaded pages so that hovering and recording are not
        ' interrupted.
        WebBrowser1.ScriptErrorsSuppressed = True
        WebBrowser1.Navigate(TextBox_URL.Text)
    End Sub

    ''' <summary>
    ''' Handles hovers inside a frame document, which is bound by setFrameByName. These elements are
    ''' only shown, not highlighted, and the frame columns keep the values set when the frame
    ''' element was hovered.
    ''' </summary>
    Private Sub frame_html_MouseOver(ByVal sender As Object, ByVal e As System.Windows.Forms.HtmlElementEventArgs) Handles frame_html.MouseOver
        curElement = e.ToElement
        setValues()
        Return
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        ' Because html is declared WithEvents, this assignment moves the MouseOver, MouseLeave and
        ' ContextMenuShowing handlers onto each newly completed document.
        html = WebBrowser1.Document
    End Sub

    ''' <summary>
    ''' Maps each highlighted element to its Style from before highlighting, so that MouseLeave can
    ''' undo the change. Elements already present are not highlighted again.
    ''' </summary>
    Dim elementStyles As IDictionary(Of HtmlElement, String) = New Dictionary(Of HtmlElement, String)
    ''' <summary>
    ''' Holds a single copy, overwritten by each newly highlighted table; MouseLeave restores a
    ''' table from this copy.
    ''' </summary>
    Dim previousTableOuterHtml As Object

    Private Sub html_MouseOver(ByVal sender As Object, ByVal e As System.Windows.Forms.HtmlElementEventArgs) Handles html.MouseOver
        prevElement = Nothing
        Me.curElement = e.ToElement

        ' This local shadows the field for the rest of the handler; both refer to the same hovered
        ' element.
        Dim curElement As HtmlElement = e.ToElement

        If Not elementStyles.ContainsKey(curElement) Then
            Dim currentStyle = curElement.Style
            elementStyles.Add(curElement, currentStyle)

            If "TABLE" = curElement.TagName Then
                previousTableOuterHtml = curElement.OuterHtml
                ' Tables get a border instead of a background, and their whole markup is saved so
                ' it can be put back on leave.
                curElement.SetAttribute("BORDER", "2")
            Else
                ' Appends to any existing inline style, so the original Style stored in the
                ' dictionary can be restored exactly.
                curElement.Style = currentStyle & "; background-color: #ffc;"
            End If

        End If

        ' A frame element is not shown. The document of the frame window of that name becomes
        ' frame_html so hovers inside the frame reach frame_html_MouseOver, and its name and id fill
        ' the frame columns.
        If Me.curElement.TagName.ToUpper.Equals("FRAME") Then
            frameName = getElementName(Me.curElement)
            frameId = Me.curElement.Id
            setFrameByName(frameName)
        Else
            setValues()
        End If
        Return
    End Sub

    Private Sub html_MouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.HtmlElementEventArgs) Handles html.MouseLeave
        Dim curElement As HtmlElement = e.FromElement
        If (elementStyles.ContainsKey(curElement)) Then
            Dim currentStyle = elementStyles(curElement)

            ' A table is restored by replacing its outer HTML, and its dictionary entry stays.
            ' Other elements get their saved Style back and leave the dictionary, so a later hover
            ' highlights them again.
            If "TABLE" = curElement.TagName Then
                curElement.OuterHtml = previousTableOuterHtml
            Else
                elementStyles.Remove(curElement)
                curElement.Style = currentStyle
            End If

        End If
    End Sub

    Private Sub setFrameByName(ByVal frameName As String)
        ' Frames are matched by window name. If several match, the last one wins; if none matches,
        ' frame_html keeps its previous document.
        For Each fr As HtmlWindow In WebBrowser1.Document.Window.Frames
            If fr.Name = frameName Then
                Me.frame_html = fr.Document
            End If
        Next

    End Sub
    Private Sub setFrameById(ByVal frameId As String)
        For Each fr As HtmlWindow In WebBrowser1.Document.Window.Frames
            If fr.Name = Me.frameName Then
                Me.frame_html = fr.Document
            End If
        Next

    End Sub

    Private Sub WebBrowser1_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles WebBrowser1.NewWindow

        ' Keeps the browser's underlying ActiveX object in a WithEvents field when the page asks
        ' for a new window.
        Me.wbrowser = CType(WebBrowser1.ActiveXInstance, SHDocVw.WebBrowser_V1)
    End Sub

    ''' <summary>
    ''' Row 0 of dgbObjectDetails must exist, which Load ensures. Computing the absolute XPath
    ''' briefly rewrites the element's id.
    ''' </summary>
    Private Sub setValues()
        TextBox_HTML.Text = curElement.OuterHtml
        Me.dgbObjectDetails.Rows(0).Cells(0).Value = curElement.Id
        Me.dgbObjectDetails.Rows(0).Cells(1).Value = curElement.TagName
        Me.dgbObjectDetails.Rows(0).Cells(2).Value = getElementName(Me.curElement)
        Me.dgbObjectDetails.Rows(0).Cells(3).Value = getElementClassName(Me.curElement)
        Me.dgbObjectDetails.Rows(0).Cells(4).Value = getXpathRelative(Me.curElement)
        Me.dgbObjectDetails.Rows(0).Cells(5).Value = getXpath(Me.curElement)
        Me.dgbObjectDetails.Rows(0).Cells(6).Value = Me.frameName
        Me.dgbObjectDetails.Rows(0).Cells(7).Value = Me.frameId

        Return
    End Sub
    Private Function getElementName(ByVal currentElement As HtmlElement) As String
        Dim iPos As Integer
        Dim strName As String

        Dim element = currentElement.OuterHtml
        ' Cuts the opening tag out of the outer HTML, without '<' and '>'. For example, <input
        ' name=q type=text> gives "input name=q type=text". The outer HTML needs a '>' for the
        ' length to be non-negative.
        element = Mid(element, 2, InStr(2, element, ">") - 2)

        ' A case-sensitive substring test, so any attribute text ending in name= also passes. The
        ' tag name occupies position 1, hence the test iPos > 1.
        iPos = InStr(1, element, "name=", vbBinaryCompare)



        If iPos > 1 Then
            ' The value is read through the DOM, not from the tag text.
            strName = currentElement.GetAttribute("name")
        Else
            strName = ""
        End If

        Return strName

    End Function
    Private Function getElementClassName(ByVal currentElement As HtmlElement) As String
        Dim iPos As Integer
        Dim strClassName As String

        Dim element = currentElement.OuterHtml
        ' Uses the same opening-tag cut as getElementName. The class value is then read through
        ' the attribute name className.
        element = Mid(element, 2, InStr(2, element, ">") - 2)

        iPos = InStr(1, element, "class=", vbBinaryCompare)



        If iPos > 1 Then
            strClassName = currentElement.GetAttribute("className")
        Else
            strClassName = ""
        End If

        Return strClassName

    End Function
    Private Function getXpath(ByVal element As HtmlElement) As String
        Dim Id As String = element.Id

        ' write a temporary unique ID on the HTML node so I can find it in HAP
        Dim tempId As String = Guid.NewGuid.ToString()
        ' A fresh GUID gives the element an id that nothing else in the serialized page can share,
        ' so it can be located again after parsing.
        element.Id = tempId

        ' load the code in HAP
        Dim doc As New HtmlAgilityPack.HtmlDocument()
        ' Parses a text copy of the whole html element, so the live id can be put back right away
        ' without affecting the lookup.
        doc.LoadHtml(element.Document.GetElementsByTagName("html")(0).OuterHtml())

        ' restore the original or remove an id I had to add
        element.Id = Id

        ' get the node via XPath
        Dim node As HtmlAgilityPack.HtmlNode = doc.GetElementbyId(tempId)

        'return the XPath
        Dim XPath As String = node.XPath
        ' HtmlAgilityPack builds this path from the root with positional steps, for example
        ' /html[1]/body[1]/div[2]/input[1].
        Return XPath
    End Function
    Private Function getXpathRelative(ByVal element As HtmlElement) As String
        Dim sXpath As String = ""
        ' Prefers name, then id, then the full inner text; with none of them the result is empty.
        ' For example, an INPUT named q gives //INPUT[@name='q'], using the tag as TagName returns
        ' it.
        If Not String.IsNullOrEmpty(getElementName(element)) Then
            sXpath = "//" & element.TagName & "[@name=" & XPathLiteral(getElementName(element)) & "]"
        ElseIf Not String.IsNullOrEmpty(element.Id) Then
            sXpath = "//" & element.TagName & "[@id=" & XPathLiteral(element.Id) & "]"
        ElseIf Not String.IsNullOrEmpty(element.InnerText) Then
            sXpath = "//" & element.TagName & "[contains(text()," & XPathLiteral(element.InnerText) & ")]"
        End If

        Return sXpath
    End Function

    ''' <summary>
    ''' The value as an XPath string: in '...', in "..." when it holds an apostrophe, or joined by
    ''' concat() when it holds both quotes.
    ''' </summary>
    Private Function XPathLiteral(ByVal sValue As String) As String
        If Not sValue.Contains("'") Then Return "'" & sValue & "'"
        If Not sValue.Contains("""") Then Return """" & sValue & """"
        ' Each apostrophe becomes its own double-quoted piece. For example, It's "x" gives
        ' concat('It',"'",'s "x"').
        Return "concat('" & sValue.Replace("'", "',""'"",'") & "')"
    End Function


    ''' <summary>
    ''' Builds one lowercase XPath step for an element. When Absolute is False, an id predicate is
    ''' used if present, otherwise a name predicate.
    ''' </summary>
    Private Function getNode(ByVal node As HtmlElement, ByVal Absolute As Boolean) As String
        Dim objName As String = ""
        objName = LCase(node.TagName)

        Dim indexed As Boolean = False
        Dim mergedSearch As Boolean = True

        If (objName = "") Then getNode = ""

        If (Not Absolute) Then

            Dim nameAttr As Object = getElementName(node)

            'get ID first. Else get @name.

            If Not String.IsNullOrEmpty(node.Id) Then
                objName = objName & "[@id=" & XPathLiteral(node.Id) & "]"
                mergedSearch = False

            ElseIf Not String.IsNullOrEmpty(nameAttr) Then
                objName = objName + "[@name=" + XPathLiteral(nameAttr) + "]"
                mergedSearch = False

            End If
        End If

        ' Without a predicate, the step is indexed by position. count starts at 1 and rises for
        ' each earlier sibling whose nodeName equals the tag, so the third li gives li[3]. A first
        ' element gets [1] only when a later sibling has the same name; a lone element stays
        ' unindexed.
        If mergedSearch Then
            Dim count As Integer = 1
            Dim sib As Object = node

            Dim prevSib As Object = sib.previousSibling
            While (Not prevSib Is Nothing)
                If prevSib.nodeName = node.TagName Then
                    count += 1
                End If
                prevSib = prevSib.previousSibling
            End While

            If (count > 1) Then
                objName = objName & "[" & Trim(Str(count)) & "]"
            Else
                Dim nextSib As mshtml.IHTMLDOMNode = sib.nextSibling
                While (Not nextSib Is Nothing)
                    If nextSib.nodeName = node.TagName Then
                        objName = objName & "[1]"
                        indexed = True
                    End If
                    If indexed Then
                        nextSib = Nothing
                    Else
                        nextSib = nextSib.nextSibling
                    End If
                End While

            End If
        End If
        getNode = objName

        Return getNode
    End Function
    ''' <summary>
    ''' Walks items from index totalSiblingCount down to 0, skipping empty entries and putting the
    ''' delimiter before each one, so a non-empty result starts with the delimiter.
    ''' </summary>
    Private Function joininReverse(ByVal items As String, ByVal delimiter As String, ByVal totalSiblingCount As Integer) As String
        Dim result = ""
        Dim i As Integer
        For i = 0 To totalSiblingCount Step 1
            If items(totalSiblingCount - i) <> "" Then
                result = result & delimiter & items(totalSiblingCount - i)
            End If
        Next

        Return result
    End Function


    ''' <summary>
    ''' Records curElement, the element last hovered, not the event's own element. Tables are named
    ''' by the time to the second, so two tables taken within the same second get the same name.
    ''' </summary>
    Private Sub html_ContextMenuShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.HtmlElementEventArgs) Handles html.ContextMenuShowing
        Dim objName As String = ""
        Dim objectType As String = ""
        Dim objectValue As String = ""

        If Me.curElement.TagName.ToUpper.Equals("TABLE") Then
            objName = "WebTable" & "::" & Date.Now.ToString("yyyyMMddHHmmss")
            objectType = "xpath"
            objectValue = getXpath(Me.curElement)
            objectMap.AddObjectRow(objName, objectType, objectValue)
        Else
            If String.IsNullOrEmpty(getElementName(Me.curElement)) Then
                If Not String.IsNullOrEmpty(Me.curElement.Id) Then
                    ' The regex keeps only letters, digits, '-' and '/'. For example, an id
                    ' "user_name 1" on a text input becomes WebEdit::username1.
                    objName = getObjectType(Me.curElement) & "::" & Regex.Replace(Me.curElement.Id.ToString(), "[^A-Za-z0-9\-/]", "")
                    objectType = "xpath"
                    objectValue = getXpathRelative(Me.curElement)
                    objectMap.AddObjectRow(objName, objectType, objectValue)
                ElseIf Not String.IsNullOrEmpty(Me.curElement.InnerText) Then
                    objName = getObjectType(Me.curElement) & "::" & Regex.Replace(Me.curElement.InnerText.ToString(), "[^A-Za-z0-9\-/]", "")
                    objectType = "xpath"
                    objectValue = getXpathRelative(Me.curElement)
                    objectMap.AddObjectRow(objName, objectType, objectValue)
                End If
            Else
                objName = getObjectType(Me.curElement) & "::" & Regex.Replace(getElementName(Me.curElement).ToString(), "[^A-Za-z0-9\-/]", "")
                objectType = "xpath"
                objectValue = getXpathRelative(Me.curElement)
                objectMap.AddObjectRow(objName, objectType, objectValue)
            End If
        End If
    End Sub

    Private Sub dlgObjectSpy_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        objectMap.SaveTable()
    End Sub

    Private Sub dlgObjectSpy_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Creates the single row that setValues overwrites on each hover.
        dgbObjectDetails.Rows.Add()
        objectMap.Visible = True
        objectMap.Dock = DockStyle.Fill
        tabObjectSpy.TabPages(0).Controls.Clear()
        tabObjectSpy.TabPages(0).Controls.Add(objectMap)
        ' Takes the part after the first backslash of the active map path, so "Proj\Login" gives
        ' Login. The path must contain a backslash.
        objectMap.SheetName = Split(GlobalVariables.ActiveObjectMap, "\")(1)
        objectMap.ObjectMapType = GlobalVariables.TestingToolId
        objectMap.PopulateGridview()
    End Sub

    ''' <summary>
    ''' Scans every element of the top document. Name is preferred over id, and elements with
    ''' neither are skipped. Names are used unsanitized, with absolute XPaths.
    ''' </summary>
    Private Sub btnGetAllObjects_Click(sender As Object, e As EventArgs)
        For Each pageElement As HtmlElement In WebBrowser1.Document.All
            Dim objName As String = ""
            If String.IsNullOrEmpty(getElementName(pageElement)) Then
                If Not String.IsNullOrEmpty(pageElement.Id) Then
                    objName = getObjectType(pageElement) & "::" & pageElement.Id
                    Dim objectType As String = "xpath"
                    Dim objectValue As String = getXpath(pageElement)
                    objectMap.AddObjectRow(objName, objectType, objectValue)
                End If
            Else
                objName = getObjectType(pageElement) & "::" & getElementName(pageElement)
                Dim objectType As String = "xpath"
                Dim objectValue As String = getXpath(pageElement)
                objectMap.AddObjectRow(objName, objectType, objectValue)
            End If

        Next
    End Sub

    ''' <summary>
    ''' Maps the element's tag, and the type of an input, to the prefix used in object names.
    ''' Anything unmatched becomes WebInput or WebElement.
    ''' </summary>
    Private Function getObjectType(ByVal element As HtmlElement)
        ' The input type is compared without regard to case. An input with a missing or unlisted
        ' type becomes WebInput.
        If element.TagName.ToUpper.Equals("INPUT") Then
            If element.GetAttribute("type").ToUpper.Equals("TEXT") Then
                Return "WebEdit"
            ElseIf element.GetAttribute("type").ToUpper.Equals("RADIO") Then
                Return "WebRadio"
            ElseIf element.GetAttribute("type").ToUpper.Equals("PASSWORD") Then
                Return "WebPassword"
            Else
                Return "WebInput"
            End If
        Else
            If element.TagName.ToUpper.Equals("A") Then
                Return "WebLink"
            ElseIf element.TagName.ToUpper.Equals("SELECT") Then
                Return "WebSelect"
            ElseIf element.TagName.ToUpper.Equals("IMG") Then
                Return "WebImage"
            ElseIf element.TagName.Equals("TABLE") Then
                Return "WebTable"
            ElseIf element.TagName.Equals("UL") Then
                Return "WebList"
            Else
                Return "WebElement"
            End If
        End If
    End Function

    Private Sub btnSaveObjectInfo_Click(sender As Object, e As EventArgs) Handles btnSaveObjectInfo.Click
        objectMap.SaveTable()
    End Sub

    ''' <summary>
    ''' Applies the same per-element rules as btnGetAllObjects_Click. Each element with an id also
    ''' has its id briefly swapped during getXpath.
    ''' </summary>
    Private Sub btnGetPageProperties_Click(sender As Object, e As EventArgs) Handles btnGetPageProperties.Click
        For Each pageElement As HtmlElement In WebBrowser1.Document.All
            Dim objName As String = ""
            If String.IsNullOrEmpty(getElementName(pageElement)) Then
                If Not String.IsNullOrEmpty(pageElement.Id) Then
                    objName = getObjectType(pageElement) & "::" & pageElement.Id
                    Dim objectType As String = "xpath"
                    Dim objectValue As String = getXpath(pageElement)
                    objectMap.AddObjectRow(objName, objectType, objectValue)
                End If
            Else
                objName = getObjectType(pageElement) & "::" & getElementName(pageElement)
                Dim objectType As String = "xpath"
                Dim objectValue As String = getXpath(pageElement)
                objectMap.AddObjectRow(objName, objectType, objectValue)
            End If

        Next
    End Sub


End Class
