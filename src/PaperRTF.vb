''' <summary>The page editor: a RichTextBox with the formatting tools the main window's toolbar calls.</summary>
Public Class PaperRTF
    Inherits System.Windows.Forms.RichTextBox

    ''' <summary>
    ''' The page as RTF, as Windows gives and takes it: each paragraph keeps its alignment, and the
    ''' paragraph mark ending the RTF ends the last line instead of adding an empty one.
    ''' </summary>
    Public Shadows Property Rtf() As String
        Get
            Dim Paragraphs() As String = System.Text.RegularExpressions.Regex.Split(MyBase.Rtf, "(?<!\\)\\par\n")
            Dim Start As Integer = SelectionStart
            Dim Length As Integer = SelectionLength
            Dim Scrolled As Integer = View
            Dim At As Integer = 0
            For i As Integer = 0 To Paragraphs.Length - 2
                [Select](At, 0)
                Dim Align As String = "\pard\q" & LCase(SelectionAlignment.ToString)(0)
                If i = 0 Then Paragraphs(0) = Replace(Paragraphs(0), "\pard", Align, 1, 1) Else Paragraphs(i) = Align & " " & Paragraphs(i)
                At = Text.IndexOf(vbLf, At) + 1
            Next
            [Select](Start, Length)
            View = Scrolled
            Return Join(Paragraphs, "\par" & vbLf)
        End Get
        Set(ByVal value As String)
            MyBase.Rtf = System.Text.RegularExpressions.Regex.Replace(value, "\\par\s*}\s*$", "}")
            ' A page opened starts its history empty, and the toolbar is told, as by Windows' TextChanged.
            If Not Quiet Then Forget() : MyBase.OnTextChanged(EventArgs.Empty)
        End Set
    End Property

    ''' <summary>Writes the page to a file; as rich text it is the page's Rtf above, alignment kept.</summary>
    Public Shadows Sub SaveFile(ByVal Path As String, ByVal FileType As RichTextBoxStreamType)
        If FileType = RichTextBoxStreamType.RichText Then IO.File.WriteAllText(Path, Rtf) Else MyBase.SaveFile(Path, FileType)
    End Sub

    ' Mono's own selection length (see OnSelectionChanged); Nothing where there is none.
    Private Shared ReadOnly SelectionLengthField As Reflection.FieldInfo = GetType(TextBoxBase).GetField("selection_length", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)

    ' Mono's vertical scroll bar of the page; Nothing where there is none.
    Private Shared ReadOnly ScrollBarField As Reflection.FieldInfo = GetType(TextBoxBase).GetField("vscroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)

    ''' <summary>
    ''' How far down the page is shown. Mono shows each selection made, so the editor's own selections,
    ''' made to read or mark the page, put it back where the user had it.
    ''' </summary>
    Private Property View() As Integer
        Get
            Return If(ScrollBarField Is Nothing, 0, DirectCast(ScrollBarField.GetValue(Me), ScrollBar).Value)
        End Get
        Set(ByVal value As Integer)
            If ScrollBarField IsNot Nothing Then DirectCast(ScrollBarField.GetValue(Me), ScrollBar).Value = value
        End Set
    End Property

    ''' <summary>
    ''' Mono's SelectionFont and SelectionColor read a selection length that Select sets but the mouse and
    ''' the keys do not; it is set here for every selection, so they read the selected text.
    ''' </summary>
    Protected Overrides Sub OnSelectionChanged(ByVal e As EventArgs)
        If SelectionLengthField IsNot Nothing Then SelectionLengthField.SetValue(Me, If(SelectionLength > 0, SelectionLength, -1))
        If Not Quiet Then MyBase.OnSelectionChanged(e)
    End Sub

    ''' <summary>
    ''' A click in the page gives it the keys, as on Windows. Mono gives a clicked control the focus only when
    ''' its window holds it already, and a message box of the Search window, once closed, may leave the main
    ''' window active with the focus still in Search (and in none once Search closes).
    ''' </summary>
    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        If Not Focused Then Focus()
        MyBase.OnMouseDown(e)
    End Sub

    ''' <summary>
    ''' The selection's font. Select past the end of the text leaves Mono's selection length (see
    ''' OnSelectionChanged) longer than the empty selection, and its SelectionFont throws: it is set first.
    ''' </summary>
    Public Shadows Property SelectionFont() As Font
        Get
            If SelectionLengthField IsNot Nothing AndAlso SelectionLength = 0 Then SelectionLengthField.SetValue(Me, -1)
            Return MyBase.SelectionFont
        End Get
        Set(ByVal value As Font)
            MyBase.SelectionFont = value
        End Set
    End Property

    ''' <summary>The page at one time: its RTF, its text and the selection to show with it.</summary>
    Private Structure PageState
        Dim Rtf, Text As String
        Dim Start, Length As Integer
    End Structure

    ''' <summary>
    ''' The page's history (Mono's RichTextBox keeps none that works): the page before each edit the user
    ''' can take back, the pages taken back, the page now, the caret after the last character typed, and
    ''' whether the editor is changing itself (no edit, no selection to tell).
    ''' </summary>
    Private Undos, Redos As New Stack(Of PageState)
    Private Shown As PageState
    Private Typed As Integer
    Private Quiet As Boolean

    ''' <summary>
    ''' The page now. Its Rtf is read selecting each paragraph: the toolbar is not told, and Mono's selection
    ''' length (see OnSelectionChanged) is left as it was.
    ''' </summary>
    Private Function Page() As PageState
        Dim Kept As Object = If(SelectionLengthField Is Nothing, Nothing, SelectionLengthField.GetValue(Me))
        Quiet = True
        Page = New PageState With {.Rtf = Rtf, .Text = Text, .Start = SelectionStart, .Length = SelectionLength}
        Quiet = False
        If SelectionLengthField IsNot Nothing Then SelectionLengthField.SetValue(Me, Kept)
    End Function

    ''' <summary>A page opened: its history starts empty, as on Windows.</summary>
    Private Sub Forget()
        Undos.Clear()
        Redos.Clear()
        Shown = Page()
        Typed = 0
    End Sub

    ''' <summary>Empties the page and starts its history again.</summary>
    Public Shadows Sub Clear()
        MyBase.Clear()
        Forget()
    End Sub

    ''' <summary>
    ''' Each edit keeps the page as it was before it, except that characters typed one after another
    ''' make one edit, up to the start of the next word. The page taken back shows the formatted text
    ''' selected, or the caret where the text changed.
    ''' </summary>
    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        If Not Quiet Then
            Dim Before As PageState = Shown
            Dim Written As String = Text
            Dim Added As Integer = Written.Length - Len(Before.Text)
            If Not (Added = 1 AndAlso Typed > 0 AndAlso SelectionStart = Typed + 1 AndAlso (Char.IsWhiteSpace(Written(Typed)) OrElse Not Char.IsWhiteSpace(Written(Typed - 1)))) Then
                Dim Same As Integer = 0
                While Same < Math.Min(Written.Length, Len(Before.Text)) AndAlso Written(Same) = Before.Text(Same)
                    Same += 1
                End While
                If Written = Before.Text Then Before.Start = SelectionStart : Before.Length = SelectionLength Else Before.Start = Same : Before.Length = 0
                Undos.Push(Before)
                Redos.Clear()
            End If
            Typed = If(Added = 1, SelectionStart, 0)
            Shown = Page()
        End If
        MyBase.OnTextChanged(e)
    End Sub

    ''' <summary>Shows a page of the history.</summary>
    Private Sub Show(ByVal Page As PageState)
        Quiet = True
        Rtf = Page.Rtf
        Quiet = False
        [Select](Page.Start, Page.Length)
        Shown = Page
        Typed = 0
    End Sub

    ''' <summary>Whether there is an edit to take back; the toolbar's Undo follows it.</summary>
    Public Shadows ReadOnly Property CanUndo() As Boolean
        Get
            Return Undos.Count > 0
        End Get
    End Property

    ''' <summary>Whether there is an edit taken back to put back.</summary>
    Public Shadows ReadOnly Property CanRedo() As Boolean
        Get
            Return Redos.Count > 0
        End Get
    End Property

    ''' <summary>Takes back the last edit.</summary>
    Public Shadows Sub Undo()
        If CanUndo Then Redos.Push(Shown) : Show(Undos.Pop())
    End Sub

    ''' <summary>Puts back the last edit taken back.</summary>
    Public Shadows Sub Redo()
        If CanRedo Then Undos.Push(Shown) : Show(Redos.Pop())
    End Sub

    ''' <summary>Ctrl+Z and Ctrl+Y that the menu does not take (nothing to undo or redo) are not left to Mono's own undo.</summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Return MyBase.ProcessCmdKey(msg, keyData) OrElse keyData = (Keys.Control Or Keys.Z) OrElse keyData = (Keys.Control Or Keys.Y)
    End Function

    ''' <summary>The selection's text colour; a change of it is an edit of the page.</summary>
    Public Shadows Property SelectionColor() As Color
        Get
            Return MyBase.SelectionColor
        End Get
        Set(ByVal value As Color)
            Dim Was As Color = MyBase.SelectionColor
            MyBase.SelectionColor = value
            If value.ToArgb() <> Was.ToArgb() Then OnTextChanged(EventArgs.Empty)
        End Set
    End Property

    ''' <summary>The alignment of the selection's paragraphs; a change of it is an edit of the page.</summary>
    Public Shadows Property SelectionAlignment() As HorizontalAlignment
        Get
            Return MyBase.SelectionAlignment
        End Get
        Set(ByVal value As HorizontalAlignment)
            ' Mono's change of alignment shows the page from its top when the caret lies on its first screen.
            Dim Scrolled As Integer = View
            MyBase.SelectionAlignment = value
            View = Scrolled
            OnTextChanged(EventArgs.Empty)
        End Set
    End Property

    ''' <summary>
    ''' Changes the font of each run of one font in the selection, so what is not changed stays as it was
    ''' where the selection mixes fonts (SelectionFont is then Nothing).
    ''' </summary>
    Private Sub ChangeFont(ByVal Change As Func(Of Font, Font))
        If SelectionFont IsNot Nothing Then
            SelectionFont = Change(SelectionFont)
            Exit Sub
        End If
        Dim Start As Integer = SelectionStart
        Dim Length As Integer = SelectionLength
        Dim RunStart As Integer = Start
        Dim RunFont As Font = Nothing
        Dim Scrolled As Integer = View
        For At As Integer = Start To Start + Length
            Dim CharFont As Font = Nothing
            If At < Start + Length Then
                [Select](At, 1)
                CharFont = SelectionFont
            End If
            If At > Start AndAlso Not RunFont.Equals(CharFont) Then
                [Select](RunStart, At - RunStart)
                SelectionFont = Change(RunFont)
                RunStart = At
            End If
            If At = RunStart Then RunFont = CharFont
        Next
        [Select](Start, Length)
        View = Scrolled
    End Sub

    ''' <summary>
    ''' "bold", "italic", "underline" or "strikeout" switches that style on the selection (on or off as
    ''' its first character has it); "regular" clears the styles.
    ''' </summary>
    Public Sub FontSelectionTools(ByVal FontStyleName As String)
        Dim Style As FontStyle
        Select Case LCase(FontStyleName)
            Case "bold" : Style = FontStyle.Bold
            Case "italic" : Style = FontStyle.Italic
            Case "underline" : Style = FontStyle.Underline
            Case "strikeout" : Style = FontStyle.Strikeout
            Case "regular" : Style = FontStyle.Regular
            Case Else : Exit Sub
        End Select
        Dim SwitchOn As Boolean? = Nothing
        ChangeFont(Function(F As Font)
                       If Style = FontStyle.Regular Then Return New Font(F, FontStyle.Regular)
                       If Not SwitchOn.HasValue Then SwitchOn = (F.Style And Style) = 0
                       Return New Font(F, If(SwitchOn.Value, F.Style Or Style, F.Style And Not Style))
                   End Function)
        OnTextChanged(EventArgs.Empty)
    End Sub

    ''' <summary>Sets the size of the selection's font.</summary>
    Public Sub FontSelectionTools(ByVal FontSize As Integer)
        ChangeFont(Function(F As Font) New Font(F.FontFamily, FontSize, F.Style))
        OnTextChanged(EventArgs.Empty)
    End Sub

    ''' <summary>Sets the selection's font by name, keeping its size and style.</summary>
    Public Sub FontSelectionName(ByVal FontName As String)
        ChangeFont(Function(F As Font) New Font(FontName, F.Size, F.Style))
        OnTextChanged(EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' The selection's background. Mono's RichTextBox keeps the value but draws none: its document is
    ''' given the colour here, as Mono gives it a text colour.
    ''' </summary>
    Public Shadows Property SelectionBackColor() As Color
        Get
            Return MyBase.SelectionBackColor
        End Get
        Set(ByVal value As Color)
            MyBase.SelectionBackColor = value
            Dim Flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance
            Dim DocField As Reflection.FieldInfo = GetType(TextBoxBase).GetField("document", Flags)
            If DocField Is Nothing Then Exit Property
            Dim Doc As Object = DocField.GetValue(Me)
            Dim Marks(3) As Object
            For i As Integer = 0 To 1
                Dim Mark As Object = Doc.GetType().GetField(If(i = 0, "selection_start", "selection_end"), Flags).GetValue(Doc)
                Marks(2 * i) = Mark.GetType().GetField("line", Flags).GetValue(Mark)
                Marks(2 * i + 1) = CInt(Mark.GetType().GetField("pos", Flags).GetValue(Mark)) + 1
            Next
            Dim Format As Reflection.MethodInfo = Doc.GetType().GetMethods(Flags).First(Function(M) M.Name = "FormatText" AndAlso M.GetParameters().Length = 8)
            ' FormatText(start line, start, end line, end, font, colour, background, FormatSpecified.BackColor).
            ' The page's own background is given as none: Mono draws a selected run that has a background in
            ' it with the selection's text colour, and the white page's text selected showed nothing.
            Format.Invoke(Doc, New Object() {Marks(0), Marks(1), Marks(2), Marks(3), Nothing, Color.Empty, If(value.ToArgb() = BackColor.ToArgb(), Color.Empty, value), [Enum].ToObject(Format.GetParameters()(7).ParameterType, 2)})
            ' The selection is marked again on the split text, and the text laid out again.
            Dim Start As Integer = SelectionStart
            Dim Length As Integer = SelectionLength
            [Select](0, 0)
            [Select](Start, Length)
            WordWrap = False
            WordWrap = True
            Shown.Rtf = Page().Rtf
        End Set
    End Property

    ''' <summary>Sets the background of the whole text; the selection is kept.</summary>
    Public Sub BackColorSetWhole(ByVal Colour As Color)
        Dim Start As Integer = SelectionStart
        Dim Length As Integer = SelectionLength
        Dim Scrolled As Integer = View
        SelectAll()
        SelectionBackColor = Colour
        [Select](Start, Length)
        View = Scrolled
    End Sub

    ''' <summary>Marks every match of the text with the colour.</summary>
    Public Sub FindHighlight(ByVal Text As String, ByVal Colour As Color, ByVal MatchCase As Boolean, ByVal WholeWord As Boolean)
        If Text = "" Then Exit Sub
        Dim Options As RichTextBoxFinds = RichTextBoxFinds.None
        If MatchCase Then Options = Options Or RichTextBoxFinds.MatchCase
        If WholeWord Then Options = Options Or RichTextBoxFinds.WholeWord
        Dim Start As Integer = SelectionStart
        Dim Length As Integer = SelectionLength
        Dim At As Integer = Find(Text, 0, Options)
        While At >= 0
            [Select](At, Text.Length)
            SelectionBackColor = Colour
            If At + Text.Length >= TextLength Then Exit While
            At = Find(Text, At + Text.Length, Options)
        End While
        [Select](Start, Length)
    End Sub
End Class
