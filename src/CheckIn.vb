' Runs the registration and trial-period check for the application. On load it reads one
' fixed-length CodeINFO record from a file in the folder held in FSYS, using VB random-access I/O.
' It checks two identity fields and then the stored CheckReg value. From there it either opens
' Form2, runs SerRegCode, or ends the process. SerRegCode keeps a second file with the same record
' layout, computes trial days from the stamps stored in it, and then switches back to the first
' file through CodeLoad. CMD1_Click matches the shown request code and the typed authorization
' code against a fixed table of pairs. On a match it writes the registered state and copies the
' first file over the second. Every read and write goes through the shared Code, CodeNUM and
' CodeCURRENTRECORD fields, so whichever file was opened last receives each FilePut.
Imports System.Threading.Thread
Imports System.Text
Imports System.IO
Imports System.Runtime.InteropServices
Public Class CheckIn

#Region ":: Declarations :"

    ''' <summary>
    ''' Set to True by FillActiveProcessList when a window title contains either of its two fixed
    ''' substrings; nothing in Search_Open_State resets it, so once set it stays True.
    ''' </summary>
    Private RMOpened As Boolean
    ''' <summary>
    ''' Receives one item per top-level window title during Search_Open_State, which clears it
    ''' before each enumeration.
    ''' </summary>
    Private ProcessList As New ListView

    ''' <summary>
    ''' FSYS is the folder that both record files live in and is set to the system directory in
    ''' CheckIn_Load; SerialReg holds the two-digit seconds string that picks a request code in
    ''' SerRegCode.
    ''' </summary>
    Public FSYS, SerialReg As String

    ''' <summary>
    ''' Code is the in-memory copy of the record; CodeNUM is the VB file number from FreeFile;
    ''' CodeRECORDLEN is Len(Code); CodeCURRENTRECORD is always set to 1 before use, so every
    ''' FileGet and FilePut works on the first record.
    ''' </summary>
    Public Code As CodeINFO
    Public CodeNUM As Short
    Public CodeRECORDLEN As Integer
    Public CodeCURRENTRECORD As Integer
    ''' <summary>
    ''' File length divided by record length, forced to at least 1; it is computed on every open.
    ''' </summary>
    Public CodeLASTRECORD As Integer

    ''' <summary>
    ''' VBFixedString gives each field a fixed width, and the widths add up to 144 characters. That
    ''' is why Len(Code) can serve as the random-access record length. TT and TTNew hold an
    ''' eight-character MMyyyydd stamp or a marker value, ReqCode the request code shown in Text1,
    ''' CheckReg the authorization code, and LastAcc the counter from SerRegCode as text.
    ''' </summary>
    Public Structure CodeINFO
        <VBFixedString(25), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=25)> Public ProgID1 As String
        <VBFixedString(8), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=8)> Public TTNew As String
        <VBFixedString(8), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=8)> Public TT As String
        <VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1)> Public DmoCon As String
        <VBFixedString(20), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=20)> Public CheckReg As String
        <VBFixedString(30), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=30)> Public ProgID2 As String
        <VBFixedString(32), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=32)> Public ReqCode As String
        <VBFixedString(20), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=20)> Public LastAcc As String
    End Structure

    ''' <summary>
    ''' Collects timestamps in StopTimeCheck and is never cleared, so indexes 0 and 3 always refer
    ''' to the first four samples taken.
    ''' </summary>
    Private TimeCheckList As New ListBox

#End Region

#Region ":: Form Initialize :"

    ''' <summary>
    ''' EnumWindows calls the callback once per top-level window and stops early as soon as the
    ''' callback returns False.
    ''' </summary>
    Public Declare Function EnumWindows Lib "user32.dll" (ByVal callback As EnumWindowsCallback, _
     ByVal lParam As Integer) As Integer

    Public Delegate Function EnumWindowsCallback(ByVal hWnd As Integer, ByVal lParam As Integer) As Boolean

    ''' <summary>
    ''' The ANSI version copies at most nMaxCount minus one characters of the title into the buffer.
    ''' </summary>
    Public Declare Sub GetWindowText Lib "user32.dll" Alias "GetWindowTextA" (ByVal hWnd As Integer, ByVal lpString As System.Text.StringBuilder, ByVal nMaxCount As Integer)

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.Icon = DDImgLst.LoadIco("DD.ico")
    End Sub

    ''' <summary>
    ''' Rebuilds the title list from scratch; FillActiveProcessList runs synchronously for each
    ''' window before EnumWindows returns.
    ''' </summary>
    Public Sub Search_Open_State()
        Me.ProcessList.Items.Clear()
        EnumWindows(AddressOf FillActiveProcessList, 0)
    End Sub

    ''' <summary>
    ''' For a non-matching title it returns True so enumeration continues. On a match it sets
    ''' RMOpened and reaches End Function, returning the default False, which ends the enumeration
    ''' at that window.
    ''' </summary>
    Public Function FillActiveProcessList(ByVal hWnd As Integer, ByVal lParam As Integer) As Boolean       'Filling ActiveProcessList

        Dim ChildWind As New StringBuilder(255)
        GetWindowText(hWnd, ChildWind, 255)
        ProcessList.Items.Add(ChildWind.ToString)

        ' InStr gives the match position or 0, so the Or of the two results is non-zero, and the
        ' test passes, when either substring appears anywhere in the title.
        If InStr(ChildWind.ToString, "Register Digital Diary") Or InStr(ChildWind.ToString, "DorviZo Digital Diary") Then
            RMOpened = True
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Opens the first record file and reads its record 1 into Code, leaving the file open on
    ''' CodeNUM for later FilePut calls. It must run after FSYS is set, since the path is built from
    ''' it.
    ''' </summary>
    Public Sub CodeLoad()
        CodeRECORDLEN = Len(Me.Code)

        ' FileClose with no arguments closes every file opened through FileOpen, so the second
        ' record file, if open, is released before CodeNUM is reused.
        FileClose()

        CodeNUM = FreeFile()

        FileOpen(CodeNUM, Me.FSYS & "\ddstech204.dll", OpenMode.Random, , , CodeRECORDLEN)

        CodeCURRENTRECORD = 1
        ' The Double quotient is rounded when stored in an Integer: a 288-byte file gives 2, and
        ' an empty file opened in Random mode gives 0, which the next line raises to 1.
        CodeLASTRECORD = FileLen(Me.FSYS & "\ddstech204.dll") / CodeRECORDLEN
        If CodeLASTRECORD = 0 Then CodeLASTRECORD = 1

        FileGet(CodeNUM, Me.Code, CodeCURRENTRECORD)

    End Sub

    ''' <summary>
    ''' Takes a clock counter, ensures the second record file exists with a request code, and
    ''' derives days since the first and the last run from that record's stamps. It then shows the
    ''' remaining trial days or disables CMD1. It ends by writing back to the second file and then
    ''' to the first file.
    ''' </summary>
    Public Sub SerRegCode()
        Dim os, TrialDay As String

        ' Runs first so that a clock that does not advance ends the process before any date is
        ' read or written.
        StopTimeCheck()

        ' Builds a counter on 360-day years and 30-day months: 8553600 per day, 356400 per hour,
        ' 5940 per minute, 99 per second, plus hundredths. Hour 1, minute 2, second 3 and
        ' hundredths 4 add 356400 + 11880 + 297 + 4 = 368581. Long is required because the year
        ' term alone passes the Integer range.
        Dim accday As Long = (Format(Now, "yyyy") - 1) * 360
        accday += (Format(Now, "MM") - 1) * 30
        accday += (Format(Now, "dd") - 1)
        accday *= 8553600
        accday += Format(Now, "HH") * 356400
        accday += Format(Now, "mm") * 5940
        accday += Format(Now, "ss") * 99
        accday += Format(Now, "ff")

        ' Repeats at most twice. A record with a blank request code deletes the file, so the next
        ' pass takes the creation branch, and that branch always leaves through Exit Sub or GoTo.
        ' The only Exit Do needs a non-blank ReqCode.
        Do
            If File.Exists(Me.FSYS & "\ddbup204.dll") Then

                Me.CodeRECORDLEN = Len(Me.Code)

                FileClose()

                Me.CodeNUM = FreeFile()

                FileOpen(Me.CodeNUM, Me.FSYS & "\ddbup204.dll", OpenMode.Random, , , Me.CodeRECORDLEN)

                Me.CodeCURRENTRECORD = 1
                Me.CodeLASTRECORD = FileLen(Me.FSYS & "\ddbup204.dll") / Me.CodeRECORDLEN
                If CodeLASTRECORD = 0 Then Me.CodeLASTRECORD = 1

                FileGet(Me.CodeNUM, Me.Code, Me.CodeCURRENTRECORD)

                ' Both marker values together mean a registered record; they are replaced with
                ' today's stamp only in memory here.
                If Code.TTNew = "apwiekwi" And Code.TT = "eodMaPdj" Then
                    Code.TT = Format(Now, "MMyyyydd")
                    Code.TTNew = Format(Now, "MMyyyydd")
                End If

                Text1.Text = Code.ReqCode
                If Trim(Text1.Text) <> "" Then
                    Exit Do
                Else
                    File.Delete(Me.FSYS & "\ddbup204.dll")
                    System.Windows.Forms.Application.DoEvents()
                End If

            Else
                'Code Generator
                SerialReg = Format(Now, "ss")

                ' The seconds value 0 to 59 selects one of sixty fixed request codes, and each one
                ' has a paired authorization code in CMD1_Click.
                Select Case CInt(Trim(SerialReg))

                    Case 0 : Text1.Text = "idafiuUSIIDlokdasd4534dskfjlkaja"
                    Case 1 : Text1.Text = "Hasjhdj4LDMfsfDSaDWELDAas23ashha"
                    Case 2 : Text1.Text = "PjnOEJjopasd03424pKDOP0ei23sdw43"
                    Case 3 : Text1.Text = "874398DHs8iewe5JUIdsKEEWKsd04904"
                    Case 4 : Text1.Text = "MDLKJDlsado042sdGSHADFWBNDSMA324"
                    Case 5 : Text1.Text = "c9482389fh493uyhjeyrwedyfmvbznxr"
                    Case 6 : Text1.Text = "347ioweufjsf7392jksdfjfkJKDK04od"
                    Case 7 : Text1.Text = "i8ew7yr832sakda9DIHSIUksdjfkadsa"
                    Case 8 : Text1.Text = "909DIOJSDoopasrkDLSJkMcmNDnskdos"
                    Case 9 : Text1.Text = "JKHEDIioafkajsdoiwejjNDKnkdsidow"
                    Case 10 : Text1.Text = "J7268723KLHSDQwjkdoiwejjNDKnkdw1"
                    Case 11 : Text1.Text = "JKH12312sadkmcnmwi4fxvcnkdsidow2"
                    Case 12 : Text1.Text = "sdfsdf43gcnPISsdoiwejjNDKnsddow3"
                    Case 13 : Text1.Text = "3242434zlmbxnUIHEDhwi9h499fxxzd4"
                    Case 14 : Text1.Text = "JKH2342afkajsdoiwejjNDKnkdsidow5"
                    Case 15 : Text1.Text = "DFCVDIi5343756oiwejjNDKndsscsow6"
                    Case 16 : Text1.Text = "DvcxDIioafkajsfgh567nbmnkdsidow7"
                    Case 17 : Text1.Text = "324EDIioafkajsdoiwejjNDgfhhjklf8"
                    Case 18 : Text1.Text = "sdfsdioafkajsdoiwejjNDKnkdsidow9"
                    Case 19 : Text1.Text = "99rfEDwer24454doiwejjNsid43LEUw1"
                    Case 20 : Text1.Text = "YAD78Iioafkajfsdf4jjNDKnkdsasad2"
                    Case 21 : Text1.Text = "LKLsye9298a89hJKH8w9hdklweoiruw3"
                    Case 22 : Text1.Text = "239yKBUewjKWiqdbjJKSJGgwjbnxiSW4"
                    Case 23 : Text1.Text = "PIREOjdnJHEDHigxdjHDSFY23szdcxc5"
                    Case 24 : Text1.Text = "UJq94uuujchKJGDjksdkjggsjkGSAIU6"
                    Case 25 : Text1.Text = "ugj293YGHKjjdsjkdg9ASDYHJKdkDSS7"
                    Case 26 : Text1.Text = "kljhSIY2IUpoLKKJgy82y93dkancas28"
                    Case 27 : Text1.Text = "KJHSDAH1329asdjkxahHShjkas9d9w39"
                    Case 28 : Text1.Text = "GGAGWUSUAGgGgGgHhHhsak9322sd2MJ0"
                    Case 29 : Text1.Text = "POSPAOWOJDu2ugd77zakjb2HIsa83hd1"
                    Case 30 : Text1.Text = "1111111111111iasyui2IUGHSiugqw23"
                    Case 31 : Text1.Text = "HSUsi1879yS2399id90diuaj32j34234"
                    Case 32 : Text1.Text = "8888qw9ehi8UGIs8w3jG32hhsjdbBBAs"
                    Case 33 : Text1.Text = "KJBius293999999283KKLSK828da7udh"
                    Case 34 : Text1.Text = "Vbnasjdhi32487asuseusuwiiafucsw1"
                    Case 35 : Text1.Text = "567sdfIdoei40sjcnasKLsjcmkfjAIjd"
                    Case 36 : Text1.Text = "028239IOHSi29as9du20O0o0isdi2hda"
                    Case 37 : Text1.Text = "Nauju2h8c83yhc8Hdio9u32nhd99sj4s"
                    Case 38 : Text1.Text = "OPoi3qi849hJDiuwio498dsIHKJHSd93"
                    Case 39 : Text1.Text = "ZPIKhrju288AJkei4u39djHNDj9324ud"
                    Case 40 : Text1.Text = "POPOPOPPOdsu284yyHSDHHjashjIIHye"
                    Case 41 : Text1.Text = "8938HDEHi93ujIKHDHDHDHDHDHis49sd"
                    Case 42 : Text1.Text = "OADJKDNNDAIJREURGSJdf239479dsud3"
                    Case 43 : Text1.Text = "919191919191ijhdisJUHSDJAkd23dss"
                    Case 44 : Text1.Text = "0303948r7ufjdfus4h8yas8HDJAgd822"
                    Case 45 : Text1.Text = "jkKJHDKJDHiuyiw3qu482489sjksdfhk"
                    Case 46 : Text1.Text = "LOLOLOdsihdh82387hID8A84j3jfdasd"
                    Case 47 : Text1.Text = "Khdisii99d934jod9suj4slOzo0ru902"
                    Case 48 : Text1.Text = "PSikana4bzf384HD8s848r8f87j4jr8f"
                    Case 49 : Text1.Text = "dkjdfjrurjhnNHDBRUWur949wei0024d"
                    Case 50 : Text1.Text = "PSKAJIEJHNDNDH83834yhEDhsih4923e"
                    Case 51 : Text1.Text = "laidjeuurnhYEJEu238skdk74ksj84rf"
                    Case 52 : Text1.Text = "alskhkdfjasghriqg2323kjaklHJKSsd"
                    Case 53 : Text1.Text = "Hiuasighi32h3246JDHJAhd828yhidID"
                    Case 54 : Text1.Text = "Nnsnu4r823hGJDDji34hiiydfuidhHHD"
                    Case 55 : Text1.Text = "847626362747548938KHDKADh8923828"
                    Case 56 : Text1.Text = "91119911919dhJSHAuaeuiu282837474"
                    Case 57 : Text1.Text = "asssauasuausuaheuuYSUeeu299ddj23"
                    Case 58 : Text1.Text = "DDIYAIHEIYSAI8392suoNAdnEU483hsd"
                    Case 59 : Text1.Text = "828377HHSUAHADBHE48585767878493a"

                End Select

                ' Random mode creates the file when it is missing. The record written here keeps
                ' every other field of Code as last loaded, so the identity fields read in
                ' CheckIn_Load carry over.
                Me.CodeRECORDLEN = Len(Me.Code)

                FileClose()

                Me.CodeNUM = FreeFile()

                FileOpen(Me.CodeNUM, Me.FSYS & "\ddbup204.dll", OpenMode.Random, , , Me.CodeRECORDLEN)

                Me.CodeCURRENTRECORD = 1
                Me.CodeLASTRECORD = FileLen(Me.FSYS & "\ddbup204.dll") / Me.CodeRECORDLEN
                If Me.CodeLASTRECORD = 0 Then Me.CodeLASTRECORD = 1

                Me.Code.ReqCode = Text1.Text
                Me.Code.TT = Format(Now, "MMyyyydd")
                Me.Code.TTNew = Format(Now, "MMyyyydd")
                ' The Long counter is stored as text in the fixed-width field, and later compared
                ' with Int(Trim(...)).
                Me.Code.LastAcc = accday
                FilePut(Me.CodeNUM, Me.Code, Me.CodeCURRENTRECORD)
                ' Reloads the first file over Code, so from here CodeNUM and Code refer to the
                ' first file, not the one just written.
                Me.CodeLoad()

                ' A first record holding either marker gets today's stamp and the method returns.
                ' Any other first record jumps to the expired branch with TrialDay at -1.
                If Code.TTNew = "apwiekwi" Or Code.TT = "eodMaPdj" Then
                    Code.TT = Format(Now, "MMyyyydd")
                    Code.TTNew = Format(Now, "MMyyyydd")
                    FilePut(Me.CodeNUM, Me.Code, Me.CodeCURRENTRECORD)
                    Exit Sub
                Else
                    TrialDay = -1
                    GoTo ShowTrial
                End If

            End If

        Loop

        Dim str, kk, vv, cc, pp, ur, cn As String

        ' Reached only with the second file's record loaded. The counter must be strictly greater
        ' than the stored one: a stored 368581 against a current 368500 counts as expired, while a
        ' blank value is simply filled in.
        If Trim(Code.LastAcc) = "" Then
            Code.LastAcc = accday
        ElseIf accday > Int(Trim(Code.LastAcc)) Then
            Code.LastAcc = accday
        Else
            TrialDay = -1
            GoTo ShowTrial
        End If

        Try

            ' Counts days on the same 360/30 scheme. Format returns strings that late binding
            ' turns into numbers, and each part is then passed through Int.
            kk = (Format(Now, "MM") - 1) * 30
            vv = (Format(Now, "yyyy") - 1) * 360
            cc = Format(Now, "dd")

            str = CStr(Int(kk) + Int(vv) + Int(cc))

            ' TT is read as MMyyyydd: Left 2 is the month, characters 3 to 6 (Left 6 then Right 4)
            ' the year, and Right 2 the day. A non-numeric stamp throws and lands in the Catch,
            ' giving -1.
            pp = ((Strings.Left(Code.TT, 2)) - 1) * 30
            ur = Strings.Left(Code.TT, 6)
            ur = ((Strings.Right(ur, 4)) - 1) * 360
            cn = Strings.Right(Code.TT, 2)

            os = CStr(Int(pp) + Int(ur) + Int(cn))

            pp = ((Strings.Left(Code.TTNew, 2)) - 1) * 30
            ur = Strings.Left(Code.TTNew, 6)
            ur = ((Strings.Right(ur, 4)) - 1) * 360
            cn = Strings.Right(Code.TTNew, 2)

            ' os is days since TT, the first-run stamp, and TrialDay is days since TTNew, the
            ' last-run stamp. With the same year, TT at month 2 day 15 and today at month 3 day 10
            ' gives os = 70 - 45 = 25.
            os = Int(str) - Int(os)
            TrialDay = Int(str) - Int(CStr(Int(pp) + Int(ur) + Int(cn)))

        Catch
            TrialDay = -1
        End Try

