<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddContact
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Group3 = New System.Windows.Forms.GroupBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Group2 = New System.Windows.Forms.GroupBox
        Me.Button19 = New System.Windows.Forms.Button
        Me.Photo1 = New System.Windows.Forms.PictureBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.Combo2 = New System.Windows.Forms.ComboBox
        Me.ConNameTxt = New System.Windows.Forms.TextBox
        Me.ConOtherTxt = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Date1 = New System.Windows.Forms.DateTimePicker
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Button15 = New System.Windows.Forms.Button
        Me.Button14 = New System.Windows.Forms.Button
        Me.Button13 = New System.Windows.Forms.Button
        Me.MoreConTxt = New System.Windows.Forms.TextBox
        Me.MoreConLst = New System.Windows.Forms.ListBox
        Me.Button18 = New System.Windows.Forms.Button
        Me.Button20 = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Combo3 = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Group3.SuspendLayout()
        Me.Group2.SuspendLayout()
        CType(Me.Photo1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Group3
        '
        Me.Group3.Controls.Add(Me.Label32)
        Me.Group3.Controls.Add(Me.Label29)
        Me.Group3.Controls.Add(Me.Label30)
        Me.Group3.Controls.Add(Me.Label31)
        Me.Group3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Group3.Location = New System.Drawing.Point(8, 197)
        Me.Group3.Name = "Group3"
        Me.Group3.Size = New System.Drawing.Size(144, 84)
        Me.Group3.TabIndex = 44
        Me.Group3.TabStop = False
        Me.Group3.Text = "No. of records"
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(6, 63)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(130, 15)
        Me.Label32.TabIndex = 3
        Me.Label32.Text = "Other info: 0 record(s)"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(6, 15)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(128, 15)
        Me.Label29.TabIndex = 0
        Me.Label29.Text = "Telephone: 0 record(s)"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(6, 31)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(128, 15)
        Me.Label30.TabIndex = 1
        Me.Label30.Text = "Cell phone: 0 record(s)"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(6, 47)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(130, 15)
        Me.Label31.TabIndex = 2
        Me.Label31.Text = "E-mail: 0 record(s)"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Group2
        '
        Me.Group2.Controls.Add(Me.Button19)
        Me.Group2.Controls.Add(Me.Photo1)
        Me.Group2.Controls.Add(Me.Button4)
        Me.Group2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Group2.Location = New System.Drawing.Point(8, 13)
        Me.Group2.Name = "Group2"
        Me.Group2.Size = New System.Drawing.Size(145, 181)
        Me.Group2.TabIndex = 43
        Me.Group2.TabStop = False
        Me.Group2.Text = "Photo (128x128 pixels)"
        '
        'Button19
        '
        Me.Button19.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button19.Location = New System.Drawing.Point(74, 152)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(65, 23)
        Me.Button19.TabIndex = 26
        Me.Button19.Text = "Clear"
        '
        'Photo1
        '
        Me.Photo1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Photo1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Photo1.Location = New System.Drawing.Point(8, 17)
        Me.Photo1.Margin = New System.Windows.Forms.Padding(0)
        Me.Photo1.Name = "Photo1"
        Me.Photo1.Size = New System.Drawing.Size(130, 130)
        Me.Photo1.TabIndex = 0
        Me.Photo1.TabStop = False
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(7, 152)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(63, 23)
        Me.Button4.TabIndex = 25
        Me.Button4.Text = "Browse"
        '
        'Combo2
        '
        Me.Combo2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.Combo2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Combo2.FormattingEnabled = True
        Me.Combo2.Items.AddRange(New Object() {"Aunt", "Boy friend", "Brother", "Colleague", "Cousin", "Daughter", "Enemy", "Father", "Friend", "Girl friend", "Grand father", "Grand mother", "Husband", "Manager", "Me", "Neighbor", "Nephew", "Secretary", "Servant", "Sister", "Son", "Uncle", "Wife", "Other"})
        Me.Combo2.Location = New System.Drawing.Point(61, 65)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.Size = New System.Drawing.Size(158, 21)
        Me.Combo2.TabIndex = 48
        '
        'ConNameTxt
        '
        Me.ConNameTxt.Location = New System.Drawing.Point(61, 12)
        Me.ConNameTxt.Name = "ConNameTxt"
        Me.ConNameTxt.Size = New System.Drawing.Size(158, 20)
        Me.ConNameTxt.TabIndex = 45
        '
        'ConOtherTxt
        '
        Me.ConOtherTxt.Location = New System.Drawing.Point(61, 88)
        Me.ConOtherTxt.Name = "ConOtherTxt"
        Me.ConOtherTxt.Size = New System.Drawing.Size(158, 20)
        Me.ConOtherTxt.TabIndex = 49
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(5, 68)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(50, 13)
        Me.Label25.TabIndex = 50
        Me.Label25.Text = "Relation:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Date1
        '
        Me.Date1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.Date1.Location = New System.Drawing.Point(61, 36)
        Me.Date1.Name = "Date1"
        Me.Date1.Size = New System.Drawing.Size(158, 20)
        Me.Date1.TabIndex = 47
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(5, 15)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(38, 13)
        Me.Label18.TabIndex = 46
        Me.Label18.Text = "Name:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(5, 40)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(51, 13)
        Me.Label26.TabIndex = 51
        Me.Label26.Text = "Birthday:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button15
        '
        Me.Button15.Enabled = False
        Me.Button15.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button15.Location = New System.Drawing.Point(150, 177)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(69, 21)
        Me.Button15.TabIndex = 11
        Me.Button15.Text = "Delete"
        '
        'Button14
        '
        Me.Button14.Enabled = False
        Me.Button14.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button14.Location = New System.Drawing.Point(79, 177)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(69, 21)
        Me.Button14.TabIndex = 10
        Me.Button14.Text = "Edit"
        '
        'Button13
        '
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button13.Location = New System.Drawing.Point(9, 177)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(68, 21)
        Me.Button13.TabIndex = 9
        Me.Button13.Text = "Add"
        '
        'MoreConTxt
        '
        Me.MoreConTxt.Location = New System.Drawing.Point(9, 151)
        Me.MoreConTxt.Name = "MoreConTxt"
        Me.MoreConTxt.Size = New System.Drawing.Size(210, 20)
        Me.MoreConTxt.TabIndex = 13
        '
        'MoreConLst
        '
        Me.MoreConLst.Location = New System.Drawing.Point(9, 204)
        Me.MoreConLst.Name = "MoreConLst"
        Me.MoreConLst.Size = New System.Drawing.Size(210, 108)
        Me.MoreConLst.TabIndex = 14
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(81, 291)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(72, 23)
        Me.Button18.TabIndex = 56
        Me.Button18.Text = "Cancel"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(8, 291)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(72, 23)
        Me.Button20.TabIndex = 57
        Me.Button20.Text = "OK"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.OldLace
        Me.Panel1.Controls.Add(Me.Button20)
        Me.Panel1.Controls.Add(Me.Group2)
        Me.Panel1.Controls.Add(Me.Button18)
        Me.Panel1.Controls.Add(Me.Group3)
        Me.Panel1.Location = New System.Drawing.Point(228, -2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(160, 324)
        Me.Panel1.TabIndex = 58
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(8, 111)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(211, 8)
        Me.GroupBox1.TabIndex = 59
        Me.GroupBox1.TabStop = False
        '
        'Combo3
        '
        Me.Combo3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.Combo3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Combo3.FormattingEnabled = True
        Me.Combo3.Items.AddRange(New Object() {"Telephone", "Cell phone", "E-mail", "Other info"})
        Me.Combo3.Location = New System.Drawing.Point(42, 124)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.Size = New System.Drawing.Size(177, 21)
        Me.Combo3.TabIndex = 60
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 127)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 61
        Me.Label1.Text = "Add:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AddContact
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PapayaWhip
        Me.ClientSize = New System.Drawing.Size(386, 321)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Combo3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button15)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.Combo2)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.MoreConTxt)
        Me.Controls.Add(Me.ConNameTxt)
        Me.Controls.Add(Me.MoreConLst)
        Me.Controls.Add(Me.ConOtherTxt)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Date1)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label26)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddContact"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Contact"
        Me.Group3.ResumeLayout(False)
        Me.Group2.ResumeLayout(False)
        CType(Me.Photo1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Group3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Group2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Photo1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Combo2 As System.Windows.Forms.ComboBox
    Friend WithEvents ConNameTxt As System.Windows.Forms.TextBox
    Friend WithEvents ConOtherTxt As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents MoreConTxt As System.Windows.Forms.TextBox
    Friend WithEvents MoreConLst As System.Windows.Forms.ListBox
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Combo3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
