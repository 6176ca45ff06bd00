''' <summary>HyperClipboard (Form5) and its Auto insert, from the main window.</summary>
Public Class ClipboardTests
    <Fact>
    Public Sub InsertRefuseTheSameTextRemoveAndAutoInsert()
        Ui.Reset()
        Ui.Run(Sub()
                   Diary.NewFolder()
                   Dim Main As Form1 = AccountTests.LogIn("erin", "pw")
                   Ui.Messages.Clear()
                   Ui.Owners.Clear()
                   Ui.Invoke(Main, "Button13_LinkClicked")
                   Dim Keeper As Form5 = DigitalDiary.My.MyProject.Forms.Form5
                   Clipboard.SetText("note one")
                   Ui.Invoke(Keeper, "Button2_Click")
                   Ui.Invoke(Keeper, "Button2_Click")
                   Assert.Equal(New String() {"Text inserted." & vbCr & "1 items were copied to HyperClipboard.", "The copied text is already inserted."}, Ui.Messages.ToArray())
                   Ui.Invoke(Keeper, "Button3_Click")
                   Assert.Equal(0, HCBList.Items.Count)

                   ' Auto insert: what the clipboard holds is only noted; newly copied text goes in.
                   Keeper.Check1.Checked = True
                   Ui.Invoke(Main, "AutoInsert_Tick")
                   Clipboard.SetText("note two")
                   Ui.Invoke(Main, "AutoInsert_Tick")
                   Ui.Invoke(Main, "AutoInsert_Tick")
                   Assert.Equal(New Object() {"note two"}, Keeper.List1.Items.Cast(Of Object).ToArray())

                   ' Another program copies: Mono cannot read the clipboard then; the tick does
                   ' nothing, and a later copy still goes in.
                   Diagnostics.Process.Start("sh", "-c ""printf elsewhere | xclip -selection clipboard""").WaitForExit()
                   Ui.Invoke(Main, "AutoInsert_Tick")
                   Clipboard.SetText("note three")
                   Ui.Invoke(Main, "AutoInsert_Tick")
                   Assert.Equal(New Object() {"note two", "note three"}, Keeper.List1.Items.Cast(Of Object).ToArray())
                   ' Every box opens owned by HyperClipboard, kept on top with it.
                   Assert.Equal(New Form() {Keeper, Keeper, Keeper, Keeper}, Ui.Owners.ToArray())
                   Keeper.Check1.Checked = False
                   Keeper.Close()
                   HCBList.Items.Clear()
                   ContactsTests.LogOut(Main)
               End Sub)
    End Sub
End Class
