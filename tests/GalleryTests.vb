Imports System.Drawing
Imports System.IO

''' <summary>The gallery: Options' Gallery tab and the Gallery window.</summary>
Public Class GalleryTests
    ''' <summary>
    ''' A solid 40 by 30 PNG in the test folder. The size lets a later check tell that the shown
    ''' picture came from this file.
    ''' </summary>
    Private Shared Function Picture(ByVal Name As String, ByVal Colour As Color) As String
        Dim File As String = Path.Combine(Diary.Folder, Name)
        Using B As New Bitmap(40, 30), G As Graphics = Graphics.FromImage(B)
            G.Clear(Colour)
            B.Save(File, Imaging.ImageFormat.Png)
        End Using
        Return File
    End Function

    <Fact>
    Public Sub PicturesAddedRenamedAndDeletedInOptionsAreWhatTheGalleryWindowShows()
        Ui.Reset()
        Ui.Run(Sub()
                   UiSteps.Fresh()
                   Diary.NewFolder()
                   Dim Main As Form1 = AccountTests.LogIn("alice", "pw")
                   ' An empty gallery offers Options on its Gallery tab.
                   Dim Offered As String = ""
                   ' With an empty gallery, the gallery link is expected to open Options on its
                   ' Gallery tab. The two queued answers are used in order by the program's
                   ' questions along the way.
                   Ui.Dialogs("Form6") = Sub(F)
                                             Offered = DirectCast(F, Form6).TabsControl.SelectedTab.Text
                                             UiSteps.CloseOptions(F)
                                         End Sub
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   Ui.Answers.Enqueue(DialogResult.No)
                   Ui.Invoke(Main, "Button16_LinkClicked")
                   Assert.Equal("Gallery", Offered)

                   Dim O As Form6 = DigitalDiary.My.MyProject.Forms.Form6
                   O.Show()
                   ' Messages are cleared here so that the list checked at the end holds only what
                   ' the Gallery tab raised.
                   Ui.Messages.Clear()
                   ' A title added on the Gallery tab with no picture chosen keeps none.
                   O.GalleryTxt.Text = "Blank"
                   Ui.Invoke(O, "Button23_Click")
                   UiSteps.Pick(OfileDia, Picture("red.png", Color.Red))
                   Ui.Invoke(O, "Button22_Click")
                   O.GalleryTxt.Text = ""
                   Ui.Invoke(O, "Button23_Click")
                   O.GalleryTxt.Text = "Red"
                   Ui.Invoke(O, "Button23_Click")
                   O.GalleryTxt.Text = "Red"
                   Ui.Invoke(O, "Button23_Click")
                   UiSteps.Pick(OfileDia, Picture("green.png", Color.Green))
                   Ui.Invoke(O, "Button22_Click")
                   O.GalleryTxt.Text = "Green"
                   Ui.Invoke(O, "Button23_Click")
                   ' Options opened again lists the pictures with Save and Delete on.
                   Ui.Answers.Enqueue(DialogResult.No)
                   O.Close()
                   O = DigitalDiary.My.MyProject.Forms.Form6
                   O.Show()
                   Assert.True(O.Button6.Enabled And O.Button24.Enabled)
                   ' Green is renamed Lime with Button6 and Red is deleted with Button24, leaving
                   ' Blank and Lime, as the query below checks.
                   O.GalleryLst.SelectedItem = "Green"
                   O.GalleryTxt.Text = "Lime"
                   Ui.Invoke(O, "Button6_Click")
                   O.GalleryLst.SelectedItem = "Red"
                   Ui.Invoke(O, "Button24_Click")
                   ' The title without a picture, chosen after one with it and saved, keeps none.
                   O.GalleryLst.SelectedItem = "Lime"
                   ' Choosing Lime first loads its picture, so the Null check shows that choosing
                   ' Blank clears it rather than keeping Lime's.
                   O.GalleryLst.SelectedItem = "Blank"
                   Ui.Invoke(O, "Button6_Click")
                   Assert.Null(O.GalleryPic.BackgroundImage)
                   Assert.Equal({"You must enter a title for the file which will be in the gallery.", "This title is already taken.", "Do you want to save changes?"}, Ui.Messages.ToArray())
                   Assert.Equal({"Blank", "Lime"}, UiSteps.Query("ALICE.DAT", "SELECT GalTit FROM DDGallery").ToArray())
                   Assert.Equal({"Blank"}, UiSteps.Query("ALICE.DAT", "SELECT GalTit FROM DDGallery WHERE GalImg IS NULL").ToArray())

                   Ui.Invoke(Main, "Button16_LinkClicked")
                   Dim Window As Gallery = Gallery.DefInstance
                   Assert.Equal({"Blank", "Lime"}, Window.LView1.Items.Cast(Of ListViewItem).Select(Function(I) I.Text).ToArray())
                   ' Blank has no picture, so its item has ImageIndex -1 and the image list holds
                   ' only Lime's picture at index 0.
                   Assert.Equal({-1, 0}, Window.LView1.Items.Cast(Of ListViewItem).Select(Function(I) I.ImageIndex).ToArray())
                   Assert.Equal(1, Window.ImgLst1.Images.Count)
                   Dim Shown As Form = Nothing
                   ' The answer records which window was shown and cancels it, so the double-click
                   ' returns.
                   Dim Answer As Action(Of Form) = Sub(F)
                                                       Shown = F
                                                       F.DialogResult = DialogResult.Cancel
                                                   End Sub
                   Ui.Dialogs("Form") = Answer
                   Window.LView1.Items(1).Focused = True
                   Ui.Invoke(Window, "LView1_DoubleClick")
                   Assert.Equal("Lime", Shown.Text)
                   ' The 40 by 30 size matches the file made by Picture, so the window shows
                   ' Lime's picture, the former green one.
                   Assert.Equal(New Size(40, 30), Shown.BackgroundImage.Size)
                   ' The title without a picture opens no window.
                   Shown = Nothing
                   Ui.Dialogs("Form") = Answer
                   Window.LView1.Items(0).Focused = True
                   Ui.Invoke(Window, "LView1_DoubleClick")
                   Ui.Dialogs.Remove("Form")
                   Assert.Null(Shown)
                   Window.Close()
                   UiSteps.Fresh()
               End Sub)
    End Sub

    <Fact>
    Public Sub AfterSwitchUserTheGalleryTabWritesToTheNewUsersDiary()
        Ui.Reset()
        Ui.Run(Sub()
                   UiSteps.Fresh()
                   Diary.NewFolder()
                   Dim Main As Form1 = AccountTests.LogIn("alice", "pw")
                   ' The first account is left through Command5_LinkClicked, and the login form's
                   ' Tag is cleared before the second account logs in. The picture must land in
                   ' the second account's diary and leave the first one's gallery empty.
                   Ui.Invoke(Main, "Command5_LinkClicked")
                   DigitalDiary.My.MyProject.Forms.CheckIn.Tag = Nothing
                   AccountTests.LogIn("bob", "pw")
                   Dim O As Form6 = DigitalDiary.My.MyProject.Forms.Form6
                   O.Show()
                   UiSteps.Pick(OfileDia, Picture("red.png", Color.Red))
                   Ui.Invoke(O, "Button22_Click")
                   O.GalleryTxt.Text = "Bob's"
                   Ui.Invoke(O, "Button23_Click")
                   Assert.Equal({"Bob's"}, UiSteps.Query("BOB.DAT", "SELECT GalTit FROM DDGallery").ToArray())
                   Assert.Empty(UiSteps.Query("ALICE.DAT", "SELECT GalTit FROM DDGallery"))
                   UiSteps.Fresh()
               End Sub)
    End Sub
End Class
