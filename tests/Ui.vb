Imports System.Threading
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the tests' work on the test's own thread, as the program runs on its one thread, and
''' answers the message boxes and dialogs that the program's own code opens there.
''' </summary>
Public Module Ui
    ' A timer of the test's thread: its ticks come as messages, even inside a modal loop.
    <ThreadStatic> Private Watch As System.Windows.Forms.Timer
    ' Answers for the next message boxes, in order; with none left a box is answered Yes / OK.
    Public Answers As New Queue(Of DialogResult)
    ' The text of each message box seen.
    Public Messages As New List(Of String)
    ' The owner of each message box seen.
    Public Owners As New List(Of Form)
    ' What to do with a modal form, by its type name, once it is shown.
    Public Dialogs As New Dictionary(Of String, Action(Of Form))

    ''' <summary>Runs the work; every 50 ms, even inside a modal loop, its thread answers what is open.</summary>
    Public Sub Run(ByVal Work As Action)
        If Watch Is Nothing Then
            Watch = New System.Windows.Forms.Timer With {.Interval = 50}
            AddHandler Watch.Tick, AddressOf Answer
            Watch.Start()
        End If
        Work()
    End Sub

    ' The message boxes answered while they are shown.
    Private Answered As New HashSet(Of Form)

    ''' <summary>Closes what an earlier test left open and clears the recorded messages and pending answers.</summary>
    Public Sub Reset()
        For Each F As Form In Application.OpenForms.Cast(Of Form).ToList()
            F.Close()
        Next
        Answers.Clear()
        Messages.Clear()
        Owners.Clear()
        Dialogs.Clear()
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        Answered.RemoveWhere(Function(F) Not F.Visible)
        For Each F As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not F.Visible OrElse Answered.Contains(F) Then Continue For
            If F.GetType().Name = "MessageBoxForm" Then
                Answered.Add(F)
                Messages.Add(CStr(F.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(F)))
                Owners.Add(F.Owner)
                F.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.Yes)
                ' A dialog is acted on once shown: one whose Load takes messages (AddContact's) is not closed in it.
            ElseIf F.Modal AndAlso Dialogs.ContainsKey(F.GetType().Name) AndAlso CBool(GetType(Form).GetField("shown_raised", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(F)) Then
                Dim Act As Action(Of Form) = Dialogs(F.GetType().Name)
                Dialogs.Remove(F.GetType().Name)
                Act(F)
            End If
        Next
    End Sub

    ''' <summary>Calls a form's private member (an event handler) as the program's events do.</summary>
    Public Function Invoke(ByVal Target As Object, ByVal Name As String, ByVal ParamArray Args() As Object) As Object
        Dim M As MethodInfo = Target.GetType().GetMethod(Name, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
        If Args.Length = 0 AndAlso M.GetParameters().Length = 2 Then Args = New Object() {Target, Nothing}
        Return M.Invoke(Target, Args)
    End Function
End Module
