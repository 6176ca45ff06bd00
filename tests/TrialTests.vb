Imports System.IO

''' <summary>The trial rules of the start window, on a licence record in a temporary folder.</summary>
Public Class TrialTests
    ' A 144-character record: ProgID1, TTNew, TT, DmoCon, CheckReg, ProgID2, ReqCode, LastAcc.
    Private Shared Function Record(ByVal TT As String, ByVal TTNew As String, ByVal ReqCode As String, ByVal LastAcc As String) As String
        ' The fields lie at fixed places. TT and TTNew must be eight characters each, as the
        ' "MMyyyydd" formats give, and the literals add 25, 1, 20 and 30. PadRight never shortens,
        ' so a ReqCode longer than 32 would push LastAcc out of place.
        Return "opQj4dhs2jd3Wi2ng61372602" & TTNew & TT & "1" & "ahasdHAieuwiashdIS3e" & "hsjw4eya6Dke3SmD9jao61Opsaj82j" & ReqCode.PadRight(32) & LastAcc.PadRight(20)
    End Function

    Private Shared Function Trial(ByVal Backup As String) As CheckIn
        ' A new random folder for each call means no record is left from an earlier Trial.
        Dim Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Folder)
        File.WriteAllText(Path.Combine(Folder, "ddstech204.dll"), Record("eodMaPdj", "apwiekwi", "", ""))
        File.WriteAllText(Path.Combine(Folder, "ddbup204.dll"), Backup)
        Dim Window As New CheckIn
        ' FSYS is set before CodeLoad, so the window reads its files from this folder.
        Window.FSYS = Folder
        Window.CodeLoad()
        Window.SerRegCode()
        ' FileClose with no numbers closes every file opened through FileOpen, so none stays open
        ' into the next Trial.
        FileSystem.FileClose()
        Return Window
    End Function

    <Fact>
    Public Sub DaysLeftCountFromTheInstallDateAndASetBackClockEndsTheTrial()
        Ui.Reset()
        Ui.Run(Sub()
                   ' TT lies four days back and TTNew one. Eleven days left is fifteen less the
                   ' four days since TT, so the count runs from TT, not from TTNew.
                   Dim Window As CheckIn = Trial(Record(Format(Now.AddDays(-4), "MMyyyydd"), Format(Now.AddDays(-1), "MMyyyydd"), "idafiuUSIIDlokdasd4534dskfjlkaja", ""))
                   Assert.Equal("11 days left.", Window.Label3.Text)
                   Assert.Empty(Ui.Messages)

                   ' Here both dates are today, and the only other change is the filled LastAcc
                   ' field.
                   Window = Trial(Record(Format(Now, "MMyyyydd"), Format(Now, "MMyyyydd"), "idafiuUSIIDlokdasd4534dskfjlkaja", "99999999999999999"))
                   Assert.Equal(New String() {"Trial expired!"}, Ui.Messages.ToArray())
                   ' An expired trial also disables CMD1.
                   Assert.False(Window.CMD1.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub ASecondStartFindsTheFirstAtItsMainWindow()
        Ui.Reset()
        Ui.Run(Sub()
                   ' A plain form carrying Form1's title stands in as the first start's main
                   ' window.
                   Dim Shown As New Form With {.Text = New Form1().Text}
                   Shown.Show()
                   DigitalDiary.My.MyProject.Application.Search_Open_State()
                   Shown.Close()
                   ' RMOpened is private, so it is read by reflection from the application object.
                   Assert.True(CBool(GetType(DigitalDiary.My.MyApplication).GetField("RMOpened", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(DigitalDiary.My.MyProject.Application)))
               End Sub)
    End Sub
End Class
