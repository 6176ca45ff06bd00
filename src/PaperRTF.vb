''' <summary>The page editor: a RichTextBox with the formatting tools the main window's toolbar calls.</summary>
Public Class PaperRTF
    Inherits System.Windows.Forms.RichTextBox

    ''' <summary>"bold", "italic", "underline" or "strikeout" switches that style on the selection; "regular" clears them.</summary>
    Public Sub FontSelectionTools(ByVal FontStyleName As String)
        Dim Current As Font = SelectionFont
        If Current Is Nothing Then Current = Font
        Dim Style As FontStyle
        Select Case LCase(FontStyleName)
            Case "bold" : Style = Current.Style Xor FontStyle.Bold
            Case "italic" : Style = Current.Style Xor FontStyle.Italic
            Case "underline" : Style = Current.Style Xor FontStyle.Underline
            Case "strikeout" : Style = Current.Style Xor FontStyle.Strikeout
            Case "regular" : Style = FontStyle.Regular
            Case Else : Exit Sub
        End Select
        SelectionFont = New Font(Current.FontFamily, Current.Size, Style)
    End Sub

    ''' <summary>Sets the size of the selection's font.</summary>
    Public Sub FontSelectionTools(ByVal FontSize As Integer)
        Dim Current As Font = SelectionFont
        If Current Is Nothing Then Current = Font
        SelectionFont = New Font(Current.FontFamily, FontSize, Current.Style)
    End Sub

    ''' <summary>Sets the selection's font by name, keeping its size and style.</summary>
    Public Sub FontSelectionName(ByVal FontName As String)
        Dim Current As Font = SelectionFont
        If Current Is Nothing Then Current = Font
        SelectionFont = New Font(FontName, Current.Size, Current.Style)
    End Sub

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
            SelectionBackColor = Colour
            If At + Text.Length >= TextLength Then Exit While
            At = Find(Text, At + Text.Length, Options)
        End While
        [Select](Start, Length)
    End Sub
End Class
