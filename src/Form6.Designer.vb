<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form6
#Region "Windows Form Designer generated code "
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Private components As System.ComponentModel.IContainer
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.BorClr = New DorviZoColorPicker(components)
		Me.SelFntClr = New DorviZoColorPicker(components)
		Me.SelBorClr = New DorviZoColorPicker(Me.components)
		Me.BakClr = New DorviZoColorPicker(Me.components)
		Me.SelBakClr = New DorviZoColorPicker(Me.components)
		Me.FntClr = New DorviZoColorPicker(Me.components)
		Me.DescSize = New System.Windows.Forms.NumericUpDown
		Me.DescFont = New System.Windows.Forms.ComboBox
		Me.ConSize = New System.Windows.Forms.NumericUpDown
		Me.ConFont = New System.Windows.Forms.ComboBox
		Me.Command1 = New System.Windows.Forms.Button
		Me.HlpLbl = New System.Windows.Forms.Label
		Me.Gallery = New System.Windows.Forms.TabPage
		Me.GroupBox10 = New System.Windows.Forms.GroupBox
		Me.GalleryTxt = New System.Windows.Forms.TextBox
		Me.GalleryLst = New System.Windows.Forms.ListBox
		Me.Button24 = New System.Windows.Forms.Button
		Me.Button23 = New System.Windows.Forms.Button
		Me.Button22 = New System.Windows.Forms.Button
		Me.Button6 = New System.Windows.Forms.Button
		Me.GalleryPic = New System.Windows.Forms.PictureBox
		Me.Label34 = New System.Windows.Forms.Label
		Me.Label35 = New System.Windows.Forms.Label
		Me.TabPage3 = New System.Windows.Forms.TabPage
		Me.GroupBox9 = New System.Windows.Forms.GroupBox
		Me.RSSLst = New System.Windows.Forms.ListBox
		Me.RSSLnkTxt = New System.Windows.Forms.TextBox
		Me.RSSTitTxt = New System.Windows.Forms.TextBox
		Me.Button1 = New System.Windows.Forms.Button
		Me.Label21 = New System.Windows.Forms.Label
		Me.Label20 = New System.Windows.Forms.Label
		Me.Label22 = New System.Windows.Forms.Label
		Me.Button2 = New System.Windows.Forms.Button
		Me.Button3 = New System.Windows.Forms.Button
		Me.TabPage2 = New System.Windows.Forms.TabPage
		Me.GroupBox3 = New System.Windows.Forms.GroupBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.ConIta = New System.Windows.Forms.CheckBox
		Me.ConBold = New System.Windows.Forms.CheckBox
		Me.GroupBox4 = New System.Windows.Forms.GroupBox
		Me.DescIta = New System.Windows.Forms.CheckBox
		Me.Label11 = New System.Windows.Forms.Label
		Me.DescBold = New System.Windows.Forms.CheckBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.Group5 = New System.Windows.Forms.GroupBox
		Me.Label13 = New System.Windows.Forms.Label
		Me.Label12 = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.Label17 = New System.Windows.Forms.Label
		Me.Label16 = New System.Windows.Forms.Label
		Me.Label14 = New System.Windows.Forms.Label
		Me.StylesCheck = New System.Windows.Forms.CheckBox
		Me.General = New System.Windows.Forms.TabPage
		Me.StrtPosCombo = New System.Windows.Forms.ComboBox
		Me.Label40 = New System.Windows.Forms.Label
		Me.GroupBox11 = New System.Windows.Forms.GroupBox
		Me.Label39 = New System.Windows.Forms.Label
		Me.Label38 = New System.Windows.Forms.Label
		Me.Label36 = New System.Windows.Forms.Label
		Me.Label37 = New System.Windows.Forms.Label
		Me.AutoSaveNum = New System.Windows.Forms.NumericUpDown
		Me.AutoSaveCheck = New System.Windows.Forms.CheckBox
		Me.TabPage1 = New System.Windows.Forms.TabPage
		Me.GroupBox7 = New System.Windows.Forms.GroupBox
		Me.GroupBox5 = New System.Windows.Forms.GroupBox
		Me.Button20 = New System.Windows.Forms.Button
		Me.AccPhoto = New System.Windows.Forms.PictureBox
		Me.Button21 = New System.Windows.Forms.Button
		Me.GroupBox8 = New System.Windows.Forms.GroupBox
		Me.Button18 = New System.Windows.Forms.Button
		Me.Button17 = New System.Windows.Forms.Button
		Me.Text1 = New System.Windows.Forms.TextBox
		Me.Text2 = New System.Windows.Forms.TextBox
		Me.Command2 = New System.Windows.Forms.Button
		Me.Check3 = New System.Windows.Forms.CheckBox
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.GroupBox2 = New System.Windows.Forms.GroupBox
		Me.Label5 = New System.Windows.Forms.Label
		Me.Text3 = New System.Windows.Forms.TextBox
		Me.Label10 = New System.Windows.Forms.Label
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Check2 = New System.Windows.Forms.CheckBox
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.Check1 = New System.Windows.Forms.CheckBox
		Me.Label4 = New System.Windows.Forms.Label
		Me.TabsControl = New System.Windows.Forms.TabControl
		CType(Me.DescSize, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ConSize, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Gallery.SuspendLayout()
		CType(Me.GalleryPic, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TabPage3.SuspendLayout()
		Me.TabPage2.SuspendLayout()
		Me.GroupBox3.SuspendLayout()
		Me.GroupBox4.SuspendLayout()
		Me.Group5.SuspendLayout()
		Me.General.SuspendLayout()
		Me.GroupBox11.SuspendLayout()
		CType(Me.AutoSaveNum, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TabPage1.SuspendLayout()
		Me.GroupBox5.SuspendLayout()
		CType(Me.AccPhoto, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox8.SuspendLayout()
		Me.TabsControl.SuspendLayout()
		Me.SuspendLayout()
		'
		'BorClr
		'
		Me.BorClr.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
		Me.BorClr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.BorClr.Location = New System.Drawing.Point(128, 144)
		Me.BorClr.Name = "BorClr"
		Me.BorClr.Size = New System.Drawing.Size(163, 21)
		Me.BorClr.TabIndex = 5
		Me.ToolTip1.SetToolTip(Me.BorClr, "Select text color")
		'
		'SelFntClr
		'
		Me.SelFntClr.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
		Me.SelFntClr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.SelFntClr.Location = New System.Drawing.Point(128, 56)
		Me.SelFntClr.Name = "SelFntClr"
		Me.SelFntClr.Size = New System.Drawing.Size(163, 21)
		Me.SelFntClr.TabIndex = 2
		Me.ToolTip1.SetToolTip(Me.SelFntClr, "Select text color")
		'
		'SelBorClr
		'
		Me.SelBorClr.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
		Me.SelBorClr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.SelBorClr.Location = New System.Drawing.Point(128, 208)
		Me.SelBorClr.Name = "SelBorClr"
		Me.SelBorClr.Size = New System.Drawing.Size(163, 21)
		Me.SelBorClr.TabIndex = 7
		Me.ToolTip1.SetToolTip(Me.SelBorClr, "Select text color")
		'
		'BakClr
		'
		Me.BakClr.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
		Me.BakClr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.BakClr.Location = New System.Drawing.Point(128, 112)
		Me.BakClr.Name = "BakClr"
		Me.BakClr.Size = New System.Drawing.Size(163, 21)
		Me.BakClr.TabIndex = 4
		Me.ToolTip1.SetToolTip(Me.BakClr, "Select text color")
		'
		'SelBakClr
		'
		Me.SelBakClr.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
		Me.SelBakClr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.SelBakClr.Location = New System.Drawing.Point(128, 176)
		Me.SelBakClr.Name = "SelBakClr"
		Me.SelBakClr.Size = New System.Drawing.Size(163, 21)
		Me.SelBakClr.TabIndex = 6
		Me.ToolTip1.SetToolTip(Me.SelBakClr, "Select text color")
		'
		'FntClr
		'
		Me.FntClr.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
		Me.FntClr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.FntClr.Location = New System.Drawing.Point(128, 24)
		Me.FntClr.Name = "FntClr"
		Me.FntClr.Size = New System.Drawing.Size(163, 21)
		Me.FntClr.TabIndex = 1
		Me.ToolTip1.SetToolTip(Me.FntClr, "Select text color")
		'
		'DescSize
		'
		Me.DescSize.Location = New System.Drawing.Point(42, 56)
		Me.DescSize.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.DescSize.Minimum = New Decimal(New Integer() {8, 0, 0, 0})
		Me.DescSize.Name = "DescSize"
		Me.DescSize.Size = New System.Drawing.Size(40, 20)
		Me.DescSize.TabIndex = 13
		Me.ToolTip1.SetToolTip(Me.DescSize, "Select text size")
		Me.DescSize.Value = New Decimal(New Integer() {8, 0, 0, 0})
		'
		'DescFont
		'
		Me.DescFont.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
		Me.DescFont.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.DescFont.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.DescFont.FormattingEnabled = True
		Me.DescFont.Location = New System.Drawing.Point(42, 20)
		Me.DescFont.Name = "DescFont"
		Me.DescFont.Size = New System.Drawing.Size(164, 22)
		Me.DescFont.TabIndex = 12
		Me.ToolTip1.SetToolTip(Me.DescFont, "Select text font")
		'
		'ConSize
		'
		Me.ConSize.Location = New System.Drawing.Point(42, 56)
		Me.ConSize.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.ConSize.Minimum = New Decimal(New Integer() {8, 0, 0, 0})
		Me.ConSize.Name = "ConSize"
		Me.ConSize.Size = New System.Drawing.Size(40, 20)
		Me.ConSize.TabIndex = 9
		Me.ToolTip1.SetToolTip(Me.ConSize, "Select text size")
		Me.ConSize.Value = New Decimal(New Integer() {8, 0, 0, 0})
		'
		'ConFont
		'
		Me.ConFont.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
		Me.ConFont.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.ConFont.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.ConFont.FormattingEnabled = True
		Me.ConFont.Location = New System.Drawing.Point(42, 20)
		Me.ConFont.Name = "ConFont"
		Me.ConFont.Size = New System.Drawing.Size(164, 22)
		Me.ConFont.TabIndex = 8
		Me.ToolTip1.SetToolTip(Me.ConFont, "Select text font")
		'
		'Command1
		'
		Me.Command1.BackColor = System.Drawing.Color.Khaki
		Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command1.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Command1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.Location = New System.Drawing.Point(528, 328)
		Me.Command1.Name = "Command1"
		Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command1.Size = New System.Drawing.Size(80, 25)
		Me.Command1.TabIndex = 21
		Me.Command1.Text = "Close"
		Me.Command1.UseVisualStyleBackColor = False
		'
		'HlpLbl
		'
		Me.HlpLbl.AutoSize = True
		Me.HlpLbl.Location = New System.Drawing.Point(9, 333)
		Me.HlpLbl.Name = "HlpLbl"
		Me.HlpLbl.Size = New System.Drawing.Size(79, 14)
		Me.HlpLbl.TabIndex = 22
		Me.HlpLbl.Text = "Options loaded"
		'
		'Gallery
		'
		Me.Gallery.BackColor = System.Drawing.SystemColors.Control
		Me.Gallery.Controls.Add(Me.GroupBox10)
		Me.Gallery.Controls.Add(Me.GalleryTxt)
		Me.Gallery.Controls.Add(Me.GalleryLst)
		Me.Gallery.Controls.Add(Me.Button24)
		Me.Gallery.Controls.Add(Me.Button23)
		Me.Gallery.Controls.Add(Me.Button22)
		Me.Gallery.Controls.Add(Me.Button6)
		Me.Gallery.Controls.Add(Me.GalleryPic)
		Me.Gallery.Controls.Add(Me.Label34)
		Me.Gallery.Controls.Add(Me.Label35)
		Me.Gallery.Location = New System.Drawing.Point(4, 22)
		Me.Gallery.Name = "Gallery"
		Me.Gallery.Size = New System.Drawing.Size(592, 286)
		Me.Gallery.TabIndex = 4
		Me.Gallery.Text = "Gallery"
		'
		'GroupBox10
		'
		Me.GroupBox10.Location = New System.Drawing.Point(279, 9)
		Me.GroupBox10.Name = "GroupBox10"
		Me.GroupBox10.Size = New System.Drawing.Size(2, 263)
		Me.GroupBox10.TabIndex = 8
		Me.GroupBox10.TabStop = False
		'
		'GalleryTxt
		'
		Me.GalleryTxt.Location = New System.Drawing.Point(37, 14)
		Me.GalleryTxt.Name = "GalleryTxt"
		Me.GalleryTxt.Size = New System.Drawing.Size(232, 20)
		Me.GalleryTxt.TabIndex = 1
		'
		'GalleryLst
		'
		Me.GalleryLst.FormattingEnabled = True
		Me.GalleryLst.ItemHeight = 14
		Me.GalleryLst.Location = New System.Drawing.Point(291, 30)
		Me.GalleryLst.Name = "GalleryLst"
		Me.GalleryLst.Size = New System.Drawing.Size(286, 214)
		Me.GalleryLst.TabIndex = 3
		'
		'Button24
		'
		Me.Button24.Enabled = False
		Me.Button24.Location = New System.Drawing.Point(485, 249)
		Me.Button24.Name = "Button24"
		Me.Button24.Size = New System.Drawing.Size(92, 23)
		Me.Button24.TabIndex = 6
		Me.Button24.Text = "Delete"
		Me.Button24.UseVisualStyleBackColor = True
		'
		'Button23
		'
		Me.Button23.Location = New System.Drawing.Point(291, 249)
		Me.Button23.Name = "Button23"
		Me.Button23.Size = New System.Drawing.Size(92, 23)
		Me.Button23.TabIndex = 4
		Me.Button23.Text = "Add"
		Me.Button23.UseVisualStyleBackColor = True
		'
		'Button22
		'
		Me.Button22.Location = New System.Drawing.Point(13, 249)
		Me.Button22.Name = "Button22"
		Me.Button22.Size = New System.Drawing.Size(256, 23)
		Me.Button22.TabIndex = 2
		Me.Button22.Text = "Browse"
		Me.Button22.UseVisualStyleBackColor = True
		'
		'Button6
		'
		Me.Button6.Enabled = False
		Me.Button6.Location = New System.Drawing.Point(388, 249)
		Me.Button6.Name = "Button6"
		Me.Button6.Size = New System.Drawing.Size(92, 23)
		Me.Button6.TabIndex = 5
		Me.Button6.Text = "Save"
		Me.Button6.UseVisualStyleBackColor = True
		'
		'GalleryPic
		'
		Me.GalleryPic.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
		Me.GalleryPic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.GalleryPic.Location = New System.Drawing.Point(13, 41)
		Me.GalleryPic.Name = "GalleryPic"
		Me.GalleryPic.Size = New System.Drawing.Size(256, 203)
		Me.GalleryPic.TabIndex = 0
		Me.GalleryPic.TabStop = False
		'
		'Label34
		'
		Me.Label34.AutoSize = True
		Me.Label34.Location = New System.Drawing.Point(10, 17)
		Me.Label34.Name = "Label34"
		Me.Label34.Size = New System.Drawing.Size(29, 14)
		Me.Label34.TabIndex = 7
		Me.Label34.Text = "Title:"
		'
		'Label35
		'
		Me.Label35.AutoSize = True
		Me.Label35.ForeColor = System.Drawing.Color.Blue
		Me.Label35.Location = New System.Drawing.Point(288, 14)
		Me.Label35.Name = "Label35"
		Me.Label35.Size = New System.Drawing.Size(218, 14)
		Me.Label35.TabIndex = 9
		Me.Label35.Text = "0 record(s) found in your Gallery Database."
		'
		'TabPage3
		'
		Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
		Me.TabPage3.Controls.Add(Me.GroupBox9)
		Me.TabPage3.Controls.Add(Me.RSSLst)
		Me.TabPage3.Controls.Add(Me.RSSLnkTxt)
		Me.TabPage3.Controls.Add(Me.RSSTitTxt)
		Me.TabPage3.Controls.Add(Me.Button1)
		Me.TabPage3.Controls.Add(Me.Label21)
		Me.TabPage3.Controls.Add(Me.Label20)
		Me.TabPage3.Controls.Add(Me.Label22)
		Me.TabPage3.Controls.Add(Me.Button2)
		Me.TabPage3.Controls.Add(Me.Button3)
		Me.TabPage3.Location = New System.Drawing.Point(4, 22)
		Me.TabPage3.Name = "TabPage3"
		Me.TabPage3.Size = New System.Drawing.Size(592, 286)
		Me.TabPage3.TabIndex = 2
		Me.TabPage3.Text = "RSS Feeder"
		'
		'GroupBox9
		'
		Me.GroupBox9.Location = New System.Drawing.Point(262, 22)
		Me.GroupBox9.Name = "GroupBox9"
		Me.GroupBox9.Size = New System.Drawing.Size(2, 250)
		Me.GroupBox9.TabIndex = 14
		Me.GroupBox9.TabStop = False
		'
		'RSSLst
		'
		Me.RSSLst.ItemHeight = 14
		Me.RSSLst.Location = New System.Drawing.Point(16, 114)
		Me.RSSLst.Name = "RSSLst"
		Me.RSSLst.Size = New System.Drawing.Size(240, 158)
		Me.RSSLst.Sorted = True
		Me.RSSLst.TabIndex = 3
		'
		'RSSLnkTxt
		'
		Me.RSSLnkTxt.Location = New System.Drawing.Point(16, 65)
		Me.RSSLnkTxt.Name = "RSSLnkTxt"
		Me.RSSLnkTxt.Size = New System.Drawing.Size(238, 20)
		Me.RSSLnkTxt.TabIndex = 2
		'
		'RSSTitTxt
		'
		Me.RSSTitTxt.Location = New System.Drawing.Point(16, 26)
		Me.RSSTitTxt.Name = "RSSTitTxt"
		Me.RSSTitTxt.Size = New System.Drawing.Size(238, 20)
		Me.RSSTitTxt.TabIndex = 1
		'
		'Button1
		'
		Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Button1.Location = New System.Drawing.Point(270, 25)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(77, 23)
		Me.Button1.TabIndex = 4
		Me.Button1.Text = "Add"
		'
		'Label21
		'
		Me.Label21.Location = New System.Drawing.Point(15, 47)
		Me.Label21.Name = "Label21"
		Me.Label21.Size = New System.Drawing.Size(100, 23)
		Me.Label21.TabIndex = 6
		Me.Label21.Text = "RSS link:"
		Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label20
		'
		Me.Label20.Location = New System.Drawing.Point(15, 7)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(100, 23)
		Me.Label20.TabIndex = 5
		Me.Label20.Text = "RSS Title:"
		Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label22
		'
		Me.Label22.Location = New System.Drawing.Point(15, 95)
		Me.Label22.Name = "Label22"
		Me.Label22.Size = New System.Drawing.Size(100, 23)
		Me.Label22.TabIndex = 7
		Me.Label22.Text = "RSS list:"
		Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Button2
		'
		Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Button2.Location = New System.Drawing.Point(270, 114)
		Me.Button2.Name = "Button2"
		Me.Button2.Size = New System.Drawing.Size(77, 23)
		Me.Button2.TabIndex = 6
		Me.Button2.Text = "Delete"
		'
		'Button3
		'
		Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Button3.Location = New System.Drawing.Point(270, 57)
		Me.Button3.Name = "Button3"
		Me.Button3.Size = New System.Drawing.Size(77, 23)
		Me.Button3.TabIndex = 5
		Me.Button3.Text = "Save"
		'
		'TabPage2
		'
		Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
		Me.TabPage2.Controls.Add(Me.GroupBox3)
		Me.TabPage2.Controls.Add(Me.GroupBox4)
		Me.TabPage2.Controls.Add(Me.Group5)
		Me.TabPage2.Location = New System.Drawing.Point(4, 22)
		Me.TabPage2.Name = "TabPage2"
		Me.TabPage2.Size = New System.Drawing.Size(592, 286)
		Me.TabPage2.TabIndex = 1
		Me.TabPage2.Text = "Contents list"
		'
		'GroupBox3
		'
		Me.GroupBox3.Controls.Add(Me.ConFont)
		Me.GroupBox3.Controls.Add(Me.ConSize)
		Me.GroupBox3.Controls.Add(Me.Label1)
		Me.GroupBox3.Controls.Add(Me.Label2)
		Me.GroupBox3.Controls.Add(Me.ConIta)
		Me.GroupBox3.Controls.Add(Me.ConBold)
		Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.GroupBox3.Location = New System.Drawing.Point(336, 16)
		Me.GroupBox3.Name = "GroupBox3"
		Me.GroupBox3.Size = New System.Drawing.Size(216, 112)
		Me.GroupBox3.TabIndex = 0
		Me.GroupBox3.TabStop = False
		Me.GroupBox3.Text = "Content text"
		'
		'Label1
		'
		Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label1.Location = New System.Drawing.Point(10, 23)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(100, 23)
		Me.Label1.TabIndex = 22
		Me.Label1.Text = "Font"
		'
		'Label2
		'
		Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label2.Location = New System.Drawing.Point(10, 59)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(100, 23)
		Me.Label2.TabIndex = 25
		Me.Label2.Text = "Size"
		'
		'ConIta
		'
		Me.ConIta.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.ConIta.Location = New System.Drawing.Point(82, 80)
		Me.ConIta.Name = "ConIta"
		Me.ConIta.Size = New System.Drawing.Size(104, 24)
		Me.ConIta.TabIndex = 11
		Me.ConIta.Text = "Italic"
		'
		'ConBold
		'
		Me.ConBold.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.ConBold.Location = New System.Drawing.Point(10, 80)
		Me.ConBold.Name = "ConBold"
		Me.ConBold.Size = New System.Drawing.Size(104, 24)
		Me.ConBold.TabIndex = 10
		Me.ConBold.Text = "Bold"
		'
		'GroupBox4
		'
		Me.GroupBox4.Controls.Add(Me.DescFont)
		Me.GroupBox4.Controls.Add(Me.DescSize)
		Me.GroupBox4.Controls.Add(Me.DescIta)
		Me.GroupBox4.Controls.Add(Me.Label11)
		Me.GroupBox4.Controls.Add(Me.DescBold)
		Me.GroupBox4.Controls.Add(Me.Label3)
		Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.GroupBox4.Location = New System.Drawing.Point(336, 144)
		Me.GroupBox4.Name = "GroupBox4"
		Me.GroupBox4.Size = New System.Drawing.Size(216, 112)
		Me.GroupBox4.TabIndex = 1
		Me.GroupBox4.TabStop = False
		Me.GroupBox4.Text = "Description text"
		'
		'DescIta
		'
		Me.DescIta.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.DescIta.Location = New System.Drawing.Point(82, 80)
		Me.DescIta.Name = "DescIta"
		Me.DescIta.Size = New System.Drawing.Size(104, 24)
		Me.DescIta.TabIndex = 15
		Me.DescIta.Text = "Italic"
		'
		'Label11
		'
		Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label11.Location = New System.Drawing.Point(10, 59)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(100, 23)
		Me.Label11.TabIndex = 31
		Me.Label11.Text = "Size"
		'
		'DescBold
		'
		Me.DescBold.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.DescBold.Location = New System.Drawing.Point(10, 80)
		Me.DescBold.Name = "DescBold"
		Me.DescBold.Size = New System.Drawing.Size(104, 24)
		Me.DescBold.TabIndex = 14
		Me.DescBold.Text = "Bold"
		'
		'Label3
		'
		Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label3.Location = New System.Drawing.Point(10, 23)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(100, 23)
		Me.Label3.TabIndex = 28
		Me.Label3.Text = "Font"
		'
		'Group5
		'
		Me.Group5.Controls.Add(Me.Label13)
		Me.Group5.Controls.Add(Me.Label12)
		Me.Group5.Controls.Add(Me.Label15)
		Me.Group5.Controls.Add(Me.FntClr)
		Me.Group5.Controls.Add(Me.SelBakClr)
		Me.Group5.Controls.Add(Me.Label17)
		Me.Group5.Controls.Add(Me.Label16)
		Me.Group5.Controls.Add(Me.BakClr)
		Me.Group5.Controls.Add(Me.SelBorClr)
		Me.Group5.Controls.Add(Me.SelFntClr)
		Me.Group5.Controls.Add(Me.BorClr)
		Me.Group5.Controls.Add(Me.Label14)
		Me.Group5.Controls.Add(Me.StylesCheck)
		Me.Group5.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Group5.Location = New System.Drawing.Point(16, 16)
		Me.Group5.Name = "Group5"
		Me.Group5.Size = New System.Drawing.Size(304, 240)
		Me.Group5.TabIndex = 38
		Me.Group5.TabStop = False
		Me.Group5.Text = "List settings"
		'
		'Label13
		'
		Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label13.Location = New System.Drawing.Point(16, 147)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(100, 23)
		Me.Label13.TabIndex = 29
		Me.Label13.Text = "Border color"
		'
		'Label12
		'
		Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label12.Location = New System.Drawing.Point(16, 115)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(100, 23)
		Me.Label12.TabIndex = 28
		Me.Label12.Text = "Back color"
		'
		'Label15
		'
		Me.Label15.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label15.Location = New System.Drawing.Point(16, 179)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(100, 23)
		Me.Label15.TabIndex = 32
		Me.Label15.Text = "Selection back color"
		'
		'Label17
		'
		Me.Label17.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label17.Location = New System.Drawing.Point(16, 59)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(100, 23)
		Me.Label17.TabIndex = 37
		Me.Label17.Text = "Selection font color"
		'
		'Label16
		'
		Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label16.Location = New System.Drawing.Point(16, 27)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(100, 23)
		Me.Label16.TabIndex = 36
		Me.Label16.Text = "Font color"
		'
		'Label14
		'
		Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label14.Location = New System.Drawing.Point(16, 211)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(128, 23)
		Me.Label14.TabIndex = 33
		Me.Label14.Text = "Selection border color"
		'
		'StylesCheck
		'
		Me.StylesCheck.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.StylesCheck.Location = New System.Drawing.Point(16, 83)
		Me.StylesCheck.Name = "StylesCheck"
		Me.StylesCheck.Size = New System.Drawing.Size(144, 24)
		Me.StylesCheck.TabIndex = 3
		Me.StylesCheck.Text = "Enable system styles"
		'
		'General
		'
		Me.General.BackColor = System.Drawing.SystemColors.Control
		Me.General.Controls.Add(Me.StrtPosCombo)
		Me.General.Controls.Add(Me.Label40)
		Me.General.Controls.Add(Me.GroupBox11)
		Me.General.Controls.Add(Me.Label37)
		Me.General.Controls.Add(Me.AutoSaveNum)
		Me.General.Controls.Add(Me.AutoSaveCheck)
		Me.General.Location = New System.Drawing.Point(4, 23)
		Me.General.Name = "General"
		Me.General.Padding = New System.Windows.Forms.Padding(3)
		Me.General.Size = New System.Drawing.Size(592, 285)
		Me.General.TabIndex = 5
		Me.General.Text = "General"
		'
		'StrtPosCombo
		'
		Me.StrtPosCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.StrtPosCombo.FormattingEnabled = True
		Me.StrtPosCombo.Items.AddRange(New Object() {"Manual", "Center Screen", "Windows Default Location", "Windows Default Bounds", "Center Parent"})
		Me.StrtPosCombo.Location = New System.Drawing.Point(152, 37)
		Me.StrtPosCombo.Name = "StrtPosCombo"
		Me.StrtPosCombo.Size = New System.Drawing.Size(158, 22)
		Me.StrtPosCombo.TabIndex = 6
		'
		'Label40
		'
		Me.Label40.AutoSize = True
		Me.Label40.Location = New System.Drawing.Point(9, 40)
		Me.Label40.Name = "Label40"
		Me.Label40.Size = New System.Drawing.Size(137, 14)
		Me.Label40.TabIndex = 5
		Me.Label40.Text = "Main window start position"
		'
		'GroupBox11
		'
		Me.GroupBox11.Controls.Add(Me.Label39)
		Me.GroupBox11.Controls.Add(Me.Label38)
		Me.GroupBox11.Controls.Add(Me.Label36)
		Me.GroupBox11.Location = New System.Drawing.Point(382, 10)
		Me.GroupBox11.Name = "GroupBox11"
		Me.GroupBox11.Size = New System.Drawing.Size(200, 64)
		Me.GroupBox11.TabIndex = 4
		Me.GroupBox11.TabStop = False
		Me.GroupBox11.Text = "Current Main Window Properties"
		'
		'Label39
		'
		Me.Label39.AutoSize = True
		Me.Label39.Location = New System.Drawing.Point(6, 44)
		Me.Label39.Name = "Label39"
		Me.Label39.Size = New System.Drawing.Size(90, 14)
		Me.Label39.TabIndex = 7
		Me.Label39.Text = "Window location:"
		'
		'Label38
		'
		Me.Label38.AutoSize = True
		Me.Label38.Location = New System.Drawing.Point(6, 30)
		Me.Label38.Name = "Label38"
		Me.Label38.Size = New System.Drawing.Size(73, 14)
		Me.Label38.TabIndex = 6
		Me.Label38.Text = "Window size:"
		'
		'Label36
		'
		Me.Label36.AutoSize = True
		Me.Label36.Location = New System.Drawing.Point(6, 16)
		Me.Label36.Name = "Label36"
		Me.Label36.Size = New System.Drawing.Size(77, 14)
		Me.Label36.TabIndex = 5
		Me.Label36.Text = "Window state:"
		'
		'Label37
		'
		Me.Label37.AutoSize = True
		Me.Label37.Location = New System.Drawing.Point(216, 11)
		Me.Label37.Name = "Label37"
		Me.Label37.Size = New System.Drawing.Size(44, 14)
		Me.Label37.TabIndex = 3
		Me.Label37.Text = "minutes"
		'
		'AutoSaveNum
		'
		Me.AutoSaveNum.Enabled = False
		Me.AutoSaveNum.Location = New System.Drawing.Point(163, 9)
		Me.AutoSaveNum.Maximum = New Decimal(New Integer() {1400, 0, 0, 0})
		Me.AutoSaveNum.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
		Me.AutoSaveNum.Name = "AutoSaveNum"
		Me.AutoSaveNum.Size = New System.Drawing.Size(51, 20)
		Me.AutoSaveNum.TabIndex = 1
		Me.AutoSaveNum.Value = New Decimal(New Integer() {2, 0, 0, 0})
		'
		'AutoSaveCheck
		'
		Me.AutoSaveCheck.AutoSize = True
		Me.AutoSaveCheck.Location = New System.Drawing.Point(12, 10)
		Me.AutoSaveCheck.Name = "AutoSaveCheck"
		Me.AutoSaveCheck.Size = New System.Drawing.Size(152, 18)
		Me.AutoSaveCheck.TabIndex = 0
		Me.AutoSaveCheck.Text = "Auto save my work every"
		Me.AutoSaveCheck.UseVisualStyleBackColor = True
		'
		'TabPage1
		'
		Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
		Me.TabPage1.Controls.Add(Me.GroupBox7)
		Me.TabPage1.Controls.Add(Me.GroupBox5)
		Me.TabPage1.Controls.Add(Me.GroupBox8)
		Me.TabPage1.Controls.Add(Me.Text1)
		Me.TabPage1.Controls.Add(Me.Text2)
		Me.TabPage1.Controls.Add(Me.Command2)
		Me.TabPage1.Controls.Add(Me.Check3)
		Me.TabPage1.Controls.Add(Me.Label7)
		Me.TabPage1.Controls.Add(Me.Label8)
		Me.TabPage1.Controls.Add(Me.GroupBox2)
		Me.TabPage1.Controls.Add(Me.Label5)
		Me.TabPage1.Controls.Add(Me.Text3)
		Me.TabPage1.Controls.Add(Me.Label10)
		Me.TabPage1.Controls.Add(Me.Label9)
		Me.TabPage1.Controls.Add(Me.Label6)
		Me.TabPage1.Controls.Add(Me.Check2)
		Me.TabPage1.Controls.Add(Me.GroupBox1)
		Me.TabPage1.Controls.Add(Me.Check1)
		Me.TabPage1.Controls.Add(Me.Label4)
		Me.TabPage1.Location = New System.Drawing.Point(4, 23)
		Me.TabPage1.Name = "TabPage1"
		Me.TabPage1.Size = New System.Drawing.Size(592, 285)
		Me.TabPage1.TabIndex = 0
		Me.TabPage1.Text = "My account"
		'
		'GroupBox7
		'
		Me.GroupBox7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox7.Location = New System.Drawing.Point(354, 6)
		Me.GroupBox7.Name = "GroupBox7"
		Me.GroupBox7.Size = New System.Drawing.Size(2, 275)
		Me.GroupBox7.TabIndex = 41
		Me.GroupBox7.TabStop = False
		'
		'GroupBox5
		'
		Me.GroupBox5.Controls.Add(Me.Button20)
		Me.GroupBox5.Controls.Add(Me.AccPhoto)
		Me.GroupBox5.Controls.Add(Me.Button21)
		Me.GroupBox5.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.GroupBox5.Location = New System.Drawing.Point(362, 6)
		Me.GroupBox5.Name = "GroupBox5"
		Me.GroupBox5.Size = New System.Drawing.Size(220, 156)
		Me.GroupBox5.TabIndex = 42
		Me.GroupBox5.TabStop = False
		Me.GroupBox5.Text = "My account photo (128x128 pixels)"
		'
		'Button20
		'
		Me.Button20.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Button20.Location = New System.Drawing.Point(147, 46)
		Me.Button20.Name = "Button20"
		Me.Button20.Size = New System.Drawing.Size(63, 23)
		Me.Button20.TabIndex = 26
		Me.Button20.Text = "Clear"
		'
		'AccPhoto
		'
		Me.AccPhoto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.AccPhoto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.AccPhoto.Location = New System.Drawing.Point(9, 17)
		Me.AccPhoto.Margin = New System.Windows.Forms.Padding(0)
		Me.AccPhoto.Name = "AccPhoto"
		Me.AccPhoto.Size = New System.Drawing.Size(130, 130)
		Me.AccPhoto.TabIndex = 0
		Me.AccPhoto.TabStop = False
		'
		'Button21
		'
		Me.Button21.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Button21.Location = New System.Drawing.Point(147, 17)
		Me.Button21.Name = "Button21"
		Me.Button21.Size = New System.Drawing.Size(63, 23)
		Me.Button21.TabIndex = 25
		Me.Button21.Text = "Browse"
		'
		'GroupBox8
		'
		Me.GroupBox8.Controls.Add(Me.Button18)
		Me.GroupBox8.Controls.Add(Me.Button17)
		Me.GroupBox8.Location = New System.Drawing.Point(363, 168)
		Me.GroupBox8.Name = "GroupBox8"
		Me.GroupBox8.Size = New System.Drawing.Size(219, 82)
		Me.GroupBox8.TabIndex = 41
		Me.GroupBox8.TabStop = False
		Me.GroupBox8.Text = "Account backup"
		'
		'Button18
		'
		Me.Button18.BackColor = System.Drawing.Color.DarkCyan
		Me.Button18.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Button18.FlatAppearance.BorderSize = 0
		Me.Button18.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Button18.Location = New System.Drawing.Point(11, 46)
		Me.Button18.Name = "Button18"
		Me.Button18.Size = New System.Drawing.Size(198, 27)
		Me.Button18.TabIndex = 28
		Me.Button18.Text = "Restore my account from backup"
		Me.Button18.UseVisualStyleBackColor = False
		'
		'Button17
		'
		Me.Button17.BackColor = System.Drawing.Color.DarkCyan
		Me.Button17.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Button17.Location = New System.Drawing.Point(11, 17)
		Me.Button17.Name = "Button17"
		Me.Button17.Size = New System.Drawing.Size(198, 27)
		Me.Button17.TabIndex = 27
		Me.Button17.Text = "Backup my account"
		Me.Button17.UseVisualStyleBackColor = False
		'
		'Text1
		'
		Me.Text1.AcceptsReturn = True
		Me.Text1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Text1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text1.Enabled = False
		Me.Text1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.Location = New System.Drawing.Point(76, 35)
		Me.Text1.MaxLength = 0
		Me.Text1.Name = "Text1"
		Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text1.Size = New System.Drawing.Size(264, 20)
		Me.Text1.TabIndex = 2
		'
		'Text2
		'
		Me.Text2.AcceptsReturn = True
		Me.Text2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Text2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text2.Enabled = False
		Me.Text2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text2.ForeColor = System.Drawing.Color.Black
		Me.Text2.Location = New System.Drawing.Point(156, 99)
		Me.Text2.MaxLength = 0
		Me.Text2.Name = "Text2"
		Me.Text2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
		Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text2.Size = New System.Drawing.Size(184, 22)
		Me.Text2.TabIndex = 4
		'
		'Command2
		'
		Me.Command2.BackColor = System.Drawing.Color.Khaki
		Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command2.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Command2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.Location = New System.Drawing.Point(219, 256)
		Me.Command2.Name = "Command2"
		Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command2.Size = New System.Drawing.Size(129, 25)
		Me.Command2.TabIndex = 7
		Me.Command2.Text = "Confirm my choice"
		Me.Command2.UseVisualStyleBackColor = False
		'
		'Check3
		'
		Me.Check3.BackColor = System.Drawing.SystemColors.Control
		Me.Check3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check3.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Check3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Check3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check3.Location = New System.Drawing.Point(12, 184)
		Me.Check3.Name = "Check3"
		Me.Check3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check3.Size = New System.Drawing.Size(136, 13)
		Me.Check3.TabIndex = 6
		Me.Check3.Text = "Delete my account"
		Me.Check3.UseVisualStyleBackColor = False
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.Color.Transparent
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
		Me.Label7.ForeColor = System.Drawing.Color.Red
		Me.Label7.Location = New System.Drawing.Point(12, 208)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(41, 17)
		Me.Label7.TabIndex = 33
		Me.Label7.Text = "Note:"
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.Color.Transparent
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
		Me.Label8.ForeColor = System.Drawing.Color.Blue
		Me.Label8.Location = New System.Drawing.Point(52, 208)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(296, 46)
		Me.Label8.TabIndex = 34
		Me.Label8.Text = "Deleting your account will also delete your pages and contents of your profile, s" & _
			"elect this choice if your are sure that you don't need your account any more."
		'
		'GroupBox2
		'
		Me.GroupBox2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox2.Location = New System.Drawing.Point(12, 168)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(336, 8)
		Me.GroupBox2.TabIndex = 40
		Me.GroupBox2.TabStop = False
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.Color.Transparent
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(70, 102)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(81, 13)
		Me.Label5.TabIndex = 31
		Me.Label5.Text = "New password:"
		'
		'Text3
		'
		Me.Text3.AcceptsReturn = True
		Me.Text3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Text3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text3.Enabled = False
		Me.Text3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text3.ForeColor = System.Drawing.Color.Black
		Me.Text3.Location = New System.Drawing.Point(156, 123)
		Me.Text3.MaxLength = 0
		Me.Text3.Name = "Text3"
		Me.Text3.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
		Me.Text3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text3.Size = New System.Drawing.Size(184, 22)
		Me.Text3.TabIndex = 5
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.Color.Transparent
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
		Me.Label10.ForeColor = System.Drawing.Color.Blue
		Me.Label10.Location = New System.Drawing.Point(52, 151)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(288, 17)
		Me.Label10.TabIndex = 38
		Me.Label10.Text = "Case Sensitive enabled (""AAA""  doesn't equal  ""aaa"")"
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.Color.Transparent
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
		Me.Label9.ForeColor = System.Drawing.Color.Red
		Me.Label9.Location = New System.Drawing.Point(12, 151)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(41, 17)
		Me.Label9.TabIndex = 37
		Me.Label9.Text = "Note:"
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.Color.Transparent
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(12, 126)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(139, 13)
		Me.Label6.TabIndex = 32
		Me.Label6.Text = "Confirm the new Password:"
		'
		'Check2
		'
		Me.Check2.BackColor = System.Drawing.SystemColors.Control
		Me.Check2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check2.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Check2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Check2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check2.Location = New System.Drawing.Point(12, 75)
		Me.Check2.Name = "Check2"
		Me.Check2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check2.Size = New System.Drawing.Size(145, 13)
		Me.Check2.TabIndex = 3
		Me.Check2.Text = "Change my password"
		Me.Check2.UseVisualStyleBackColor = False
		'
		'GroupBox1
		'
		Me.GroupBox1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox1.Location = New System.Drawing.Point(12, 59)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(336, 8)
		Me.GroupBox1.TabIndex = 39
		Me.GroupBox1.TabStop = False
		'
		'Check1
		'
		Me.Check1.BackColor = System.Drawing.SystemColors.Control
		Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check1.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Check1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.Location = New System.Drawing.Point(12, 11)
		Me.Check1.Name = "Check1"
		Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check1.Size = New System.Drawing.Size(153, 13)
		Me.Check1.TabIndex = 1
		Me.Check1.Text = "Rename my account"
		Me.Check1.UseVisualStyleBackColor = False
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(12, 37)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(89, 17)
		Me.Label4.TabIndex = 30
		Me.Label4.Text = "User name:"
		'
		'TabsControl
		'
		Me.TabsControl.Controls.Add(Me.TabPage1)
		Me.TabsControl.Controls.Add(Me.General)
		Me.TabsControl.Controls.Add(Me.TabPage2)
		Me.TabsControl.Controls.Add(Me.TabPage3)
		Me.TabsControl.Controls.Add(Me.Gallery)
		Me.TabsControl.Location = New System.Drawing.Point(8, 8)
		Me.TabsControl.Name = "TabsControl"
		Me.TabsControl.SelectedIndex = 0
		Me.TabsControl.Size = New System.Drawing.Size(600, 312)
		Me.TabsControl.TabIndex = 20
		'
		'Form6
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(617, 360)
		Me.Controls.Add(Me.HlpLbl)
		Me.Controls.Add(Me.TabsControl)
		Me.Controls.Add(Me.Command1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Form6"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Options"
		CType(Me.DescSize, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ConSize, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Gallery.ResumeLayout(False)
		Me.Gallery.PerformLayout()
		CType(Me.GalleryPic, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TabPage3.ResumeLayout(False)
		Me.TabPage3.PerformLayout()
		Me.TabPage2.ResumeLayout(False)
		Me.GroupBox3.ResumeLayout(False)
		Me.GroupBox4.ResumeLayout(False)
		Me.Group5.ResumeLayout(False)
		Me.General.ResumeLayout(False)
		Me.General.PerformLayout()
		Me.GroupBox11.ResumeLayout(False)
		Me.GroupBox11.PerformLayout()
		CType(Me.AutoSaveNum, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TabPage1.ResumeLayout(False)
		Me.TabPage1.PerformLayout()
		Me.GroupBox5.ResumeLayout(False)
		CType(Me.AccPhoto, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox8.ResumeLayout(False)
		Me.TabsControl.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents Command1 As System.Windows.Forms.Button
	Friend WithEvents Gallery As System.Windows.Forms.TabPage
	Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
	Friend WithEvents GalleryTxt As System.Windows.Forms.TextBox
	Friend WithEvents GalleryLst As System.Windows.Forms.ListBox
	Friend WithEvents Button24 As System.Windows.Forms.Button
	Friend WithEvents Button23 As System.Windows.Forms.Button
	Friend WithEvents Button22 As System.Windows.Forms.Button
	Friend WithEvents Button6 As System.Windows.Forms.Button
	Friend WithEvents GalleryPic As System.Windows.Forms.PictureBox
	Friend WithEvents Label34 As System.Windows.Forms.Label
	Friend WithEvents Label35 As System.Windows.Forms.Label
	Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
	Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
	Friend WithEvents RSSLst As System.Windows.Forms.ListBox
	Friend WithEvents RSSLnkTxt As System.Windows.Forms.TextBox
	Friend WithEvents RSSTitTxt As System.Windows.Forms.TextBox
	Friend WithEvents Button1 As System.Windows.Forms.Button
	Friend WithEvents Label21 As System.Windows.Forms.Label
	Friend WithEvents Label20 As System.Windows.Forms.Label
	Friend WithEvents Label22 As System.Windows.Forms.Label
	Friend WithEvents Button2 As System.Windows.Forms.Button
	Friend WithEvents Button3 As System.Windows.Forms.Button
	Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
	Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
	Friend WithEvents ConFont As System.Windows.Forms.ComboBox
	Friend WithEvents ConSize As System.Windows.Forms.NumericUpDown
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents ConIta As System.Windows.Forms.CheckBox
	Friend WithEvents ConBold As System.Windows.Forms.CheckBox
	Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
	Friend WithEvents DescFont As System.Windows.Forms.ComboBox
	Friend WithEvents DescSize As System.Windows.Forms.NumericUpDown
	Friend WithEvents DescIta As System.Windows.Forms.CheckBox
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents DescBold As System.Windows.Forms.CheckBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Group5 As System.Windows.Forms.GroupBox
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents FntClr As DorviZoColorPicker
	Friend WithEvents SelBakClr As DorviZoColorPicker
	Friend WithEvents Label17 As System.Windows.Forms.Label
	Friend WithEvents Label16 As System.Windows.Forms.Label
	Friend WithEvents BakClr As DorviZoColorPicker
	Friend WithEvents SelBorClr As DorviZoColorPicker
	Friend WithEvents SelFntClr As DorviZoColorPicker
	Friend WithEvents BorClr As DorviZoColorPicker
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents StylesCheck As System.Windows.Forms.CheckBox
	Friend WithEvents General As System.Windows.Forms.TabPage
	Friend WithEvents StrtPosCombo As System.Windows.Forms.ComboBox
	Friend WithEvents Label40 As System.Windows.Forms.Label
	Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
	Friend WithEvents Label39 As System.Windows.Forms.Label
	Friend WithEvents Label38 As System.Windows.Forms.Label
	Friend WithEvents Label36 As System.Windows.Forms.Label
	Friend WithEvents Label37 As System.Windows.Forms.Label
	Friend WithEvents AutoSaveNum As System.Windows.Forms.NumericUpDown
	Friend WithEvents AutoSaveCheck As System.Windows.Forms.CheckBox
	Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
	Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
	Friend WithEvents Button20 As System.Windows.Forms.Button
	Friend WithEvents AccPhoto As System.Windows.Forms.PictureBox
	Friend WithEvents Button21 As System.Windows.Forms.Button
	Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
	Friend WithEvents Button18 As System.Windows.Forms.Button
	Friend WithEvents Button17 As System.Windows.Forms.Button
	Friend WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents Check3 As System.Windows.Forms.CheckBox
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Text3 As System.Windows.Forms.TextBox
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Check2 As System.Windows.Forms.CheckBox
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Public WithEvents Check1 As System.Windows.Forms.CheckBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents TabsControl As System.Windows.Forms.TabControl
	Friend WithEvents HlpLbl As System.Windows.Forms.Label
#End Region 
End Class
