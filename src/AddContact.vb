' Lets the user add a contact or edit an existing one, storing it as a row of the DDContact table.
' The form's caption, "Add Contact" or "Edit Contact", picks the mode on load and on save. Each
' contact detail sits in two places that must be kept in step: a hidden list for its type, and a
' labelled line such as "E-mail: x" in MoreConLst. In edit mode, loading splits each stored column
' into its hidden list and then builds the visible lines from those lists. Saving checks that the
' name is unique, refills the dataset, and writes each hidden list back to its column as one
' delimited string.
Imports System.Data
Imports System.Data.OleDb
Imports System.IO
Imports System.Windows.Forms

Public Class AddContact
    ''' <summary>
    ''' Holds every DDContact row, filled through ConDA, so that a row can be added or found and
    ''' then written back by ConDA.Update.
    ''' </summary>
    Dim ConDS As New DataSet
    Dim ConCB As New OleDbCommandBuilder(ConDA)
    Dim ConRow As DataRow
    ''' <summary>
    ''' One list per detail type, holding bare values without their labels. MoreConLst shows the
    ''' same values with labels, so every add, edit or delete must change both.
    ''' </summary>
    Dim GRPTele, GRPCell, GRPEmail, GRPOther As New ListBox

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Photo1.BackgroundImage = DDImgLst.LoadImg("ContactPhoto.jpg")
        Icon = DDImgLst.LoadIco("DD.ico")

    End Sub

    ''' <summary>
    ''' Joins the items, putting the delimiter after every item, trailing one included: items "a"
    ''' and "b" give "a /+/ b /+/ ". An empty list exits without assigning, so the result is
    ''' Nothing.
    ''' </summary>
    Private Function ItemToGRP(ByVal GRPLst As ListBox) As String
        If GRPLst.Items.Count = 0 Then
            Exit Function
        Else
            Dim n As Integer
            For n = 0 To GRPLst.Items.Count - 1
                ItemToGRP += GRPLst.Items(n) + " /+/ "
            Next n
        End If
    End Function

    ''' <summary>
    ''' Reverses ItemToGRP by splitting on " /+/ ". Text after the last delimiter is dropped, so
    ''' only delimiter-terminated values come back.
    ''' </summary>
    Private Sub GRPToItem(ByVal GRPStr As String, ByVal GRPLst As ListBox)
        GRPLst.Items.Clear()
        Dim GRPTxt As New TextBox
        Dim Pos(1) As Integer
        GRPTxt.Text = GRPStr
        ' InStr positions start at 1 and TextBox.Select starts at 0, hence the -1 below. For "a
        ' /+/ b /+/ ": the delimiter is found at 2, giving "a"; the next search starts at 7, finds
        ' 8 and gives "b"; then no match ends the loop.
        Pos(1) = 1
        Do
            Pos(0) = InStr(Pos(1), GRPTxt.Text, " /+/ ")
            If Pos(0) = 0 Then Exit Do
            GRPTxt.Select(Pos(1) - 1, Pos(0) - Pos(1))
            GRPLst.Items.Add(GRPTxt.SelectedText)
            ' Skips past the five-character delimiter.
            Pos(1) = Pos(0) + 5
        Loop
    End Sub

    ''' <summary>
    ''' Turns the selected line back into its bare value. Each label is removed wherever it occurs
    ''' in the text, not only at the start, and the result is trimmed.
    ''' </summary>
    Private Function FilterConName() As String
        FilterConName = MoreConLst.SelectedItem
        FilterConName = Replace(FilterConName, "Telephone: ", "")
        FilterConName = Replace(FilterConName, "Cell phone: ", "")
        FilterConName = Replace(FilterConName, "E-mail: ", "")
        FilterConName = Replace(FilterConName, "Other info: ", "")
        FilterConName = Trim(FilterConName)
    End Function

    Private Sub CountTypes()
        Label29.Text = "Telephone: " + CStr(GRPTele.Items.Count) + " record(s)"
        Label30.Text = "Cell phone: " + CStr(GRPCell.Items.Count) + " record(s)"
        Label31.Text = "E-mail: " + CStr(GRPEmail.Items.Count) + " record(s)"
        Label32.Text = "Other info: " + CStr(GRPOther.Items.Count) + " record(s)"
    End Sub

    ''' <summary>
    ''' The prefix lengths 11, 12, 8 and 12 are the label lengths including ": ". Selecting a line
    ''' puts its type into Combo3 and its value into MoreConTxt, ready for Button14 or Button15.
    ''' </summary>
    Private Sub MoreConLst_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoreConLst.SelectedIndexChanged
        If Strings.Left(MoreConLst.SelectedItem, 11) = "Telephone: " Then
            Combo3.SelectedItem = "Telephone"
        ElseIf Strings.Left(MoreConLst.SelectedItem, 12) = "Cell phone: " Then
            Combo3.SelectedItem = "Cell phone"
        ElseIf Strings.Left(MoreConLst.SelectedItem, 8) = "E-mail: " Then
            Combo3.SelectedItem = "E-mail"
        ElseIf Strings.Left(MoreConLst.SelectedItem, 12) = "Other info: " Then
            Combo3.SelectedItem = "Other info"
        End If
        MoreConTxt.Text = FilterConName()
    End Sub

    ''' <summary>
    ''' Adds a new detail of Combo3's type. ListBox.FindStringExact ignores case, so a line that
    ''' differs from an existing one only in case counts as a duplicate; the input is then cleared
    ''' and nothing is added.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        If Trim(MoreConTxt.Text) = "" Then
            Exit Sub
        ElseIf MoreConLst.FindStringExact(Combo3.SelectedItem + ": " + Trim(MoreConTxt.Text)) <> -1 Then
            MoreConTxt.Text = ""
            Exit Sub
        Else
            Select Case Combo3.SelectedItem
                Case "Telephone"
                    GRPTele.Items.Add(Trim(MoreConTxt.Text))
                Case "Cell phone"
                    GRPCell.Items.Add(Trim(MoreConTxt.Text))
                Case "E-mail"
                    GRPEmail.Items.Add(Trim(MoreConTxt.Text))
                Case "Other info"
                    GRPOther.Items.Add(Trim(MoreConTxt.Text))
            End Select
            MoreConLst.Items.Add(Combo3.SelectedItem + ": " + Trim(MoreConTxt.Text))
            ' Selecting the new line raises SelectedIndexChanged, which reloads Combo3 and the
            ' text box from it.
            MoreConLst.SelectedItem = Combo3.SelectedItem + ": " + Trim(MoreConTxt.Text)
            Button14.Enabled = True
            Button15.Enabled = True
            CountTypes()
        End If
    End Sub

    ''' <summary>
    ''' Replaces the selected detail. It does nothing if the box is blank or the untrimmed text
    ''' already matches the selected line. If the change would duplicate another line, the box is
    ''' restored to the selected value.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        If Trim(MoreConTxt.Text) = "" Or Combo3.SelectedItem + ": " + MoreConTxt.Text = MoreConLst.SelectedItem Then
            Exit Sub
        ElseIf MoreConLst.FindStringExact(Combo3.SelectedItem + ": " + Trim(MoreConTxt.Text)) <> -1 Then
            MoreConTxt.Text = FilterConName()
            Exit Sub
        Else
            ' The old value is removed from the list of the selected line's type, and the new
            ' value goes to Combo3's type below, so an edit can move a detail to another type. The
            ' new value is appended at the end of its hidden list, not at the old position.
            If Strings.Left(MoreConLst.SelectedItem, 11) = "Telephone: " Then
                GRPTele.Items.RemoveAt(GRPTele.FindStringExact(FilterConName()))
            ElseIf Strings.Left(MoreConLst.SelectedItem, 12) = "Cell phone: " Then
                GRPCell.Items.RemoveAt(GRPCell.FindStringExact(FilterConName()))
            ElseIf Strings.Left(MoreConLst.SelectedItem, 8) = "E-mail: " Then
                GRPEmail.Items.RemoveAt(GRPEmail.FindStringExact(FilterConName()))
            ElseIf Strings.Left(MoreConLst.SelectedItem, 12) = "Other info: " Then
                GRPOther.Items.RemoveAt(GRPOther.FindStringExact(FilterConName()))
            End If
            Select Case Combo3.SelectedItem
                Case "Telephone"
                    GRPTele.Items.Add(Trim(MoreConTxt.Text))
                Case "Cell phone"
                    GRPCell.Items.Add(Trim(MoreConTxt.Text))
                Case "E-mail"
                    GRPEmail.Items.Add(Trim(MoreConTxt.Text))
                Case "Other info"
                    GRPOther.Items.Add(Trim(MoreConTxt.Text))
            End Select
            ' The visible line is replaced in place, so MoreConLst keeps its order.
            MoreConLst.Items(MoreConLst.SelectedIndex) = Combo3.SelectedItem + ": " + Trim(MoreConTxt.Text)
            CountTypes()
        End If
    End Sub

    ''' <summary>
    ''' The hidden list is the one named by the selected line's type, whatever Combo3 shows now.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        Select Case Split(MoreConLst.SelectedItem, ": ")(0)
            Case "Telephone"
                GRPTele.Items.RemoveAt(GRPTele.FindStringExact(FilterConName()))
            Case "Cell phone"
                GRPCell.Items.RemoveAt(GRPCell.FindStringExact(FilterConName()))
            Case "E-mail"
                GRPEmail.Items.RemoveAt(GRPEmail.FindStringExact(FilterConName()))
            Case "Other info"
                GRPOther.Items.RemoveAt(GRPOther.FindStringExact(FilterConName()))
        End Select
        MoreConLst.Items.RemoveAt(MoreConLst.SelectedIndex)
        CountTypes()
        If MoreConLst.Items.Count = 0 Then
            Button14.Enabled = False
            Button15.Enabled = False
            MoreConTxt.Text = ""
        Else
            MoreConLst.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' ConOtherTxt always holds the relation that Button20 saves: for "Other" it is shown for free
    ''' text, and for any other choice it is hidden and filled with the choice.
    ''' </summary>
    Private Sub Combo2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo2.SelectedIndexChanged
        If Combo2.SelectedItem = "Other" Then
            ConOtherTxt.Visible = True
            ConOtherTxt.Text = ""
        Else
            ConOtherTxt.Visible = False
            ConOtherTxt.Text = Combo2.SelectedItem
        End If
    End Sub

    ''' <summary>
    ''' Saves the contact. Any exception is shown as a message and the form stays open.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Try
            Dim I As Integer
            If Trim(ConNameTxt.Text) = "" Then
                MsgBox("You must enter a name for your contact.", MsgBoxStyle.Critical, "Error")
                Exit Sub
            Else
                ProConn.Open()
                ProComm.Parameters.Clear()
                ProComm.CommandText = "SELECT * FROM DDContact WHERE ConName=?"
                ProComm.Parameters.AddWithValue("@ConName", Trim(ConNameTxt.Text))
                ProComm.Connection = ProConn
                Dim ProDR As OleDbDataReader = ProComm.ExecuteReader
                ProComm.Parameters.Clear()

                ' Any row with the trimmed name blocks the save in add mode. In edit mode a match
                ' is allowed only when the name is still the one selected in Contacts.List1;
                ' otherwise the old name is put back.
                Do While ProDR.Read
                    Select Case Me.Text
                        Case "Add Contact"
                            ConNameTxt.Text = ""
                        Case "Edit Contact"
                            If Contacts.List1.SelectedItem = Trim(ConNameTxt.Text) Then
                                Exit Do
                            Else
                                ConNameTxt.Text = Contacts.List1.SelectedItem
                            End If
                    End Select
                    MsgBox("This contact name is already taken.", MsgBoxStyle.Critical, "Error")
                    ProConn.Close()
                    Exit Sub
                Loop
                I = 1
                ProConn.Close()
                Application.DoEvents()

                ' Refilling gives the adapter current rows. AcceptChanges marks them unchanged, so
                ' Update sends only the row added or edited below.
                ConDS.Clear()
                ConDA.Fill(ConDS)
                ConDS.AcceptChanges()
                Application.DoEvents()

                Select Case Me.Text
                    Case "Add Contact"
                        ConRow = ConDS.Tables(0).NewRow
                        ConRow(0) = ConNameTxt.Text
                        ConRow(1) = Date1.Text
                        ConRow(2) = ConOtherTxt.Text
                        ConRow(3) = ItemToGRP(GRPTele)
                        ConRow(4) = ItemToGRP(GRPCell)
                        ConRow(5) = ItemToGRP(GRPEmail)
                        ConRow(6) = ItemToGRP(GRPOther)
                        ConRow(7) = PhotoByte
                        ConDS.Tables(0).Rows.Add(ConRow)
                        ConDA.Update(ConDS)
                        Application.DoEvents()

                        Contacts.List1.Items.Add(ConNameTxt.Text)
                        Contacts.List1.SelectedItem = ConNameTxt.Text
                        Contacts.Button5.Enabled = True
                        Contacts.Button8.Enabled = True
                    Case "Edit Contact"
                        ' Column 0 is made the key so Rows.Find can locate the row by its old
                        ' name, taken from the Contacts list before that list is renamed.
                        ConDS.Tables(0).PrimaryKey = New DataColumn() {ConDS.Tables(0).Columns(0)}
                        ConRow = ConDS.Tables(0).Rows.Find(Contacts.List1.SelectedItem)
                        ConRow(0) = ConNameTxt.Text
                        ConRow(1) = Date1.Text
                        ConRow(2) = ConOtherTxt.Text
                        ConRow(3) = ItemToGRP(GRPTele)
                        ConRow(4) = ItemToGRP(GRPCell)
                        ConRow(5) = ItemToGRP(GRPEmail)
                        ConRow(6) = ItemToGRP(GRPOther)
                        ConRow(7) = PhotoByte
                        ConDA.Update(ConDS)
                        Contacts.List1.Items(Contacts.List1.SelectedIndex) = ConNameTxt.Text
                End Select
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try

    End Sub

    Private Sub AddContact_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub AddContact_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A fresh adapter and command builder are made on each load. The builder generates the
        ' insert and update commands that ConDA.Update uses when saving.
        ConDA = New OleDbDataAdapter("select * from DDContact", ProConn)
        ConCB = New OleDbCommandBuilder(ConDA)
        ConDA.Fill(ConDS)
        ' Starting at "Other" leaves the free-text relation box shown for a new contact.
        Combo2.SelectedItem = "Other"
        Combo3.SelectedIndex = 0
        If Me.Text = "Edit Contact" Then
            ' OleDbConnection.Open throws if the connection is already open, so it is closed
            ' first.
            ProConn.Close()
            ProConn.Open()
            ProComm.Parameters.Clear()
            ProComm.CommandText = "SELECT * FROM DDContact WHERE ConName=?"
            ProComm.Parameters.AddWithValue("@ConName", Convert.ToString(Contacts.List1.SelectedItem))
            ProComm.Connection = ProConn
            Dim ProDR As OleDbDataReader = ProComm.ExecuteReader
            ProComm.Parameters.Clear()

            ' Only the first matching row is read, because of Exit Do.
            Do While ProDR.Read
                ConNameTxt.Text = ProDR("ConName")
                Date1.Text = ProDR("ConBirth")
                ConOtherTxt.Text = NullHelp(ProDR("ConRelation"))
                ' A known relation selects its Combo2 entry, whose handler hides the box. For an
                ' unknown one, Combo2 is already "Other" from the load, so no change event is
                ' raised and the text just read is kept.
                If Combo2.FindStringExact(Trim(ConOtherTxt.Text)) <> -1 Then
                    Combo2.SelectedItem = ConOtherTxt.Text
                Else
                    Combo2.SelectedItem = "Other"
                End If
                GRPToItem(NullHelp(ProDR("ConTele")), GRPTele)
                GRPToItem(NullHelp(ProDR("ConCell")), GRPCell)
                GRPToItem(NullHelp(ProDR("ConEmail")), GRPEmail)
                GRPToItem(NullHelp(ProDR("ConOther")), GRPOther)
                ' PhotoByte holds the bytes that Button20 writes to column 7, so it must match the
                ' picture shown.
                If IsDBNull(ProDR("ConPhoto")) Then
                    Photo1.BackgroundImage = DDImgLst.LoadImg("ContactPhoto.jpg")
                    PhotoByte = Nothing
                Else
                    PhotoByte = CType(ProDR("ConPhoto"), Byte())
                    Photo1.BackgroundImage = Image.FromStream(New MemoryStream(PhotoByte))
                End If
                Application.DoEvents()
                Exit Do
            Loop
            ProConn.Close()

            CountTypes()
            Dim I As Integer
            For I = 0 To GRPTele.Items.Count - 1
                MoreConLst.Items.Add("Telephone: " + GRPTele.Items(I))
            Next
            For I = 0 To GRPCell.Items.Count - 1
                MoreConLst.Items.Add("Cell phone: " + GRPCell.Items(I))
            Next
            For I = 0 To GRPEmail.Items.Count - 1
                MoreConLst.Items.Add("E-mail: " + GRPEmail.Items(I))
            Next
            For I = 0 To GRPOther.Items.Count - 1
                MoreConLst.Items.Add("Other info: " + GRPOther.Items(I))
            Next
            If MoreConLst.Items.Count = 0 Then
                Button14.Enabled = False
                Button15.Enabled = False
            Else
                MoreConLst.SelectedIndex = 0
                Button14.Enabled = True
                Button15.Enabled = True
            End If
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        PhotoDia128(Photo1)
    End Sub

    ''' <summary>
    ''' Drops the photo: the picture returns to the default and column 7 gets Nothing on the next
    ''' save.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        Photo1.BackgroundImage = DDImgLst.LoadImg("ContactPhoto.jpg")
        PhotoByte = Nothing
    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        ' Closes without saving anything.
        Me.Close()
    End Sub
End Class
