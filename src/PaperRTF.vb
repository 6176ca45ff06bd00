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
            Dim At As Integer = 0
            For i As Integer = 0 To Paragraphs.Length - 2
                [Select](At, 0)
                Dim Align As String = "\pard\q" & LCase(SelectionAlignment.ToString)(0)
                If i = 0 Then Paragraphs(0) = Replace(Paragraphs(0), "\pard", Align, 1, 1) Else Paragraphs(i) = Align & " " & Paragraphs(i)
                At = Text.IndexOf(vbLf, At) + 1
            Next
            [Select](Start, Length)
            Return Join(Paragraphs, "\par" & vbLf)
        End Get
        Set(ByVal value As String)
            MyBase.Rtf = System.Text.RegularExpressions.Regex.Replace(value, "\\par\s*}\s*$", "}")
        End Set
    End Property

    ''' <summary>Writes the page to a file; as rich text it is the page's Rtf above, alignment kept.</summary>
    Public Shadows Sub SaveFile(ByVal Path As String, ByVal FileType As RichTextBoxStreamType)
        If FileType = RichTextBoxStreamType.RichText Then IO.File.WriteAllText(Path, Rtf) Else MyBase.SaveFile(Path, FileType)
    End Sub

    ''' <summary>
    ''' Mono's SelectionFont and SelectionColor read a selection length that Select sets but the mouse and
    ''' the keys do not; it is set here for every selection, so they read the selected text.
    ''' </summary>
    Protected Overrides Sub OnSelectionChanged(ByVal e As EventArgs)
        Dim Field As Reflection.FieldInfo = GetType(TextBoxBase).GetField("selection_length", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If Field IsNot Nothing Then Field.SetValue(Me, If(SelectionLength > 0, SelectionLength, -1))
        MyBase.OnSelectionChanged(e)
    End Sub

    ''' <summary>Redoes the last undone change and lays the text out again, which Mono's Redo leaves undone.</summary>
    Public Shadows Sub Redo()
        MyBase.Redo()
        WordWrap = False
        WordWrap = True
    End Sub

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
    End Sub

    ''' <summary>Sets the size of the selection's font.</summary>
    Public Sub FontSelectionTools(ByVal FontSize As Integer)
        ChangeFont(Function(F As Font) New Font(F.FontFamily, FontSize, F.Style))
    End Sub

    ''' <summary>Sets the selection's font by name, keeping its size and style.</summary>
    Public Sub FontSelectionName(ByVal FontName As String)
        ChangeFont(Function(F As Font) New Font(FontName, F.Size, F.Style))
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
            ' FormatText(start line, start, end line, end, font, colour, background, FormatSpecified.BackColor)
            Format.Invoke(Doc, New Object() {Marks(0), Marks(1), Marks(2), Marks(3), Nothing, Color.Empty, value, [Enum].ToObject(Format.GetParameters()(7).ParameterType, 2)})
            ' The selection is marked again on the split text, and the text laid out again.
            Dim Start As Integer = SelectionStart
            Dim Length As Integer = SelectionLength
            [Select](0, 0)
            [Select](Start, Length)
            WordWrap = False
            WordWrap = True
        End Set
    End Property

    ''' <summary>Sets the background of the whole text; the selection is kept.</summary>
    Public Sub BackColorSetWhole(ByVal Colour As Color)
        Dim Start As Integer = SelectionStart
        Dim Length As Integer = SelectionLength
        SelectAll()
        SelectionBackColor = Colour
        [Select](Start, Length)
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
