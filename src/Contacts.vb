''' <summary>
''' A form that lists contacts from the DDContact table, shows the selected contact's details and
''' photo, searches by one chosen field, and deletes contacts or opens the AddContact dialog to add
''' or edit one. On Load, the refresh handler fills List1, and setting SelectedIndex to 0 fires
''' List1_SelectedIndexChanged, which queries that contact's row. Every handler shares the one
''' ProConn/ProComm pair and closes ProConn before changing the selection, because the selection
''' handler opens ProConn again. Selecting a contact sets PhotoByte to that contact's photo bytes.
''' Adding a contact clears PhotoByte; editing leaves it holding the selected contact's photo.
''' </summary>
Public Class Contacts

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.        
        Icon = DDImgLst.LoadIco("DD.ico")
        Panel3.BackgroundImage = DDImgLst.LoadImg("ContactsTitle.jpg")
    End Sub

    Private Sub Contacts_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Dispose()
    End Sub

    Private Sub Contacts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Button3_Click(sender, e)
        ' Search needs a field chosen, so the combo box is set to the first case that
        ' Button1_Click handles.
        SrchBy.SelectedItem = "Name"
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Close()
    End Sub
    Private Sub List1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles List1.SelectedIndexChanged
        Label3.Text = CStr(List1.SelectedItem)
        ProConn.Open()
        ' OleDb parameters are matched by position, so the "?" name is not used. If several rows
        ' share the name, only the first row returned is shown, because of the Exit While below.
        ProComm.CommandText = "SELECT * FROM DDContact WHERE ConName=?"
        ProComm.Parameters.Clear()
        ProComm.Parameters.AddWithValue("?", Convert.ToString(List1.SelectedItem))
        ProComm.Connection = ProConn
        Dim dr As OleDb.OleDbDataReader = ProComm.ExecuteReader()

        While dr.Read
            ' These temporary boxes turn the plain column text into RTF fragments, which are
            ' spliced into Text1 and disposed after use.
            Dim RTBBirth, RTBCell, RTBTele, RTBEMails, RTBOthers, RTBRelation As New RichTextBox
            RTBBirth.Text = NullHelp(dr("ConBirth"))
            RTBRelation.Text = NullHelp(dr("ConRelation"))

            If Trim(RTBBirth.Text) = "" Then RTBBirth.Text = "Not Mentioned"
            If Trim(RTBRelation.Text) = "" Then RTBRelation.Text = "Not Mentioned"

            GRPToItem(NullHelp(dr("ConTele")), RTBTele)
            GRPToItem(NullHelp(dr("ConCell")), RTBCell)
            GRPToItem(NullHelp(dr("ConEmail")), RTBEMails)
            GRPToItem(NullHelp(dr("ConOther")), RTBOthers)

            ' The trailing vbCrLf matches what GRPToItem produces, since the next heading follows
            ' without its own \par.
            If Trim(RTBTele.Text) = "" Then RTBTele.Text = "Not Mentioned" & vbCrLf
            If Trim(RTBCell.Text) = "" Then RTBCell.Text = "Not Mentioned" & vbCrLf
            If Trim(RTBEMails.Text) = "" Then RTBEMails.Text = "Not Mentioned" & vbCrLf
            If Trim(RTBOthers.Text) = "" Then RTBOthers.Text = "Not Mentioned" & vbCrLf
            ' Each RTBx.Rtf is a complete {\rtf1...} group nested inside the outer document.
            ' Colour table entry 1 is red, so each heading is switched to red with \cf1 and back
            ' to the default with \cf0. Birth and Relation get an explicit \par after them, while
            ' the grouped fields rely on their trailing line break.
            Text1.Rtf = "{\rtf1\fbidis\ansi\ansicpg1256\deff0\deflang3073{\fonttbl{\f0\fnil\fcharset0 Tahoma;}}{\colortbl ;\red255\green0\blue0;}\viewkind4\uc1\pard\ltrpar\cf1\b\f0\fs17 Birth:\cf0\par" & RTBBirth.Rtf & "\par\cf1 Relation:\cf0\par" & RTBRelation.Rtf & "\par\cf1 Telephone:\cf0\par" & RTBTele.Rtf & "\cf1 Cell phone:\cf0\par" & RTBCell.Rtf & "\cf1 E-Mails:\cf0\par" & RTBEMails.Rtf & "\cf1 Other info:\cf0\par" & "\pard\ltrpar" & RTBOthers.Rtf & "\b0\fs17}"
            RTBBirth.Dispose() : RTBCell.Dispose() : RTBTele.Dispose() : RTBEMails.Dispose() : RTBOthers.Dispose() : RTBRelation.Dispose()

            ' A null photo shows the stock image and clears PhotoByte, so a later edit does not
            ' carry over the previous contact's photo.
            If IsDBNull(dr("ConPhoto")) Then
                ConPhoto.BackgroundImage = DDImgLst.LoadImg("ContactPhoto.jpg")
                PhotoByte = Nothing
            Else
                PhotoByte = dr("ConPhoto")
                Dim PhotoStream As New IO.MemoryStream(PhotoByte)
                ConPhoto.BackgroundImage = Image.FromStream(PhotoStream)
            End If
            Exit While
        End While

        ' The parameter is cleared so that later parameterless queries on the same shared command
        ' do not carry it.
        ProComm.Parameters.Clear()
        ProConn.Close()

    End Sub

    ''' <summary>
    ''' Splits GRPStr on the five-character separator " /+/ " and appends each item to OutputStr
    ''' followed by vbCrLf. Only text that ends in a separator is emitted, so "a /+/ bc /+/ " gives
    ''' "a" and "bc".
    ''' </summary>
    Private Sub GRPToItem(ByVal GRPStr As String, ByVal OutputStr As RichTextBox)
        Dim GRPTxt As New TextBox
        ' Pos(1) is the 1-based start of the current item and Pos(0) the position of the next
        ' separator. For "a /+/ bc /+/ ", InStr finds 2, Select(0,1) gives "a", and Pos(1) becomes
        ' 7. Next InStr finds 9, Select(6,2) gives "bc", and Pos(1) becomes 14. InStr then returns
        ' 0 past the end.
        Dim Pos(1) As Integer
        GRPTxt.Text = GRPStr
        Pos(1) = 1
        While True
            Pos(0) = InStr(Pos(1), GRPTxt.Text, " /+/ ")
            If Pos(0) = 0 Then Exit While
            ' TextBox.Select takes a 0-based start, hence Pos(1) - 1.
            GRPTxt.Select(Pos(1) - 1, Pos(0) - Pos(1))
            ' Text is appended rather than replaced, so each call needs a fresh box.
            OutputStr.Text &= GRPTxt.SelectedText & vbCrLf
            Pos(1) = Pos(0) + 5
        End While

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        List1.Items.Clear()
        ProConn.Open()
        ProComm.CommandText = "SELECT ConName FROM DDContact"
        ProComm.Connection = ProConn
        Dim dr As OleDb.OleDbDataReader = ProComm.ExecuteReader()

        While dr.Read
            List1.Items.Add(dr("ConName"))
        End While
        ProConn.Close()

        ' With no rows, the Delete and Edit buttons keep whatever enabled state they had, and the
        ' user is offered the Add dialog.
        If List1.Items.Count = 0 Then
            ConPhoto.BackgroundImage = DDImgLst.LoadImg("ContactPhoto.jpg")
            If MsgBox("No contacts records found in your account." & vbCr & "Do you want to start adding contacts?", MsgBoxStyle.YesNo, "No records found") = MsgBoxResult.Yes Then
                Button7_Click(sender, e)
            End If
        Else
            List1.SelectedIndex = 0
            Group1.Text = "All contacts = " & List1.Items.Count & " record(s)."
            Button5.Enabled = True
            Button8.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Filtering is done in memory over every row rather than in SQL. CompareMethod.Text makes the
    ''' match case-insensitive, so "ann" matches "Joanne".
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        List1.Items.Clear()
        Dim dr As OleDb.OleDbDataReader
        Dim SrchField As String


        Select Case CStr(SrchBy.SelectedItem)
            Case "Name"
                SrchField = "ConName"

            Case "Cell phone"
                SrchField = "ConCell"

            Case "Telephone"
                SrchField = "ConTele"

            Case "E-mail"
                SrchField = "ConEmail"


        End Select

        ProConn.Open()
        ProComm.CommandText = "SELECT * FROM DDContact"
        ProComm.Connection = ProConn
        dr = ProComm.ExecuteReader()

        While dr.Read
            If InStr(NullHelp(dr(SrchField)), Trim(SrchFor.Text), CompareMethod.Text) = 0 Then

            Else
                List1.Items.Add(dr("ConName"))
            End If
        End While
        ProConn.Close()

        ' With no matches, the details pane and name label are cleared, since no selection change
        ' will refresh them.
        If List1.Items.Count = 0 Then
            ConPhoto.BackgroundImage = DDImgLst.LoadImg("ContactPhoto.jpg")
            Text1.Text = ""
            Label3.Text = ""
            Button5.Enabled = False
            Button8.Enabled = False
            MsgBox("No matches found.", MsgBoxStyle.Information, Nothing)
        Else

            List1.SelectedIndex = 0
            Button5.Enabled = True
            Button8.Enabled = True


        End If
        ' The "Matches" wording is what Button5_Click checks to decide which caption to rebuild.
        Group1.Text = "Matches = " & List1.Items.Count & " record(s)."

    End Sub

    Private Sub SrchFor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SrchFor.KeyPress
        ' Enter runs the search directly, whatever Button1's enabled state. With blank text, InStr
        ' returns the start position, so every row matches.
        If Asc(e.KeyChar) = Keys.Return Then
            Button1_Click(sender, New System.EventArgs())
        End If
    End Sub

    Private Sub SrchFor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SrchFor.TextChanged
        If Trim(SrchFor.Text) = "" Then
            Button1.Enabled = False
        Else
            Button1.Enabled = True
        End If
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        AddContact.Text = "Add Contact"
        ' PhotoByte is cleared so the Add dialog starts without the last selected contact's photo.
        PhotoByte = Nothing
        AddContact.ShowDialog()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' PhotoByte is left as set by List1_SelectedIndexChanged, so the dialog opens with the
        ' selected contact's photo bytes.
        AddContact.Text = "Edit Contact"
        AddContact.ShowDialog()
        ' Shows the edited contact, as renaming the selected item does on Windows.
        List1_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' The delete removes every row with this name, not only the one shown.
        ProComm.CommandText = "Delete From DDContact WHERE ConName=?"
        ProComm.Parameters.Clear()
        ProComm.Parameters.AddWithValue("?", Convert.ToString(List1.SelectedItem))
        ProComm.Connection = ProConn
        ProComm.Connection.Open()
        ProComm.ExecuteNonQuery()
        ProComm.Connection.Close()
        ProComm.Parameters.Clear()

        List1.Items.Remove(List1.SelectedItem)
        ' The caption is rebuilt in whichever mode it was in, full list or search results.
        If InStr(Group1.Text, "Matches", CompareMethod.Text) <> 0 Then
            Group1.Text = "Matches = " & List1.Items.Count & " record(s)."
        Else
            Group1.Text = "All contacts = " & List1.Items.Count & " record(s)."
        End If

        If List1.Items.Count = 0 Then
            Button5.Enabled = False
            Button8.Enabled = False
        Else
            ' Selecting index 0 reloads the details pane for the new first contact.
            List1.SelectedIndex = 0
        End If

        MsgBox("Contact deleted.", MsgBoxStyle.Information, Nothing)
    End Sub
End Class
