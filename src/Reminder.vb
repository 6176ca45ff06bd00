' Lets the signed-in user list, view, add, edit and delete their own reminders in the DDRem table,
' where each row is keyed by the upper-cased user name plus a subject. On load, List1 is filled
' with the user's subjects and the first one is selected. That selection fires
' List1_SelectedIndexChanged, which copies the row into Subj, Descript, Date1 and Check1. Date1's
' value is mirrored into RemY, RemM and RemD, which the insert and update commands write. Every
' query uses OLE DB positional ? markers, so parameters bind in the order they are added, not by
' their names.
Imports System.Data.OleDb

Public Class Reminder
    ''' <summary>
    ''' RemY, RemM and RemD hold Date1's year, month and day as strings converted from Integer, so
    ''' March gives RemM "3". Load and Date1_ValueChanged keep them current.
    ''' </summary>
    Public RemY As String
    Public RemM As String
    Public RemD As String
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Me.Icon() = DDImgLst.LoadIco("DD.ico")
    End Sub

    Private Sub Reminder_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub Reminder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Panel1.BackgroundImage = DDImgLst.LoadImg("ReminderTitle.jpg")
        Me.Label4.Text = "User: " + UCase(UserRecog)
        ' Seeding from the picker's starting value means an add still has a date even if Date1 is
        ' never touched.
        RemY = Me.Date1.Value.Year
        RemM = Me.Date1.Value.Month
        RemD = Me.Date1.Value.Day
        Me.List1.Items.Clear()
        AccConn.Open()
        RemComm.CommandText = "SELECT RemUser,RemSubject FROM DDRem WHERE RemUser=?"
        RemComm.Parameters.Clear()
        ' Every lookup and write upper-cases UserRecog, so stored keys and lookups always agree in
        ' case.
        RemComm.Parameters.AddWithValue("@RemUser", UCase(UserRecog))
        RemComm.Connection = AccConn
        Dim ObjReader As OleDbDataReader = RemComm.ExecuteReader()
        RemComm.Parameters.Clear()
        Do While ObjReader.Read()
            Me.List1.Items.Add(ObjReader("RemSubject"))
        Loop
        AccConn.Close()
        ' With no reminders, the edit and delete buttons are disabled and the fields cleared.
        ' Otherwise, selecting index 0 fires List1_SelectedIndexChanged, which fills the fields
        ' from that row.
        If Me.List1.Items.Count = 0 Then
            Me.Button4.Enabled = False
            Me.Button5.Enabled = False
            Me.Subj.Text = ""
            Me.Descript.Text = ""
        Else
            Me.List1.SelectedIndex = 0
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If Trim(Me.Subj.Text) = "" Then
            MsgBox("You must enter a subject name.", MsgBoxStyle.Critical, "Error")
            Exit Sub
        ElseIf Trim(Me.Descript.Text) = "" Then
            MsgBox("You must enter a description for the subject.", MsgBoxStyle.Critical, "Error")
            Exit Sub
        Else
            Dim Secure As String
            AccConn.Open()
            RemComm.CommandText = "SELECT * FROM DDRem WHERE RemUser=? AND RemSubject=?"
            RemComm.Parameters.Clear()
            RemComm.Parameters.AddWithValue("@RemUser", UCase(UserRecog))
            RemComm.Parameters.AddWithValue("@RemSubject", Trim(Me.Subj.Text))
            RemComm.Connection = AccConn
            Dim ObjReader As OleDbDataReader = RemComm.ExecuteReader()
            RemComm.Parameters.Clear()
            ' Any returned row means this user already has the subject, so the first Read closes
            ' the connection and leaves before inserting.
            Do While ObjReader.Read()
                AccConn.Close()
                MsgBox("There is already reminder has the same subject name." & vbCr & "Please choose another subject name.", MsgBoxStyle.Critical, "Error")
                Exit Sub
            Loop
            AccConn.Close()
            ' The flag is stored as the text "1" or "0". List1_SelectedIndexChanged compares
            ' against "1" to restore Check1.
            If Me.Check1.Checked = True Then
                Secure = "1"
            Else
                Secure = "0"
            End If
            Dim cmdAddNote As New OleDbCommand
            ' The values must be added in the same order as the column list, because the markers
            ' bind by position.
            cmdAddNote.CommandText = "Insert Into DDRem (RemUser,RemSubject,RemSecure,RemInfo,RemY,RemM,RemD) Values (?, ?, ?, ?, ?, ?, ?)"
            cmdAddNote.Parameters.AddWithValue("@RemUser", UCase(UserRecog))
            cmdAddNote.Parameters.AddWithValue("@RemSubject", Trim(Me.Subj.Text))
            cmdAddNote.Parameters.AddWithValue("@RemSecure", Secure)
            cmdAddNote.Parameters.AddWithValue("@RemInfo", Me.Descript.Text)
            cmdAddNote.Parameters.AddWithValue("@RemY", RemY)
            cmdAddNote.Parameters.AddWithValue("@RemM", RemM)
            cmdAddNote.Parameters.AddWithValue("@RemD", RemD)
            cmdAddNote.Connection = AccConn
            cmdAddNote.Connection.Open()
            cmdAddNote.ExecuteNonQuery()
            cmdAddNote.Connection.Close()
            ' Adding and selecting the new subject fires List1_SelectedIndexChanged, which reloads
            ' the saved row. Edit and delete are enabled because at least one reminder now exists.
            Me.List1.Items.Add(Trim(Me.Subj.Text))
            Me.List1.SelectedItem = Trim(Me.Subj.Text)
            Me.Button4.Enabled = True
            Me.Button5.Enabled = True
        End If
    End Sub

    Private Sub Date1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Date1.ValueChanged
        ' This also fires when List1_SelectedIndexChanged sets Date1.Value from a row, so an
        ' update writes the loaded date unless the user picks another.
        RemY = Me.Date1.Value.Year
        RemM = Me.Date1.Value.Month
        RemD = Me.Date1.Value.Day
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If MsgBox("Are you sure you want to delete the current reminder?", MsgBoxStyle.YesNo, "Enquiry") = MsgBoxResult.Yes Then
            Dim cmdDelNote As New OleDbCommand
            cmdDelNote.CommandText = "Delete From DDRem WHERE RemUser=? AND RemSubject=?"
            cmdDelNote.Parameters.AddWithValue("@RemUser", UCase(UserRecog))
            cmdDelNote.Parameters.AddWithValue("@RemSubject", Trim(Me.List1.SelectedItem))
            ' Delete and update open their own connection built from AccConn's connection string
            ' instead of using AccConn itself.
            cmdDelNote.Connection = New OleDbConnection(AccConn.ConnectionString)
            cmdDelNote.Connection.Open()
            cmdDelNote.ExecuteNonQuery()
            cmdDelNote.Connection.Close()
            Me.List1.Items.RemoveAt(Me.List1.SelectedIndex)
            ' After the removal, the buttons and fields are handled the same way as in Load.
            If Me.List1.Items.Count = 0 Then
                Me.Button4.Enabled = False
                Me.Button5.Enabled = False
                Me.Subj.Text = ""
                Me.Descript.Text = ""
            Else
                Me.List1.SelectedIndex = 0
            End If

        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' A subject another reminder of this user has is refused, as when adding.
        Dim Taken As Integer = Me.List1.FindStringExact(Trim(Me.Subj.Text))
        ' FindStringExact ignores case. With List1 holding "Bills" and "Trip" and "Bills"
        ' selected, a Subj of "trip" finds index 1, which is not the selection, so it is refused.
        ' A Subj of "Bills" finds index 0, the selection itself, so renaming to the same name
        ' passes.
        If Taken <> -1 And Taken <> Me.List1.SelectedIndex Then
            MsgBox("There is already reminder has the same subject name." & vbCr & "Please choose another subject name.", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        Dim Secure As String
        If Me.Check1.Checked = True Then
            Secure = "1"
        Else
            Secure = "0"
        End If
        Dim cmdUpdNote As New OleDbCommand
        ' The WHERE matches on the subject still shown in List1, which is the old name. It is
        ' bound to the last marker by position; the @OldSubject name plays no part in binding.
        cmdUpdNote.CommandText = "UPDATE DDRem SET " & _
         "RemSubject=?, " & _
         "RemSecure=?, " & _
         "RemInfo=?, " & _
         "RemY=?, " & _
         "RemM=?, " & _
         "RemD=?" & _
         " WHERE RemUser=? AND RemSubject=?"
        cmdUpdNote.Parameters.AddWithValue("@RemSubject", Trim(Me.Subj.Text))
        cmdUpdNote.Parameters.AddWithValue("@RemSecure", Secure)
        cmdUpdNote.Parameters.AddWithValue("@RemInfo", Trim(Me.Descript.Text))
        cmdUpdNote.Parameters.AddWithValue("@RemY", RemY)
        cmdUpdNote.Parameters.AddWithValue("@RemM", RemM)
        cmdUpdNote.Parameters.AddWithValue("@RemD", RemD)
        cmdUpdNote.Parameters.AddWithValue("@RemUser", UCase(UserRecog))
        cmdUpdNote.Parameters.AddWithValue("@OldSubject", Convert.ToString(Me.List1.SelectedItem))
        cmdUpdNote.Connection = New OleDbConnection(AccConn.ConnectionString)
        cmdUpdNote.Connection.Open()
        cmdUpdNote.ExecuteReader()
        cmdUpdNote.Connection.Close()
        ' Replacing the list text keeps List1 in step with the renamed row, so a later update or
        ' delete matches it.
        Me.List1.Items(Me.List1.SelectedIndex) = Trim(Me.Subj.Text)
        MsgBox("Reminder saved.")
    End Sub

    Private Sub List1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List1.SelectedIndexChanged
        AccConn.Open()
        RemComm.CommandText = "SELECT * FROM DDRem WHERE RemUser=? AND RemSubject=?"
        RemComm.Parameters.Clear()
        RemComm.Parameters.AddWithValue("@RemUser", UCase(UserRecog))
        ' Convert.ToString turns an empty selection into an empty string. That matches no row, and
        ' the fields are left unchanged.
        RemComm.Parameters.AddWithValue("@RemSubject", Convert.ToString(Me.List1.SelectedItem))
        RemComm.Connection = AccConn
        Dim ObjReader As OleDbDataReader = RemComm.ExecuteReader()
        RemComm.Parameters.Clear()
        ' Add and update refuse a duplicate subject for the same user, so this loop normally reads
        ' a single row.
        Do While ObjReader.Read()
            Me.Subj.Text = ObjReader("RemSubject")
            Me.Descript.Text = ObjReader("RemInfo")
            ' The date is rebuilt from its three stored parts. Setting Date1.Value fires
            ' Date1_ValueChanged, which refreshes RemY, RemM and RemD.
            Me.Date1.Value = New Date(ObjReader("RemY"), ObjReader("RemM"), ObjReader("RemD"))
            If ObjReader("RemSecure") = "1" Then
                Me.Check1.Checked = True
            Else
                Me.Check1.Checked = False
            End If
        Loop
        AccConn.Close()
    End Sub

End Class
