Imports System.Reflection

' The program's forms share the process's working folder and globals, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test in a working folder of its own, as the program reads and writes relative paths, and
''' lets a Windows Forms timer act on the program's modal forms the way an operator would.
''' </summary>
Public MustInherit Class UiTest
    Implements IDisposable

    Private ReadOnly StartFolder As String = Directory.GetCurrentDirectory()
    Protected ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ''' <summary>The text of every MsgBox the program showed, in order; each was closed with OK.</summary>
    Protected ReadOnly Messages As New List(Of String)
    Private ReadOnly Steps As New Queue(Of Action(Of Form))
    Private LastForm As Form
    Private Deadline As Date
    Private WithEvents Ticker As New Timer With {.Interval = 50}

    Protected Sub New()
        Directory.CreateDirectory(Folder)
        Directory.SetCurrentDirectory(Folder)
    End Sub

    ''' <summary>
    ''' Each step runs on the newest open form as soon as that is another form than the one the step
    ''' before ran on; a message box is recorded and closed in between, without taking a step. Steps
    ''' still waiting after ten seconds end the program's loops and fail the test.
    ''' </summary>
    Protected Sub OnForms(ParamArray actions() As Action(Of Form))
        For Each act In actions
            Steps.Enqueue(act)
        Next
        Deadline = Now.AddSeconds(10)
        Ticker.Start()
    End Sub

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        Dim top As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault()
        If top Is Nothing Then Return
        If top.GetType().Name = "MessageBoxForm" Then
            ' Mono draws the message itself and keeps its text in this field.
            Messages.Add(CStr(top.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(top)))
            top.Close()
        ElseIf Steps.Count > 0 AndAlso top IsNot LastForm Then
            LastForm = top
            top.BeginInvoke(Steps.Dequeue(), top)
        ElseIf Steps.Count > 0 AndAlso Now > Deadline Then
            Application.Exit()
        End If
    End Sub

    ''' <summary>Raises a key event on a control as the keyboard or scanner does, e.g. "OnKeyUp".</summary>
    Protected Shared Sub Key(ByVal target As Control, ByVal handler As String, ByVal e As EventArgs)
        target.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {e})
    End Sub

    Protected Shared Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim limit As Date = Now.AddSeconds(5)
        Do Until condition() OrElse Now > limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Dispose()
        Directory.SetCurrentDirectory(StartFolder)
        Directory.Delete(Folder, True)
        Assert.True(Steps.Count = 0, Steps.Count & " step(s) found no form to act on")
    End Sub
End Class
