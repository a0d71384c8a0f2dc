Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers the program's modal message boxes during a test: while a DialogWatcher is alive, each
''' MessageBox (or other modal form named in the constructor) is closed with the next queued answer
''' (OK when none is queued) and its text is recorded in Messages.
''' </summary>
Public Class DialogWatcher
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly answers As New Queue(Of DialogResult)
    Private WithEvents timer As New Timer With {.Interval = 50}

    Public Sub New(ParamArray answers() As DialogResult)
        For Each a In answers
            Me.answers.Enqueue(a)
        Next
        timer.Start()
    End Sub

    Private Sub timer_Tick(sender As Object, e As EventArgs) Handles timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.Modal AndAlso f.GetType.FullName.Contains("MessageBox") Then
                Messages.Add(MessageText(f))
                f.DialogResult = If(answers.Count > 0, answers.Dequeue(), DialogResult.OK)
            End If
        Next
    End Sub

    Private Shared Function MessageText(f As Form) As String
        Dim text As String = f.Text
        For Each field In f.GetType.GetFields(BindingFlags.Instance Or BindingFlags.NonPublic)
            If field.FieldType Is GetType(String) Then text &= " | " & CStr(field.GetValue(f))
        Next
        Return text
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Stop()
        timer.Dispose()
    End Sub
End Class
