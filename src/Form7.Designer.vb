Partial Class Form7
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try
					'For the start-up form, the first instance created is the default instance.
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		Me.Icon = DDImgLst.LoadIco("DD.ico")
	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Friend WithEvents LView1 As System.Windows.Forms.ListView
	Friend WithEvents PBox1 As System.Windows.Forms.PictureBox
	Friend WithEvents Check1 As System.Windows.Forms.CheckBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form7))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Command2 = New System.Windows.Forms.Button
		Me.Command1 = New System.Windows.Forms.Button
		Me.Text1 = New System.Windows.Forms.TextBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.Text2 = New System.Windows.Forms.TextBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.PBox1 = New System.Windows.Forms.PictureBox
		Me.PictureBox2 = New System.Windows.Forms.PictureBox
		Me.LView1 = New System.Windows.Forms.ListView
		Me.Check1 = New System.Windows.Forms.CheckBox
		CType(Me.PBox1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.Command2.BackColor = System.Drawing.Color.Khaki
		Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command2.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Command2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.Location = New System.Drawing.Point(288, 237)
		Me.Command2.Name = "Command2"
		Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command2.Size = New System.Drawing.Size(89, 25)
		Me.Command2.TabIndex = 2
		Me.Command2.Text = "Cancel"
		Me.Command2.UseVisualStyleBackColor = False
		Me.Command1.BackColor = System.Drawing.Color.Khaki
		Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command1.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Command1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.Location = New System.Drawing.Point(192, 237)
		Me.Command1.Name = "Command1"
		Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command1.Size = New System.Drawing.Size(89, 25)
		Me.Command1.TabIndex = 1
		Me.Command1.Text = "OK"
		Me.Command1.UseVisualStyleBackColor = False
		Me.Text1.AcceptsReturn = True
		Me.Text1.BackColor = System.Drawing.SystemColors.Window
		Me.Text1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.Location = New System.Drawing.Point(136, 24)
		Me.Text1.MaxLength = 0
		Me.Text1.Multiline = True
		Me.Text1.Name = "Text1"
		Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.Text1.Size = New System.Drawing.Size(240, 40)
		Me.Text1.TabIndex = 0
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(134, 8)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(96, 17)
		Me.Label1.TabIndex = 3
		Me.Label1.Text = "Content name:"
		Me.Text2.AcceptsReturn = True
		Me.Text2.BackColor = System.Drawing.SystemColors.Window
		Me.Text2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.Location = New System.Drawing.Point(136, 88)
		Me.Text2.MaxLength = 0
		Me.Text2.Multiline = True
		Me.Text2.Name = "Text2"
		Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.Text2.Size = New System.Drawing.Size(240, 48)
		Me.Text2.TabIndex = 4
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(134, 72)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(152, 17)
		Me.Label2.TabIndex = 5
		Me.Label2.Text = "Content description:"
		Me.PBox1.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.PBox1.BackColor = System.Drawing.Color.LemonChiffon
		Me.PBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PBox1.Location = New System.Drawing.Point(315, 166)
		Me.PBox1.Name = "PBox1"
		Me.PBox1.Size = New System.Drawing.Size(60, 60)
		Me.PBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
		Me.PBox1.TabIndex = 7
		Me.PBox1.TabStop = False
		Me.PictureBox2.BackColor = System.Drawing.SystemColors.ControlLight
		Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
		Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PictureBox2.Location = New System.Drawing.Point(-2, -2)
		Me.PictureBox2.Name = "PictureBox2"
		Me.PictureBox2.Size = New System.Drawing.Size(130, 273)
		Me.PictureBox2.TabIndex = 9
		Me.PictureBox2.TabStop = False
		Me.LView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
		Me.LView1.BackColor = System.Drawing.SystemColors.Window
		Me.LView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LView1.Enabled = False
		Me.LView1.Location = New System.Drawing.Point(136, 166)
		Me.LView1.MultiSelect = False
		Me.LView1.Name = "LView1"
		Me.LView1.Size = New System.Drawing.Size(174, 60)
		Me.LView1.TabIndex = 14
		Me.LView1.UseCompatibleStateImageBehavior = False
		Me.Check1.Location = New System.Drawing.Point(136, 143)
		Me.Check1.Name = "Check1"
		Me.Check1.Size = New System.Drawing.Size(104, 24)
		Me.Check1.TabIndex = 17
		Me.Check1.Text = "Content image:"
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
		Me.BackColor = System.Drawing.Color.OldLace
		Me.ClientSize = New System.Drawing.Size(384, 269)
		Me.Controls.Add(Me.LView1)
		Me.Controls.Add(Me.Text2)
		Me.Controls.Add(Me.PictureBox2)
		Me.Controls.Add(Me.PBox1)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Command2)
		Me.Controls.Add(Me.Command1)
		Me.Controls.Add(Me.Text1)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Check1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(3, 21)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Form7"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "New Content"
		CType(Me.PBox1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
