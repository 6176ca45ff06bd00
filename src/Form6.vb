Option Explicit On
Imports System
Imports System.IO
Imports Microsoft.VisualBasic
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Runtime.InteropServices.Marshal
''' <summary>
''' Options window for the signed-in user. It manages the account (photo, rename, password, delete,
''' backup and restore), the display and window settings in DDOption, the RSS feeds in DDRSS and the
''' picture gallery in DDGallery. Its methods share the module-level PhotoByte for both the account
''' photo and the gallery image. Each database step opens AccConn or ProConn and closes it again
''' when done.
''' </summary>
Friend Class Form6
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Adapter over the whole DDAcc table on AccConn. AccCB builds its update commands from this
	''' select, and SaveAccPhoto writes the photo back through it.
	''' </summary>
	Dim AccDA As OleDbDataAdapter = New OleDbDataAdapter("select * from DDAcc", AccConn)
	Dim AccDS As New DataSet
	Dim AccCB As New OleDbCommandBuilder(AccDA)
	''' <summary>
	''' Row of DDAcc found by SaveAccPhoto for the current user.
	''' </summary>
	Dim AccRow As DataRow
	''' <summary>
	''' Gallery adapter bound to the ProConn object that exists when the form is built.
	''' Command2_Click rebuilds it after a rename, because ProConn is then replaced with a
	''' connection to the renamed file.
	''' </summary>
	Dim GalDA As OleDbDataAdapter = New OleDbDataAdapter("select * from DDGallery", ProConn)
	Dim GalDS As New DataSet
	Dim GalCB As New OleDbCommandBuilder(GalDA)
	''' <summary>
	''' Row of DDGallery that Button6_Click edits or Button23_Click adds.
	''' </summary>
	Dim GalRow As DataRow

	Public Sub New()
		MyBase.New()
		InitializeComponent()
		Icon = DDImgLst.LoadIco("DD.ico")
	End Sub

    ''' <summary>
    ''' Loads the current user's photo from DDAcc into AccPhoto. Only the first matching row is
    ''' read. A null photo shows the default picture. Otherwise the bytes are kept in PhotoByte, so
    ''' PhotoByte holds the account photo right after this runs.
    ''' </summary>
    Private Sub GetAccPhoto()
        AccConn.Open()
        ' AccComm is shared with other methods, and OleDb binds parameters to "?" by position.
        ' Leftover parameters from an earlier call would shift the values, so the list is cleared
        ' first.
        AccComm.Parameters.Clear()
        AccComm.CommandText = "SELECT DDphoto FROM DDAcc WHERE DDuser=?"
        AccComm.Parameters.AddWithValue("@DDuser", UserRecog)
        AccComm.Connection = AccConn
        Dim sdsData As OleDbDataReader = AccComm.ExecuteReader
        ' The reader has already taken the parameter values, so the list can be emptied for the
        ' next user of AccComm.
        AccComm.Parameters.Clear()
        Do While (sdsData.Read())
            If IsDBNull(sdsData("DDphoto")) Then
                AccPhoto.BackgroundImage = DDImgLst.LoadImg("AccPhoto.jpg")
            Else
                PhotoByte = sdsData("DDphoto")
                ' The stored bytes are decoded as an image through a memory stream.
                AccPhoto.BackgroundImage = System.Drawing.Image.FromStream(New IO.MemoryStream(PhotoByte))
            End If
            Exit Do
        Loop
        AccConn.Close()
    End Sub

	''' <summary>
	''' Backup copies the user's database file, Data\&lt;user&gt;.DAT, to the chosen path and
	''' overwrites any existing file there. The dialog itself asks before overwriting. Pressing
	''' Cancel does nothing.
	''' </summary>
	Private Sub Button17_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button17.Click
		SfileDia.Title = "Backup your account"
		SfileDia.DefaultExt = "*.DDB"
		SfileDia.OverwritePrompt = True
		SfileDia.Filter = "Digital Diary Backup (*.DDB)|*.DDB"
		Dim Response As DialogResult = SfileDia.ShowDialog()
		If Response = Windows.Forms.DialogResult.OK Then
			File.Copy(DPath & "\Data\" & UserRecog & ".DAT", SfileDia.FileName, True)
			MsgBox("Backup created successfully.", MsgBoxStyle.Information, "Completed")
		End If
	End Sub

	''' <summary>
	''' Restore checks the chosen backup before it replaces the user's .DAT file. The backup must
	''' open as a Jet database with the program's password. Its DDOption.OProgVer must equal DDVer,
	''' and its DDPro.profpage must equal the current one. The file is then copied over and Form1's
	''' content tree is rebuilt.
	''' </summary>
	Private Sub Button18_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button18.Click
        OfileDia.Title = "Restore your account"
        OfileDia.DefaultExt = "*.DDB"
        OfileDia.Multiselect = False
        OfileDia.Filter = "Digital Diary Backup (*.DDB)|*.DDB"
        Dim Response As DialogResult = OfileDia.ShowDialog()
        'If the response is "OK", then...
        If Response = Windows.Forms.DialogResult.OK Then
            Dim RefComm As New OleDbCommand
            Dim RefConn As OleDbConnection
            Dim RefData As OleDbDataReader
            'Read the profile passord
            ProConn.Open()
            ' Reads the current profile password. This reader stays open on ProConn while the
            ' backup is checked.
            ProComm.CommandText = "SELECT profpage FROM DDPro"
            ProComm.Connection = ProConn
            Dim sdsData As OleDbDataReader = ProComm.ExecuteReader
            'Create a checking connection
            Try
                ' Opening fails for a file that is not a Jet database or that has another
                ' password. The catch then reports a wrong file and stops.
                RefConn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;DATA SOURCE=" & OfileDia.FileName & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
                RefConn.Open()
            Catch
                MsgBox("The file you selected is not a Digital Diary Account.", MsgBoxStyle.Critical, "Error")
                ProConn.Close()
                Return
            End Try
            ' Only the first row of the current DDPro is used, because of the Exit Do at the end.
            ' If that table has no rows, the loop is skipped and the copy goes ahead without the
            ' version and password checks.
            Do While (sdsData.Read())
                Try
                    RefComm.Connection = RefConn
                    'Read the version number
                    RefComm.CommandText = "SELECT OProgVer FROM DDOption"
                    RefData = RefComm.ExecuteReader
                    Do While (RefData.Read())
                        ' Only the first DDOption row of the backup is compared. For example, a
                        ' backup with "2.0" while DDVer is "2.1" stops here, and both connections
                        ' are closed before returning.
                        If RefData("OProgVer") <> DDVer Then
                            MsgBox("The account you are trying to restore is created by Digital Diary " & RefData("OProgVer") & vbCr & "Your current account is created by Digital Diary " & DDVer & vbCr & vbCr & "It's recommended to use Digital Diary Upgrader instead of restoring your old account to avoid any loss in data or unexpected errors.", MsgBoxStyle.Critical, "Version mismatch")
                            RefConn.Close()
                            ProConn.Close()
                            Return
                        End If
                        Exit Do
                    Loop
                    ' RefComm's first reader is still open. Closing the connection ends it, so
                    ' RefComm can run the next query.
                    RefConn.Close()
                    RefConn.Open()
                    RefComm.Connection = RefConn
                    'Get the users profile password
                    RefComm.CommandText = "SELECT profpage FROM DDPro"
                    RefData = RefComm.ExecuteReader
                    Do While (RefData.Read())
                        ' The backup's password must equal the current account's password, or the
                        ' restore stops.
                        If RefData("profpage") <> sdsData("profpage") Then
                            MsgBox("Your current account password mismatch with the backup account password." & vbCr & vbCr & "May be you have changed the password of the current account, you have to remember the old password of the backup (old) account to restore your data." & vbCr & "If you remembered your old password, change your current password to the old one from Options and try to restore your backup account again." & vbCr & "You can set back your password after restoring your backup.", MsgBoxStyle.Critical, "Error")
                            RefConn.Close()
                            ProConn.Close()
                            Return
                        End If
                        Exit Do
                    Loop
                    RefConn.Close()
                Catch
                    MsgBox("An error occured while restoring your account for the following reasons: " & vbCr & "- The account you are trying to restore is created by a very old version of Digital Diary." & vbCr & "- The file you selected is not a Digital Diary Account." & vbCr & vbCr & "It's recommended to use Digital Diary Upgrader instead of restoring your old account to avoid any loss in data or unexpected errors.", MsgBoxStyle.Critical, "Error")
                    RefConn.Close()
                    ProConn.Close()
                    Return
                End Try
                Exit Do
            Loop
            ' ProConn is closed before the copy, so the user's database file is not held open
            ' while it is overwritten.
            ProConn.Close()
            File.Copy(OfileDia.FileName, DPath & "\Data\" & UserRecog & ".DAT", True)
            Application.DoEvents()
            ' The tree is cleared and filled again by AddCntnt from the restored data. Then its
            ' first node is selected.
            Form1.ConList.Nodes.Clear()
            AddCntnt()
            Form1.ConList.SelectedNode = Form1.ConList.Nodes.Item(0)
            Form1.ConList.Refresh()
            MsgBox("Restoring process completed successfully.", MsgBoxStyle.Information, "Completed")
        End If
	End Sub
	''' <summary>
	''' Writes PhotoByte as the current user's photo. DDAcc is reloaded into AccDS, the row is found
	''' by user name, its third column is set, and Update sends the change through the command
	''' builder.
	''' </summary>
	Sub SaveAccPhoto()
		AccDS.Clear()
		AccDA.Fill(AccDS)
		' All filled rows are marked unchanged, so Update sends only the row edited below.
		AccDS.AcceptChanges()
		Application.DoEvents()
		' Rows.Find needs a primary key. The first column is used, and it is looked up with
		' UserRecog.
		Dim pk(0) As DataColumn
		pk(0) = AccDS.Tables(0).Columns(0)
		AccDS.Tables(0).PrimaryKey = pk
		' Find returns Nothing when no row has this user name.
		AccRow = AccDS.Tables(0).Rows.Find(UserRecog)
		AccRow(2) = PhotoByte
		AccDA.Update(AccDS)
	End Sub
	''' <summary>
	''' Removes the account photo. The default picture is shown, PhotoByte is cleared, and that
	''' empty value is saved.
	''' </summary>
	Private Sub Button20_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button20.Click
		AccPhoto.BackgroundImage = DDImgLst.LoadImg("AccPhoto.jpg")
		PhotoByte = Nothing
		SaveAccPhoto()
	End Sub

	''' <summary>
	''' The photo is picked through PhotoDia128 and then stored with whatever PhotoByte holds
	''' afterwards. Any exception from either step goes to the help label in red instead of a
	''' message box.
	''' </summary>
	Private Sub Button21_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button21.Click
		Try
			'Create a OpenFileDialog to get the user photo
			PhotoDia128(AccPhoto)
			Application.DoEvents()
			SaveAccPhoto()
		Catch ex As Exception
			HlpLblTxt(Color.Red, ex.Message)
		End Try
	End Sub

    ''' <summary>
    ''' Rename (Check1) cannot be combined with delete (Check3): checking it unchecks Check3.
    ''' Unchecking it empties and greys the new-name box.
    ''' </summary>
    Private Sub Check1_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Check1.CheckStateChanged
        'Activate or deactivate the choices
        If Check1.CheckState = CheckState.Checked Then
            Text1.Enabled = True
            Text1.BackColor = Color.White
            If Check3.CheckState = CheckState.Checked Then Check3.CheckState = CheckState.Unchecked
        Else
            Text1.Enabled = False
            Text1.Text = ""
            Text1.BackColor = Color.Silver
        End If
    End Sub
    ''' <summary>
    ''' Password change (Check2) also clears Check3 when checked. When unchecked, it empties and
    ''' greys both password boxes, so an empty pair later passes the confirmation test.
    ''' </summary>
    Private Sub Check2_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Check2.CheckStateChanged
        'Activate or deactivate the choices
        If Check2.CheckState = CheckState.Checked Then
            Text2.Enabled = True
            Text2.BackColor = Color.White
            Text3.Enabled = True
            Text3.BackColor = Color.White
            If Check3.CheckState = CheckState.Checked Then Check3.CheckState = CheckState.Unchecked
        Else
            Text2.Text = ""
            Text3.Text = ""
            Text2.Enabled = False
            Text2.BackColor = Color.Silver
            Text3.Enabled = False
            Text3.BackColor = Color.Silver
        End If
    End Sub
    ''' <summary>
    ''' Deleting excludes the other two choices. Setting Check1 or Check2 to unchecked here also
    ''' runs their own handlers, which clear their text boxes.
    ''' </summary>
    Private Sub Check3_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Check3.CheckStateChanged
        'Activate or deactivate the choices
        If Check3.CheckState = CheckState.Checked Then
            If Check1.CheckState = CheckState.Checked Then
                Check1.CheckState = CheckState.Unchecked
                Text1.Enabled = False
                Text1.BackColor = Color.Silver
            End If
            If Check2.CheckState = CheckState.Checked Then
                Check2.CheckState = CheckState.Unchecked
                Text2.Enabled = False
                Text2.BackColor = Color.Silver
                Text3.Enabled = False
                Text3.BackColor = Color.Silver
            End If
        End If
    End Sub
    ''' <summary>
    ''' Close raises Form6_Closing, which asks whether to save the options.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        'Close the window
        Close()
    End Sub
    ''' <summary>
    ''' Applies the chosen account changes. First it validates all inputs and asks for confirmation.
    ''' Then it renames, changes the password and deletes, in that order. The password step uses
    ''' UserRecog after any rename, so both can be done at once.
    ''' </summary>
    Private Sub Command2_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        'Enabling account settings
        Try
            Dim sdsData As OleDbDataReader
            'Check if the user didn't select any choice
            If Check1.CheckState = CheckState.Unchecked And Check2.CheckState = CheckState.Unchecked And Check3.CheckState = CheckState.Unchecked Then
                MsgBox("There is no choice selected.", MsgBoxStyle.Exclamation, "Error")
                Exit Sub
                'Check if the user want to rename account but didn't type the new name
            ElseIf Check1.CheckState = CheckState.Checked And Trim(Text1.Text) = "" Then
                MsgBox("Type the new user name.", MsgBoxStyle.Exclamation, "Error")
                Exit Sub
                'Check if the user want to rename account but the user name already exist
            End If
            ' The new name is trimmed and upper-cased, and it must not already exist in DDAcc.
            ' RiskNewUser keeps that normalized name while the lookup runs.
            If Check1.CheckState = CheckState.Checked Then
                AccConn.Open()
                AccComm.Parameters.Clear()
                AccComm.CommandText = "SELECT DDuser FROM DDAcc WHERE DDuser=?"
                AccComm.Parameters.AddWithValue("@DDuser", Trim(UCase(Text1.Text)))
                AccComm.Connection = AccConn
                Text1.Text = Trim(UCase(Text1.Text))
                RiskNewUser = Text1.Text
                sdsData = AccComm.ExecuteReader
                AccComm.Parameters.Clear()
                ' The loop body runs at most once: the first row found means the name is taken,
                ' and the method exits.
                Do While (sdsData.Read())
                    Text1.Text = ""
                    MsgBox("This user name is already taken, try to find another name.", MsgBoxStyle.Critical, "Error")
                    AccConn.Close()
                    Exit Sub
                Loop
                AccConn.Close()
                ' Text1 gets back the normalized name, so "  alice " becomes "ALICE" for the
                ' update below.
                Text1.Text = RiskNewUser
            End If
            'Check if the user didn't type both new and confirm passwords
            If Check2.CheckState = CheckState.Checked And Trim(Text2.Text) = "" Or Check2.CheckState = CheckState.Checked And Trim(Text3.Text) = "" Then
                MsgBox("Type the new password.", MsgBoxStyle.Exclamation, "Error")
                Exit Sub
                'Check if the confirmation password didn't match the new password
            ElseIf Text2.Text <> Text3.Text Then
                MsgBox("Confirmation password mismatch with the first password.", MsgBoxStyle.Critical, "Error")
                Exit Sub
            End If
            'Take an action
            If MsgBox("Are you sure you want to confirm your choice?", MsgBoxStyle.YesNo, "Account options") = MsgBoxResult.No Then Exit Sub
            'Close connection  of all objects
            FileClose()
            ' FileClose and closing every connection free the .DAT file so that the rename or the
            ' deletion below can act on it.
            AccConn.Close()
            ProConn.Close()
            AccComm.Connection.Close()
            ProComm.Connection.Close()
            Application.DoEvents()
            'IF rename account is enabled
            If Check1.CheckState = CheckState.Checked Then
                AccComm.Parameters.Clear()
                ' The first "?" takes @NewUser and the second takes @DDuser. OleDb ignores the
                ' names, so the order of the AddWithValue calls matters.
                AccComm.CommandText = "Update DDAcc Set DDuser=? WHERE DDuser=?"
                AccComm.Parameters.AddWithValue("@NewUser", Text1.Text)
                AccComm.Parameters.AddWithValue("@DDuser", Trim(UserRecog))
                AccComm.Connection = AccConn
                AccComm.Connection.Open()
                AccComm.ExecuteNonQuery()
                'Rename the account's records in the remember me file, with the same names
                AccComm.CommandText = "Update DDRem Set RemUser=? WHERE RemUser=?"
                ' The same two parameters, in the same order, rename the user's rows in DDRem.
                AccComm.ExecuteNonQuery()
                AccComm.Parameters.Clear()
                AccComm.Connection.Close()
                'Rename the database
                Rename(DPath & "\Data\" & UCase(UserRecog) & ".DAT", DPath & "\Data\" & UCase(Trim(Text1.Text)) & ".DAT")
                UserRecog = UCase(Trim(Text1.Text)) 'Assign the new user name
                Form1.Label5.Text = "User: " & UserRecog 'Write the new user name
                ' ProConn must point at the renamed file. ConDA and GalDA hold the old connection
                ' object, so they are built again. ProComm picks up the new connection because
                ' each of its uses in this form assigns ProComm.Connection first.
                ProConn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;DATA SOURCE=" & DPath & "\Data\" & UserRecog & ".DAT;Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;") 'Connect to the database
                ConDA = New OleDbDataAdapter("select * from DDContact", ProConn) 'Connect the contact list data adaptor to the new connection string
                GalDA = New OleDbDataAdapter("select * from DDGallery", ProConn) 'Connect the gallery data adaptor to the new connection string
                ' The command builder is recreated for the new gallery adapter, so Button6 and
                ' Button23 can update through it.
                GalCB = New OleDbCommandBuilder(GalDA)
                'Change the current check value
                Check1.Checked = False
                'Get a message
                HlpLblTxt(Color.Red, "Account renamed to " & UserRecog & ".")
            End If
            'If password is changed
            If Check2.CheckState = CheckState.Checked Then
                'Save new password to the account file and acc user file
                AccComm.Parameters.Clear()
                ' The password is stored in DDAcc under UserRecog, which is already the new name
                ' if a rename ran just before.
                AccComm.CommandText = "Update DDAcc Set DDpass=? WHERE DDuser=?"
                AccComm.Parameters.AddWithValue("@DDpass", Text2.Text)
                AccComm.Parameters.AddWithValue("@DDuser", Trim(UserRecog))
                AccComm.Connection = AccConn
                AccComm.Connection.Open()
                AccComm.ExecuteNonQuery()
                AccComm.Parameters.Clear()
                AccComm.Connection.Close()
                'Save the new password to the user file
                ProComm.Parameters.Clear()
                ' The same password is written to DDPro.profpage in the user's own database.
                ' Restore compares this value with the backup's.
                ProComm.CommandText = "Update DDPro Set profpage=? WHERE proflist='ASKEOasd23asd'"
                ProComm.Parameters.AddWithValue("@profpage", Text2.Text)
                ProComm.Connection = ProConn
                ProComm.Connection.Open()
                ProComm.ExecuteNonQuery()
                ProComm.Parameters.Clear()
                ProComm.Connection.Close()
                'Change the current check value
                Check2.Checked = False
                'Get a message
                HlpLblTxt(Color.Red, "Password changed.")
            End If
            'If account deletion is selected
            If Check3.CheckState = CheckState.Checked Then
                'Close the account file
                AccConn.Close()
                'Kill the data base file
                Kill(DPath & "\Data\" & UCase(UserRecog) & ".DAT")
                'Delete account record from the account file
                AccComm.Parameters.Clear()
                ' The account row is deleted after the database file, and the program ends right
                ' after. UserRecog is therefore never used again once its file is gone.
                AccComm.CommandText = "Delete From DDAcc WHERE DDuser=?"
                AccComm.Parameters.AddWithValue("@DDuser", UserRecog)
                AccComm.Connection = AccConn
                AccComm.Connection.Open()
                AccComm.ExecuteNonQuery()
                AccComm.Parameters.Clear()
                AccComm.Connection.Close()
                'Delete account record from the remember me file
                Dim ComDel As New OleDbCommand
                ComDel.CommandText = "Delete From DDRem WHERE RemUser=?"
                ComDel.Parameters.AddWithValue("@RemUser", UCase(UserRecog))
                ' DDRem is cleared through a separate connection built from AccConn's connection
                ' string.
                ComDel.Connection = New OleDbConnection(AccConn.ConnectionString)
                ComDel.Connection.Open()
                ComDel.ExecuteNonQuery()
                ComDel.Connection.Close()
                MsgBox("Your account deleted, you have to exit now.", MsgBoxStyle.Information, "Program need to restart")
                ' The windows owning message boxes are disposed before the end, as at Exit.
                Form2.Dispose()
                ' Once End has run, the program does not return to this handler.
                Me.Dispose()
                End
            End If
            'Get last record count info
            LastRecCount()
        Catch ex As Exception
            ' Any failure in the steps above is shown in a message box. Steps that already ran,
            ' such as a rename, stay in effect.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
	''' <summary>
	''' With styles on, OptView ignores the four stored colours, so their pickers are disabled. The
	''' font colours stay editable because OptView always applies them.
	''' </summary>
	Private Sub StylesCheck_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StylesCheck.CheckedChanged
		If StylesCheck.Checked = True Then
			BakClr.Enabled = False
			BorClr.Enabled = False
			SelBakClr.Enabled = False
			SelBorClr.Enabled = False
		Else
			BakClr.Enabled = True
			BorClr.Enabled = True
			SelBakClr.Enabled = True
			SelBorClr.Enabled = True
		End If
	End Sub
    ''' <summary>
    ''' The interval can be edited only while auto-save is on.
    ''' </summary>
    Private Sub AutoSaveCheck_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AutoSaveCheck.CheckedChanged
        AutoSaveNum.Enabled = AutoSaveCheck.Checked
    End Sub

    ''' <summary>
    ''' Applies the first DDOption row to the main window. It sets ConList's colours and fonts, the
    ''' auto-save interval, the window state, size and position, and DDVer. Form6_Closing calls it
    ''' after SetOpt so that saved options take effect at once.
    ''' </summary>
    Sub OptView()
        Dim sdsData As OleDbDataReader
        'Open the program file
        ProConn.Open()
        'Declare the recordsource and open it to read the 1st record
        ProComm.CommandText = "SELECT * FROM DDOption"
        ProComm.Connection = ProConn
        sdsData = ProComm.ExecuteReader
        Do While (sdsData.Read())
            'Change controls depending on the database value
            If CInt(sdsData("OStyles")) = 0 Then
                Form1.ConList.StylesEnabled = False
                Form1.ConList.BackColor = System.Drawing.Color.FromName(sdsData("OBakClr"))
                Form1.ConList.BorderColor = System.Drawing.Color.FromName(sdsData("OBorClr"))
                Form1.ConList.SelectedBackColor = System.Drawing.Color.FromName(sdsData("OSelBakClr"))
                Form1.ConList.SelectedBorderColor = System.Drawing.Color.FromName(sdsData("OSelBorClr"))
            Else
                Form1.ConList.StylesEnabled = True
            End If
            Form1.ConList.ForeColor = System.Drawing.Color.FromName(sdsData("OFntClr"))
            Form1.ConList.SelectedTextColor = System.Drawing.Color.FromName(sdsData("OSelFntClr"))
            ' Each font is first built plain. Bold and italic then each rebuild it, combining with
            ' the current style. For example, OConBld=1 and OConIta=1 give Bold, then Bold Or
            ' Italic.
            Form1.ConList.TextFont = New System.Drawing.Font(CStr(sdsData("OConFnt")), CInt(sdsData("OConSize")))
            Form1.ConList.DescriptionFont = New System.Drawing.Font(CStr(sdsData("ODescFnt")), CInt(sdsData("ODescSize")))
            If CInt(sdsData("OConBld")) = 1 Then Form1.ConList.TextFont = New System.Drawing.Font(CStr(sdsData("OConFnt")), CInt(sdsData("OConSize")), Form1.ConList.TextFont.Style Or System.Drawing.FontStyle.Bold)
            If CInt(sdsData("OConIta")) = 1 Then Form1.ConList.TextFont = New System.Drawing.Font(CStr(sdsData("OConFnt")), CInt(sdsData("OConSize")), Form1.ConList.TextFont.Style Or System.Drawing.FontStyle.Italic)
            If CInt(sdsData("ODescBld")) = 1 Then Form1.ConList.DescriptionFont = New System.Drawing.Font(CStr(sdsData("ODescFnt")), CInt(sdsData("ODescSize")), Form1.ConList.DescriptionFont.Style Or System.Drawing.FontStyle.Bold)
            If CInt(sdsData("ODescIta")) = 1 Then Form1.ConList.DescriptionFont = New System.Drawing.Font(CStr(sdsData("ODescFnt")), CInt(sdsData("ODescSize")), Form1.ConList.DescriptionFont.Style Or System.Drawing.FontStyle.Italic)
            ' The stored value is kept as an integer in HyperAutoInsert, which SetOpt writes back
            ' unchanged.
            HyperAutoInsert = CInt(sdsData("OHyperAutoInsert"))
            ' OAutoSave stores either "False" or a number of seconds, so AutoSave holds either
            ' that string or an integer.
            If Trim(sdsData("OAutoSave")) = "False" Then
                AutoSave = "False"
            Else
                AutoSave = CInt(sdsData("OAutoSave"))
            End If
            ' OFormSizeH holds either "Minimized" or "Maximized", or the window height. SetOpt
            ' writes it that way.
            Dim Sta As String = sdsData("OFormSizeH").ToString
            If Sta = "Minimized" Then
                Form1.WindowState = FormWindowState.Minimized
            ElseIf Sta = "Maximized" Then
                Form1.WindowState = FormWindowState.Maximized
            Else
                Form1.Size = New System.Drawing.Size(CInt(sdsData("OFormSizeW")), CInt(sdsData("OFormSizeH")))
                ' OFormLocX holds either a start-position name shown in StrtPosCombo or an X
                ' coordinate. Anything other than the four names is read as numbers for a manual
                ' location.
                Select Case sdsData("OFormLocX")
                Case "Center Screen"
                    Form1.StartPosition = FormStartPosition.CenterScreen
                Case "Windows Default Location"
                    Form1.StartPosition = FormStartPosition.WindowsDefaultLocation
                Case "Windows Default Bounds"
                    Form1.StartPosition = FormStartPosition.WindowsDefaultBounds
                Case "Center Parent"
                    Form1.StartPosition = FormStartPosition.CenterParent
                Case Else
                    Form1.StartPosition = FormStartPosition.Manual
                    Form1.Location = New System.Drawing.Point(CInt(sdsData("OFormLocX")), CInt(sdsData("OFormLocY")))
                End Select
            End If
            ' DDVer comes from the database here, and Restore compares backups against it.
            DDVer = CStr(sdsData("OProgVer"))
            Exit Do
        Loop
        'Close the database
        ProConn.Close()
    End Sub
    ''' <summary>
    ''' Loads the first DDOption row into this form's controls. It is the reverse of SetOpt, and the
    ''' column formats are the same as those OptView reads.
    ''' </summary>
    Sub GetOpt()
        'Open the program file
        ProConn.Open()
        'Declare the recordsource and open it to read the 1st record
        ProComm.CommandText = "SELECT * FROM DDOption"
        ProComm.Connection = ProConn
        Dim sdsData As OleDbDataReader = ProComm.ExecuteReader
        'Declare variables from the record
        Do While (sdsData.Read())
            ' The stored 0 or 1 maps to Unchecked or Checked.
            StylesCheck.CheckState = CInt(sdsData("OStyles"))
            FntClr.SelectedItem = sdsData("OFntClr")
            BakClr.SelectedItem = sdsData("OBakClr")
            BorClr.SelectedItem = sdsData("OBorClr")
            SelFntClr.SelectedItem = sdsData("OSelFntClr")
            SelBakClr.SelectedItem = sdsData("OSelBakClr")
            SelBorClr.SelectedItem = sdsData("OSelBorClr")
            ConFont.SelectedItem = sdsData("OConFnt")
            ConSize.Value = CInt(sdsData("OConSize"))
            ConBold.CheckState = CInt(sdsData("OConBld"))
            ConIta.CheckState = CInt(sdsData("OConIta"))
            DescFont.SelectedItem = sdsData("ODescFnt")
            DescSize.Value = CInt(sdsData("ODescSize"))
            DescBold.CheckState = CInt(sdsData("ODescBld"))
            DescIta.CheckState = CInt(sdsData("ODescIta"))
            If Trim(sdsData("OAutoSave")) = "False" Then
                AutoSaveCheck.Checked = False
                AutoSave = "False"
            Else
                AutoSaveCheck.Checked = True
                ' Seconds are shown as minutes. For example, 300 becomes 5, and SetOpt multiplies
                ' by 60 again.
                AutoSaveNum.Value = CInt(sdsData("OAutoSave")) / 60
                AutoSave = CInt(sdsData("OAutoSave"))
            End If
            ' A numeric X means a manual position, which is item 0 of StrtPosCombo. Otherwise the
            ' stored name is selected.
            If IsNumeric(sdsData("OFormLocX")) = True Then
                StrtPosCombo.SelectedIndex = 0
            Else
                StrtPosCombo.SelectedItem = sdsData("OFormLocX")
            End If
            Exit Do
        Loop
        'Close the database
        ProConn.Close()
        ' These labels show the main window as it is now, not the stored values.
        Label36.Text = "Window state: " & Form1.WindowState.ToString
        Label38.Text = "Window size: W = " & Form1.Size.Width & ", H = " & Form1.Size.Height
        Label39.Text = "Window location: X = " & Form1.Location.X & ", Y = " & Form1.Location.Y
	End Sub
    ''' <summary>
    ''' Saves the form's options into DDOption with a single UPDATE. Seventeen positional parameters
    ''' come first. The window part is then appended according to Form1's state. "OStyles=OStyles"
    ''' matches every row whose OStyles is not null.
    ''' </summary>
    Sub SetOpt()
        'Validate and save program settings
        If AutoSaveCheck.Checked = False Then
            AutoSave = "False"
        Else
            ' Minutes become seconds, for example 5 becomes 300. AutoSaveCount restarts from the
            ' full interval.
            AutoSave = AutoSaveNum.Value * 60
            AutoSaveCount = AutoSave
        End If
        'Declare the Update query text for the DDOption table
        ProComm.Parameters.Clear()
        ' The text ends with ", " so that the window columns can be appended straight after
        ' OAutoSave.
        ProComm.CommandText = "Update DDOption Set OStyles=?, OFntClr=?, OBakClr=?, OBorClr=?, OSelFntClr=?, OSelBakClr=?, OSelBorClr=?, OConFnt=?, OConSize=?, OConBld=?, OConIta=?, ODescFnt=?, ODescSize=?, ODescBld=?, ODescIta=?, OHyperAutoInsert=?, OAutoSave=?, "
        ProComm.Parameters.AddWithValue("@OStyles", CStr(CInt(StylesCheck.CheckState)))
        ' If(…, "") stores an empty string when no colour or font is selected.
        ProComm.Parameters.AddWithValue("@OFntClr", CStr(If(FntClr.SelectedItem, "")))
        ProComm.Parameters.AddWithValue("@OBakClr", CStr(If(BakClr.SelectedItem, "")))
        ProComm.Parameters.AddWithValue("@OBorClr", CStr(If(BorClr.SelectedItem, "")))
        ProComm.Parameters.AddWithValue("@OSelFntClr", CStr(If(SelFntClr.SelectedItem, "")))
        ProComm.Parameters.AddWithValue("@OSelBakClr", CStr(If(SelBakClr.SelectedItem, "")))
        ProComm.Parameters.AddWithValue("@OSelBorClr", CStr(If(SelBorClr.SelectedItem, "")))
        ProComm.Parameters.AddWithValue("@OConFnt", CStr(If(ConFont.SelectedItem, "")))
        ProComm.Parameters.AddWithValue("@OConSize", CStr(ConSize.Value))
        ProComm.Parameters.AddWithValue("@OConBld", CStr(CInt(ConBold.CheckState)))
        ProComm.Parameters.AddWithValue("@OConIta", CStr(CInt(ConIta.CheckState)))
        ProComm.Parameters.AddWithValue("@ODescFnt", CStr(If(DescFont.SelectedItem, "")))
        ProComm.Parameters.AddWithValue("@ODescSize", CStr(DescSize.Value))
        ProComm.Parameters.AddWithValue("@ODescBld", CStr(CInt(DescBold.CheckState)))
        ProComm.Parameters.AddWithValue("@ODescIta", CStr(CInt(DescIta.CheckState)))
        ProComm.Parameters.AddWithValue("@OHyperAutoInsert", CStr(HyperAutoInsert))
        ProComm.Parameters.AddWithValue("@OAutoSave", CStr(AutoSave))
        'Check if the form size is normal
        If Form1.WindowState = FormWindowState.Normal Then
            'Adding the form size to the query text if the form size is normal
            ProComm.CommandText = ProComm.CommandText & "OFormSizeH='" & Form1.Size.Height & "', OFormSizeW='" & Form1.Size.Width & "', "
            'Check if the form state is manual
            If StrtPosCombo.SelectedIndex = 0 Then
                'Adding windoow location to the query text
                ProComm.CommandText = ProComm.CommandText & "OFormLocX='" & Form1.Location.X & "', OFormLocY='" & Form1.Location.Y & "' "
            Else
                'Adding window start location to the query text
                ProComm.CommandText = ProComm.CommandText & "OFormLocX=? "
                ' This eighteenth parameter exists only in this branch, matching the single "?"
                ' appended for the start-position name.
                ProComm.Parameters.AddWithValue("@OFormLocX", CStr(If(StrtPosCombo.SelectedItem, "")))
            End If
        Else
            'Adding minimized or maximized state to the query text
            ProComm.CommandText = ProComm.CommandText & "OFormSizeH='" & Form1.WindowState.ToString & "' "
        End If
        'Adding the last part of the query text
        ProComm.CommandText = ProComm.CommandText & "WHERE OStyles=OStyles"
		' ProComm may still point to another connection, so it is set to ProConn here.
		ProComm.Connection = ProConn
		'Open the database and execute the query text
        ProComm.Connection.Open()
		' A normal window with a manual position ends the text as "OAutoSave=?, OFormSizeH='600',
		' OFormSizeW='800', OFormLocX='10', OFormLocY='20' WHERE OStyles=OStyles". A maximized one
		' ends as "OFormSizeH='Maximized' WHERE …" and keeps the stored width and location.
		ProComm.ExecuteNonQuery()
		ProComm.Parameters.Clear()
		ProComm.Connection.Close()
	End Sub
    ''' <summary>
    ''' Fills the given list with every RSS title. On Error Resume Next skips any failing statement,
    ''' including a failed open or query, and leaves the list partly filled or empty.
    ''' </summary>
    Sub GetRSSList(ByVal RSSList As ListBox)
        On Error Resume Next
        'Clear all items
        RSSList.Items.Clear()
        'Open the database
        ProConn.Open()
        'Declare and open the recordset
        ProComm.CommandText = "SELECT RSSTitle FROM DDRSS"
        ProComm.Connection = ProConn
        Dim sdsData As OleDbDataReader = ProComm.ExecuteReader
        'Loop for reading data
        Do While (sdsData.Read())
            'Read record
            RSSList.Items.Add(sdsData("RSSTitle"))
            'read again
        Loop
        'Close database
        ProConn.Close()
        ' The selection is made on the form's RSSLst, which raises RSSLst_SelectedIndexChanged to
        ' fill the title and link boxes.
        If RSSLst.Items.Count > 0 Then RSSLst.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Adds a feed. A title that FindStringExact already finds, ignoring case, is refused before
    ''' anything is inserted.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If RSSLst.FindStringExact(RSSTitTxt.Text) <> ListBox.NoMatches Then
            MsgBox("This title is already taken.", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        Dim AddComm As New OleDbCommand
        AddComm.CommandText = "Insert Into DDRSS (RSSTitle,RSSLink) Values (?, ?)"
        AddComm.Parameters.AddWithValue("@RSSTitle", RSSTitTxt.Text)
        AddComm.Parameters.AddWithValue("@RSSLink", RSSLnkTxt.Text)
        AddComm.Connection = ProConn
        AddComm.Connection.Open()
        AddComm.ExecuteNonQuery()
        AddComm.Connection.Close()
        RSSLst.SelectedIndex = RSSLst.Items.Add(RSSTitTxt.Text) ' Mono's sorted Add selects the former feed again and shows its fields: the added feed is selected by its index.
        HlpLblTxt(Color.Red, "RSS record added.")
        ' After the first feed is added there is a record to save or delete, so those buttons are
        ' enabled.
        Button2.Enabled = True
        Button3.Enabled = True
    End Sub

    ''' <summary>
    ''' Saves the edited title and link over the selected feed. The old title is taken from the
    ''' selection as a parameter before the list item is replaced, because it is the key the row is
    ''' found by.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim AddComm As New OleDbCommand
        AddComm.CommandText = "Update DDRSS Set RSSTitle=?,  RSSLink=? WHERE RSSTitle=?"
        AddComm.Parameters.AddWithValue("@RSSTitle", RSSTitTxt.Text)
        AddComm.Parameters.AddWithValue("@RSSLink", RSSLnkTxt.Text)
        AddComm.Parameters.AddWithValue("@OldTitle", If(RSSLst.SelectedItem, ""))
        AddComm.Connection = ProConn
        AddComm.Connection.Open()
        AddComm.ExecuteNonQuery()
        AddComm.Connection.Close()
        RSSLst.Items.Item(RSSLst.SelectedIndex) = RSSTitTxt.Text
        RSSLst.SelectedItem = RSSTitTxt.Text ' Mono re-sorts the list when an item is set: the saved feed stays selected.
        HlpLblTxt(Color.Red, "RSS record saved.")
    End Sub

    ''' <summary>
    ''' Deletes the selected feed by title. When feeds remain, selecting the first one reloads the
    ''' text boxes through RSSLst_SelectedIndexChanged. When none remain, save and delete are
    ''' disabled.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim AddComm As New OleDbCommand
        AddComm.CommandText = "Delete From DDRSS WHERE RSSTitle=?"
        AddComm.Parameters.AddWithValue("@RSSTitle", If(RSSLst.SelectedItem, ""))
        AddComm.Connection = ProConn
        AddComm.Connection.Open()
        AddComm.ExecuteNonQuery()
        AddComm.Connection.Close()
        RSSLst.Items.RemoveAt(RSSLst.SelectedIndex)
        HlpLblTxt(Color.Red, "RSS record deleted.")
        If RSSLst.Items.Count = 0 Then
            Button2.Enabled = False
            Button3.Enabled = False
        Else
            RSSLst.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Shows the title and link of the selected feed. With nothing selected the search uses "", so
    ''' no row matches unless a feed has an empty title, and the boxes keep their text.
    ''' </summary>
    Private Sub RSSLst_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RSSLst.SelectedIndexChanged
        'Open the database
        ProConn.Open()
        'Declare and open the recordset
        ProComm.Parameters.Clear()
        ProComm.CommandText = "SELECT * FROM DDRSS WHERE RSSTitle=?"
        ProComm.Parameters.AddWithValue("@RSSTitle", If(RSSLst.SelectedItem, ""))
        ProComm.Connection = ProConn
        Dim sdsData As OleDbDataReader = ProComm.ExecuteReader
        ProComm.Parameters.Clear()
        'Loop for reading data
        Do While (sdsData.Read())
            'Read record
            RSSTitTxt.Text = sdsData("RSSTitle")
            RSSLnkTxt.Text = sdsData("RSSLink")
            Exit Do
        Loop
        'Close database
        ProConn.Close()
    End Sub

    ''' <summary>
    ''' Fills the gallery list with every title and updates the count. With no records, the
    ''' placeholder picture is shown and PhotoByte is cleared. Otherwise selecting the first title
    ''' loads its picture into PhotoByte through GalleryLst_SelectedIndexChanged.
    ''' </summary>
    Private Sub GetGalleryLst()
        'Clear all items
        GalleryLst.Items.Clear()
        'Open the database
        ProConn.Open()
        'Declare and open the recordset
        ProComm.CommandText = "SELECT GalTit FROM DDGallery"
        ProComm.Connection = ProConn
        Dim sdsData As OleDbDataReader = ProComm.ExecuteReader
        'Loop for reading data
        Do While (sdsData.Read())
            'Read record
            GalleryLst.Items.Add(sdsData("GalTit"))
            'read again
        Loop
        'Close database
        ProConn.Close()
        Label35.Text = GalleryLst.Items.Count & " record(s) found in your Gallery Database."
        If GalleryLst.Items.Count = 0 Then
            GalleryPic.BackgroundImage = DDImgLst.LoadImg("DBEmpty.jpg")
            'No picture is shown, so none is kept for the next record
            PhotoByte = Nothing
        Else
            GalleryLst.SelectedIndex = 0
            Button6.Enabled = True
            Button24.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Deletes the selected gallery record by title. The list, the count, the picture and the
    ''' buttons then follow the same empty or non-empty rule as GetGalleryLst.
    ''' </summary>
    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        'Delete record
        ProComm.Parameters.Clear()
        ProComm.CommandText = "Delete From DDGallery WHERE GalTit=?"
        ProComm.Parameters.AddWithValue("@GalTit", If(GalleryLst.SelectedItem, ""))
        ProComm.Connection = ProConn
        ProComm.Connection.Open()
        ProComm.ExecuteNonQuery()
        ProComm.Parameters.Clear()
        ProComm.Connection.Close()
        GalleryLst.Items.Remove(GalleryLst.SelectedItem)
        Label35.Text = GalleryLst.Items.Count & " record(s) found in your Gallery Database."
        If GalleryLst.Items.Count = 0 Then
            GalleryPic.BackgroundImage = DDImgLst.LoadImg("DBEmpty.jpg")
            PhotoByte = Nothing
            Button6.Enabled = False
            Button24.Enabled = False
        Else
            GalleryLst.SelectedIndex = 0
        End If
        HlpLblTxt(Color.Red, "Record deleted from the gallery.")
    End Sub

    ''' <summary>
    ''' Saves the edited title and the current PhotoByte onto the selected record. A title already
    ''' used by another record is refused. Keeping the selected record's own title is allowed.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        'saving the record 
        Try
            If Trim(GalleryTxt.Text) = "" Then
                MsgBox("You must enter a title for the file which will be in the gallery.", MsgBoxStyle.Critical, "Error")
            ElseIf Not GalleryLst.FindStringExact(Trim(GalleryTxt.Text)) = ListBox.NoMatches AndAlso Not Trim(GalleryTxt.Text) = GalleryLst.SelectedItem Then
                MsgBox("This title is already taken.", MsgBoxStyle.Critical, "Error")
                GalleryTxt.Text = GalleryLst.SelectedItem
            Else
                ' The table is reloaded so that Find and Update work on current rows.
                GalDS.Clear()
                GalDA.Fill(GalDS)
                GalDS.AcceptChanges()
                Application.DoEvents()
                Dim pk(0) As DataColumn
                ' The first column (the title) becomes the key. The row is found by its old title,
                ' taken from the list, before the title is overwritten.
                pk(0) = GalDS.Tables(0).Columns(0)
                GalDS.Tables(0).PrimaryKey = pk
                GalRow = GalDS.Tables(0).Rows.Find(GalleryLst.SelectedItem)
                GalRow(0) = GalleryTxt.Text
                GalRow(1) = PhotoByte
                GalDA.Update(GalDS)
                ' The list entry is renamed to match the saved title.
                GalleryLst.Items.Item(GalleryLst.SelectedIndex) = GalleryTxt.Text
                HlpLblTxt(Color.Red, "Record saved.")
            End If
        Catch ex As Exception
            HlpLblTxt(Color.Blue, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a new gallery record with the typed title and whatever PhotoByte holds. That is the
    ''' last image loaded, picked or shown, so switching tabs refreshes it first.
    ''' </summary>
    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        'saving the record 
        Try
            If Trim(GalleryTxt.Text) = "" Then
                MsgBox("You must enter a title for the file which will be in the gallery.", MsgBoxStyle.Critical, "Error")
            ElseIf Not GalleryLst.FindStringExact(Trim(GalleryTxt.Text)) = ListBox.NoMatches Then
                MsgBox("This title is already taken.", MsgBoxStyle.Critical, "Error")
                GalleryTxt.Text = ""
            Else
                GalDS.Clear()
                GalDA.Fill(GalDS)
                GalDS.AcceptChanges()
                Application.DoEvents()
                ' NewRow takes the table's columns. Title and image are set by position, and
                ' Rows.Add marks the row as added so Update inserts it.
                GalRow = GalDS.Tables(0).NewRow
                GalRow(0) = GalleryTxt.Text
                GalRow(1) = PhotoByte
                GalDS.Tables(0).Rows.Add(GalRow)
                GalDA.Update(GalDS)
                Application.DoEvents()
                GalleryLst.Items.Add(GalleryTxt.Text)
                ' Selecting the new title runs GalleryLst_SelectedIndexChanged, which reloads its
                ' picture and title.
                GalleryLst.SelectedItem = GalleryTxt.Text
                Label35.Text = GalleryLst.Items.Count & " record(s) found in your Gallery Database."
                Button6.Enabled = True
                Button24.Enabled = True
                HlpLblTxt(Color.Red, "Record added to the gallery.")
            End If
        Catch ex As Exception
            HlpLblTxt(Color.Blue, ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the selected record's picture into PhotoByte and GalleryPic, and its title into
    ''' GalleryTxt. Closing first lets Open succeed even if ProConn was left open, since Close on a
    ''' closed connection does nothing.
    ''' </summary>
    Private Sub GalleryLst_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GalleryLst.SelectedIndexChanged
        'Open the database
        ProConn.Close()
        ProConn.Open()
        'Declare and open the recordset
        ProComm.Parameters.Clear()
        ProComm.CommandText = "SELECT * FROM DDGallery WHERE GalTit=?"
        ProComm.Parameters.AddWithValue("@GalTit", If(GalleryLst.SelectedItem, ""))
        ProComm.Connection = ProConn
        Dim sdsData As OleDbDataReader = ProComm.ExecuteReader
        ProComm.Parameters.Clear()
        'Loop for reading data
        Do While (sdsData.Read())
            'Read record
            If Not IsDBNull(sdsData("GalImg")) Then
                PhotoByte = sdsData("GalImg")
                GalleryPic.BackgroundImage = System.Drawing.Image.FromStream(New IO.MemoryStream(PhotoByte))
            Else
                'A record without a picture shows and keeps none
                PhotoByte = Nothing
                GalleryPic.BackgroundImage = Nothing
            End If
            Application.DoEvents()
            Exit Do
        Loop
        'Close database
        ProConn.Close()
        GalleryTxt.Text = GalleryLst.SelectedItem
    End Sub
    ''' <summary>
    ''' Reads a chosen image file into PhotoByte and shows it. It is saved only when Button6 or
    ''' Button23 runs.
    ''' </summary>
    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        'loading the gallery image
        OfileDia.Title = "Select a file"
        OfileDia.Filter = "All images(*.bmp;*.jpeg;*.jpg;*.gif;*.png)|*.bmp;*.jpeg;*.jpg;*.gif;*.png"
        OfileDia.Multiselect = False
        Dim Response As DialogResult = OfileDia.ShowDialog()
        If Response = Windows.Forms.DialogResult.OK Then 'If the response is "OK", then...
            ' FileClose with no argument closes every open file number, so number 1 is free to
            ' use.
            FileClose()
            FileOpen(1, OfileDia.FileName, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
            ' The upper bound is the length minus one, so the array size equals the file size. For
            ' example, a 2048-byte file gives PhotoByte(0 To 2047).
            ReDim PhotoByte(FileLen(OfileDia.FileName) - 1)
            FileGet(1, PhotoByte)
            FileClose(1)
            GalleryPic.BackgroundImage = System.Drawing.Image.FromStream(New IO.MemoryStream(PhotoByte))
        End If
    End Sub

    ''' <summary>
    ''' Opening the Gallery tab either clears PhotoByte, when there are no records, or reloads it
    ''' from the selected record. Gallery saves then do not pick up the account photo that
    ''' GetAccPhoto left in PhotoByte. Other tabs leave it unchanged.
    ''' </summary>
    Private Sub TabsControl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabsControl.SelectedIndexChanged
        'Refreshing the photo to avoid database errors
        Select Case TabsControl.SelectedTab.Text
            Case "Gallery"
                If GalleryLst.Items.Count = 0 Then
                    PhotoByte = Nothing
                Else
                    GalleryLst_SelectedIndexChanged(sender, e)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Shows a message in the help label with the given colour. It returns nothing.
    ''' </summary>
    Function HlpLblTxt(ByVal TxtColor As System.Drawing.Color, ByVal Txt As String) As Object
        'Writing a message in the message box
        HlpLbl.ForeColor = TxtColor
        HlpLbl.Text = Txt
    End Function

    ''' <summary>
    ''' Loading order matters for PhotoByte. GetAccPhoto sets it to the account photo, and
    ''' GetGalleryLst then replaces it with the first gallery picture or clears it when the gallery
    ''' is empty.
    ''' </summary>
    Private Sub Form6_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        '**Set controls and forms**
        'In this form current choices in "Account options" group are unchecked
        Check1.CheckState = CheckState.Unchecked
        Check2.CheckState = CheckState.Unchecked
        Check3.CheckState = CheckState.Unchecked
        'Get the contact photo in the form
        GetAccPhoto()
        'Get all saved options
        GetOpt()
        ' GetRSSList already selects the first feed. The check below also disables save and delete
        ' when there are no feeds.
        GetRSSList(RSSLst)
        If RSSLst.Items.Count = 0 Then
            Button2.Enabled = False
            Button3.Enabled = False
        Else
            RSSLst.SelectedIndex = 0
        End If
        GetGalleryLst()
        ' GalDS is filled once here, and the save handlers clear and refill it before each update.
        GalDA.Fill(GalDS)
        HlpLblTxt(Color.Black, "Options loaded.")
    End Sub
	''' <summary>
	''' Every close, including Command1, asks about saving. Yes stores the options and applies them
	''' to the main window. No closes without saving. Cancel keeps the form open.
	''' </summary>
	Private Sub Form6_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		Select Case MsgBox("Do you want to save changes?", MsgBoxStyle.YesNoCancel, "Saving options")
			Case MsgBoxResult.Yes
				SetOpt()
				OptView()
			Case MsgBoxResult.Cancel
				e.Cancel = True
		End Select
	End Sub
End Class
