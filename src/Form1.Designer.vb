Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ConList As DorviZo.DorviZoTL
    Friend WithEvents PBox1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Command7 As DorviZoButt.GraphicButton
    Friend WithEvents Command6 As DorviZoButt.GraphicButton
    Friend WithEvents Button3 As DorviZoButt.GraphicButton
    Friend WithEvents Command12 As DorviZoButt.GraphicButton
    Friend WithEvents Button12 As DorviZoButt.GraphicButton
    Friend WithEvents Button13 As DorviZoButt.GraphicButton
    Friend WithEvents Command8 As DorviZoButt.GraphicButton
    Friend WithEvents Button14 As DorviZoButt.GraphicButton
    Friend WithEvents Button5 As DorviZoButt.GraphicButton
    Friend WithEvents Command5 As DorviZoButt.GraphicButton
    Friend WithEvents Command11 As DorviZoButt.GraphicButton
    Friend WithEvents Button6 As DorviZoButt.GraphicButton
    Friend WithEvents Button4 As DorviZoButt.GraphicButton
    Friend WithEvents Button15 As DorviZoButt.GraphicButton
    Friend WithEvents Button17 As DorviZoButt.GraphicButton
    Friend WithEvents Button16 As DorviZoButt.GraphicButton
    Friend WithEvents Command4 As DorviZoButt.GraphicButton
    Friend WithEvents Command1 As DorviZoButt.GraphicButton
    Friend WithEvents Command9 As DorviZoButt.GraphicButton
    Friend WithEvents Command3 As DorviZoButt.GraphicButton
    Friend WithEvents Command2 As DorviZoButt.GraphicButton
    Friend WithEvents Button1 As DorviZoButt.GraphicButton
    Friend WithEvents ReminderMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PhoneBookMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GalleryMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RSSFeederMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveAsButt As DorviZoButt.GraphicButton
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VisitMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SwitchMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpgraderMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
