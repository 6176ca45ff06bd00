Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents SpeechRecButt As DorviZoButt.GraphicButton
    Friend WithEvents ContentsToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndexMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewContentMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EditContentMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteContentMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DuplicateContentMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SearchMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PreviousPageMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NextPageMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpButt As DorviZoButt.GraphicButton
    Friend WithEvents Button2 As DorviZoButt.GraphicButton
End Class
