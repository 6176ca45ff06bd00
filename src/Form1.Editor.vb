' Runs the main diary window's editing side: formatting, alignment and undo/redo controls act on
' the rich text box Text1, and a save passes Text1's RTF through PComma and writes CommaTXT's text
' into the DDPro table over the Jet connection ProConn. Printing and preview copy the text into
' PrintRTFText and lay it out one character at a time, deleting each finished page from that copy.
' Timer1, started at the end of Form1_Load, ticks once a second into two handlers: one keeps the
' clock label current and shows the registration prompt, and the other polls the clipboard for
' Auto insert. Each change to the clock label also counts down the auto-save. The status bar is
' shared state: tooltip text is flagged by TipStatus so it is not kept in MainStatus, which is
' restored when the mouse returns to the page. AllowSender stops the font controls from writing
' back to the text while they are being synced to the selection.
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Data.OleDb

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' This is the path that both the tray Insert item and each Auto insert tick take, passing
        ' on this form's sender and event args.
        Form5.Button2_Click(sender, e)
    End Sub

    ' The clipboard text the clock last saw while HyperClipboard's Auto insert was on.
    Private LastCopied As String

    ''' <summary>
    ''' Auto insert: on each clock tick, text newly copied to the clipboard is inserted as the tray's
    ''' Insert does. What the clipboard holds when Auto insert goes on is only noted. A tick that
    ''' cannot read the clipboard does nothing, as Insert's own catch does.
    ''' </summary>
    Private Sub AutoInsert_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Timer1.Tick is handled both here and by Timer1_Tick, so this runs once a second after
        ' Form1_Load starts the timer.
        Try
            If HyperAutoInsert = 0 Then
                ' Clearing to Nothing while Auto insert is off makes the first tick after it is
                ' switched on take the Else branch, which only records the clipboard, so text
                ' copied before switching on is never inserted.
                LastCopied = Nothing
            ElseIf LastCopied IsNot Nothing AndAlso Clipboard.ContainsText() AndAlso Clipboard.GetText() <> LastCopied Then
                ' The new text is recorded before the insert runs, so if the insert throws, the
                ' empty Catch swallows the error and the same text is not tried again on the next
                ' tick.
                LastCopied = Clipboard.GetText()
                MenuItem3_Click(sender, e)
            Else
                LastCopied = Clipboard.GetText()
            End If
        Catch
        End Try
    End Sub


    Private Sub Form1_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate, MyBase.Resize
        ' Minimising shows the tray icon; Mono raises Resize, not Deactivate, on minimising. Mono
        ' remakes the window on a change of ShowInTaskbar, which runs Form1_Load again, and cannot
        ' show a tray icon again once it was hidden, so the taskbar button and the icon stay.
        If Me.WindowState = FormWindowState.Minimized Then
            ' The icon is only ever made visible here; nothing in this file hides it again.
            Tray1.Visible = True
        End If
    End Sub

    Private Sub Tray1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tray1.DoubleClick
        ' A double-click restores the window the same way the tray's restore item does.
        MenuItem2_Click(sender, e)
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Command11_Click(sender, e)
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Form5.Show()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' Restores the window; the tray icon stays (see Form1_Deactivate).
        WindowState = FormWindowState.Normal
        ' Repaints the form straight after it leaves the minimised state.
        Refresh()
    End Sub
    Private Sub FColorPick_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FColorPick.SelectedIndexChanged
        ' The picker's items are colour names, which is also how Text1_SelectionChanged selects
        ' them, through SelectionColor.Name.
        Text1.SelectionColor = Color.FromName(FColorPick.SelectedItem)
    End Sub

    Private Sub BoldButt_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BoldButt.LinkClicked
        ' Text1's FontSelectionTools is called with a style word here and in the four handlers
        ' below, and with an Integer size in FontS_ValueChanged.
        Text1.FontSelectionTools("bold")
    End Sub

    Private Sub ItalicButt_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ItalicButt.LinkClicked
        Text1.FontSelectionTools("italic")
    End Sub

    Private Sub UnderlineButt_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles UnderlineButt.LinkClicked
        Text1.FontSelectionTools("underline")
    End Sub

    Private Sub StrikeButt_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles StrikeButt.LinkClicked
        Text1.FontSelectionTools("strikeout")
    End Sub

    Private Sub RegularButt_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles RegularButt.LinkClicked
        Text1.FontSelectionTools("regular")
    End Sub

    Private Sub Text1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text1.TextChanged
        ' Re-reads Text1's undo and redo availability. The EnabledChanged handlers below copy any
        ' change to the menu items, so buttons and menus stay in step.
        If Text1.CanUndo = True Then
            UndoButt.Enabled = True
        Else
            UndoButt.Enabled = False
        End If
        If Text1.CanRedo = True Then
            RedoButt.Enabled = True
        Else
            RedoButt.Enabled = False
        End If
    End Sub

    Private Sub UndoButt_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UndoButt.EnabledChanged
        ' EnabledChanged fires only on a real change, so the menu item simply mirrors the button.
        UndoMenuItem.Enabled = UndoButt.Enabled
    End Sub

    Private Sub RedoButt_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RedoButt.EnabledChanged
        RedoMenuItem.Enabled = RedoButt.Enabled
    End Sub

    Private Sub UndoButt_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles UndoButt.LinkClicked
        Text1.Undo()
        ' Called directly so the buttons update straight after the undo. For example, undoing the
        ' only step disables UndoButt and enables RedoButt.
        Text1_TextChanged(sender, e)
    End Sub

    Private Sub RedoButt_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles RedoButt.LinkClicked
        Text1.Redo()
        Text1_TextChanged(sender, e)
    End Sub

    Private Sub TXTLeftButt_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles TXTLeftButt.LinkClicked
        ' SelectionAlignment applies to every paragraph the selection touches, or to the caret's
        ' paragraph when nothing is selected.
        Text1.SelectionAlignment = HorizontalAlignment.Left
    End Sub

    Private Sub TXTCenterButt_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles TXTCenterButt.LinkClicked
        Text1.SelectionAlignment = HorizontalAlignment.Center
    End Sub

    Private Sub TXTRightButt_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles TXTRightButt.LinkClicked
        Text1.SelectionAlignment = HorizontalAlignment.Right
    End Sub
    Private Sub Text1_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text1.SelectionChanged
        ' SelectionFont is Nothing when the selection mixes fonts, which makes the next line
        ' throw. The empty Catch then skips the remaining lines, so the controls keep their
        ' previous values.
        Try
            ' With AllowSender False, the change handlers of FontS and ComboFont return at once,
            ' so syncing the controls does not reformat the selection.
            AllowSender = False
            FontS.Value = Text1.SelectionFont.Size
            ComboFont.SelectedItem = Text1.SelectionFont.Name
            FColorPick.SelectedItem = Text1.SelectionColor.Name
        Catch
        End Try
        ' This sits outside the Try, so AllowSender is always turned back on, even after a
        ' failure.
        AllowSender = True
    End Sub

    Private Sub FontS_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FontS.ValueChanged
        If Not AllowSender Then Exit Sub
        ' CInt rounds half to even, so a value of 10.5 applies size 10 and 11.5 applies size 12.
        Text1.FontSelectionTools(CInt(FontS.Value))
    End Sub

    Private Sub ComboFont_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboFont.SelectedIndexChanged
        If Not AllowSender Then Exit Sub
        ' Applies the chosen family to the selection only. Changes made while AllowSender is False
        ' are ignored by the line above.
        Text1.FontSelectionName(ComboFont.SelectedItem)
    End Sub

    Private Sub SaveAsButt_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles SaveAsButt.LinkClicked
        SfileDia.Title = "Save the current page as"
        SfileDia.DefaultExt = "*.DOC"
        SfileDia.OverwritePrompt = True
        SfileDia.Filter = "Word Documents (*.DOC)|*.DOC|Rich Text Format (*.RTF)|*.RTF|Text Files (*.TXT)|*.TXT"
        If SfileDia.ShowDialog() = DialogResult.OK Then
            ' FilterIndex counts from 1, so 3 is the Text Files entry and saves plain text without
            ' formatting. Both the .DOC and .RTF choices write RTF data.
            If SfileDia.FilterIndex = 3 Then
                Text1.SaveFile(SfileDia.FileName, RichTextBoxStreamType.PlainText)
            Else
                Text1.SaveFile(SfileDia.FileName, RichTextBoxStreamType.RichText)
            End If
            MsgBox("File created successfully.", MsgBoxStyle.Information, "Completed")
        End If
    End Sub

    Private Sub Command12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command12.Click
        ' Called before Text1.Rtf is read, so whatever it changes is part of what gets saved.
        Text1.BackColorSetWhole(Color.White)

        Status.Text = "Loading"
        Cursor = Cursors.WaitCursor
        ' The profpage value saved below is CommaTXT's trimmed text, read after PComma has been
        ' run on the RTF.
        PComma(Text1.Rtf)
        ' The label's whole text, including its "Last update: " prefix, is also the value stored
        ' in lastupd.
        Label6.Text = "Last update: " & Format(Now(), "M/d/yyyy h:mm tt")
        Dim SaveComm As New OleDbCommand
        ' OLE DB binds "?" placeholders by position, not by name. The four AddWithValue calls must
        ' therefore stay in the order lastupd, profpage, pageno, proflist.
        SaveComm.CommandText = "Update DDPro Set lastupd=?, profpage=? WHERE pageno=? AND proflist=?"
        SaveComm.Parameters.AddWithValue("@lastupd", Label6.Text)
        SaveComm.Parameters.AddWithValue("@profpage", Trim(CommaTXT.Text))
        SaveComm.Parameters.AddWithValue("@pageno", CurrPage)
        ' The row to update is chosen by the current page number CurrPage together with Label8's
        ' text.
        SaveComm.Parameters.AddWithValue("@proflist", Label8.Text)
        SaveComm.Connection = ProConn
        ' A failed update is told, and leaves the diary closed for the next save.
        Try
            ' ProConn is only created in Form1_Load, so it is open just for this one update. Close
            ' in Finally runs whether Open or the update fails.
            SaveComm.Connection().Open()
            SaveComm.ExecuteNonQuery()
            ' The status change goes through Status_TextChanged and becomes MainStatus. An
            ' automatic save then adds " automatically" to it.
            Status.Text = "Saved"
        Catch Exp As Exception
            Status.Text = "Not saved"
            MsgBox(Exp.Message, MsgBoxStyle.Critical, "Error")
        Finally
            SaveComm.Connection().Close()
        End Try
        Cursor = Cursors.Arrow
        Text1.Focus()

    End Sub

    Private Sub SpeechRecButt_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles SpeechRecButt.LinkClicked
        ' EnaSpeech records whether dictation is on. SpeechRECPrepare is called in both branches,
        ' before recognition is started and before it is stopped.
        If EnaSpeech = False Then
            Status.Text = "Speech Recognition Enabled"
            SpeechRECPrepare()
            ControlRecognition()
            ' The button image and tooltip always show the action that the next click will take.
            SpeechRecButt.NormalImage = DDImgLst.LoadImg("DisSRButt.png")
            EnaSpeech = True
            ToolTip1.SetToolTip(SpeechRecButt, "Disable Speech Recognition")
        Else
            SpeechRECPrepare()
            ' Sets the SAPI dictation grammar to inactive, so no more speech is recognised, and
            ' clears fRecoEnabled.
            Grammar.DictationSetState(SpeechLib.SpeechRuleState.SGDSInactive)
            fRecoEnabled = False
            Status.Text = "Speech Recognition Disabled"
            SpeechRecButt.NormalImage = DDImgLst.LoadImg("EnaSRButt.png")
            EnaSpeech = False
            ToolTip1.SetToolTip(SpeechRecButt, "Enable Speech Recognition")
        End If
    End Sub

    ''' <summary>
    ''' Declared WithEvents so that the BeginPrint, PrintPage and EndPrint handlers below are bound
    ''' to it.
    ''' </summary>
    Public WithEvents PrintDoc As System.Drawing.Printing.PrintDocument

    Private Sub PrintButt_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles PrintButt.LinkClicked
        Try
            PrintDia.Document = PrintDoc
            If PrintDia.ShowDialog() = DialogResult.OK Then
                ' Print raises BeginPrint, then PrintPage once for each page while HasMorePages is
                ' True, and then EndPrint.
                PrintDoc.Print()
                ' Mono's Print dialog wraps the document's controller in its own, which the preview would keep.
                PrintDoc.PrintController = New PrinterController
            End If
        Catch Exp As Exception
            MsgBox(Exp.Message)
        End Try
    End Sub

    Private Sub PrintDoc_BeginPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDoc.BeginPrint
        ' PrintRTFText is a working copy. PrintPage deletes each finished page from it, so Text1
        ' itself is never changed by printing.
        PrintRTFText.Rtf = Text1.Rtf
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub PrintDoc_EndPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDoc.EndPrint
        PrintDoc.Dispose()
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub PrintDoc_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDoc.PrintPage
        ' Lays out one page: a bold Arial 10 heading from Label8, a rule under it, and then the
        ' working copy one character at a time in Courier New 9. Each character keeps its own
        ' style but not its face or size. Each character moves X right by the font's size (9), and
        ' each line moves Y down by 9 + 5 = 14. With margins at 100 and 750, a line wraps after
        ' about 650 / 9, or 72, characters.
        Dim PrintText As Font
        Dim XPosition As Integer
        Dim LeftMargin As Single
        Dim PageCharCount As Integer
        Dim AddXandY As Single
        Dim YPosition As Integer = e.MarginBounds.Top
        XPosition = e.MarginBounds.Left
        PageCharCount = 0
        LeftMargin = e.MarginBounds.Left
        AddXandY = e.MarginBounds.Top
        With e
            .Graphics.DrawString(Label8.Text, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, LeftMargin, YPosition, New StringFormat)
            ' The heading takes 20 units, the rule is drawn, and the text starts another 20 below
            ' it.
            YPosition += 20
            .Graphics.DrawLine(Pens.Black, LeftMargin, (YPosition), .PageBounds.Width - LeftMargin, YPosition)
            YPosition += 20
            Dim PageChar As Char
            For Each PageChar In PrintRTFText.Text
                PageCharCount += 1
                ' Selecting the one character lets SelectionFont report its bold, italic,
                ' underline or strikeout style.
                PrintRTFText.Select(PageCharCount - 1, 1)
                PrintText = New Font("Courier New", 9, PrintRTFText.SelectionFont.Style)
                If PageChar = vbLf Then
                    ' A line feed moves down before it is drawn; after it is drawn, X goes back to
                    ' the left margin.
                    YPosition += (PrintText.Size + 5)
                End If
                .Graphics.DrawString(PageChar, PrintText, Brushes.Black, XPosition, YPosition, New StringFormat)
                If PageChar = vbLf Then
                    XPosition = LeftMargin
                Else
                    XPosition += PrintText.Size
                End If
                ' Wraps once X passes the right margin, even in the middle of a word.
                If XPosition > e.MarginBounds.Right Then
                    XPosition = LeftMargin
                    YPosition += (PrintText.Size + 5)
                End If
                If YPosition > e.MarginBounds.Bottom Then
                    ' Deletes the first PageCharCount − 1 characters from the copy, so the
                    ' character just handled becomes the first one of the next page. For example,
                    ' if the page overflows on character 500, then 499 characters are removed.
                    PrintRTFText.Select(0, PageCharCount - 1)
                    PrintRTFText.SelectedText = ""
                    ' HasMorePages True makes PrintPage run again on what is left of the copy.
                    .HasMorePages = True
                    Exit For
                Else
                    ' This is set after each character that fits, so it stays False when the text
                    ' runs out. With empty text the loop never runs, and the page holds only the
                    ' heading.
                    .HasMorePages = False
                End If
            Next
        End With
    End Sub

    Private Sub PrintPreviewMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewMenuItem.Click
        Try
            ' Each click makes a new dialog, which renders its pages through the same BeginPrint,
            ' PrintPage and EndPrint handlers.
            Dim PrintPre As New PrintPreviewDialog
            PrintPre.Document = PrintDoc
            PrintPre.WindowState = FormWindowState.Maximized
            PrintPre.ShowIcon = False
            PrintPre.UseAntiAlias = False
            PrintPre.ShowDialog()
            ' Mono's preview leaves its own controller on the document: printing goes to the printer again.
            PrintDoc.PrintController = New PrinterController
        Catch Exp As Exception
            MsgBox(Exp.Message)
        End Try
    End Sub

    Private Sub Status_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Status.TextChanged
        ' TipStatus flags the next text change as a tooltip: that text is shown in red and is not
        ' kept. Any other text is stored in MainStatus and shown in black.
        If TipStatus = True Then
            TipStatus = False
            Status.ForeColor = Color.Red
        Else
            MainStatus = Status.Text
            Status.ForeColor = Color.Black
        End If
    End Sub

    Private Sub TipText(ByVal TipText As Object)
        ' The flag is set before Text is assigned because the assignment raises
        ' Status_TextChanged, which reads the flag and clears it.
        TipStatus = True
        Status.Text = ToolTip1.GetToolTip(TipText)
    End Sub

    Private Sub PBox1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBox1.MouseEnter
        ' Moving onto PBox1, the form itself or Text1 puts back the last status that was not a
        ' tooltip.
        Status.Text = MainStatus
    End Sub

    Private Sub Form1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
        Status.Text = MainStatus
    End Sub

    Private Sub Text1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1.MouseEnter
        Status.Text = MainStatus
    End Sub

    Private Sub HelpButt_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpButt.MouseEnter
        ' Each MouseEnter handler from here down shows its own control's tooltip in the status bar
        ' through TipText.
        TipText(HelpButt)
    End Sub

    Private Sub Command7_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command7.MouseEnter
        TipText(Command7)
    End Sub

    Private Sub Command6_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command6.MouseEnter
        TipText(Command6)
    End Sub

    Private Sub Command12_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command12.MouseEnter
        TipText(Command12)
    End Sub

    Private Sub Button3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.MouseEnter
        TipText(Button3)
    End Sub

    Private Sub SpeechRecButt_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpeechRecButt.MouseEnter
        TipText(SpeechRecButt)
    End Sub

    Private Sub Button12_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button12.MouseEnter
        TipText(Button12)
    End Sub

    Private Sub SaveAsButt_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveAsButt.MouseEnter
        TipText(SaveAsButt)
    End Sub

    Private Sub Button13_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button13.MouseEnter
        TipText(Button13)
    End Sub

    Private Sub Button14_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button14.MouseEnter
        TipText(Button14)
    End Sub

    Private Sub Button15_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button15.MouseEnter
        TipText(Button15)
    End Sub

    Private Sub Button16_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button16.MouseEnter
        TipText(Button16)
    End Sub

    Private Sub Button17_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button17.MouseEnter
        TipText(Button17)
    End Sub

    Private Sub Command8_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command8.MouseEnter
        TipText(Command8)
    End Sub

    Private Sub Button5_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.MouseEnter
        TipText(Button5)
    End Sub

    Private Sub Command5_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command5.MouseEnter
        TipText(Command5)
    End Sub

    Private Sub Button4_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.MouseEnter
        TipText(Button4)
    End Sub

    Private Sub Command11_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command11.MouseEnter
        TipText(Command11)
    End Sub

    Private Sub Button6_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.MouseEnter
        TipText(Button6)
    End Sub

    Private Sub Command2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command2.MouseEnter
        TipText(Command2)
    End Sub

    Private Sub Button1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.MouseEnter
        TipText(Button1)
    End Sub

    Private Sub Command9_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command9.MouseEnter
        TipText(Command9)
    End Sub

    Private Sub Command3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command3.MouseEnter
        TipText(Command3)
    End Sub

    Private Sub Command4_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command4.MouseEnter
        TipText(Command4)
    End Sub

    Private Sub Command1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command1.MouseEnter
        TipText(Command1)
    End Sub

    Private Sub Button2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.MouseEnter
        TipText(Button2)
    End Sub

    Private Sub BoldButt_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BoldButt.MouseEnter
        TipText(BoldButt)
    End Sub

    Private Sub ItalicButt_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ItalicButt.MouseEnter
        TipText(ItalicButt)
    End Sub

    Private Sub UnderlineButt_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles UnderlineButt.MouseEnter
        TipText(UnderlineButt)
    End Sub

    Private Sub StrikeButt_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles StrikeButt.MouseEnter
        TipText(StrikeButt)
    End Sub

    Private Sub RegularButt_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles RegularButt.MouseEnter
        TipText(RegularButt)
    End Sub

    Private Sub UndoButt_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles UndoButt.MouseEnter
        TipText(UndoButt)
    End Sub

    Private Sub RedoButt_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles RedoButt.MouseEnter
        TipText(RedoButt)
    End Sub

    Private Sub TXTLeftButt_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXTLeftButt.MouseEnter
        TipText(TXTLeftButt)
    End Sub

    Private Sub TXTRightButt_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXTRightButt.MouseEnter
        TipText(TXTRightButt)
    End Sub

    Private Sub TXTCenterButt_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXTCenterButt.MouseEnter
        TipText(TXTCenterButt)
    End Sub

    Private Sub PrintButt_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintButt.MouseEnter
        TipText(PrintButt)
    End Sub

    Private Sub ComboFont_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboFont.MouseEnter
        TipText(ComboFont)
    End Sub

    Private Sub FColorPick_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles FColorPick.MouseEnter
        TipText(FColorPick)
    End Sub

    Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' DmoCon 1 takes the unregistered path: it changes the title, shows the register button
        ' and menu item, and shows CheckIn modally before the profile loads. Timer1_Tick checks
        ' the same flag.
        If DmoCon = 1 Then
            Me.Text = "Northwind Digital Diary --  Main window (Unregistered)"
            Button6.Visible = True
            RegisterMenuItem.Visible = True
            CheckIn.ShowDialog()
        Else
            CheckIn.Dispose()
        End If
        ' Each user has a Jet 4.0 file under DPath\Data, named after UserRecog; for example, the
        ' user "guest" gives DPath\Data\guest.DAT. The connection is only created here, and each
        ' save opens and closes it.
        ProConn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;DATA SOURCE=" & DPath & "\Data\" & UserRecog & ".DAT" & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        Status.Text = "Loading"
        Cursor = Cursors.WaitCursor
        Label5.Text = "User: " & UCase(UserRecog)
        Label3.Text = "Date: " & Format(Now(), "dddd, dd MMMM yyyy")
        LastRecCount()
        'Load names into the Font, size. Font Style and the World processor
        ConList.Nodes.Clear()
        With Form6
            Dim F As System.Drawing.FontFamily
            For Each F In System.Drawing.FontFamily.Families
                'Operates Each item in the FontFamily class to find all the fonts
                On Error Resume Next
                ' The same list of installed font families fills ComboFont and Form6's two font
                ' lists.
                ComboFont.Items.Add(F.Name)
                .ConFont.Items.Add(F.Name)
                .DescFont.Items.Add(F.Name)
            Next F

            '#############################################################
            '-Use the reloadcolors method to find all the built-in colors
            '-available
            '#############################################################
            FColorPick.ReloadColors()
            ' The six colour pickers on Form6 are filled the same way as FColorPick.
            .FntClr.ReloadColors()
            .BakClr.ReloadColors()
            .BorClr.ReloadColors()
            .SelFntClr.ReloadColors()
            .SelBakClr.ReloadColors()
            .SelBorClr.ReloadColors()
            ' The user's saved options apply when the diary loads.
            .OptView()

        End With
        ' Setting SelectedItem raises ComboFont_SelectedIndexChanged, which applies the font to
        ' Text1's selection when AllowSender is True.
        ComboFont.SelectedItem = "Tahoma"
        AddCntnt()
        ' Nodes(0) needs AddCntnt to have added at least one node. With none, the indexing error
        ' is skipped because On Error Resume Next is in force.
        ConList.SelectedNode = ConList.Nodes(0)
        ConList.Refresh()
        Cursor = Cursors.Arrow
        ' A 1000 ms tick drives the clock, and through the clock label also the auto-save, as well
        ' as the registration prompt and Auto insert.
        Timer1.Interval = 1000
        Timer1.Start()
        Status.Text = "Profile loaded"
        Text1.Focus()
    End Sub

    Public WithEvents Timer1 As System.Windows.Forms.Timer

    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        ' NAG True arms the prompt by storing the current minute in NAGR. Minutes 55 and above
        ' become 0, so NAGR + 5 is always a minute the clock reaches. For example, arming at
        ' minute 12 prompts at 17, and arming at 57 prompts at 5.
        If DmoCon = 1 Then
            If NAG = True Then
                NAGR = Format(Now(), "mm")
                NAG = False
                If NAGR >= 55 Then NAGR = 0
            End If
            ' After a prompt NAG is True again, so the next tick re-arms from that minute. Prompts
            ' therefore come about every five minutes while the program is unregistered.
            If Format(Now(), "mm") = NAGR + 5 And NAG = False Then
                ' The timer is stopped while the prompt is open, so ticks cannot pile up more
                ' prompts. It restarts once the prompt, and the registration window, are closed.
                Timer1.Stop()
                If MsgBox("This program is unregistered." + Chr(13) + "Do you want to register?", MsgBoxStyle.YesNo, "Register Digital Diary") = MsgBoxResult.Yes Then
                    ' CheckIn is only shown if it is not already open.
                    If CheckIn.Visible = False Then CheckIn.ShowDialog()
                End If
                Timer1.Start()
                NAG = True
            End If
        End If
        ' The text changes on every tick because seconds are shown, so Label4_TextChanged runs
        ' once a second.
        Label4.Text = "Time: " & Format(Now(), "h:mm:ss tt")
    End Sub

    Private Sub Label4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.TextChanged
        On Error Resume Next
        ' AutoSave holds the number of seconds between saves, or "False" or blank when auto-save
        ' is off. For example, "300" counts AutoSaveCount down from 300 and saves when it reaches
        ' 0, then starts over. On Error Resume Next skips errors such as a value that is not a
        ' number.
        If AutoSave <> "False" And Trim(AutoSave) <> "" Then
            If Trim(AutoSaveCount) = "" Then
                AutoSaveCount = AutoSave
            End If
            AutoSaveCount = AutoSaveCount - 1
            If AutoSaveCount <= 0 Then
                AutoSaveCount = AutoSave
                ' Runs the same save as the save button; Command12_Click does not use the sender
                ' or args it is given.
                Command12_Click(sender, e)
                ' This appends to the save's own result, giving "Saved automatically" or "Not
                ' saved automatically", which is then kept as MainStatus.
                Status.Text &= " automatically"
            End If
        End If
    End Sub


    Private Sub Form1_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        Dim Area(2) As Integer
        ' PBox1 is a sidebar 147 wide. The rest of the window is split into the contents panel
        ' Panel8 (40%), with Panel9 under it, and the editor panel Panel3 (60%).
        PBox1.Size = New Size(147, Me.Height + 5)
        Panel1.Size = New Size(Me.Width - 147, 43)
        '##########################################################
        '        Oprates the while Window controls chars
        '##########################################################
        Area(0) = Me.Width - 176
        Area(1) = Me.Height - 86
        ' For a 1000 × 700 window, Area is 824 × 614. Panel8 is then 330 wide (329.6 rounded) and
        ' 472 high, Panel3 is 494 × 614, and Panel9 is 136 high, starting 6 below Panel8.
        Panel8.Size = New Size((Area(0) * 40) / 100, Area(1) - 142)
        Panel3.Location = New Point(Panel8.Location.X + Panel8.Size.Width + 8, 49)
        Panel3.Size = New Size((Area(0) * 60) / 100, Area(1))
        Panel9.Location = New Point(152, Panel8.Location.Y + Panel8.Size.Height + 6)
        Panel9.Size = New Size(Panel8.Size.Width, 136)
    End Sub

    Private Sub Panel8_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel8.SizeChanged
        ' Each panel resize passes on to its contents: here ConList fills Panel8 except for Panel2
        ' and an 8 px border.
        ConList.Size = New Size(Panel8.Width - 8, Panel8.Height - Panel2.Height - 8)
    End Sub

    Private Sub Panel3_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel3.SizeChanged
        ' Text1 fills Panel3 except for the heights of Panel4 and Panel7.
        Text1.Size = New Size(Panel3.Width - 4, Panel3.Height - Panel4.Height - Panel7.Height - 5)
    End Sub

    Private Sub ContentsMenuItem_Click(ByVal sender As System.Object, ByVal A As System.EventArgs) Handles ContentsMenuItem.Click
        ' The menu items from here down pass on to the matching toolbar handlers, so both paths
        ' run the same code.
        HelpButt_LinkClicked(sender, e)
    End Sub

    Private Sub PreviousPageMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviousPageMenuItem.Click
        ' Previous page runs Command4_Click and next page runs Command1_Click.
        Command4_Click(sender, e)
    End Sub

    Private Sub NextPageMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextPageMenuItem.Click
        Command1_Click(sender, e)
    End Sub

    Private Sub NewContentMenuItem_Click(ByVal sender As System.Object, ByVal A As System.EventArgs) Handles NewContentMenuItem.Click
        Command3_LinkClicked(sender, e)
    End Sub

    Private Sub EditContentMenuItem_Click(ByVal sender As System.Object, ByVal A As System.EventArgs) Handles EditContentMenuItem.Click
        Command9_LinkClicked(sender, e)
    End Sub

    Private Sub DeleteContentMenuItem_Click(ByVal sender As System.Object, ByVal A As System.EventArgs) Handles DeleteContentMenuItem.Click
        Command2_LinkClicked(sender, e)
    End Sub

    Private Sub DuplicateContentMenuItem_Click(ByVal sender As System.Object, ByVal A As System.EventArgs) Handles DuplicateContentMenuItem.Click
        Button1_LinkClicked(sender, e)
    End Sub

    Private Sub IndexMenuItem_Click(ByVal sender As System.Object, ByVal A As System.EventArgs) Handles IndexMenuItem.Click
        Button2_LinkClicked(sender, e)
    End Sub

    Private Sub SearchMenuItem_Click(ByVal sender As System.Object, ByVal A As System.EventArgs) Handles SearchMenuItem.Click
        Button3_LinkClicked(sender, e)
    End Sub

    Private Sub UndoMenuItem_Click(ByVal sender As System.Object, ByVal A As System.EventArgs) Handles UndoMenuItem.Click
        UndoButt_LinkClicked(sender, e)
    End Sub

    Private Sub RedoMenuItem_Click(ByVal sender As System.Object, ByVal A As System.EventArgs) Handles RedoMenuItem.Click
        RedoButt_LinkClicked(sender, e)
    End Sub

    Private Sub CutMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutMenuItem.Click
        Text1.Cut()
    End Sub

    Private Sub CopyMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyMenuItem.Click
        ' Copying puts the selection on the clipboard, so while Auto insert is on, the next tick
        ' sees it as new clipboard text.
        Text1.Copy()
    End Sub

    Private Sub PasteMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteMenuItem.Click
        Text1.Paste()
    End Sub

    Private Sub SelectMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectMenuItem.Click
        Text1.SelectAll()
    End Sub
    Private Sub ReminderMenuItem_Click(ByVal sender As System.Object, ByVal A As System.EventArgs) Handles ReminderMenuItem.Click
        ' Reminders open through Button12's handler and the phone book through Button15's handler.
        Button12_LinkClicked(sender, e)
    End Sub
    Private Sub PhoneBookMenuItem_Click(ByVal sender As System.Object, ByVal A As System.EventArgs) Handles PhoneBookMenuItem.Click
        Button15_LinkClicked(sender, e)
    End Sub

End Class
