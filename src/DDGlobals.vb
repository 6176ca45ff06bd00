Imports System.Data.OleDb
''' <summary>
''' The program's shared state and the routines several windows call: the account and diary
''' connections, the logged-in user, the trial state, the current page and the common dialogs.
''' </summary>
Module DDGlobals
    ' The program's folder: Data\ holds the account database and each user's diary (<USER>.DAT).
    Public DPath As String = Application.StartupPath
    Public DDVer As String = "2.0.4"

    Public AccConn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;DATA SOURCE=" & DPath & "\Data\Accounts.mdb" & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
    Public AccComm As New OleDbCommand
    Public RemComm As New OleDbCommand
    ' Set by Form1_Load to the logged-in user's diary.
    Public ProConn As OleDbConnection
    Public ProComm As New OleDbCommand
    Public ConDA As OleDbDataAdapter

    Public UserRecog As String = ""
    Public RiskNewUser As String = ""
    ' 1 while unregistered; only CheckIn sets 0.
    Public DmoCon As Integer = 1
    Public NAG As Boolean = True
    Public NAGR As Integer

    Public CurrPage As Integer = 1
    Public MaxCntntPgs As Integer
    Public SaveConName As String = ""
    Public IcoImgPath As String = ""
    ' Autosave period in clock ticks (seconds), or "False"; AutoSaveCount counts it down.
    Public AutoSave As String = "False"
    Public AutoSaveCount As String = ""
    Public HyperAutoInsert As Integer
    Public HCBList As New ListBox
    Public PhotoByte() As Byte

    Public SfileDia As New SaveFileDialog
    Public OfileDia As New OpenFileDialog
    Public PrintDia As New PrintDialog
    Public PrintRTFText As New PaperRTF
    Public CommaTXT As New TextBox With {.MaxLength = Integer.MaxValue}

    Public AllowSender As Boolean = True
    Public TipStatus As Boolean
    Public MainStatus As String = ""

    Public EnaSpeech As Boolean
    Public fRecoEnabled As Boolean
    Public WithEvents RecoContext As SpeechLib.SpSharedRecoContext
    Public Grammar As SpeechLib.ISpeechRecoGrammar

    ''' <summary>
    ''' The program's message boxes: the VB runtime's MsgBox, but owned by the window kept on top
    ''' (HyperClipboard) while one is shown. Mono's MsgBox makes a box transient for the
    ''' application's main form (the login window, hidden) and on top only when the active window
    ''' is, so one raised from the main window opened beneath HyperClipboard.
    ''' </summary>
    Public Function MsgBox(ByVal Prompt As Object, Optional ByVal Buttons As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional ByVal Title As Object = Nothing) As MsgBoxResult
        Dim OnTop As Form = Nothing
        For Each Shown As Form In Application.OpenForms
            If Shown.Visible AndAlso Shown.TopMost Then OnTop = Shown
        Next
        If CStr(Title) = "" Then Title = Reflection.Assembly.GetExecutingAssembly().GetName().Name
        Return MessageBox.Show(OnTop, CStr(Prompt), CStr(Title), Buttons And 15, Buttons And 240, Buttons And 3840)
    End Function

    ' Runs a statement on the given database with its values bound in order.
    Public Sub Execute(ByVal Conn As OleDbConnection, ByVal SQL As String, ByVal ParamArray Values() As Object)
        Dim Cmd As New OleDbCommand(SQL, Conn)
        For Each Value As Object In Values
            Cmd.Parameters.AddWithValue("?", Value)
        Next
        Conn.Open()
        Cmd.ExecuteNonQuery()
        Conn.Close()
    End Sub

    ''' <summary>Fills the main window's content list from DDContents, with each content's icon.</summary>
    Public Sub AddCntnt()
        ProConn.Open()
        ProComm.CommandText = "SELECT * FROM DDContents"
        ProComm.Parameters.Clear()
        ProComm.Connection = ProConn
        Dim ProDR As OleDbDataReader = ProComm.ExecuteReader
        ProConn.Close()
        While ProDR.Read()
            Dim Node As New DorviZo.DorviZoTLN
            Node.Text = NullHelp(ProDR("CName"))
            Node.Description = NullHelp(ProDR("CDescription"))
            If NullHelp(ProDR("CIcon")) <> "" Then Node.Image = Form7.DefInstance.ShellIcon2(NullHelp(ProDR("CIcon")), Form7.IconSize.Large, True)
            Form1.ConList.Nodes.Add(Node)
        End While
        Form1.ConList.Refresh()
    End Sub

    ''' <summary>Shows the diary's total of pages (the password row left out) in Label7.</summary>
    Public Sub LastRecCount()
        ProConn.Open()
        ProComm.CommandText = "SELECT pageno FROM DDPro WHERE proflist<>?"
        ProComm.Parameters.Clear()
        ProComm.Parameters.AddWithValue("@proflist", "ASKEOasd23asd")
        ProComm.Connection = ProConn
        Dim ProDR As OleDbDataReader = ProComm.ExecuteReader
        ProConn.Close()
        ProComm.Parameters.Clear()
        Dim Total As Integer = 0
        While ProDR.Read()
            Total += 1
        End While
        Form1.Label7.Text = "Total pages: " & Total
    End Sub

    ''' <summary>Prepares a page for storing: the stored page is the page itself.</summary>
    Public Sub PComma(ByVal PageText As String)
        CommaTXT.Text = PageText
    End Sub

    ''' <summary>Prepares Form7's name, so that the content row and its pages take the same name.</summary>
    Public Sub CComma()
        Form7.DefInstance.Text1.Text = Trim(Form7.DefInstance.Text1.Text)
    End Sub

    ''' <summary>"" for a database NULL, the value's text otherwise.</summary>
    Public Function NullHelp(ByVal Value As Object) As String
        If Value Is Nothing OrElse IsDBNull(Value) Then Return ""
        Return CStr(Value)
    End Function

    ''' <summary>
    ''' Asks for a picture, shows it scaled to 128 x 128 as the box's background and keeps its bytes
    ''' in PhotoByte.
    ''' </summary>
    Public Sub PhotoDia128(ByVal Box As Control)
        OfileDia.Title = "Select a photo"
        OfileDia.FileName = ""
        OfileDia.Filter = "All images(*.bmp;*.jpeg;*.jpg;*.gif;*.png)|*.bmp;*.jpeg;*.jpg;*.gif;*.png"
        If OfileDia.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim Photo As New Bitmap(128, 128)
        Using Source As Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(OfileDia.FileName)))
            Using G As Graphics = Graphics.FromImage(Photo)
                G.DrawImage(Source, 0, 0, 128, 128)
            End Using
        End Using
        Dim PhotoStream As New IO.MemoryStream
        Photo.Save(PhotoStream, Imaging.ImageFormat.Png)
        PhotoByte = PhotoStream.ToArray()
        Box.BackgroundImage = Photo
    End Sub

    ''' <summary>Makes the recogniser and its dictation grammar the first time.</summary>
    Public Sub SpeechRECPrepare()
        If RecoContext IsNot Nothing Then Exit Sub
        RecoContext = New SpeechLib.SpSharedRecoContext
        Grammar = RecoContext.CreateGrammar(1)
        Grammar.DictationLoad()
    End Sub

    ''' <summary>Starts dictation into the page.</summary>
    Public Sub ControlRecognition()
        Grammar.DictationSetState(SpeechLib.SpeechRuleState.SGDSActive)
        fRecoEnabled = True
    End Sub

    ' Each recognised phrase goes into the page at the caret.
    Private Sub RecoContext_Recognition(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal RecognitionType As SpeechLib.SpeechRecognitionType, ByVal Result As SpeechLib.ISpeechRecoResult) Handles RecoContext.Recognition
        If Not fRecoEnabled Then Exit Sub
        Form1.Text1.SelectedText = Result.PhraseInfo.GetText() & " "
    End Sub
End Module
