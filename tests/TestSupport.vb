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
''' Answers every modal window of the program during a test (its own dialogs, message boxes, file
''' dialogs): the window is handed to the answer given, then closed with OK unless the answer
''' closed it; its title and label texts are recorded in Seen.
''' </summary>
Public Class FormAnswerer
    Implements IDisposable

    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly answer As Action(Of Form)
    Private WithEvents timer As New Timer With {.Interval = 50}

    Public Sub New(Optional answer As Action(Of Form) = Nothing)
        Me.answer = answer
        timer.Start()
    End Sub

    Private Sub timer_Tick(sender As Object, e As EventArgs) Handles timer.Tick
        ' Only the innermost modal window is answered, so a window whose Load shows a dialog is
        ' closed after that dialog.
        Dim f As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Modal AndAlso Not x.IsDisposed)
        If f Is Nothing OrElse f.DialogResult <> DialogResult.None OrElse Not f.Visible Then Return
        Dim text As String = f.GetType.Name & ": " & f.Text
        For Each fi In f.GetType.GetFields(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            Dim v = fi.GetValue(f)
            If TypeOf v Is String Then text &= " | " & CStr(v)
            If TypeOf v Is Label Then text &= " | " & CType(v, Label).Text
        Next
        Seen.Add(text)
        If answer IsNot Nothing Then answer(f)
        If f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>Chooses the file in a file dialog, as a user typing its name and clicking Open/Save.</summary>
    Public Shared Sub PickFile(f As Form, path As String)
        If f.GetType.Name <> "DialogForm" Then Return
        f.Controls.OfType(Of ComboBox).Where(Function(c) c.GetType Is GetType(ComboBox)).OrderBy(Function(c) c.Top).First.Text = path
        f.Controls.OfType(Of Button).First(Function(b) b.Text = "Open" Or b.Text = "Save").PerformClick()
    End Sub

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
    ''' Runs action while a timer answers the window of type T that it opens: answer fills it in,
    ''' and the window is closed with OK unless answer closed it otherwise.
    ''' </summary>
    Public Sub AnswerDialog(Of T As Form)(answer As Action(Of T), action As Action)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                                   If f Is Nothing Then Return
                                   timer.Stop()
                                   answer(f)
                                   If f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.OK
                               End Sub
        timer.Start()
        action()
        timer.Dispose()
    End Sub

    ''' <summary>The first column of the first row a query gives, or Nothing.</summary>
    Public Function Scalar(sql As String) As Object
        Using New DialogWatcher()
            Dim ds = SQLquery(sql)
            Return If(dataEOF(ds), Nothing, ds.Tables(0).Rows(0)(0))
        End Using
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
