Imports System.Threading
Imports System.Reflection

''' <summary>
''' Runs the tests' work on one UI thread, as the program runs, and answers the message boxes and
''' dialogs that the program's own code opens on it.
''' </summary>
Public Module Ui
    Private Host As Form
    Private WithEvents Watch As System.Windows.Forms.Timer
    ' Answers for the next message boxes, in order; with none left a box is answered Yes / OK.
    Public Answers As New Queue(Of DialogResult)
    ' The text of each message box seen.
    Public Messages As New List(Of String)
    ' What to do with a modal form, by its caption, once it is shown.
    Public Dialogs As New Dictionary(Of String, Action(Of Form))

    Private Sub Start()
        If Host IsNot Nothing Then Exit Sub
        Dim Ready As New ManualResetEvent(False)
        Dim T As New Thread(Sub()
                                Host = New Form With {.ShowInTaskbar = False, .Opacity = 0}
                                AddHandler Host.Load, Sub() Ready.Set()
                                Watch = New System.Windows.Forms.Timer With {.Interval = 50}
                                Watch.Start()
                                Application.Run(Host)
                            End Sub)
        T.IsBackground = True
        T.SetApartmentState(ApartmentState.STA)
        T.Start()
        Ready.WaitOne()
    End Sub

    ''' <summary>Runs the work on the UI thread and gives back its exception, if any.</summary>
    Public Sub Run(ByVal Work As Action)
        Start()
        Dim Failure As Exception = Nothing
        Host.Invoke(Sub()
                        Try
                            Work()
                        Catch ex As Exception
                            Failure = ex
                        End Try
                    End Sub)
        If Failure IsNot Nothing Then Throw New Exception("On the UI thread: " & Failure.Message, Failure)
    End Sub

    ''' <summary>Clears the recorded messages and pending answers.</summary>
    Public Sub Reset()
        Answers.Clear()
        Messages.Clear()
        Dialogs.Clear()
    End Sub

    Private Sub Watch_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Watch.Tick
        For Each F As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not F.Visible OrElse F.Tag Is "answered" Then Continue For
            If F.GetType().Name = "MessageBoxForm" Then
                F.Tag = "answered"
                Messages.Add(CStr(F.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(F)))
                F.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.Yes)
            ElseIf F.Modal AndAlso Dialogs.ContainsKey(F.Text) Then
                F.Tag = "answered"
                Dim Act As Action(Of Form) = Dialogs(F.Text)
                Dialogs.Remove(F.Text)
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
