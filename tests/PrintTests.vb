Imports System.IO

''' <summary>Print preview and Print of a page, through the main window's menu and buttons, on the PDF printer.</summary>
Public Class PrintTests
    ''' <summary>
    ''' Two preview runs each report two pages, with one print between them. Between them sits a
    ''' single print. The file printed to PDF is then read back with the poppler tools: its text,
    ''' the bold word as its own text element, each page header's place, and the rule drawn under
    ''' the header.
    ''' </summary>
    <Fact>
    Public Sub PreviewDrawsEveryPageAndPrintWritesThePageToThePrinter()
        ContentsTests.OnDiary("pam", Sub(Main)
                                         Main.Text1.Text = String.Join(vbLf, Enumerable.Range(1, 80).Select(Function(i) "Line " & i)) & " end"
                                         ' The last three characters are exactly "end", so only
                                         ' that word is made bold.
                                         Main.Text1.Select(Main.Text1.TextLength - 3, 3)
                                         Ui.Invoke(Main, "BoldButt_LinkClicked")
                                         Dim Drawn As New List(Of Boolean)
                                         ' Handlers run in the order they were added, so this one,
                                         ' added last, reads HasMorePages as set for the page just
                                         ' drawn. One entry is recorded per page.
                                         AddHandler Main.PrintDoc.PrintPage, Sub(S, E) Drawn.Add(E.HasMorePages)
                                         ' Pumps messages so the preview can draw, and stops once
                                         ' a page has reported no more pages. It gives up after
                                         ' 100 rounds of 50 ms, about 5 s. It then closes the
                                         ' preview so the call that opened it returns.
                                         Dim Preview As Action(Of Form) = Sub(F)
                                                                         Dim Waited As Integer = 0
                                                                         While Not Drawn.Contains(False) AndAlso Waited < 100
                                                                             Application.DoEvents()
                                                                             Threading.Thread.Sleep(50)
                                                                             Waited += 1
                                                                         End While
                                                                         F.Close()
                                                                     End Sub
                                         Ui.Dialogs("PrintPreviewDialog") = Preview
                                         Ui.Invoke(Main, "PrintPreviewMenuItem_Click")
                                         Assert.Empty(Ui.Messages)
                                         Assert.Equal(New Boolean() {True, False}, Drawn.ToArray())

                                         ' The PDF printer writes what is printed to ~/PDF.
                                         Dim Printed As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
                                         ' The folder's file list is taken before printing, so the
                                         ' new PDF is found as the one file not in it.
                                         Directory.CreateDirectory(Printed)
                                         Dim Before As String() = Directory.GetFiles(Printed)
                                         ' The print dialog's form is answered with its accept
                                         ' button, as a user pressing Print.
                                         Ui.Dialogs("DialogForm") = Sub(F) F.AcceptButton.PerformClick()
                                         Ui.Invoke(Main, "PrintButt_LinkClicked")
                                         ' Polls every 200 ms, for at most 30 s, until a file is
                                         ' added to the folder.
                                         Dim Until As Date = Now.AddSeconds(30)
                                         While Directory.GetFiles(Printed).Length = Before.Length AndAlso Now < Until
                                             Threading.Thread.Sleep(200)
                                         End While
                                         ' Leaves the printer half a second to finish the file
                                         ' that just appeared before it is read.
                                         Threading.Thread.Sleep(500)
                                         ' Single throws if no new file or more than one appeared,
                                         ' so a print that never arrived fails here.
                                         Dim Pdf As String = Directory.GetFiles(Printed).Except(Before).Single()

                                         ' A preview after the print draws its pages again and prints nothing.
                                         Drawn.Clear()
                                         Ui.Dialogs("PrintPreviewDialog") = Preview
                                         Ui.Invoke(Main, "PrintPreviewMenuItem_Click")
                                         Assert.Equal(New Boolean() {True, False}, Drawn.ToArray())
                                         ' After three seconds the folder holds exactly one more
                                         ' file than before the print, so the second preview sent
                                         ' no job to the printer.
                                         Threading.Thread.Sleep(3000)
                                         Assert.Equal(Before.Length + 1, Directory.GetFiles(Printed).Length)

                                         Dim Text As String = System.Text.RegularExpressions.Regex.Replace(Output("pdftotext", "-layout """ & Pdf & """ -"), " +", " ")
                                         Assert.Contains("My diary", Text)
                                         Assert.Contains("Line 1" & vbLf, Text)
                                         Assert.Contains("Line 60" & vbLf, Text)
                                         Assert.Contains("Line 80 end", Text)
                                         ' The bold word prints bold, in a font of its own, and nothing around it does.
                                         Dim Xml As String = Output("pdftohtml", "-xml -i -stdout """ & Pdf & """")
                                         Assert.Matches(">e ?n ?d</text>", Xml)
                                         ' Page 2 prints at page 1's scale: its header stands where page 1's does, in the same size.
                                         Dim Headers As String() = System.Text.RegularExpressions.Regex.Matches(Xml, "<text [^>]* height=""\d+"" (?=font=""\d+"">My diary<)").Cast(Of System.Text.RegularExpressions.Match).Select(Function(M) M.Value).ToArray()
                                         ' The matches hold each "My diary" element's attributes
                                         ' up to its height, with the font only in the lookahead.
                                         ' Equal strings therefore mean the same top, left, width
                                         ' and height on both pages.
                                         Assert.Equal(2, Headers.Length)
                                         Assert.Equal(Headers(0), Headers(1))

                                         ' The rule under the header, at 72 dots an inch: the longest dark row of page 1.
                                         Output("pdftoppm", "-r 72 -gray -singlefile -f 1 -l 1 """ & Pdf & """ """ & Pdf & """")
                                         Dim Image As Byte() = File.ReadAllBytes(Pdf & ".pgm")
                                         Dim Header As String() = System.Text.Encoding.ASCII.GetString(Image, 0, 20).Split(New Char() {CChar(vbLf), " "c})
                                         ' A binary PGM begins "P5", width, height, maximum value,
                                         ' split here on line feeds and spaces. Tokens 1 and 2 are
                                         ' the width and height, which fit in the first 20 bytes.
                                         Dim Width As Integer = CInt(Header(1)), Height As Integer = CInt(Header(2))
                                         ' The pixels are the last Width × Height bytes, so the
                                         ' header is skipped without measuring it. A 612 by 792
                                         ' page, for example, ends in 484,704 pixel bytes.
                                         Dim Offset As Integer = Image.Length - Width * Height
                                         Dim RuleRow As Integer = -1, RuleLength As Integer = 0
                                         For Row As Integer = 0 To Height - 1
                                             Dim Dark As Integer = Enumerable.Range(0, Width).Count(Function(X) Image(Offset + Row * Width + X) < 128)
                                             ' Pixels under 128 count as dark. The strict
                                             ' comparison keeps the topmost row on a tie.
                                             If Dark > RuleLength Then RuleRow = Row : RuleLength = Dark
                                         Next
                                         ' yMax of the word "My" is the bottom of the header text,
                                         ' in points from the top of the page.
                                         Dim HeaderBottom As Double = Double.Parse(System.Text.RegularExpressions.Regex.Match(Output("pdftotext", "-bbox """ & Pdf & """ -"), "yMax=""([0-9.]+)"">My<").Groups(1).Value, Globalization.CultureInfo.InvariantCulture)
                                         ' The rule must lie on or within 14 points below the
                                         ' header's bottom.
                                         Assert.InRange(RuleRow, HeaderBottom, HeaderBottom + 14)
                                         ' The rule must cover at least 70% of the page's width.
                                         Assert.InRange(RuleLength, Width * 0.7, Width)
                                     End Sub)
    End Sub

    Private Shared Function Output(ByVal Program As String, ByVal Arguments As String) As String
        ' Standard output is redirected and read to its end before WaitForExit. A child that fills
        ' the pipe would otherwise wait for the reader forever.
        Dim Reader As Diagnostics.Process = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo(Program, Arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' The text is returned through the function's name.
        Output = Reader.StandardOutput.ReadToEnd()
        Reader.WaitForExit()
    End Function
End Class
