Imports System.IO

''' <summary>Print preview and Print of a page, through the main window's menu and buttons, on the PDF printer.</summary>
Public Class PrintTests
    <Fact>
    Public Sub PreviewDrawsEveryPageAndPrintWritesThePageToThePrinter()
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

                                         ' The PDF printer writes what is printed to ~/PDF.
                                         Dim Printed As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
                                         Directory.CreateDirectory(Printed)
                                         Dim Before As String() = Directory.GetFiles(Printed)
                                         Ui.Dialogs("DialogForm") = Sub(F) F.AcceptButton.PerformClick()
                                         Ui.Invoke(Main, "PrintButt_LinkClicked")
                                         Dim Until As Date = Now.AddSeconds(30)
                                         While Directory.GetFiles(Printed).Length = Before.Length AndAlso Now < Until
                                             Threading.Thread.Sleep(200)
                                         End While
                                         Threading.Thread.Sleep(500)
                                         Dim Pdf As String = Directory.GetFiles(Printed).Except(Before).Single()
                                         Dim Reader As Diagnostics.Process = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("pdftotext", "-layout """ & Pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                                         Dim Text As String = System.Text.RegularExpressions.Regex.Replace(Reader.StandardOutput.ReadToEnd(), " +", " ")
                                         Assert.Contains("My diary", Text)
                                         Assert.Contains("Line 1" & vbLf, Text)
                                         Assert.Contains("Line 60" & vbLf, Text)
                                         Assert.Contains("Line 80 end", Text)
                                     End Sub)
    End Sub
End Class
