<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Help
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
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Web1 = New System.Windows.Forms.WebBrowser()
        Me.Text1 = New System.Windows.Forms.RichTextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Box1 = New System.Windows.Forms.PictureBox()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.Box1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'List1
        '
        Me.List1.BackColor = System.Drawing.Color.PapayaWhip
        Me.List1.FormattingEnabled = True
        Me.List1.Items.AddRange(New Object() {"Introduction", "Requirements", "Main buttons", "Managing contents", "Backup / Restore your account", "Upgrader", "Reminder", "HyperClipboard", "About Digital Diary"})
        Me.List1.Location = New System.Drawing.Point(7, 69)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(253, 433)
        Me.List1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Web1)
        Me.Panel1.Controls.Add(Me.Text1)
        Me.Panel1.Location = New System.Drawing.Point(279, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(440, 494)
        Me.Panel1.TabIndex = 2
        '
        'Web1
        '
        Me.Web1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Web1.Location = New System.Drawing.Point(0, 0)
        Me.Web1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.Web1.Name = "Web1"
        Me.Web1.Size = New System.Drawing.Size(438, 492)
        Me.Web1.TabIndex = 1
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(5, 5)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(100, 35)
        Me.Text1.TabIndex = 2
        Me.Text1.Text = ""
        Me.Text1.WordWrap = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.NavajoWhite
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Box1)
        Me.Panel2.Controls.Add(Me.List1)
        Me.Panel2.Location = New System.Drawing.Point(-1, -4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(272, 520)
        Me.Panel2.TabIndex = 3
        '
        'Box1
        '
        Me.Box1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Box1.Location = New System.Drawing.Point(-1, 2)
        Me.Box1.Name = "Box1"
        Me.Box1.Size = New System.Drawing.Size(271, 60)
        Me.Box1.TabIndex = 1
        Me.Box1.TabStop = False
        '
        'Help
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.OldLace
        Me.ClientSize = New System.Drawing.Size(725, 508)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "Help"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Digital Diary Help"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.Box1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents List1 As System.Windows.Forms.ListBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Web1 As System.Windows.Forms.WebBrowser
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Box1 As System.Windows.Forms.PictureBox
    Friend WithEvents Text1 As System.Windows.Forms.RichTextBox
End Class
