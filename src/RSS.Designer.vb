<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RSS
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

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RSSPage As AxSHDocVw.AxWebBrowser
    Friend WithEvents List1 As System.Windows.Forms.ListBox
    Friend WithEvents List2 As System.Windows.Forms.ListBox
    Friend WithEvents Group2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents RSSFile As System.Windows.Forms.RichTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents BForward As System.Windows.Forms.Button
    Friend WithEvents BBack As System.Windows.Forms.Button
    Friend WithEvents RSSTxt As System.Windows.Forms.RichTextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RSS))
        Me.Button1 = New System.Windows.Forms.Button
        Me.RSSPage = New AxSHDocVw.AxWebBrowser
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.List1 = New System.Windows.Forms.ListBox
        Me.Group2 = New System.Windows.Forms.GroupBox
        Me.List2 = New System.Windows.Forms.ListBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.RSSTxt = New System.Windows.Forms.RichTextBox
        Me.RSSFile = New System.Windows.Forms.RichTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.BForward = New System.Windows.Forms.Button
        Me.BBack = New System.Windows.Forms.Button
        CType(Me.RSSPage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Group2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(612, 368)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Close"
        '
        'RSSPage
        '
        Me.RSSPage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RSSPage.Enabled = True
        Me.RSSPage.Location = New System.Drawing.Point(0, 0)
        Me.RSSPage.OcxState = CType(resources.GetObject("RSSPage.OcxState"), System.Windows.Forms.AxHost.State)
        Me.RSSPage.RightToLeft = False
        Me.RSSPage.Size = New System.Drawing.Size(475, 324)
        Me.RSSPage.TabIndex = 6
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.List1)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(9, 62)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(184, 160)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "RSS Links"
        '
        'List1
        '
        Me.List1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.List1.Location = New System.Drawing.Point(8, 16)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(168, 132)
        Me.List1.Sorted = True
        Me.List1.TabIndex = 1
        '
        'Group2
        '
        Me.Group2.Controls.Add(Me.List2)
        Me.Group2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Group2.Location = New System.Drawing.Point(9, 227)
        Me.Group2.Name = "Group2"
        Me.Group2.Size = New System.Drawing.Size(184, 160)
        Me.Group2.TabIndex = 6
        Me.Group2.TabStop = False
        Me.Group2.Text = "RSS Subjects"
        '
        'List2
        '
        Me.List2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.List2.Location = New System.Drawing.Point(8, 16)
        Me.List2.Name = "List2"
        Me.List2.Size = New System.Drawing.Size(168, 132)
        Me.List2.Sorted = True
        Me.List2.TabIndex = 2
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(612, 5)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "More info"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.RSSPage)
        Me.Panel1.Controls.Add(Me.RSSTxt)
        Me.Panel1.Controls.Add(Me.RSSFile)
        Me.Panel1.Location = New System.Drawing.Point(210, 34)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(477, 326)
        Me.Panel1.TabIndex = 114
        '
        'RSSTxt
        '
        Me.RSSTxt.Location = New System.Drawing.Point(8, 40)
        Me.RSSTxt.Name = "RSSTxt"
        Me.RSSTxt.Size = New System.Drawing.Size(96, 24)
        Me.RSSTxt.TabIndex = 112
        Me.RSSTxt.Text = "RSS Txt"
        '
        'RSSFile
        '
        Me.RSSFile.Location = New System.Drawing.Point(8, 8)
        Me.RSSFile.Name = "RSSFile"
        Me.RSSFile.Size = New System.Drawing.Size(96, 24)
        Me.RSSFile.TabIndex = 111
        Me.RSSFile.Text = "RSS File"
        Me.RSSFile.WordWrap = False
        '
        'Label4
        '
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label4.Location = New System.Drawing.Point(211, 369)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(395, 23)
        Me.Label4.TabIndex = 117
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.PapayaWhip
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.Group2)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Location = New System.Drawing.Point(-3, -2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(204, 404)
        Me.Panel2.TabIndex = 118
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.PapayaWhip
        Me.Panel3.Location = New System.Drawing.Point(-2, -1)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(203, 58)
        Me.Panel3.TabIndex = 119
        '
        'BForward
        '
        Me.BForward.Enabled = False
        Me.BForward.Location = New System.Drawing.Point(291, 5)
        Me.BForward.Name = "BForward"
        Me.BForward.Size = New System.Drawing.Size(79, 23)
        Me.BForward.TabIndex = 4
        Me.BForward.Text = "Forward >>"
        Me.BForward.UseVisualStyleBackColor = True
        '
        'BBack
        '
        Me.BBack.Enabled = False
        Me.BBack.Location = New System.Drawing.Point(210, 5)
        Me.BBack.Name = "BBack"
        Me.BBack.Size = New System.Drawing.Size(79, 23)
        Me.BBack.TabIndex = 3
        Me.BBack.Text = "<< Back"
        Me.BBack.UseVisualStyleBackColor = True
        '
        'RSS
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.OldLace
        Me.ClientSize = New System.Drawing.Size(697, 400)
        Me.Controls.Add(Me.BBack)
        Me.Controls.Add(Me.BForward)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "RSS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Digital Diary RSS Feeder"
        CType(Me.RSSPage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.Group2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
