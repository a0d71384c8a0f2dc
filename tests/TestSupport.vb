Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers the program's modal message boxes during a test: while a DialogWatcher is alive, each
''' MessageBox is closed with the next queued answer (OK when none is queued) and its text is
''' recorded in Messages; each InputBox gets the next text of Inputs and is closed with OK.
''' </summary>
Public Class DialogWatcher
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Inputs As New Queue(Of String)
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
            ElseIf f.Modal AndAlso f.GetType Is GetType(Form) AndAlso Inputs.Count > 0 Then
                f.Controls.OfType(Of TextBox).First.Text = Inputs.Dequeue()
                f.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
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

''' <summary>
''' Test helpers that reach the program as its windows do.
''' </summary>
Public Module TestSupport
    ''' <summary>Calls a (private) method of the program, such as an event handler, by name.</summary>
    Public Function CallPrivate(target As Object, methodName As String, ParamArray args() As Object) As Object
        Dim m = target.GetType.GetMethod(methodName, BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.IgnoreCase)
        Return m.Invoke(target, If(args.Length = 0 AndAlso m.GetParameters.Length = 2, New Object() {Nothing, EventArgs.Empty}, args))
    End Function

    ''' <summary>
    ''' Stores a mission with the given incidents in IncidentComplex and opens it as the main
    ''' window does; returns the mission's name, unique to this call.
    ''' </summary>
    Public Function NewMission(ParamArray incidents() As String) As String
        Dim name As String = "Test mission " & Guid.NewGuid.ToString("N").Substring(0, 8)
        For Each incident In incidents
            SQLexecute("INSERT INTO IncidentComplex (incident, name) VALUES ('" & incident & "', '" & name & "')")
        Next
        OpenMission(name)
        Return name
    End Function
End Module
