Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'This call is required by the Windows Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ComboFont = New System.Windows.Forms.ComboBox
        Me.FontS = New System.Windows.Forms.NumericUpDown
        Me.Command7 = New DorviZoButt.GraphicButton
        Me.Command6 = New DorviZoButt.GraphicButton
        Me.Button3 = New DorviZoButt.GraphicButton
        Me.Command12 = New DorviZoButt.GraphicButton
        Me.Button15 = New DorviZoButt.GraphicButton
        Me.Button12 = New DorviZoButt.GraphicButton
        Me.Button13 = New DorviZoButt.GraphicButton
        Me.Button17 = New DorviZoButt.GraphicButton
        Me.Button16 = New DorviZoButt.GraphicButton
        Me.Command8 = New DorviZoButt.GraphicButton
        Me.Button14 = New DorviZoButt.GraphicButton
        Me.HelpButt = New DorviZoButt.GraphicButton
        Me.Button5 = New DorviZoButt.GraphicButton
        Me.Command5 = New DorviZoButt.GraphicButton
        Me.Command11 = New DorviZoButt.GraphicButton
        Me.Button4 = New DorviZoButt.GraphicButton
        Me.Button6 = New DorviZoButt.GraphicButton
        Me.Command4 = New DorviZoButt.GraphicButton
        Me.Command1 = New DorviZoButt.GraphicButton
        Me.Command9 = New DorviZoButt.GraphicButton
        Me.Command3 = New DorviZoButt.GraphicButton
        Me.Command2 = New DorviZoButt.GraphicButton
        Me.Button1 = New DorviZoButt.GraphicButton
        Me.Button2 = New DorviZoButt.GraphicButton
        Me.UndoButt = New DorviZoButt.GraphicButton
        Me.BoldButt = New DorviZoButt.GraphicButton
        Me.RegularButt = New DorviZoButt.GraphicButton
        Me.UnderlineButt = New DorviZoButt.GraphicButton
        Me.StrikeButt = New DorviZoButt.GraphicButton
        Me.ItalicButt = New DorviZoButt.GraphicButton
        Me.RedoButt = New DorviZoButt.GraphicButton
        Me.TXTLeftButt = New DorviZoButt.GraphicButton
        Me.TXTCenterButt = New DorviZoButt.GraphicButton
        Me.TXTRightButt = New DorviZoButt.GraphicButton
        Me.PrintButt = New DorviZoButt.GraphicButton
        Me.SaveAsButt = New DorviZoButt.GraphicButton
        Me.SpeechRecButt = New DorviZoButt.GraphicButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ConList = New DorviZo.DorviZoTL
        Me.Tray1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.TrayM = New System.Windows.Forms.ContextMenu
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Status = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.NewMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.SaveMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveAsMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintPreviewMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.SwitchMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.UndoMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RedoMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.CutMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.SelectMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.SearchMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.PreviousPageMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NextPageMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContentsToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewContentMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditContentMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteContentMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DuplicateContentMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IndexMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.HyperClipMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReminderMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PhoneBookMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GalleryMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RSSFeederMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.OptionsMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UpgraderMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContentsMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.UpdateMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VisitMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RegisterMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PBox1 = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Label11 = New System.Windows.Forms.Label
        Me.Text1 = New DigitalDiary.PaperRTF
        Me.FColorPick = New DorviZoColorPicker(Me.components)
        CType(Me.FontS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.PBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboFont
        '
        Me.ComboFont.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboFont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFont.Location = New System.Drawing.Point(185, 3)
        Me.ComboFont.Name = "ComboFont"
        Me.ComboFont.Size = New System.Drawing.Size(178, 22)
        Me.ComboFont.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.ComboFont, "Select text font")
        '
        'FontS
        '
        Me.FontS.Location = New System.Drawing.Point(3, 2)
        Me.FontS.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.FontS.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FontS.Name = "FontS"
        Me.FontS.Size = New System.Drawing.Size(40, 20)
        Me.FontS.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.FontS, "Select text size")
        Me.FontS.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'Command7
        '
        Me.Command7.BackColor = System.Drawing.Color.Transparent
        Me.Command7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Command7.FocusRect = True
        Me.Command7.ForeColor = System.Drawing.Color.Transparent
        Me.Command7.LinkColor = System.Drawing.Color.Transparent
        Me.Command7.Location = New System.Drawing.Point(4, 3)
        Me.Command7.Name = "Command7"
        Me.Command7.NormalImage = CType(resources.GetObject("Command7.NormalImage"), System.Drawing.Image)
        Me.Command7.OverImage = CType(resources.GetObject("Command7.OverImage"), System.Drawing.Image)
        Me.Command7.PressedImage = CType(resources.GetObject("Command7.PressedImage"), System.Drawing.Image)
        Me.Command7.PublicLinkClick = True
        Me.Command7.Size = New System.Drawing.Size(28, 28)
        Me.Command7.TabIndex = 41
        Me.Command7.TabStop = True
        Me.Command7.Text = "."
        Me.Command7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Command7, "New page")
        '
        'Command6
        '
        Me.Command6.BackColor = System.Drawing.Color.Transparent
        Me.Command6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Command6.FocusRect = True
        Me.Command6.ForeColor = System.Drawing.Color.Transparent
        Me.Command6.LinkColor = System.Drawing.Color.Transparent
        Me.Command6.Location = New System.Drawing.Point(36, 3)
        Me.Command6.Name = "Command6"
        Me.Command6.NormalImage = CType(resources.GetObject("Command6.NormalImage"), System.Drawing.Image)
        Me.Command6.OverImage = CType(resources.GetObject("Command6.OverImage"), System.Drawing.Image)
        Me.Command6.PressedImage = CType(resources.GetObject("Command6.PressedImage"), System.Drawing.Image)
        Me.Command6.PublicLinkClick = True
        Me.Command6.Size = New System.Drawing.Size(28, 28)
        Me.Command6.TabIndex = 42
        Me.Command6.TabStop = True
        Me.Command6.Text = "."
        Me.Command6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Command6, "Delete Page")
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button3.FocusRect = True
        Me.Button3.ForeColor = System.Drawing.Color.Transparent
        Me.Button3.LinkColor = System.Drawing.Color.Transparent
        Me.Button3.Location = New System.Drawing.Point(132, 3)
        Me.Button3.Name = "Button3"
        Me.Button3.NormalImage = CType(resources.GetObject("Button3.NormalImage"), System.Drawing.Image)
        Me.Button3.OverImage = CType(resources.GetObject("Button3.OverImage"), System.Drawing.Image)
        Me.Button3.PressedImage = CType(resources.GetObject("Button3.PressedImage"), System.Drawing.Image)
        Me.Button3.PublicLinkClick = True
        Me.Button3.Size = New System.Drawing.Size(28, 28)
        Me.Button3.TabIndex = 45
        Me.Button3.TabStop = True
        Me.Button3.Text = "."
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Button3, "Search")
        '
        'Command12
        '
        Me.Command12.BackColor = System.Drawing.Color.Transparent
        Me.Command12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Command12.FocusRect = True
        Me.Command12.ForeColor = System.Drawing.Color.Transparent
        Me.Command12.LinkColor = System.Drawing.Color.Transparent
        Me.Command12.Location = New System.Drawing.Point(68, 3)
        Me.Command12.Name = "Command12"
        Me.Command12.NormalImage = CType(resources.GetObject("Command12.NormalImage"), System.Drawing.Image)
        Me.Command12.OverImage = CType(resources.GetObject("Command12.OverImage"), System.Drawing.Image)
        Me.Command12.PressedImage = CType(resources.GetObject("Command12.PressedImage"), System.Drawing.Image)
        Me.Command12.PublicLinkClick = True
        Me.Command12.Size = New System.Drawing.Size(28, 28)
        Me.Command12.TabIndex = 43
        Me.Command12.TabStop = True
        Me.Command12.Text = "."
        Me.Command12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Command12, "Save")
        '
        'Button15
        '
        Me.Button15.BackColor = System.Drawing.Color.Transparent
        Me.Button15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button15.FocusRect = True
        Me.Button15.ForeColor = System.Drawing.Color.Transparent
        Me.Button15.LinkColor = System.Drawing.Color.Transparent
        Me.Button15.Location = New System.Drawing.Point(98, 143)
        Me.Button15.Name = "Button15"
        Me.Button15.NormalImage = CType(resources.GetObject("Button15.NormalImage"), System.Drawing.Image)
        Me.Button15.OverImage = CType(resources.GetObject("Button15.OverImage"), System.Drawing.Image)
        Me.Button15.PressedImage = CType(resources.GetObject("Button15.PressedImage"), System.Drawing.Image)
        Me.Button15.PublicLinkClick = True
        Me.Button15.Size = New System.Drawing.Size(36, 36)
        Me.Button15.TabIndex = 73
        Me.Button15.TabStop = True
        Me.Button15.Text = " "
        Me.Button15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Button15, "Contacts")
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.Transparent
        Me.Button12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button12.FocusRect = True
        Me.Button12.ForeColor = System.Drawing.Color.Transparent
        Me.Button12.LinkColor = System.Drawing.Color.Transparent
        Me.Button12.Location = New System.Drawing.Point(12, 143)
        Me.Button12.Name = "Button12"
        Me.Button12.NormalImage = CType(resources.GetObject("Button12.NormalImage"), System.Drawing.Image)
        Me.Button12.OverImage = CType(resources.GetObject("Button12.OverImage"), System.Drawing.Image)
        Me.Button12.PressedImage = CType(resources.GetObject("Button12.PressedImage"), System.Drawing.Image)
        Me.Button12.PublicLinkClick = True
        Me.Button12.Size = New System.Drawing.Size(36, 36)
        Me.Button12.TabIndex = 71
        Me.Button12.TabStop = True
        Me.Button12.Text = " "
        Me.Button12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Button12, "Reminder")
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.Color.Transparent
        Me.Button13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button13.FocusRect = True
        Me.Button13.ForeColor = System.Drawing.Color.Transparent
        Me.Button13.LinkColor = System.Drawing.Color.Transparent
        Me.Button13.Location = New System.Drawing.Point(12, 186)
        Me.Button13.Name = "Button13"
        Me.Button13.NormalImage = CType(resources.GetObject("Button13.NormalImage"), System.Drawing.Image)
        Me.Button13.OverImage = CType(resources.GetObject("Button13.OverImage"), System.Drawing.Image)
        Me.Button13.PressedImage = CType(resources.GetObject("Button13.PressedImage"), System.Drawing.Image)
        Me.Button13.PublicLinkClick = True
        Me.Button13.Size = New System.Drawing.Size(36, 36)
        Me.Button13.TabIndex = 74
        Me.Button13.TabStop = True
        Me.Button13.Text = " "
        Me.Button13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Button13, "HyperClipboard")
        '
        'Button17
        '
        Me.Button17.BackColor = System.Drawing.Color.Transparent
        Me.Button17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button17.FocusRect = True
        Me.Button17.ForeColor = System.Drawing.Color.Transparent
        Me.Button17.LinkColor = System.Drawing.Color.Transparent
        Me.Button17.Location = New System.Drawing.Point(55, 186)
        Me.Button17.Name = "Button17"
        Me.Button17.NormalImage = CType(resources.GetObject("Button17.NormalImage"), System.Drawing.Image)
        Me.Button17.OverImage = CType(resources.GetObject("Button17.OverImage"), System.Drawing.Image)
        Me.Button17.PressedImage = CType(resources.GetObject("Button17.PressedImage"), System.Drawing.Image)
        Me.Button17.PublicLinkClick = True
        Me.Button17.Size = New System.Drawing.Size(36, 36)
        Me.Button17.TabIndex = 75
        Me.Button17.TabStop = True
        Me.Button17.Text = " "
        Me.Button17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Button17, "RSS Feeder")
        '
        'Button16
        '
        Me.Button16.BackColor = System.Drawing.Color.Transparent
        Me.Button16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button16.FocusRect = True
        Me.Button16.ForeColor = System.Drawing.Color.Transparent
        Me.Button16.LinkColor = System.Drawing.Color.Transparent
        Me.Button16.Location = New System.Drawing.Point(55, 143)
        Me.Button16.Name = "Button16"
        Me.Button16.NormalImage = CType(resources.GetObject("Button16.NormalImage"), System.Drawing.Image)
        Me.Button16.OverImage = CType(resources.GetObject("Button16.OverImage"), System.Drawing.Image)
        Me.Button16.PressedImage = CType(resources.GetObject("Button16.PressedImage"), System.Drawing.Image)
        Me.Button16.PublicLinkClick = True
        Me.Button16.Size = New System.Drawing.Size(36, 36)
        Me.Button16.TabIndex = 72
        Me.Button16.TabStop = True
        Me.Button16.Text = " "
        Me.Button16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Button16, "Gallery")
        '
        'Command8
        '
        Me.Command8.BackColor = System.Drawing.Color.Transparent
        Me.Command8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Command8.FocusRect = True
        Me.Command8.ForeColor = System.Drawing.Color.Transparent
        Me.Command8.LinkColor = System.Drawing.Color.Transparent
        Me.Command8.Location = New System.Drawing.Point(98, 186)
        Me.Command8.Name = "Command8"
        Me.Command8.NormalImage = CType(resources.GetObject("Command8.NormalImage"), System.Drawing.Image)
        Me.Command8.OverImage = CType(resources.GetObject("Command8.OverImage"), System.Drawing.Image)
        Me.Command8.PressedImage = CType(resources.GetObject("Command8.PressedImage"), System.Drawing.Image)
        Me.Command8.PublicLinkClick = True
        Me.Command8.Size = New System.Drawing.Size(36, 36)
        Me.Command8.TabIndex = 76
        Me.Command8.TabStop = True
        Me.Command8.Text = " "
        Me.Command8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Command8, "Options")
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.Color.Transparent
        Me.Button14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button14.FocusRect = True
        Me.Button14.ForeColor = System.Drawing.Color.Transparent
        Me.Button14.LinkColor = System.Drawing.Color.Transparent
        Me.Button14.Location = New System.Drawing.Point(98, 229)
        Me.Button14.Name = "Button14"
        Me.Button14.NormalImage = CType(resources.GetObject("Button14.NormalImage"), System.Drawing.Image)
        Me.Button14.OverImage = CType(resources.GetObject("Button14.OverImage"), System.Drawing.Image)
        Me.Button14.PressedImage = CType(resources.GetObject("Button14.PressedImage"), System.Drawing.Image)
        Me.Button14.PublicLinkClick = True
        Me.Button14.Size = New System.Drawing.Size(36, 36)
        Me.Button14.TabIndex = 79
        Me.Button14.TabStop = True
        Me.Button14.Text = " "
        Me.Button14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Button14, "Upgrader")
        '
        'HelpButt
        '
        Me.HelpButt.BackColor = System.Drawing.Color.Transparent
        Me.HelpButt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HelpButt.FocusRect = True
        Me.HelpButt.ForeColor = System.Drawing.Color.Transparent
        Me.HelpButt.LinkColor = System.Drawing.Color.Transparent
        Me.HelpButt.Location = New System.Drawing.Point(12, 272)
        Me.HelpButt.Name = "HelpButt"
        Me.HelpButt.NormalImage = CType(resources.GetObject("HelpButt.NormalImage"), System.Drawing.Image)
        Me.HelpButt.OverImage = CType(resources.GetObject("HelpButt.OverImage"), System.Drawing.Image)
        Me.HelpButt.PressedImage = CType(resources.GetObject("HelpButt.PressedImage"), System.Drawing.Image)
        Me.HelpButt.PublicLinkClick = True
        Me.HelpButt.Size = New System.Drawing.Size(36, 36)
        Me.HelpButt.TabIndex = 80
        Me.HelpButt.TabStop = True
        Me.HelpButt.Text = " "
        Me.HelpButt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.HelpButt, "Help")
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        Me.Button5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button5.FocusRect = True
        Me.Button5.ForeColor = System.Drawing.Color.Transparent
        Me.Button5.LinkColor = System.Drawing.Color.Transparent
        Me.Button5.Location = New System.Drawing.Point(12, 229)
        Me.Button5.Name = "Button5"
        Me.Button5.NormalImage = CType(resources.GetObject("Button5.NormalImage"), System.Drawing.Image)
        Me.Button5.OverImage = CType(resources.GetObject("Button5.OverImage"), System.Drawing.Image)
        Me.Button5.PressedImage = CType(resources.GetObject("Button5.PressedImage"), System.Drawing.Image)
        Me.Button5.PublicLinkClick = True
        Me.Button5.Size = New System.Drawing.Size(36, 36)
        Me.Button5.TabIndex = 77
        Me.Button5.TabStop = True
        Me.Button5.Text = " "
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Button5, "Check for updates ")
        '
        'Command5
        '
        Me.Command5.BackColor = System.Drawing.Color.Transparent
        Me.Command5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Command5.FocusRect = True
        Me.Command5.ForeColor = System.Drawing.Color.Transparent
        Me.Command5.LinkColor = System.Drawing.Color.Transparent
        Me.Command5.Location = New System.Drawing.Point(55, 229)
        Me.Command5.Name = "Command5"
        Me.Command5.NormalImage = CType(resources.GetObject("Command5.NormalImage"), System.Drawing.Image)
        Me.Command5.OverImage = CType(resources.GetObject("Command5.OverImage"), System.Drawing.Image)
        Me.Command5.PressedImage = CType(resources.GetObject("Command5.PressedImage"), System.Drawing.Image)
        Me.Command5.PublicLinkClick = True
        Me.Command5.Size = New System.Drawing.Size(36, 36)
        Me.Command5.TabIndex = 78
        Me.Command5.TabStop = True
        Me.Command5.Text = " "
        Me.Command5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Command5, "Switch user")
        '
        'Command11
        '
        Me.Command11.BackColor = System.Drawing.Color.Transparent
        Me.Command11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Command11.FocusRect = True
        Me.Command11.ForeColor = System.Drawing.Color.Transparent
        Me.Command11.LinkColor = System.Drawing.Color.Transparent
        Me.Command11.Location = New System.Drawing.Point(98, 272)
        Me.Command11.Name = "Command11"
        Me.Command11.NormalImage = CType(resources.GetObject("Command11.NormalImage"), System.Drawing.Image)
        Me.Command11.OverImage = CType(resources.GetObject("Command11.OverImage"), System.Drawing.Image)
        Me.Command11.PressedImage = CType(resources.GetObject("Command11.PressedImage"), System.Drawing.Image)
        Me.Command11.PublicLinkClick = True
        Me.Command11.Size = New System.Drawing.Size(36, 36)
        Me.Command11.TabIndex = 82
        Me.Command11.TabStop = True
        Me.Command11.Text = " "
        Me.Command11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Command11, "Exit")
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Transparent
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button4.FocusRect = True
        Me.Button4.ForeColor = System.Drawing.Color.Transparent
        Me.Button4.LinkColor = System.Drawing.Color.Transparent
        Me.Button4.Location = New System.Drawing.Point(55, 272)
        Me.Button4.Name = "Button4"
        Me.Button4.NormalImage = CType(resources.GetObject("Button4.NormalImage"), System.Drawing.Image)
        Me.Button4.OverImage = CType(resources.GetObject("Button4.OverImage"), System.Drawing.Image)
        Me.Button4.PressedImage = CType(resources.GetObject("Button4.PressedImage"), System.Drawing.Image)
        Me.Button4.PublicLinkClick = True
        Me.Button4.Size = New System.Drawing.Size(36, 36)
        Me.Button4.TabIndex = 81
        Me.Button4.TabStop = True
        Me.Button4.Text = " "
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Button4, "About")
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Transparent
        Me.Button6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button6.FocusRect = True
        Me.Button6.ForeColor = System.Drawing.Color.Transparent
        Me.Button6.LinkColor = System.Drawing.Color.Transparent
        Me.Button6.Location = New System.Drawing.Point(55, 315)
        Me.Button6.Name = "Button6"
        Me.Button6.NormalImage = CType(resources.GetObject("Button6.NormalImage"), System.Drawing.Image)
        Me.Button6.OverImage = CType(resources.GetObject("Button6.OverImage"), System.Drawing.Image)
        Me.Button6.PressedImage = CType(resources.GetObject("Button6.PressedImage"), System.Drawing.Image)
        Me.Button6.PublicLinkClick = True
        Me.Button6.Size = New System.Drawing.Size(36, 36)
        Me.Button6.TabIndex = 83
        Me.Button6.TabStop = True
        Me.Button6.Text = " "
        Me.Button6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Button6, "Register")
        Me.Button6.Visible = False
        '
        'Command4
        '
        Me.Command4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Command4.BackColor = System.Drawing.Color.Transparent
        Me.Command4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Command4.DisabledImage = CType(resources.GetObject("Command4.DisabledImage"), System.Drawing.Image)
        Me.Command4.FocusRect = False
        Me.Command4.ForeColor = System.Drawing.Color.Transparent
        Me.Command4.LinkColor = System.Drawing.Color.Transparent
        Me.Command4.Location = New System.Drawing.Point(305, 7)
        Me.Command4.Name = "Command4"
        Me.Command4.NormalImage = CType(resources.GetObject("Command4.NormalImage"), System.Drawing.Image)
        Me.Command4.OverImage = CType(resources.GetObject("Command4.OverImage"), System.Drawing.Image)
        Me.Command4.PressedImage = CType(resources.GetObject("Command4.PressedImage"), System.Drawing.Image)
        Me.Command4.PublicLinkClick = False
        Me.Command4.Size = New System.Drawing.Size(24, 22)
        Me.Command4.TabIndex = 100
        Me.Command4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Command4, "Previous page")
        '
        'Command1
        '
        Me.Command1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Command1.BackColor = System.Drawing.Color.Transparent
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Command1.DisabledImage = CType(resources.GetObject("Command1.DisabledImage"), System.Drawing.Image)
        Me.Command1.FocusRect = False
        Me.Command1.ForeColor = System.Drawing.Color.Transparent
        Me.Command1.LinkColor = System.Drawing.Color.Transparent
        Me.Command1.Location = New System.Drawing.Point(336, 7)
        Me.Command1.Name = "Command1"
        Me.Command1.NormalImage = CType(resources.GetObject("Command1.NormalImage"), System.Drawing.Image)
        Me.Command1.OverImage = CType(resources.GetObject("Command1.OverImage"), System.Drawing.Image)
        Me.Command1.PressedImage = CType(resources.GetObject("Command1.PressedImage"), System.Drawing.Image)
        Me.Command1.PublicLinkClick = False
        Me.Command1.Size = New System.Drawing.Size(24, 22)
        Me.Command1.TabIndex = 101
        Me.Command1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Command1, "Next page")
        '
        'Command9
        '
        Me.Command9.BackColor = System.Drawing.Color.Transparent
        Me.Command9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Command9.FocusRect = True
        Me.Command9.ForeColor = System.Drawing.Color.Transparent
        Me.Command9.LinkColor = System.Drawing.Color.Transparent
        Me.Command9.Location = New System.Drawing.Point(36, 21)
        Me.Command9.Name = "Command9"
        Me.Command9.NormalImage = CType(resources.GetObject("Command9.NormalImage"), System.Drawing.Image)
        Me.Command9.OverImage = CType(resources.GetObject("Command9.OverImage"), System.Drawing.Image)
        Me.Command9.PressedImage = CType(resources.GetObject("Command9.PressedImage"), System.Drawing.Image)
        Me.Command9.PublicLinkClick = True
        Me.Command9.Size = New System.Drawing.Size(28, 28)
        Me.Command9.TabIndex = 2
        Me.Command9.TabStop = True
        Me.Command9.Text = "."
        Me.Command9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Command9, "Edit content")
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.Color.Transparent
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Command3.FocusRect = True
        Me.Command3.ForeColor = System.Drawing.Color.Transparent
        Me.Command3.LinkColor = System.Drawing.Color.Transparent
        Me.Command3.Location = New System.Drawing.Point(4, 21)
        Me.Command3.Name = "Command3"
        Me.Command3.NormalImage = CType(resources.GetObject("Command3.NormalImage"), System.Drawing.Image)
        Me.Command3.OverImage = CType(resources.GetObject("Command3.OverImage"), System.Drawing.Image)
        Me.Command3.PressedImage = CType(resources.GetObject("Command3.PressedImage"), System.Drawing.Image)
        Me.Command3.PublicLinkClick = True
        Me.Command3.Size = New System.Drawing.Size(28, 28)
        Me.Command3.TabIndex = 1
        Me.Command3.TabStop = True
        Me.Command3.Text = "."
        Me.Command3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Command3, "New content")
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.Color.Transparent
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Command2.FocusRect = True
        Me.Command2.ForeColor = System.Drawing.Color.Transparent
        Me.Command2.LinkColor = System.Drawing.Color.Transparent
        Me.Command2.Location = New System.Drawing.Point(68, 21)
        Me.Command2.Name = "Command2"
        Me.Command2.NormalImage = CType(resources.GetObject("Command2.NormalImage"), System.Drawing.Image)
        Me.Command2.OverImage = CType(resources.GetObject("Command2.OverImage"), System.Drawing.Image)
        Me.Command2.PressedImage = CType(resources.GetObject("Command2.PressedImage"), System.Drawing.Image)
        Me.Command2.PublicLinkClick = True
        Me.Command2.Size = New System.Drawing.Size(28, 28)
        Me.Command2.TabIndex = 3
        Me.Command2.TabStop = True
        Me.Command2.Text = "."
        Me.Command2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Command2, "Delete content")
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.FocusRect = True
        Me.Button1.ForeColor = System.Drawing.Color.Transparent
        Me.Button1.LinkColor = System.Drawing.Color.Transparent
        Me.Button1.Location = New System.Drawing.Point(100, 21)
        Me.Button1.Name = "Button1"
        Me.Button1.NormalImage = CType(resources.GetObject("Button1.NormalImage"), System.Drawing.Image)
        Me.Button1.OverImage = CType(resources.GetObject("Button1.OverImage"), System.Drawing.Image)
        Me.Button1.PressedImage = CType(resources.GetObject("Button1.PressedImage"), System.Drawing.Image)
        Me.Button1.PublicLinkClick = True
        Me.Button1.Size = New System.Drawing.Size(28, 28)
        Me.Button1.TabIndex = 4
        Me.Button1.TabStop = True
        Me.Button1.Text = "."
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Button1, "Duplicate content")
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.FocusRect = True
        Me.Button2.ForeColor = System.Drawing.Color.Transparent
        Me.Button2.LinkColor = System.Drawing.Color.Transparent
        Me.Button2.Location = New System.Drawing.Point(132, 21)
        Me.Button2.Name = "Button2"
        Me.Button2.NormalImage = CType(resources.GetObject("Button2.NormalImage"), System.Drawing.Image)
        Me.Button2.OverImage = CType(resources.GetObject("Button2.OverImage"), System.Drawing.Image)
        Me.Button2.PressedImage = CType(resources.GetObject("Button2.PressedImage"), System.Drawing.Image)
        Me.Button2.PublicLinkClick = True
        Me.Button2.Size = New System.Drawing.Size(28, 28)
        Me.Button2.TabIndex = 5
        Me.Button2.TabStop = True
        Me.Button2.Text = "."
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Button2, "Index")
        '
        'UndoButt
        '
        Me.UndoButt.BackColor = System.Drawing.Color.Transparent
        Me.UndoButt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UndoButt.DisabledImage = CType(resources.GetObject("UndoButt.DisabledImage"), System.Drawing.Image)
        Me.UndoButt.FocusRect = True
        Me.UndoButt.ForeColor = System.Drawing.Color.Transparent
        Me.UndoButt.LinkColor = System.Drawing.Color.Transparent
        Me.UndoButt.Location = New System.Drawing.Point(175, 3)
        Me.UndoButt.Name = "UndoButt"
        Me.UndoButt.NormalImage = CType(resources.GetObject("UndoButt.NormalImage"), System.Drawing.Image)
        Me.UndoButt.OverImage = CType(resources.GetObject("UndoButt.OverImage"), System.Drawing.Image)
        Me.UndoButt.PressedImage = CType(resources.GetObject("UndoButt.PressedImage"), System.Drawing.Image)
        Me.UndoButt.PublicLinkClick = True
        Me.UndoButt.Size = New System.Drawing.Size(18, 18)
        Me.UndoButt.TabIndex = 19
        Me.UndoButt.TabStop = True
        Me.UndoButt.Text = "."
        Me.UndoButt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.UndoButt, "Undo")
        '
        'BoldButt
        '
        Me.BoldButt.BackColor = System.Drawing.Color.Transparent
        Me.BoldButt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BoldButt.FocusRect = True
        Me.BoldButt.ForeColor = System.Drawing.Color.Transparent
        Me.BoldButt.LinkColor = System.Drawing.Color.Transparent
        Me.BoldButt.Location = New System.Drawing.Point(55, 3)
        Me.BoldButt.Name = "BoldButt"
        Me.BoldButt.NormalImage = CType(resources.GetObject("BoldButt.NormalImage"), System.Drawing.Image)
        Me.BoldButt.OverImage = CType(resources.GetObject("BoldButt.OverImage"), System.Drawing.Image)
        Me.BoldButt.PressedImage = CType(resources.GetObject("BoldButt.PressedImage"), System.Drawing.Image)
        Me.BoldButt.PublicLinkClick = True
        Me.BoldButt.Size = New System.Drawing.Size(18, 18)
        Me.BoldButt.TabIndex = 14
        Me.BoldButt.TabStop = True
        Me.BoldButt.Text = "."
        Me.BoldButt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.BoldButt, "Bold text style")
        '
        'RegularButt
        '
        Me.RegularButt.BackColor = System.Drawing.Color.Transparent
        Me.RegularButt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RegularButt.FocusRect = True
        Me.RegularButt.ForeColor = System.Drawing.Color.Transparent
        Me.RegularButt.LinkColor = System.Drawing.Color.Transparent
        Me.RegularButt.Location = New System.Drawing.Point(143, 3)
        Me.RegularButt.Name = "RegularButt"
        Me.RegularButt.NormalImage = CType(resources.GetObject("RegularButt.NormalImage"), System.Drawing.Image)
        Me.RegularButt.OverImage = CType(resources.GetObject("RegularButt.OverImage"), System.Drawing.Image)
        Me.RegularButt.PressedImage = CType(resources.GetObject("RegularButt.PressedImage"), System.Drawing.Image)
        Me.RegularButt.PublicLinkClick = True
        Me.RegularButt.Size = New System.Drawing.Size(18, 18)
        Me.RegularButt.TabIndex = 18
        Me.RegularButt.TabStop = True
        Me.RegularButt.Text = "."
        Me.RegularButt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.RegularButt, "Regular text")
        '
        'UnderlineButt
        '
        Me.UnderlineButt.BackColor = System.Drawing.Color.Transparent
        Me.UnderlineButt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UnderlineButt.FocusRect = True
        Me.UnderlineButt.ForeColor = System.Drawing.Color.Transparent
        Me.UnderlineButt.LinkColor = System.Drawing.Color.Transparent
        Me.UnderlineButt.Location = New System.Drawing.Point(99, 3)
        Me.UnderlineButt.Name = "UnderlineButt"
        Me.UnderlineButt.NormalImage = CType(resources.GetObject("UnderlineButt.NormalImage"), System.Drawing.Image)
        Me.UnderlineButt.OverImage = CType(resources.GetObject("UnderlineButt.OverImage"), System.Drawing.Image)
        Me.UnderlineButt.PressedImage = CType(resources.GetObject("UnderlineButt.PressedImage"), System.Drawing.Image)
        Me.UnderlineButt.PublicLinkClick = True
        Me.UnderlineButt.Size = New System.Drawing.Size(18, 18)
        Me.UnderlineButt.TabIndex = 16
        Me.UnderlineButt.TabStop = True
        Me.UnderlineButt.Text = "."
        Me.UnderlineButt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.UnderlineButt, "Underline text style")
        '
        'StrikeButt
        '
        Me.StrikeButt.BackColor = System.Drawing.Color.Transparent
        Me.StrikeButt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.StrikeButt.FocusRect = True
        Me.StrikeButt.ForeColor = System.Drawing.Color.Transparent
        Me.StrikeButt.LinkColor = System.Drawing.Color.Transparent
        Me.StrikeButt.Location = New System.Drawing.Point(121, 3)
        Me.StrikeButt.Name = "StrikeButt"
        Me.StrikeButt.NormalImage = CType(resources.GetObject("StrikeButt.NormalImage"), System.Drawing.Image)
        Me.StrikeButt.OverImage = CType(resources.GetObject("StrikeButt.OverImage"), System.Drawing.Image)
        Me.StrikeButt.PressedImage = CType(resources.GetObject("StrikeButt.PressedImage"), System.Drawing.Image)
        Me.StrikeButt.PublicLinkClick = True
        Me.StrikeButt.Size = New System.Drawing.Size(18, 18)
        Me.StrikeButt.TabIndex = 17
        Me.StrikeButt.TabStop = True
        Me.StrikeButt.Text = "."
        Me.StrikeButt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.StrikeButt, "Strike text style")
        '
        'ItalicButt
        '
        Me.ItalicButt.BackColor = System.Drawing.Color.Transparent
        Me.ItalicButt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ItalicButt.FocusRect = True
        Me.ItalicButt.ForeColor = System.Drawing.Color.Transparent
        Me.ItalicButt.LinkColor = System.Drawing.Color.Transparent
        Me.ItalicButt.Location = New System.Drawing.Point(77, 3)
        Me.ItalicButt.Name = "ItalicButt"
        Me.ItalicButt.NormalImage = CType(resources.GetObject("ItalicButt.NormalImage"), System.Drawing.Image)
        Me.ItalicButt.OverImage = CType(resources.GetObject("ItalicButt.OverImage"), System.Drawing.Image)
        Me.ItalicButt.PressedImage = CType(resources.GetObject("ItalicButt.PressedImage"), System.Drawing.Image)
        Me.ItalicButt.PublicLinkClick = True
        Me.ItalicButt.Size = New System.Drawing.Size(18, 18)
        Me.ItalicButt.TabIndex = 15
        Me.ItalicButt.TabStop = True
        Me.ItalicButt.Text = "."
        Me.ItalicButt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.ItalicButt, "Italic text style")
        '
        'RedoButt
        '
        Me.RedoButt.BackColor = System.Drawing.Color.Transparent
        Me.RedoButt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RedoButt.DisabledImage = CType(resources.GetObject("RedoButt.DisabledImage"), System.Drawing.Image)
        Me.RedoButt.FocusRect = True
        Me.RedoButt.ForeColor = System.Drawing.Color.Transparent
        Me.RedoButt.LinkColor = System.Drawing.Color.Transparent
        Me.RedoButt.Location = New System.Drawing.Point(197, 3)
        Me.RedoButt.Name = "RedoButt"
        Me.RedoButt.NormalImage = CType(resources.GetObject("RedoButt.NormalImage"), System.Drawing.Image)
        Me.RedoButt.OverImage = CType(resources.GetObject("RedoButt.OverImage"), System.Drawing.Image)
        Me.RedoButt.PressedImage = CType(resources.GetObject("RedoButt.PressedImage"), System.Drawing.Image)
        Me.RedoButt.PublicLinkClick = True
        Me.RedoButt.Size = New System.Drawing.Size(18, 18)
        Me.RedoButt.TabIndex = 20
        Me.RedoButt.TabStop = True
        Me.RedoButt.Text = "."
        Me.RedoButt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.RedoButt, "Redo")
        '
        'TXTLeftButt
        '
        Me.TXTLeftButt.BackColor = System.Drawing.Color.Transparent
        Me.TXTLeftButt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TXTLeftButt.FocusRect = True
        Me.TXTLeftButt.ForeColor = System.Drawing.Color.Transparent
        Me.TXTLeftButt.LinkColor = System.Drawing.Color.Transparent
        Me.TXTLeftButt.Location = New System.Drawing.Point(228, 3)
        Me.TXTLeftButt.Name = "TXTLeftButt"
        Me.TXTLeftButt.NormalImage = CType(resources.GetObject("TXTLeftButt.NormalImage"), System.Drawing.Image)
        Me.TXTLeftButt.OverImage = CType(resources.GetObject("TXTLeftButt.OverImage"), System.Drawing.Image)
        Me.TXTLeftButt.PressedImage = CType(resources.GetObject("TXTLeftButt.PressedImage"), System.Drawing.Image)
        Me.TXTLeftButt.PublicLinkClick = True
        Me.TXTLeftButt.Size = New System.Drawing.Size(18, 18)
        Me.TXTLeftButt.TabIndex = 21
        Me.TXTLeftButt.TabStop = True
        Me.TXTLeftButt.Text = "."
        Me.TXTLeftButt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.TXTLeftButt, "Left alignment")
        '
        'TXTCenterButt
        '
        Me.TXTCenterButt.BackColor = System.Drawing.Color.Transparent
        Me.TXTCenterButt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TXTCenterButt.FocusRect = True
        Me.TXTCenterButt.ForeColor = System.Drawing.Color.Transparent
        Me.TXTCenterButt.LinkColor = System.Drawing.Color.Transparent
        Me.TXTCenterButt.Location = New System.Drawing.Point(250, 3)
        Me.TXTCenterButt.Name = "TXTCenterButt"
        Me.TXTCenterButt.NormalImage = CType(resources.GetObject("TXTCenterButt.NormalImage"), System.Drawing.Image)
        Me.TXTCenterButt.OverImage = CType(resources.GetObject("TXTCenterButt.OverImage"), System.Drawing.Image)
        Me.TXTCenterButt.PressedImage = CType(resources.GetObject("TXTCenterButt.PressedImage"), System.Drawing.Image)
        Me.TXTCenterButt.PublicLinkClick = True
        Me.TXTCenterButt.Size = New System.Drawing.Size(18, 18)
        Me.TXTCenterButt.TabIndex = 22
        Me.TXTCenterButt.TabStop = True
        Me.TXTCenterButt.Text = "."
        Me.TXTCenterButt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.TXTCenterButt, "Center alignment")
        '
        'TXTRightButt
        '
        Me.TXTRightButt.BackColor = System.Drawing.Color.Transparent
        Me.TXTRightButt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TXTRightButt.FocusRect = True
        Me.TXTRightButt.ForeColor = System.Drawing.Color.Transparent
        Me.TXTRightButt.LinkColor = System.Drawing.Color.Transparent
        Me.TXTRightButt.Location = New System.Drawing.Point(272, 3)
        Me.TXTRightButt.Name = "TXTRightButt"
        Me.TXTRightButt.NormalImage = CType(resources.GetObject("TXTRightButt.NormalImage"), System.Drawing.Image)
        Me.TXTRightButt.OverImage = CType(resources.GetObject("TXTRightButt.OverImage"), System.Drawing.Image)
        Me.TXTRightButt.PressedImage = CType(resources.GetObject("TXTRightButt.PressedImage"), System.Drawing.Image)
        Me.TXTRightButt.PublicLinkClick = True
        Me.TXTRightButt.Size = New System.Drawing.Size(18, 18)
        Me.TXTRightButt.TabIndex = 23
        Me.TXTRightButt.TabStop = True
        Me.TXTRightButt.Text = "."
        Me.TXTRightButt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.TXTRightButt, "Right alignment")
        '
        'PrintButt
        '
        Me.PrintButt.BackColor = System.Drawing.Color.Transparent
        Me.PrintButt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrintButt.FocusRect = True
        Me.PrintButt.ForeColor = System.Drawing.Color.Transparent
        Me.PrintButt.LinkColor = System.Drawing.Color.Transparent
        Me.PrintButt.Location = New System.Drawing.Point(164, 3)
        Me.PrintButt.Name = "PrintButt"
        Me.PrintButt.NormalImage = CType(resources.GetObject("PrintButt.NormalImage"), System.Drawing.Image)
        Me.PrintButt.OverImage = CType(resources.GetObject("PrintButt.OverImage"), System.Drawing.Image)
        Me.PrintButt.PressedImage = CType(resources.GetObject("PrintButt.PressedImage"), System.Drawing.Image)
        Me.PrintButt.PublicLinkClick = True
        Me.PrintButt.Size = New System.Drawing.Size(28, 28)
        Me.PrintButt.TabIndex = 46
        Me.PrintButt.TabStop = True
        Me.PrintButt.Text = "."
        Me.PrintButt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.PrintButt, "Print")
        '
        'SaveAsButt
        '
        Me.SaveAsButt.BackColor = System.Drawing.Color.Transparent
        Me.SaveAsButt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveAsButt.FocusRect = True
        Me.SaveAsButt.ForeColor = System.Drawing.Color.Transparent
        Me.SaveAsButt.LinkColor = System.Drawing.Color.Transparent
        Me.SaveAsButt.Location = New System.Drawing.Point(100, 3)
        Me.SaveAsButt.Name = "SaveAsButt"
        Me.SaveAsButt.NormalImage = CType(resources.GetObject("SaveAsButt.NormalImage"), System.Drawing.Image)
        Me.SaveAsButt.OverImage = CType(resources.GetObject("SaveAsButt.OverImage"), System.Drawing.Image)
        Me.SaveAsButt.PressedImage = CType(resources.GetObject("SaveAsButt.PressedImage"), System.Drawing.Image)
        Me.SaveAsButt.PublicLinkClick = True
        Me.SaveAsButt.Size = New System.Drawing.Size(28, 28)
        Me.SaveAsButt.TabIndex = 44
        Me.SaveAsButt.TabStop = True
        Me.SaveAsButt.Text = "."
        Me.SaveAsButt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.SaveAsButt, "Save as")
        '
        'SpeechRecButt
        '
        Me.SpeechRecButt.BackColor = System.Drawing.Color.Transparent
        Me.SpeechRecButt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SpeechRecButt.FocusRect = True
        Me.SpeechRecButt.ForeColor = System.Drawing.Color.Transparent
        Me.SpeechRecButt.LinkColor = System.Drawing.Color.Transparent
        Me.SpeechRecButt.Location = New System.Drawing.Point(196, 3)
        Me.SpeechRecButt.Name = "SpeechRecButt"
        Me.SpeechRecButt.NormalImage = CType(resources.GetObject("SpeechRecButt.NormalImage"), System.Drawing.Image)
        Me.SpeechRecButt.OverImage = CType(resources.GetObject("SpeechRecButt.OverImage"), System.Drawing.Image)
        Me.SpeechRecButt.PressedImage = CType(resources.GetObject("SpeechRecButt.PressedImage"), System.Drawing.Image)
        Me.SpeechRecButt.PublicLinkClick = True
        Me.SpeechRecButt.Size = New System.Drawing.Size(28, 28)
        Me.SpeechRecButt.TabIndex = 47
        Me.SpeechRecButt.TabStop = True
        Me.SpeechRecButt.Text = "."
        Me.SpeechRecButt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.SpeechRecButt, "Enable Speech Recognition")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(1, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(34, 14)
        Me.Label2.TabIndex = 205
        Me.Label2.Text = "Page:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(1, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(66, 14)
        Me.Label7.TabIndex = 202
        Me.Label7.Text = "Total pages:"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(1, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(224, 17)
        Me.Label6.TabIndex = 201
        Me.Label6.Text = "Last update:"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(1, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(224, 17)
        Me.Label5.TabIndex = 200
        Me.Label5.Text = "User:"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(1, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(224, 17)
        Me.Label4.TabIndex = 203
        Me.Label4.Text = "Time:"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(1, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(224, 17)
        Me.Label3.TabIndex = 204
        Me.Label3.Text = "Date:"
        '
        'ConList
        '
        Me.ConList.BottomMargin = 3
        Me.ConList.DescriptionFont = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Italic)
        Me.ConList.LeftMargin = 3
        Me.ConList.Location = New System.Drawing.Point(3, 57)
        Me.ConList.Name = "ConList"
        Me.ConList.PointedNode = Nothing
        Me.ConList.RightMargin = 3
        Me.ConList.SelectedNode = Nothing
        Me.ConList.Size = New System.Drawing.Size(242, 267)
        Me.ConList.SpaceBetweenImageAndText = 2
        Me.ConList.SpaceBetweenTextAndDesc = 2
        Me.ConList.TabIndex = 230
        Me.ConList.TextFont = New System.Drawing.Font("Arial", 9.0!)
        Me.ConList.TopMargin = 3
        '
        'Tray1
        '
        Me.Tray1.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.Tray1.ContextMenu = Me.TrayM
        Me.Tray1.Icon = CType(resources.GetObject("Tray1.Icon"), System.Drawing.Icon)
        '
        'TrayM
        '
        Me.TrayM.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.MenuItem3, Me.MenuItem4, Me.MenuItem5, Me.MenuItem6, Me.MenuItem1})
        '
        'MenuItem2
        '
        Me.MenuItem2.DefaultItem = True
        Me.MenuItem2.Index = 0
        Me.MenuItem2.Text = "Restore"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftI
        Me.MenuItem3.Text = "Insert into HyperClipboard"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 2
        Me.MenuItem4.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftH
        Me.MenuItem4.Text = "Paste from HyperClipboard"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 3
        Me.MenuItem5.Text = "Register"
        Me.MenuItem5.Visible = False
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 4
        Me.MenuItem6.Text = "-"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 5
        Me.MenuItem1.Text = "Exit"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.PapayaWhip
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Status)
        Me.Panel1.Controls.Add(Me.MenuStrip1)
        Me.Panel1.Location = New System.Drawing.Point(142, -2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(644, 43)
        Me.Panel1.TabIndex = 258
        '
        'Status
        '
        Me.Status.AutoSize = True
        Me.Status.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold)
        Me.Status.ForeColor = System.Drawing.Color.Black
        Me.Status.Location = New System.Drawing.Point(11, 24)
        Me.Status.Name = "Status"
        Me.Status.Size = New System.Drawing.Size(44, 12)
        Me.Status.TabIndex = 205
        Me.Status.Text = "Label12"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.BackColor = System.Drawing.Color.NavajoWhite
        Me.MenuStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem1, Me.EditToolStripMenuItem1, Me.ToolsToolStripMenuItem1, Me.HelpToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(640, 22)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem1
        '
        Me.FileToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewMenuItem, Me.toolStripSeparator, Me.SaveMenuItem, Me.SaveAsMenuItem, Me.toolStripSeparator1, Me.PrintMenuItem, Me.PrintPreviewMenuItem, Me.toolStripSeparator2, Me.SwitchMenuItem, Me.ExitMenuItem})
        Me.FileToolStripMenuItem1.Name = "FileToolStripMenuItem1"
        Me.FileToolStripMenuItem1.Size = New System.Drawing.Size(35, 18)
        Me.FileToolStripMenuItem1.Text = "&File"
        '
        'NewMenuItem
        '
        Me.NewMenuItem.Image = CType(resources.GetObject("NewMenuItem.Image"), System.Drawing.Image)
        Me.NewMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewMenuItem.Name = "NewMenuItem"
        Me.NewMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.NewMenuItem.Text = "&New page"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(202, 6)
        '
        'SaveMenuItem
        '
        Me.SaveMenuItem.Image = CType(resources.GetObject("SaveMenuItem.Image"), System.Drawing.Image)
        Me.SaveMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveMenuItem.Name = "SaveMenuItem"
        Me.SaveMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.SaveMenuItem.Text = "&Save"
        '
        'SaveAsMenuItem
        '
        Me.SaveAsMenuItem.Name = "SaveAsMenuItem"
        Me.SaveAsMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveAsMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.SaveAsMenuItem.Text = "Save &As..."
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(202, 6)
        '
        'PrintMenuItem
        '
        Me.PrintMenuItem.Image = CType(resources.GetObject("PrintMenuItem.Image"), System.Drawing.Image)
        Me.PrintMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintMenuItem.Name = "PrintMenuItem"
        Me.PrintMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.PrintMenuItem.Text = "&Print"
        '
        'PrintPreviewMenuItem
        '
        Me.PrintPreviewMenuItem.Image = CType(resources.GetObject("PrintPreviewMenuItem.Image"), System.Drawing.Image)
        Me.PrintPreviewMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintPreviewMenuItem.Name = "PrintPreviewMenuItem"
        Me.PrintPreviewMenuItem.ShortcutKeyDisplayString = ""
        Me.PrintPreviewMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintPreviewMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.PrintPreviewMenuItem.Text = "Print Pre&view"
        '
        'toolStripSeparator2
        '
        Me.toolStripSeparator2.Name = "toolStripSeparator2"
        Me.toolStripSeparator2.Size = New System.Drawing.Size(202, 6)
        '
        'SwitchMenuItem
        '
        Me.SwitchMenuItem.Name = "SwitchMenuItem"
        Me.SwitchMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SwitchMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.SwitchMenuItem.Text = "S&witch User"
        '
        'ExitMenuItem
        '
        Me.ExitMenuItem.Name = "ExitMenuItem"
        Me.ExitMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.ExitMenuItem.Text = "E&xit"
        '
        'EditToolStripMenuItem1
        '
        Me.EditToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoMenuItem, Me.RedoMenuItem, Me.toolStripSeparator3, Me.CutMenuItem, Me.CopyMenuItem, Me.PasteMenuItem, Me.toolStripSeparator4, Me.SelectMenuItem, Me.ToolStripMenuItem4, Me.SearchMenuItem, Me.ToolStripMenuItem5, Me.PreviousPageMenuItem, Me.NextPageMenuItem})
        Me.EditToolStripMenuItem1.Name = "EditToolStripMenuItem1"
        Me.EditToolStripMenuItem1.Size = New System.Drawing.Size(37, 18)
        Me.EditToolStripMenuItem1.Text = "&Edit"
        '
        'UndoMenuItem
        '
        Me.UndoMenuItem.Name = "UndoMenuItem"
        Me.UndoMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.UndoMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.UndoMenuItem.Text = "&Undo"
        '
        'RedoMenuItem
        '
        Me.RedoMenuItem.Name = "RedoMenuItem"
        Me.RedoMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.RedoMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.RedoMenuItem.Text = "&Redo"
        '
        'toolStripSeparator3
        '
        Me.toolStripSeparator3.Name = "toolStripSeparator3"
        Me.toolStripSeparator3.Size = New System.Drawing.Size(186, 6)
        '
        'CutMenuItem
        '
        Me.CutMenuItem.Image = CType(resources.GetObject("CutMenuItem.Image"), System.Drawing.Image)
        Me.CutMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CutMenuItem.Name = "CutMenuItem"
        Me.CutMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CutMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.CutMenuItem.Text = "Cu&t"
        '
        'CopyMenuItem
        '
        Me.CopyMenuItem.Image = CType(resources.GetObject("CopyMenuItem.Image"), System.Drawing.Image)
        Me.CopyMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CopyMenuItem.Name = "CopyMenuItem"
        Me.CopyMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.CopyMenuItem.Text = "&Copy"
        '
        'PasteMenuItem
        '
        Me.PasteMenuItem.Image = CType(resources.GetObject("PasteMenuItem.Image"), System.Drawing.Image)
        Me.PasteMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PasteMenuItem.Name = "PasteMenuItem"
        Me.PasteMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.PasteMenuItem.Text = "&Paste"
        '
        'toolStripSeparator4
        '
        Me.toolStripSeparator4.Name = "toolStripSeparator4"
        Me.toolStripSeparator4.Size = New System.Drawing.Size(186, 6)
        '
        'SelectMenuItem
        '
        Me.SelectMenuItem.Name = "SelectMenuItem"
        Me.SelectMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SelectMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.SelectMenuItem.Text = "Select &All"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(186, 6)
        '
        'SearchMenuItem
        '
        Me.SearchMenuItem.Name = "SearchMenuItem"
        Me.SearchMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.SearchMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.SearchMenuItem.Text = "&Search..."
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(186, 6)
        '
        'PreviousPageMenuItem
        '
        Me.PreviousPageMenuItem.Name = "PreviousPageMenuItem"
        Me.PreviousPageMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Left), System.Windows.Forms.Keys)
        Me.PreviousPageMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.PreviousPageMenuItem.Text = "Pre&vious Page"
        '
        'NextPageMenuItem
        '
        Me.NextPageMenuItem.Name = "NextPageMenuItem"
        Me.NextPageMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Right), System.Windows.Forms.Keys)
        Me.NextPageMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.NextPageMenuItem.Text = "&Next Page"
        '
        'ToolsToolStripMenuItem1
        '
        Me.ToolsToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolsToolStripMenuItem, Me.ToolStripMenuItem3, Me.HyperClipMenuItem, Me.ReminderMenuItem, Me.PhoneBookMenuItem, Me.GalleryMenuItem, Me.RSSFeederMenuItem, Me.ToolStripMenuItem1, Me.OptionsMenuItem, Me.UpgraderMenuItem})
        Me.ToolsToolStripMenuItem1.Name = "ToolsToolStripMenuItem1"
        Me.ToolsToolStripMenuItem1.Size = New System.Drawing.Size(44, 18)
        Me.ToolsToolStripMenuItem1.Text = "&Tools"
        '
        'ContentsToolsToolStripMenuItem
        '
        Me.ContentsToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewContentMenuItem, Me.EditContentMenuItem, Me.DeleteContentMenuItem, Me.DuplicateContentMenuItem, Me.IndexMenuItem})
        Me.ContentsToolsToolStripMenuItem.Name = "ContentsToolsToolStripMenuItem"
        Me.ContentsToolsToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ContentsToolsToolStripMenuItem.Text = "Contents Tools"
        '
        'NewContentMenuItem
        '
        Me.NewContentMenuItem.Name = "NewContentMenuItem"
        Me.NewContentMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
                    Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewContentMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.NewContentMenuItem.Text = "&New Content..."
        '
        'EditContentMenuItem
        '
        Me.EditContentMenuItem.Name = "EditContentMenuItem"
        Me.EditContentMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
                    Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.EditContentMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.EditContentMenuItem.Text = "&Edit Content..."
        '
        'DeleteContentMenuItem
        '
        Me.DeleteContentMenuItem.Name = "DeleteContentMenuItem"
        Me.DeleteContentMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
                    Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.DeleteContentMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.DeleteContentMenuItem.Text = "&Delete Content"
        '
        'DuplicateContentMenuItem
        '
        Me.DuplicateContentMenuItem.Name = "DuplicateContentMenuItem"
        Me.DuplicateContentMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
                    Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.DuplicateContentMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.DuplicateContentMenuItem.Text = "Du&plicate Content..."
        '
        'IndexMenuItem
        '
        Me.IndexMenuItem.Name = "IndexMenuItem"
        Me.IndexMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.IndexMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.IndexMenuItem.Text = "Contents &Index..."
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(226, 6)
        '
        'HyperClipMenuItem
        '
        Me.HyperClipMenuItem.Name = "HyperClipMenuItem"
        Me.HyperClipMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.HyperClipMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.HyperClipMenuItem.Text = "&HyperClipboard..."
        '
        'ReminderMenuItem
        '
        Me.ReminderMenuItem.Name = "ReminderMenuItem"
        Me.ReminderMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ReminderMenuItem.Text = "&Reminder..."
        '
        'PhoneBookMenuItem
        '
        Me.PhoneBookMenuItem.Name = "PhoneBookMenuItem"
        Me.PhoneBookMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.PhoneBookMenuItem.Text = "&Contacts..."
        '
        'GalleryMenuItem
        '
        Me.GalleryMenuItem.Name = "GalleryMenuItem"
        Me.GalleryMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.GalleryMenuItem.Text = "&Gallery..."
        '
        'RSSFeederMenuItem
        '
        Me.RSSFeederMenuItem.Name = "RSSFeederMenuItem"
        Me.RSSFeederMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.RSSFeederMenuItem.Text = "RSS &Feeder..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(226, 6)
        '
        'OptionsMenuItem
        '
        Me.OptionsMenuItem.Name = "OptionsMenuItem"
        Me.OptionsMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.OptionsMenuItem.Text = "&Options..."
        '
        'UpgraderMenuItem
        '
        Me.UpgraderMenuItem.Name = "UpgraderMenuItem"
        Me.UpgraderMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.UpgraderMenuItem.Text = "&Upgrader..."
        '
        'HelpToolStripMenuItem1
        '
        Me.HelpToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsMenuItem, Me.ToolStripMenuItem2, Me.UpdateMenuItem, Me.VisitMenuItem, Me.RegisterMenuItem, Me.toolStripSeparator5, Me.AboutMenuItem})
        Me.HelpToolStripMenuItem1.Name = "HelpToolStripMenuItem1"
        Me.HelpToolStripMenuItem1.Size = New System.Drawing.Size(40, 18)
        Me.HelpToolStripMenuItem1.Text = "&Help"
        '
        'ContentsMenuItem
        '
        Me.ContentsMenuItem.Name = "ContentsMenuItem"
        Me.ContentsMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.ContentsMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.ContentsMenuItem.Text = "&Contents"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(204, 6)
        '
        'UpdateMenuItem
        '
        Me.UpdateMenuItem.Name = "UpdateMenuItem"
        Me.UpdateMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.UpdateMenuItem.Text = "Check for Updates"
        '
        'VisitMenuItem
        '
        Me.VisitMenuItem.Name = "VisitMenuItem"
        Me.VisitMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.VisitMenuItem.Text = "Visit Digital Diary Homepage"
        '
        'RegisterMenuItem
        '
        Me.RegisterMenuItem.Name = "RegisterMenuItem"
        Me.RegisterMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.RegisterMenuItem.Text = "Register..."
        Me.RegisterMenuItem.Visible = False
        '
        'toolStripSeparator5
        '
        Me.toolStripSeparator5.Name = "toolStripSeparator5"
        Me.toolStripSeparator5.Size = New System.Drawing.Size(204, 6)
        '
        'AboutMenuItem
        '
        Me.AboutMenuItem.Name = "AboutMenuItem"
        Me.AboutMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.AboutMenuItem.Text = "&About..."
        '
        'PBox1
        '
        Me.PBox1.BackColor = System.Drawing.Color.PapayaWhip
        Me.PBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBox1.Controls.Add(Me.HelpButt)
        Me.PBox1.Controls.Add(Me.PictureBox1)
        Me.PBox1.Controls.Add(Me.Command11)
        Me.PBox1.Controls.Add(Me.Button6)
        Me.PBox1.Controls.Add(Me.Button4)
        Me.PBox1.Controls.Add(Me.Button16)
        Me.PBox1.Controls.Add(Me.Button14)
        Me.PBox1.Controls.Add(Me.Button15)
        Me.PBox1.Controls.Add(Me.Button5)
        Me.PBox1.Controls.Add(Me.Button12)
        Me.PBox1.Controls.Add(Me.Command5)
        Me.PBox1.Controls.Add(Me.Button13)
        Me.PBox1.Controls.Add(Me.Button17)
        Me.PBox1.Controls.Add(Me.Command8)
        Me.PBox1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBox1.ForeColor = System.Drawing.Color.Black
        Me.PBox1.Location = New System.Drawing.Point(-2, -2)
        Me.PBox1.Name = "PBox1"
        Me.PBox1.Size = New System.Drawing.Size(147, 536)
        Me.PBox1.TabIndex = 261
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.PictureBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PictureBox1.Location = New System.Drawing.Point(4, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(138, 125)
        Me.PictureBox1.TabIndex = 29
        Me.PictureBox1.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Text1)
        Me.Panel3.Controls.Add(Me.Panel7)
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Location = New System.Drawing.Point(409, 49)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(368, 473)
        Me.Panel3.TabIndex = 279
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.NavajoWhite
        Me.Panel7.Controls.Add(Me.SpeechRecButt)
        Me.Panel7.Controls.Add(Me.SaveAsButt)
        Me.Panel7.Controls.Add(Me.Command1)
        Me.Panel7.Controls.Add(Me.Command4)
        Me.Panel7.Controls.Add(Me.PrintButt)
        Me.Panel7.Controls.Add(Me.Command7)
        Me.Panel7.Controls.Add(Me.Command6)
        Me.Panel7.Controls.Add(Me.Command12)
        Me.Panel7.Controls.Add(Me.Button3)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel7.Location = New System.Drawing.Point(0, 436)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(366, 35)
        Me.Panel7.TabIndex = 232
        '
        'Panel4
        '
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel4.Controls.Add(Me.Panel6)
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Controls.Add(Me.Label8)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(366, 70)
        Me.Panel4.TabIndex = 31
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.NavajoWhite
        Me.Panel6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel6.Controls.Add(Me.TXTRightButt)
        Me.Panel6.Controls.Add(Me.TXTCenterButt)
        Me.Panel6.Controls.Add(Me.TXTLeftButt)
        Me.Panel6.Controls.Add(Me.RedoButt)
        Me.Panel6.Controls.Add(Me.ItalicButt)
        Me.Panel6.Controls.Add(Me.FontS)
        Me.Panel6.Controls.Add(Me.StrikeButt)
        Me.Panel6.Controls.Add(Me.UnderlineButt)
        Me.Panel6.Controls.Add(Me.RegularButt)
        Me.Panel6.Controls.Add(Me.BoldButt)
        Me.Panel6.Controls.Add(Me.UndoButt)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 45)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(366, 25)
        Me.Panel6.TabIndex = 281
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.NavajoWhite
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel5.Controls.Add(Me.FColorPick)
        Me.Panel5.Controls.Add(Me.ComboFont)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 18)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(366, 28)
        Me.Panel5.TabIndex = 280
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.SandyBrown
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(366, 18)
        Me.Label8.TabIndex = 230
        Me.Label8.Text = "Label8"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel8
        '
        Me.Panel8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.Panel2)
        Me.Panel8.Controls.Add(Me.ConList)
        Me.Panel8.Location = New System.Drawing.Point(152, 49)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(250, 329)
        Me.Panel8.TabIndex = 280
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.NavajoWhite
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Command3)
        Me.Panel2.Controls.Add(Me.Command9)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.Command2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(248, 54)
        Me.Panel2.TabIndex = 283
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.SandyBrown
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(0, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(248, 18)
        Me.Label10.TabIndex = 282
        Me.Label10.Text = "Contents"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel9
        '
        Me.Panel9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.Label11)
        Me.Panel9.Controls.Add(Me.Label5)
        Me.Panel9.Controls.Add(Me.Label3)
        Me.Panel9.Controls.Add(Me.Label2)
        Me.Panel9.Controls.Add(Me.Label4)
        Me.Panel9.Controls.Add(Me.Label7)
        Me.Panel9.Controls.Add(Me.Label6)
        Me.Panel9.Location = New System.Drawing.Point(152, 384)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(250, 138)
        Me.Panel9.TabIndex = 281
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.SandyBrown
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(0, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(248, 18)
        Me.Label11.TabIndex = 283
        Me.Label11.Text = "Profile info."
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1
        '
        Me.Text1.AutoWordSelection = True
        Me.Text1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text1.HideSelection = False
        Me.Text1.Location = New System.Drawing.Point(1, 72)
        Me.Text1.Name = "Text1"
        Me.Text1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.Text1.Size = New System.Drawing.Size(364, 362)
        Me.Text1.TabIndex = 30
        Me.Text1.Text = ""
        '
        'FColorPick
        '
        Me.FColorPick.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.FColorPick.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FColorPick.Location = New System.Drawing.Point(3, 4)
        Me.FColorPick.Name = "FColorPick"
        Me.FColorPick.Size = New System.Drawing.Size(178, 21)
        Me.FColorPick.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.FColorPick, "Select text color")
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.OldLace
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(785, 531)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.PBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Name = "Form1"
        Me.Opacity = 0
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Northwind Digital Diary --  Main window"
        CType(Me.FontS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.PBox1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