ShowTrial:
        ' A negative TrialDay means today is earlier than the last recorded run. A jump from the
        ' earlier GoTo lines also lands here with -1.
        If TrialDay < 0 Then
            Trial.Visible = False
            Label3.Visible = False
            MsgBox("Trial expired!", MsgBoxStyle.Critical, "Error")
            CMD1.Enabled = False

            ' A fixed value takes the place of the last-run stamp in the record that is open at
            ' this point.
            Code.TTNew = "72645232"

        Else

            ' Moving TTNew to today makes the next run's TrialDay measure days since this run.
            Code.TTNew = Format(Now, "MMyyyydd")

            ' The trial allows 0 to 15 days since TT; for example, os 4 sets the bar to 4 and
            ' shows 11 days left.
            If os > 15 Or os < 0 Then

                Trial.Visible = False
                Label3.Visible = False
                MsgBox("Trial expired!", MsgBoxStyle.Critical, "Error")
                CMD1.Enabled = False

            Else
                Trial.Value = CInt(os)
                Label3.Text = CStr(15 - os)
                Label3.Text &= " days left."

            End If

        End If

        ' Writes to whichever file is open on CodeNUM: the second file after the Exit Do path, or
        ' the first after a GoTo from the creation branch.
        FilePut(Me.CodeNUM, Me.Code, Me.CodeCURRENTRECORD)

        ' Switches back to the first file. The second file keeps the full trial record, and the
        ' first file only has its TTNew stamped and written below.
        Me.CodeLoad()

        Code.TTNew = Format(Now, "MMyyyydd")

        FilePut(Me.CodeNUM, Me.Code, Me.CodeCURRENTRECORD)

    End Sub

    ''' <summary>
    ''' Takes four timestamps about 80 ms apart down to ten-thousandths of a second. Equal first and
    ''' fourth entries mean the clock did not advance, and End stops the process at once.
    ''' </summary>
    Private Sub StopTimeCheck()
        Dim i As Integer
        For i = 0 To 3
            TimeCheckList.Items.Add(Format(Now, "dd/MM/yyyy HH:mm:ss:ffff"))
            Application.DoEvents()
            Sleep(80)
        Next
        If TimeCheckList.Items(0) = TimeCheckList.Items(3) Then
            MsgBox("Program is corrupted by external program.", MsgBoxStyle.Critical, "Program Corrupted")
            End
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Has three paths. A blank code with Form1 visible does nothing. A blank code otherwise writes
    ''' DmoCon as "1" and goes on to Form2. A filled-in code must match the pair for the shown
    ''' request code.
    ''' </summary>
    Private Sub CMD1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD1.Click
        If Trim(Text2.Text) = "" And Form1.Visible Then
            Exit Sub
        ElseIf Trim(Text2.Text) = "" Then
            ' The integer becomes the one-character string "1", and the record is written to
            ' whatever file CodeNUM has open.
            Me.Code.DmoCon = 1
            FilePut(Me.CodeNUM, Me.Code, Me.CodeCURRENTRECORD)
        Else
            ' Each empty branch is an accepted pair. Text1 is compared as it stands while Text2 is
            ' trimmed, so surrounding spaces in the typed code are ignored.
            If Text1.Text = "idafiuUSIIDlokdasd4534dskfjlkaja" And Trim(Text2.Text) = "iueriue21asue9USEiwq" Then
            ElseIf Text1.Text = "Hasjhdj4LDMfsfDSaDWELDAas23ashha" And Trim(Text2.Text) = "ESIOU9e2u9asdiUDIdao" Then
            ElseIf Text1.Text = "PjnOEJjopasd03424pKDOP0ei23sdw43" And Trim(Text2.Text) = "SZDIowi340iasjdkaskD" Then
            ElseIf Text1.Text = "874398DHs8iewe5JUIdsKEEWKsd04904" And Trim(Text2.Text) = "9aiwsyher23DKSHkejrs" Then
            ElseIf Text1.Text = "MDLKJDlsado042sdGSHADFWBNDSMA324" And Trim(Text2.Text) = "askldjaklsjd2939jdhs" Then
            ElseIf Text1.Text = "c9482389fh493uyhjeyrwedyfmvbznxr" And Trim(Text2.Text) = "239874iqwHJKHDsdkdss" Then
            ElseIf Text1.Text = "347ioweufjsf7392jksdfjfkJKDK04od" And Trim(Text2.Text) = "ASOUEJjjjjjjKJAue923" Then
            ElseIf Text1.Text = "i8ew7yr832sakda9DIHSIUksdjfkadsa" And Trim(Text2.Text) = "234i0qwiOEIOAEIoAKSs" Then
            ElseIf Text1.Text = "909DIOJSDoopasrkDLSJkMcmNDnskdos" And Trim(Text2.Text) = "hksaldiIO2342ioJDJDS" Then
            ElseIf Text1.Text = "JKHEDIioafkajsdoiwejjNDKnkdsidow" And Trim(Text2.Text) = "asdiu93wASIOIE0disds" Then
            ElseIf Text1.Text = "J7268723KLHSDQwjkdoiwejjNDKnkdw1" And Trim(Text2.Text) = "KLHDkh3i900sdjj43ifd" Then
            ElseIf Text1.Text = "JKH12312sadkmcnmwi4fxvcnkdsidow2" And Trim(Text2.Text) = "NMDM34u4usdjnszhiuID" Then
            ElseIf Text1.Text = "sdfsdf43gcnPISsdoiwejjNDKnsddow3" And Trim(Text2.Text) = "LJF3k4j9a9uedjrr39fj" Then
            ElseIf Text1.Text = "3242434zlmbxnUIHEDhwi9h499fxxzd4" And Trim(Text2.Text) = "2948djsjjIDHurhu34fs" Then
            ElseIf Text1.Text = "JKH2342afkajsdoiwejjNDKnkdsidow5" And Trim(Text2.Text) = "sdklahsh488qjkJEDAef" Then
            ElseIf Text1.Text = "DFCVDIi5343756oiwejjNDKndsscsow6" And Trim(Text2.Text) = "NDBbsu4u3888xzjhiIHD" Then
            ElseIf Text1.Text = "DvcxDIioafkajsfgh567nbmnkdsidow7" And Trim(Text2.Text) = "SDAJdj23488s8f34hhsd" Then
            ElseIf Text1.Text = "324EDIioafkajsdoiwejjNDgfhhjklf8" And Trim(Text2.Text) = "hjaghdgGHGDSHg34gysd" Then
            ElseIf Text1.Text = "sdfsdioafkajsdoiwejjNDKnkdsidow9" And Trim(Text2.Text) = "UDUu4u8488zHHJSjrf39" Then
            ElseIf Text1.Text = "99rfEDwer24454doiwejjNsid43LEUw1" And Trim(Text2.Text) = "Odjjr9398HDUAgd2848d" Then
            ElseIf Text1.Text = "YAD78Iioafkajfsdf4jjNDKnkdsasad2" And Trim(Text2.Text) = "HAbd2838HHDash384fsd" Then
            ElseIf Text1.Text = "LKLsye9298a89hJKH8w9hdklweoiruw3" And Trim(Text2.Text) = "PAjsh28HHAD88283hdDS" Then
            ElseIf Text1.Text = "239yKBUewjKWiqdbjJKSJGgwjbnxiSW4" And Trim(Text2.Text) = "ABBDBBE3249237912jJD" Then
            ElseIf Text1.Text = "PIREOjdnJHEDHigxdjHDSFY23szdcxc5" And Trim(Text2.Text) = "BBDbh34727dghHJHDjds" Then
            ElseIf Text1.Text = "UJq94uuujchKJGDjksdkjggsjkGSAIU6" And Trim(Text2.Text) = "BVsday37723426hHDhs4" Then
            ElseIf Text1.Text = "ugj293YGHKjjdsjkdg9ASDYHJKdkDSS7" And Trim(Text2.Text) = "otrituahdh8348fskjSs" Then
            ElseIf Text1.Text = "kljhSIY2IUpoLKKJgy82y93dkancas28" And Trim(Text2.Text) = "NNSdu3u477zgfahfue85" Then
            ElseIf Text1.Text = "KJHSDAH1329asdjkxahHShjkas9d9w39" And Trim(Text2.Text) = "MDANnha84u32ubdsda34" Then
            ElseIf Text1.Text = "GGAGWUSUAGgGgGgHhHhsak9322sd2MJ0" And Trim(Text2.Text) = "kjsdkhfkjHDhs848whHD" Then
            ElseIf Text1.Text = "POSPAOWOJDu2ugd77zakjb2HIsa83hd1" And Trim(Text2.Text) = "KDFSHkjdh394977hKFHS" Then
            ElseIf Text1.Text = "1111111111111iasyui2IUGHSiugqw23" And Trim(Text2.Text) = "oyiijdjududrdn324jfk" Then
            ElseIf Text1.Text = "HSUsi1879yS2399id90diuaj32j34234" And Trim(Text2.Text) = "nsdfnNDSJheruu309434" Then
            ElseIf Text1.Text = "8888qw9ehi8UGIs8w3jG32hhsjdbBBAs" And Trim(Text2.Text) = "BBCVhSii399d9f9ss343" Then
            ElseIf Text1.Text = "KJBius293999999283KKLSK828da7udh" And Trim(Text2.Text) = "lsdlfiuryrthKDHh834s" Then
            ElseIf Text1.Text = "Vbnasjdhi32487asuseusuwiiafucsw1" And Trim(Text2.Text) = "HHAsh2329971923k42lD" Then
            ElseIf Text1.Text = "567sdfIdoei40sjcnasKLsjcmkfjAIjd" And Trim(Text2.Text) = "MNAFNn28842jJIDFhsiu" Then
            ElseIf Text1.Text = "028239IOHSi29as9du20O0o0isdi2hda" And Trim(Text2.Text) = "POSPAHBdbuywg47277ad" Then
            ElseIf Text1.Text = "Nauju2h8c83yhc8Hdio9u32nhd99sj4s" And Trim(Text2.Text) = "JHRHURUxcxmi438784ff" Then
            ElseIf Text1.Text = "OPoi3qi849hJDiuwio498dsIHKJHSd93" And Trim(Text2.Text) = "pyyki3m3948KKRSh9343" Then
            ElseIf Text1.Text = "ZPIKhrju288AJkei4u39djHNDj9324ud" And Trim(Text2.Text) = "BNjdfj34uJHHDh9349fs" Then
            ElseIf Text1.Text = "POPOPOPPOdsu284yyHSDHHjashjIIHye" And Trim(Text2.Text) = "eoo3ui9438JFHFHShd4n" Then
            ElseIf Text1.Text = "8938HDEHi93ujIKHDHDHDHDHDHis49sd" And Trim(Text2.Text) = "OOOOPSEjkej3kjkasa43" Then
            ElseIf Text1.Text = "OADJKDNNDAIJREURGSJdf239479dsud3" And Trim(Text2.Text) = "BCcusu4889JHDSJAd242" Then
            ElseIf Text1.Text = "919191919191ijhdisJUHSDJAkd23dss" And Trim(Text2.Text) = "NDNbsu8828yHDa8832jd" Then
            ElseIf Text1.Text = "0303948r7ufjdfus4h8yas8HDJAgd822" And Trim(Text2.Text) = "PODsh4bBVDABdb249sd3" Then
            ElseIf Text1.Text = "jkKJHDKJDHiuyiw3qu482489sjksdfhk" And Trim(Text2.Text) = "NVNHSsuu3tuUHFs34lfd" Then
            ElseIf Text1.Text = "LOLOLOdsihdh82387hID8A84j3jfdasd" And Trim(Text2.Text) = "jdhfnNNBDsgb4u8f93jf" Then
            ElseIf Text1.Text = "Khdisii99d934jod9suj4slOzo0ru902" And Trim(Text2.Text) = "JMNDsnn4n3943ijNDNSJ" Then
            ElseIf Text1.Text = "PSikana4bzf384HD8s848r8f87j4jr8f" And Trim(Text2.Text) = "956968384383754JDFHs" Then
            ElseIf Text1.Text = "dkjdfjrurjhnNHDBRUWur949wei0024d" And Trim(Text2.Text) = "RRU03uusu9shnmvnxi49" Then
            ElseIf Text1.Text = "PSKAJIEJHNDNDH83834yhEDhsih4923e" And Trim(Text2.Text) = "NFNFS9499jskkjf39953" Then
            ElseIf Text1.Text = "laidjeuurnhYEJEu238skdk74ksj84rf" And Trim(Text2.Text) = "MMFKSAFkrhr39jkedjfi" Then
            ElseIf Text1.Text = "alskhkdfjasghriqg2323kjaklHJKSsd" And Trim(Text2.Text) = "IUIISiiIFISIiSHfhs42" Then
            ElseIf Text1.Text = "Hiuasighi32h3246JDHJAhd828yhidID" And Trim(Text2.Text) = "20354050204053JDK4JF" Then
            ElseIf Text1.Text = "Nnsnu4r823hGJDDji34hiiydfuidhHHD" And Trim(Text2.Text) = "NCN3959348KFSJrMMFHS" Then
            ElseIf Text1.Text = "847626362747548938KHDKADh8923828" And Trim(Text2.Text) = "KJHDFHSi9398d9s9u64j" Then
            ElseIf Text1.Text = "91119911919dhJSHAuaeuiu282837474" And Trim(Text2.Text) = "23232kjjIYS233333kKd" Then
            ElseIf Text1.Text = "asssauasuausuaheuuYSUeeu299ddj23" And Trim(Text2.Text) = "000004388UDAUS4udrfs" Then
            ElseIf Text1.Text = "DDIYAIHEIYSAI8392suoNAdnEU483hsd" And Trim(Text2.Text) = "33333i0o004kJDJAii4h" Then
            ElseIf Text1.Text = "828377HHSUAHADBHE48585767878493a" And Trim(Text2.Text) = "0o0oooo00OFJS5o3fdds" Then
            Else
                MsgBox("Invalid authorization code." + vbCr + "Note: Case sensitive (A not equal a)", MsgBoxStyle.Critical, "Error")
                Text2.Text = ""
                Exit Sub
            End If

            ' The record takes the authorization code, the request code and the two marker values
            ' that SerRegCode and CheckIn_Load recognize, with DmoCon "0".
            MsgBox("Thank you for registering our product.", MsgBoxStyle.OkOnly, "Program Registered")
            Code.CheckReg = Trim(Text2.Text)
            Code.ReqCode = Text1.Text
            Code.TTNew = "apwiekwi"
            Code.TT = "eodMaPdj"
            Code.DmoCon = "0"
            DmoCon = 0

            ' Writes to the file open on CodeNUM and closes it.
            FilePut(CodeNUM, Code, CodeCURRENTRECORD)
            FileClose(CodeNUM)

            ' Replaces the second record file with a copy of the first, so both carry the
            ' registered state.
            If File.Exists(FSYS & "\ddbup204.dll") Then
                Kill(FSYS & "\ddbup204.dll")
            End If
            FileCopy(FSYS & "\ddstech204.dll", FSYS & "\ddbup204.dll")
            ' With Form1 running, the process exits so that the new state is read on the next
            ' start; otherwise it falls through to open Form2 and close this form.
            If Form1.Visible Then
                MsgBox("Application will exit now, the registration will be applied next time you open Digital Diary.", MsgBoxStyle.OkOnly, "Digital Diary need to restart")
                End
            End If

        End If
        Form2.Show()
        Me.Close()
    End Sub

    Private Sub CMD2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD2.Click
        ' When the main form or its tray icon is present, the timer is restarted rather than
        ' ending the process.
        If Form1.Visible Or Form1.Tray1.Visible Then
            ' Ends the modal dialog and enables the main window again, as hiding it does on Windows.
            Me.DialogResult = DialogResult.Cancel
            Me.Hide()
            Form1.Timer1.Start()
        Else
            End
        End If
    End Sub

    ''' <summary>
    ''' CodeLoad must follow the FSYS assignment. Both identity fields must match exactly or the
    ''' process ends. CheckReg then chooses the trial path for one fixed value, Form2 for any of the
    ''' sixty authorization codes, and ending the process for anything else.
    ''' </summary>
    Private Sub CheckIn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TopMost = True

        Me.FSYS = Environment.SystemDirectory
        Me.CodeLoad()

        If Code.DmoCon = "0" Then
            DmoCon = 0
        End If

        If Code.ProgID1 = "opQj4dhs2jd3Wi2ng61372602" AndAlso Code.ProgID2 = "hsjw4eya6Dke3SmD9jao61Opsaj82j" Then

            ' This value marks a record that has not been registered yet, so the trial check in
            ' SerRegCode runs.
            If Code.CheckReg = "ahasdHAieuwiashdIS3e" Then
                SerRegCode()
                PictureBox1.BackgroundImage = DDImgLst.LoadImg("RegTitle.jpg")
                Me.Opacity = 100

            ElseIf Code.CheckReg = "iueriue21asue9USEiwq" Or Code.CheckReg = "ESIOU9e2u9asdiUDIdao" Or Code.CheckReg = "SZDIowi340iasjdkaskD" Or Code.CheckReg = "9aiwsyher23DKSHkejrs" Or Code.CheckReg = "askldjaklsjd2939jdhs" Or Code.CheckReg = "239874iqwHJKHDsdkdss" Or Code.CheckReg = "ASOUEJjjjjjjKJAue923" Or Code.CheckReg = "234i0qwiOEIOAEIoAKSs" Or Code.CheckReg = "hksaldiIO2342ioJDJDS" Or Code.CheckReg = "asdiu93wASIOIE0disds" Or Code.CheckReg = "KLHDkh3i900sdjj43ifd" Or Code.CheckReg = "NMDM34u4usdjnszhiuID" Or Code.CheckReg = "LJF3k4j9a9uedjrr39fj" Or Code.CheckReg = "2948djsjjIDHurhu34fs" Or Code.CheckReg = "sdklahsh488qjkJEDAef" Or Code.CheckReg = "NDBbsu4u3888xzjhiIHD" Or Code.CheckReg = "SDAJdj23488s8f34hhsd" Or Code.CheckReg = "hjaghdgGHGDSHg34gysd" Or Code.CheckReg = "UDUu4u8488zHHJSjrf39" Or Code.CheckReg = "Odjjr9398HDUAgd2848d" Or Code.CheckReg = "HAbd2838HHDash384fsd" Or Code.CheckReg = "PAjsh28HHAD88283hdDS" Or Code.CheckReg = "ABBDBBE3249237912jJD" Or Code.CheckReg = "BBDbh34727dghHJHDjds" Or Code.CheckReg = "BVsday37723426hHDhs4" Or Code.CheckReg = "otrituahdh8348fskjSs" Or Code.CheckReg = "NNSdu3u477zgfahfue85" Or Code.CheckReg = "MDANnha84u32ubdsda34" Or Code.CheckReg = "kjsdkhfkjHDhs848whHD" Or Code.CheckReg = "KDFSHkjdh394977hKFHS" Or Code.CheckReg = "oyiijdjududrdn324jfk" Or Code.CheckReg = "nsdfnNDSJheruu309434" Or Code.CheckReg = "BBCVhSii399d9f9ss343" Or Code.CheckReg = "lsdlfiuryrthKDHh834s" Or Code.CheckReg = "HHAsh2329971923k42lD" Or Code.CheckReg = "MNAFNn28842jJIDFhsiu" Or Code.CheckReg = "POSPAHBdbuywg47277ad" Or Code.CheckReg = "JHRHURUxcxmi438784ff" Or Code.CheckReg = "pyyki3m3948KKRSh9343" Or Code.CheckReg = "BNjdfj34uJHHDh9349fs" Or Code.CheckReg = "eoo3ui9438JFHFHShd4n" Or Code.CheckReg = "OOOOPSEjkej3kjkasa43" Or Code.CheckReg = "BCcusu4889JHDSJAd242" Or Code.CheckReg = "NDNbsu8828yHDa8832jd" Or Code.CheckReg = "PODsh4bBVDABdb249sd3" Or Code.CheckReg = "NVNHSsuu3tuUHFs34lfd" Or Code.CheckReg = "jdhfnNNBDsgb4u8f93jf" Or Code.CheckReg = "JMNDsnn4n3943ijNDNSJ" Or Code.CheckReg = "956968384383754JDFHs" Or Code.CheckReg = "RRU03uusu9shnmvnxi49" Or Code.CheckReg = "NFNFS9499jskkjf39953" Or Code.CheckReg = "MMFKSAFkrhr39jkedjfi" Or Code.CheckReg = "IUIISiiIFISIiSHfhs42" Or Code.CheckReg = "20354050204053JDK4JF" Or Code.CheckReg = "NCN3959348KFSJrMMFHS" Or Code.CheckReg = "KJHDFHSi9398d9s9u64j" Or Code.CheckReg = "23232kjjIYS233333kKd" Or Code.CheckReg = "000004388UDAUS4udrfs" Or Code.CheckReg = "33333i0o004kJDJAii4h" Or Code.CheckReg = "0o0oooo00OFJS5o3fdds" Then
                ' Closes the record file before moving on, since the registered path writes
                ' nothing more.
                FileClose(CodeNUM)
                Form2.Show()
                System.Windows.Forms.Application.DoEvents()

            Else
                MsgBox("The program is corrupted", MsgBoxStyle.Critical, "Error")
                End
            End If

        Else
            MsgBox("The program is corrupted", MsgBoxStyle.Critical, "Error")
            End
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.SendToBack()
        ' Starts the program named by Form1.Opener with a fixed web address as its argument, after
        ' moving this top-most form behind others.
        System.Diagnostics.Process.Start(Form1.Opener, "https://www.regnow.com/softsell/nph-softsell.cgi?item=11923-2")
    End Sub

    Private Sub Text2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text2.TextChanged
        ' A blank field turns CMD1 into the trial button, and it stays enabled only while Label3
        ' is visible, which every expired path hides. Any typed text re-enables CMD1 as OK.
        If Trim(Text2.Text) = "" Then
            CMD1.Text = "Try"
            If Label3.Visible = False Then CMD1.Enabled = False
        Else
            CMD1.Text = "OK"
            CMD1.Enabled = True
        End If
    End Sub
End Class
