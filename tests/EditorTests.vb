Imports System.Drawing
Imports System.IO

''' <summary>The page editor's toolbar, Save as and Search, through Form1's and Search's own handlers.</summary>
Public Class EditorTests
    ''' <summary>Types a page and makes "big" bold, italic, size 14, red and centred with the toolbar.</summary>
    Private Shared Sub Format(ByVal Main As Form1)
        ' Select(6, 3) covers "big": "Hello " is six characters, so "big" is characters 6 to 8.
        ' The tests that call Format select this same span again to read its formatting back.
        Main.Text1.Text = "Hello big world"
        Main.Text1.Select(6, 3)
        ' Bold and then italic go on the same selection. The later checks expect the combined
        ' style Bold Or Italic, so the second button must add its style to the first rather than
        ' replace it.
        Ui.Invoke(Main, "BoldButt_LinkClicked")
        Ui.Invoke(Main, "ItalicButt_LinkClicked")
        ' Size and colour are set through the toolbar controls' values, not through a handler
        ' call. The tests read the size back from FontS after a page is reopened.
        Main.FontS.Value = 14
        ' The colour is chosen by its name as a list item. The checks compare the result with
        ' Color.Red by ARGB value, so this item has to give exactly that colour.
        Main.FColorPick.SelectedItem = "Red"
        ' Centring sets the alignment of the paragraph holding the selection. On this one-line
        ' page that paragraph is the whole text, which is why Save as expects \qc in the rich
        ' text.
        Ui.Invoke(Main, "TXTCenterButt_LinkClicked")
    End Sub

    ''' <summary>Types a page and saves it with the Save button.</summary>
    Private Shared Sub Page(ByVal Main As Form1, ByVal Text As String)
        ' Setting Text replaces the whole page, including any formatting left by an earlier step,
        ' before the Save button's handler runs.
        Main.Text1.Text = Text
        Ui.Invoke(Main, "Command12_Click")
    End Sub

    ''' <summary>A form's controls and theirs, all the way down.</summary>
    Private Shared Function Controls(ByVal Parent As Control) As List(Of Control)
        ' Each control is added before its own children, so the list comes out in depth-first
        ' pre-order. A control with no children adds nothing further, which ends the recursion.
        Dim All As New List(Of Control)
        For Each C As Control In Parent.Controls
            All.Add(C)
            All.AddRange(Controls(C))
        Next
        Return All
    End Function

    ''' <summary>The pixels of the page drawn in the colour.</summary>
    Private Shared Function Painted(ByVal Main As Form1, ByVal Colour As Color) As Integer
        ' The bitmap matches the page box's size, so the count covers the page as the control
        ' draws itself, not the whole text.
        Using B As New Bitmap(Main.Text1.Width, Main.Text1.Height)
            Main.Text1.DrawToBitmap(B, New Rectangle(Point.Empty, B.Size))
            ' Index i maps to column i Mod Width and row i \ Width. With a 100-pixel-wide box, i =
            ' 250 is pixel (50, 2). Colours are compared as ARGB integers, so only pixels of
            ' exactly that colour count.
            Return Enumerable.Range(0, B.Width * B.Height).Count(Function(i) B.GetPixel(i Mod B.Width, i \ B.Width).ToArgb() = Colour.ToArgb())
        End Using
    End Function

    <Fact>
    Public Sub FormattingIsKeptWhenThePageIsSavedAndOpenedAgain()
        ' The page is formatted, saved, left with Command7_LinkClicked and opened again with
        ' Command4_Click. The checks below only pass if the formatting went through the save and
        ' was read back.
        ContentsTests.OnDiary("fay", Sub(Main)
                                         Format(Main)
                                         Ui.Invoke(Main, "Command12_Click")
                                         Ui.Invoke(Main, "Command7_LinkClicked")
                                         Ui.Invoke(Main, "Command4_Click")
                                         Assert.Equal("Hello big world", Main.Text1.Text)
                                         ' The same span that Format set. It is selected again
                                         ' because the selection after opening a page is not
                                         ' relied on.
                                         Main.Text1.Select(6, 3)
                                         Assert.Equal(FontStyle.Bold Or FontStyle.Italic, Main.Text1.SelectionFont.Style)
                                         ' FontS.Value is compared with the Decimal literal 14D so
                                         ' that both arguments have the same type.
                                         Assert.Equal(14D, Main.FontS.Value)
                                         ' Colours are compared through ToArgb because Color
                                         ' equality also compares names. A colour read back from
                                         ' the box is not a named colour, even when its value is
                                         ' red.
                                         Assert.Equal(Color.Red.ToArgb(), Main.Text1.SelectionColor.ToArgb())
                                         Assert.Equal(HorizontalAlignment.Center, Main.Text1.SelectionAlignment)
                                     End Sub)
    End Sub

    <Fact>
    Public Sub AMixedSelectionTakesAStyleOrASizeRunByRunAndRegularClearsTheStyles()
        ContentsTests.OnDiary("gil", Sub(Main)
                                         Format(Main)
                                         ' Select(0, 9) spans "Hello big", which holds two runs:
                                         ' the plain "Hello " and the bold-italic "big" left by
                                         ' Format.
                                         Main.Text1.Select(0, 9)
                                         ' Bold on this mixed span is expected to add bold to each
                                         ' run and keep each run's other styles. "Hello" ends
                                         ' Bold, while "big" stays Bold Or Italic, as checked
                                         ' below.
                                         Ui.Invoke(Main, "BoldButt_LinkClicked")
                                         ' The new size is applied while 0 to 9 is still selected,
                                         ' so both runs are expected to read back 20 without
                                         ' losing their different styles.
                                         Main.FontS.Value = 20
                                         ' Select(0, 5) is "Hello", which lies inside a single run
                                         ' and so has one font to read.
                                         Main.Text1.Select(0, 5)
                                         Assert.Equal(FontStyle.Bold, Main.Text1.SelectionFont.Style)
                                         Assert.Equal(20D, Main.FontS.Value)
                                         Main.Text1.Select(6, 3)
                                         Assert.Equal(FontStyle.Bold Or FontStyle.Italic, Main.Text1.SelectionFont.Style)
                                         Assert.Equal(20D, Main.FontS.Value)
                                         Main.Text1.Select(0, 9)
                                         ' Regular on the same mixed span must clear bold and
                                         ' italic from both runs. Only "big" is read back, since
                                         ' it had the most styles to lose.
                                         Ui.Invoke(Main, "RegularButt_LinkClicked")
                                         Main.Text1.Select(6, 3)
                                         Assert.Equal(FontStyle.Regular, Main.Text1.SelectionFont.Style)
                                     End Sub)
    End Sub

    <Fact>
    Public Sub UndoAndRedoTakeBackAndPutBackThisPagesEditsAndAnOpenedPageHasNone()
        ContentsTests.OnDiary("kim", Sub(Main)
                                         ' Typing character by character through SelectedText,
                                         ' rather than setting Text, makes each insert an edit the
                                         ' undo history can hold.
                                         For Each C As Char In "one two"
                                             Main.Text1.SelectedText = C
                                         Next
                                         ' Select(4, 3) is "two".
                                         Main.Text1.Select(4, 3)
                                         Ui.Invoke(Main, "BoldButt_LinkClicked")
                                         Ui.Invoke(Main, "UndoButt_LinkClicked")
                                         Assert.Equal(FontStyle.Regular, Main.Text1.SelectionFont.Style)
                                         ' The second Undo takes back all of "two" in one step and
                                         ' leaves "one ", so typed characters are expected to be
                                         ' grouped rather than undone one at a time.
                                         Ui.Invoke(Main, "UndoButt_LinkClicked")
                                         Assert.Equal("one ", Main.Text1.Text)
                                         ' Two Redos replay the typing and then the bold, in that
                                         ' order. With nothing left to redo, the Redo button must
                                         ' be off.
                                         Ui.Invoke(Main, "RedoButt_LinkClicked")
                                         Ui.Invoke(Main, "RedoButt_LinkClicked")
                                         Assert.Equal("one two", Main.Text1.Text)
                                         Assert.Equal(FontStyle.Bold, Main.Text1.SelectionFont.Style)
                                         Assert.False(Main.RedoButt.Enabled)
                                         ' Saving and moving to another page must leave no undo
                                         ' steps, so edits on one page cannot be undone on the
                                         ' next.
                                         Ui.Invoke(Main, "Command12_Click")
                                         Ui.Invoke(Main, "Command7_LinkClicked")
                                         Assert.False(Main.UndoButt.Enabled)
                                         ' An edit is made on the new page and then the view goes
                                         ' back with Command4_Click. The reopened page must still
                                         ' start with no undo history, even though an edit was
                                         ' just made elsewhere.
                                         Main.Text1.SelectedText = "x"
                                         Ui.Invoke(Main, "Command4_Click")
                                         Assert.False(Main.UndoButt.Enabled)
                                     End Sub)
    End Sub

    <Fact>
    Public Sub TypingFormattingAndSavingMidPageLeaveThePageWhereItWasShown()
        ContentsTests.OnDiary("lee", Sub(Main)
                                         ' A first line followed by 70 numbered lines, so that
                                         ' later lines sit lower on the page and the box has to be
                                         ' scrolled to show them.
                                         Page(Main, "one two X" & vbLf & String.Join(vbLf, Enumerable.Range(1, 70).Select(Function(i) "Line " & i)))
                                         Dim At As Integer = Main.Text1.Text.IndexOf("Line 25")
                                         Main.Text1.Select(Main.Text1.TextLength, 0)
                                         Main.Text1.Select(Main.Text1.Text.IndexOf("Line 20"), 0)
                                         Main.Text1.Select(At + 7, 0)
                                         Dim Y As Integer = Main.Text1.GetPositionFromCharIndex(At).Y
                                         Main.Text1.SelectedText = "F"
                                         Assert.Equal(Y, Main.Text1.GetPositionFromCharIndex(At).Y)
                                         ' Select(At, 4) is "Line".
                                         Main.Text1.Select(At, 4)
                                         Ui.Invoke(Main, "BoldButt_LinkClicked")
                                         Ui.Invoke(Main, "TXTCenterButt_LinkClicked")
                                         Assert.Equal(Y, Main.Text1.GetPositionFromCharIndex(At).Y)
                                         Ui.Invoke(Main, "Command12_Click")
                                         Assert.Equal(Y, Main.Text1.GetPositionFromCharIndex(At).Y)
                                         Main.Text1.Select(At, 400)
                                         Ui.Invoke(Main, "BoldButt_LinkClicked")
                                         Assert.Equal(Y, Main.Text1.GetPositionFromCharIndex(At).Y)
                                     End Sub)
    End Sub

    <Fact>
    Public Sub SaveAsWritesRichTextOrPlainText()
        ContentsTests.OnDiary("hal", Sub(Main)
                                         Format(Main)
                                         Dim Saved As New List(Of String)
                                         ' The test pairs filter index 2 with page.rtf and index 3
                                         ' with page.txt. Saved(0) therefore holds the rich text
                                         ' and Saved(1) the plain text.
                                         For Each Kind As Integer In New Integer() {2, 3}
                                             Dim Name As String = Path.Combine(Diary.Folder, If(Kind = 2, "page.rtf", "page.txt"))
                                             SfileDia.FilterIndex = Kind
                                             ' The answer fills the dialog's editable file-name
                                             ' box, found as the ComboBox with DropDownStyle
                                             ' DropDown. It then presses the button whose text
                                             ' reads Save once the access-key "&" is removed.
                                             Ui.Dialogs("DialogForm") = Sub(F)
                                                                            Dim All As List(Of Control) = Controls(F)
                                                                            All.OfType(Of ComboBox)().First(Function(C) C.DropDownStyle = ComboBoxStyle.DropDown).Text = Name
                                                                            All.OfType(Of Button)().First(Function(B) B.Text.Replace("&", "") = "Save").PerformClick()
                                                                            F.Tag = Nothing ' the dialog's one form, shown again
                                                                        End Sub
                                             Ui.Invoke(Main, "SaveAsButt_LinkClicked")
                                             ' The file is read as soon as the handler returns, so
                                             ' Save as must have written it by then.
                                             Saved.Add(File.ReadAllText(Name))
                                         Next
                                         ' The formatting from Format shows up in the rich text as
                                         ' \qc for the centred paragraph and \b for the bold. The
                                         ' plain file must hold only the characters, with no line
                                         ' ending added.
                                         Assert.StartsWith("{\rtf1", Saved(0))
                                         Assert.Contains("\qc", Saved(0))
                                         Assert.Contains("\b", Saved(0))
                                         Assert.Equal("Hello big world", Saved(1))
                                         ' Each save reports success once, so two saves give
                                         ' exactly two messages and nothing else.
                                         Assert.Equal(New String() {"File created successfully.", "File created successfully."}, Ui.Messages.ToArray())
                                     End Sub)
    End Sub

    <Fact>
    Public Sub SearchOpensEachFoundPageHighlightedInOneOrAllContents()
        ContentsTests.OnDiary("ivy", Sub(Main)
                                         ' "My diary" gets two pages: "Hello big world" and
                                         ' "Nothing here". Command3_LinkClicked, answered through
                                         ' Form7 with the name Work, makes the contents whose page
                                         ' "A big job" is the second match for "big".
                                         Page(Main, "Hello big world")
                                         Ui.Invoke(Main, "Command7_LinkClicked")
                                         Page(Main, "Nothing here")
                                         Ui.Dialogs("Form7") = ContentsTests.Form7Answer(New List(Of String), "Work", "", "")
                                         Ui.Invoke(Main, "Command3_LinkClicked")
                                         Page(Main, "A big job")
                                         Ui.Invoke(Main, "SearchMenuItem_Click")
                                         Dim S As Search = DigitalDiary.My.MyProject.Forms.Search
                                         S.Srch.Text = "big"
                                         ' CheckBox3 searches every contents. The first result is
                                         ' expected to be page 1 of "My diary", opened in the main
                                         ' window.
                                         S.CheckBox3.Checked = True
                                         Ui.Invoke(S, "Button1_Click")
                                         Assert.Equal("Found result 1 of 2", S.Rslt.Text)
                                         Assert.Equal("My diary", Main.Label8.Text)
                                         Assert.Equal("Page: 1 of 2", Main.Label2.Text)
                                         ' The result is page 1 of 2, so Next must be on and
                                         ' Previous off.
                                         Assert.True(Main.NextPageMenuItem.Enabled And Not Main.PreviousPageMenuItem.Enabled)
                                         ' A page opened by Search starts with no undo history,
                                         ' like any opened page.
                                         Assert.False(Main.UndoButt.Enabled Or Main.UndoMenuItem.Enabled)
                                         ' Yellow pixels on the page show that the found word is
                                         ' marked.
                                         Assert.True(Painted(Main, Color.Yellow) > 0)
                                         ' A second click moves on to result 2, the page in Work.
                                         Ui.Invoke(S, "Button1_Click")
                                         Assert.Equal("A big job", Main.Text1.Text)

                                         ' With CheckBox3 off, only the contents chosen in Combo1
                                         ' is searched, so only "Hello big world" matches.
                                         S.CheckBox3.Checked = False
                                         S.Combo1.SelectedItem = "My diary"
                                         Ui.Invoke(S, "Button1_Click")
                                         Assert.Equal("Found result 1 of 1", S.Rslt.Text)
                                         Assert.Equal("Hello big world", Main.Text1.Text)
                                         S.Srch.Text = "zzz"
                                         Ui.Invoke(S, "Button1_Click")
                                         ' The whole run must raise exactly these three messages
                                         ' in this order, with the no-result message for "zzz"
                                         ' last.
                                         Assert.Equal(New String() {"Couldn't find any more results.", "Couldn't find any more results.", "No result found."}, Ui.Messages.ToArray())
                                         S.Close()
                                         ' Once Search closes, the page is expected to show the
                                         ' system selection colour.
                                         Assert.True(Painted(Main, SystemColors.Highlight) > 0)
                                         ' A click in the page (the button pressed at 16,16 and let go) gives it the keys.
                                         Dim WndProc As Reflection.MethodInfo = GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                         ' WndProc is non-public on Control, so it is reached by
                                         ' reflection. This lets the page box handle the press and
                                         ' the release through its own message handling.
                                         For Each Button As Integer In New Integer() {&H201, &H202}
                                             WndProc.Invoke(Main.Text1, New Object() {Message.Create(Main.Text1.Handle, Button, New IntPtr(If(Button = &H201, 1, 0)), New IntPtr(&H100010))})
                                         Next
                                         ' After the click the page box, not the main form or
                                         ' another window, must hold the focus.
                                         Assert.True(Main.Text1.Focused)
                                     End Sub)
    End Sub

    <Fact>
    Public Sub MatchCaseAndWholeWordNarrowTheResultsAndTheHighlight()
        ContentsTests.OnDiary("jon", Sub(Main)
                                         ' Page 1 has "big" in lower case and "BIG" inside the
                                         ' longer word "BIGGER".
                                         Page(Main, "big BIGGER")
                                         Ui.Invoke(Main, "Command7_LinkClicked")
                                         ' A whole word may begin or end a line.
                                         Page(Main, "Note" & vbLf & "Big")
                                         Ui.Invoke(Main, "Button3_LinkClicked")
                                         Dim S As Search = DigitalDiary.My.MyProject.Forms.Search
                                         S.CheckBox3.Checked = True
                                         Dim Found As New List(Of String)
                                         Dim Marked As New List(Of Integer)
                                         ' Bit 1 of Flags sets CheckBox1 and bit 2 sets CheckBox2,
                                         ' so 0 to 3 tries every combination. The word is "Big"
                                         ' only when both are on.
                                         For Each Flags As Integer In New Integer() {0, 1, 2, 3}
                                             S.CheckBox1.Checked = (Flags And 1) <> 0
                                             S.CheckBox2.Checked = (Flags And 2) <> 0
                                             S.Srch.Text = If(Flags = 3, "Big", "big")
                                             Ui.Invoke(S, "Button1_Click")
                                             Found.Add(S.Rslt.Text & " " & Main.Text1.Text)
                                             Marked.Add(Painted(Main, Color.Yellow))
                                         Next
                                         ' With no options, "big" matches both pages. With
                                         ' CheckBox1 only page 1 matches, so it acts as match
                                         ' case. With CheckBox2 both pages match again, since
                                         ' whole words ignore BIGGER, so it acts as whole word.
                                         ' With both, "Big" matches page 2 alone.
                                         Assert.Equal(New String() {"Found result 1 of 2 big BIGGER", "Found result 1 of 1 big BIGGER", "Found result 1 of 2 big BIGGER", "Found result 1 of 1 Note" & vbLf & "Big"}, Found.ToArray())
                                         ' With no options, both "big" and the "BIG" in "BIGGER"
                                         ' are marked. With match case, or with whole word, only
                                         ' "big" is marked, hence the two equal counts.
                                         Assert.True(Marked(0) > Marked(1))
                                         Assert.Equal(Marked(1), Marked(2))
                                         S.Close()
                                     End Sub)
    End Sub
End Class
