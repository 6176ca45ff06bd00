''' <summary>Print preview of a page, through the main window's menu and its PrintDoc.</summary>
Public Class PrintTests
    <Fact>
    Public Sub PreviewDrawsEveryPageOfTheTextToItsLastCharacter()
        ContentsTests.OnDiary("pam", Sub(Main)
                                         Main.Text1.Text = String.Join(vbLf, Enumerable.Range(1, 80).Select(Function(i) "Line " & i)) & " end"
                                         Dim Drawn As New List(Of Boolean)
                                         AddHandler Main.PrintDoc.PrintPage, Sub(S, E) Drawn.Add(E.HasMorePages)
                                         Ui.Dialogs("PrintPreviewDialog") = Sub(F)
                                                                               Dim Waited As Integer = 0
                                                                               While Not Drawn.Contains(False) AndAlso Waited < 100
                                                                                   Application.DoEvents()
                                                                                   Threading.Thread.Sleep(50)
                                                                                   Waited += 1
                                                                               End While
                                                                               F.Close()
                                                                           End Sub
                                         Ui.Invoke(Main, "PrintPreviewMenuItem_Click")
                                         Assert.Empty(Ui.Messages)
                                         Assert.Equal(New Boolean() {True, False}, Drawn.ToArray())
                                     End Sub)
    End Sub
End Class
