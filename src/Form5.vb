' A window that shows and edits HCBList, a text list held outside this form, and keeps List1 as a
' copy of it. Button2 adds the current clipboard text unless an existing entry already contains
' it. Button3 deletes the selected entry from both lists. Both lists must stay index-aligned,
' because deletion uses one index for both. The check box and HyperAutoInsert are kept in step.
' Feedback goes to a message box while the form is visible and to Form1's tray balloon otherwise.
Imports System.Data.OleDb
Public Class Form5
    Public Sub New()
        InitializeComponent()
        Me.Icon = DDImgLst.LoadIco("DD.ico")
    End Sub
    Private Sub Form5_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The form is disposed on close, so a later showing needs a new instance.
        Me.Dispose()
    End Sub
    Private Sub Form5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Moves the form by doubling its position: Left 100 becomes 200, and Top 100 becomes 202.
        Me.Left = Me.Left + Me.Left
        Me.Top = Me.Top + (Me.Top + 2)
        Me.Check1.CheckState = HyperAutoInsert
        Me.List1.Items.Clear()
        ' Copies the shared entries once, at load time.
        Me.List1.Items.AddRange(HCBList.Items)
        If Me.List1.Items.Count > 0 Then
            Me.List1.SelectedIndex = 0
            Me.Button3.Enabled = True
            Me.Label1.Text = " " & HCBList.Items.Count & " records were copied to HyperClipboard."
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    Private Sub List1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles List1.SelectedIndexChanged
        Me.Text1.Text = Me.List1.SelectedItem
    End Sub
    Public Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            Dim ClipData As IDataObject = Clipboard.GetDataObject
            For I = 0 To HCBList.Items.Count - 1
                ' Padding both sides with spaces makes this a whole-word containment test. With
                ' entry "red apple", clipboard text "apple" counts as a duplicate, but "app" does
                ' not. Any nonzero InStr position counts as True.
                If InStr(" " + HCBList.Items.Item(I) + " ", " " & CStr(ClipData.GetData(DataFormats.Text)) & " ") Then
                    If Me.Visible Then
                        MsgBox("The copied text is already inserted.", MsgBoxStyle.Critical, "Error")
                    Else
                        Form1.Tray1.ShowBalloonTip(20, "Digital Diary HyperClipboard", "The copied text is already inserted.", ToolTipIcon.Error)
                    End If
                    ' Jumps past the insert and its message to the label refresh.
                    GoTo 1
                End If
            Next
            If ClipData.GetDataPresent(DataFormats.Text) Then
                HCBList.Items.Add(CStr(ClipData.GetData(DataFormats.Text)))
                Me.List1.Items.Add(CStr(ClipData.GetData(DataFormats.Text)))
            Else
                ' Non-text clipboard content is skipped without any message.
                GoTo 1
            End If
            If Me.Visible Then
                MsgBox("Text inserted." & vbCr & HCBList.Items.Count & " items were copied to HyperClipboard.", MsgBoxStyle.OkOnly, "HyperClipboard")
            Else
                Form1.Tray1.ShowBalloonTip(20, "Digital Diary HyperClipboard", "Text inserted." & vbCr & HCBList.Items.Count & " items were copied to HyperClipboard.", ToolTipIcon.Info)
            End If
            ' Selecting the newest entry raises List1_SelectedIndexChanged, which shows that entry
            ' in Text1.
            Me.List1.SelectedIndex = Me.List1.Items.Count - 1
1:          Me.Label1.Text = " " & HCBList.Items.Count & " records were copied to HyperClipboard."
            If Me.List1.Items.Count > 0 Then Me.Button3.Enabled = True
        Catch
            If Me.Visible Then
                MsgBox("Unexpected error occurred while inserting in HyperClipboard.", MsgBoxStyle.Critical, "Error")
            Else
                Form1.Tray1.ShowBalloonTip(20, "Digital Diary HyperClipboard", "Unexpected error occurred while inserting in HyperClipboard.", ToolTipIcon.Error)
            End If
        End Try
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' HCBList is changed first, while List1.SelectedIndex still points at the entry being
        ' deleted.
        HCBList.Items.RemoveAt(Me.List1.SelectedIndex)
        Me.List1.Items.RemoveAt(Me.List1.SelectedIndex)
        ' Moves the selection to the last entry. When the list is empty this is -1, which clears
        ' the selection.
        Me.List1.SelectedIndex = Me.List1.Items.Count - 1
        If Me.List1.Items.Count = 0 Then Me.Button3.Enabled = False
        Me.Label1.Text = " " & HCBList.Items.Count & " records were copied to HyperClipboard."
    End Sub
    Private Sub Check1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check1.CheckedChanged
        HyperAutoInsert = Check1.CheckState
    End Sub
End Class
