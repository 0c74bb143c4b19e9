Imports System.Windows.Forms

''' <summary>
''' Answers, in turn, the modal windows that a handler opens (message boxes, file dialogs, forms
''' shown with ShowDialog), from timers on the test's thread: each answer may fill the window,
''' then clicks its button of the given text. Each answer waits on a timer of its own, since a
''' timer does not tick again while its own tick (an answer that opens a window) is running.
''' </summary>
Public Module Modal
    Private ReadOnly qAnswers As New Queue(Of Action(Of Form))
    Private tmrWaiting As Timer
    Private frmAnswered As Form
    Private sFailure As String

    ''' <summary>Fails unless every queued answer found its window and button; then starts afresh.</summary>
    Public Sub Done()
        Dim sMessage As String = If(sFailure, If(qAnswers.Count > 0, qAnswers.Count & " window(s) never opened", Nothing))
        qAnswers.Clear()
        If tmrWaiting IsNot Nothing Then tmrWaiting.Dispose()
        tmrWaiting = Nothing
        sFailure = Nothing
        If sMessage IsNot Nothing Then Throw New Xunit.Sdk.XunitException(sMessage)
    End Sub

    ''' <summary>Queues an answer; with no button the fill ends the window itself.</summary>
    Public Sub Answer(ByVal sButton As String, Optional ByVal aFill As Action(Of Form) = Nothing)
        qAnswers.Enqueue(Sub(frm)
                             If aFill IsNot Nothing Then aFill(frm)
                             If sButton Is Nothing Then Exit Sub
                             Dim btnAnswer As Button = Controls(Of Button)(frm).FirstOrDefault(Function(b) b.Text.Replace("&", "") = sButton)
                             If btnAnswer Is Nothing Then
                                 sFailure = "No " & sButton & " in the window " & frm.Text
                                 frm.Close()
                             Else
                                 btnAnswer.PerformClick()
                             End If
                         End Sub)
        If tmrWaiting Is Nothing Then WaitForWindow()
    End Sub

    ''' <summary>Answers a file dialog with the file's path.</summary>
    Public Sub OpenFile(ByVal sPath As String)
        Answer("Open", Sub(frm) Controls(Of ComboBox)(frm).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = sPath)
    End Sub

    Public Iterator Function Controls(Of T As Control)(ByVal oParent As Control) As IEnumerable(Of T)
        For Each oChild As Control In oParent.Controls
            If TypeOf oChild Is T Then Yield CType(oChild, T)
            For Each oGrandChild As T In Controls(Of T)(oChild)
                Yield oGrandChild
            Next
        Next
    End Function

    Private Sub WaitForWindow()
        tmrWaiting = New Timer With {.Interval = 200}
        AddHandler tmrWaiting.Tick, AddressOf AnswerWindow
        tmrWaiting.Start()
    End Sub

    Private Sub AnswerWindow(sender As Object, e As EventArgs)
        Dim frmModal As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f IsNot frmAnswered)
        If frmModal Is Nothing Then Exit Sub
        frmAnswered = frmModal
        CType(sender, Timer).Dispose()
        tmrWaiting = Nothing
        Dim aAnswer As Action(Of Form) = qAnswers.Dequeue()
        If qAnswers.Count > 0 Then WaitForWindow()
        aAnswer(frmModal)
    End Sub
End Module
