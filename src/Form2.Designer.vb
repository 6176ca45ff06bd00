Partial Class Form2
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents UserList As System.Windows.Forms.ComboBox
    Friend WithEvents PassTxt As System.Windows.Forms.TextBox
    Friend WithEvents OKButt As System.Windows.Forms.Button
    Friend WithEvents CancelButt As System.Windows.Forms.Button
    Friend WithEvents NewGroup As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents NewUserTxt As System.Windows.Forms.TextBox
    Friend WithEvents NewPassTxt As System.Windows.Forms.TextBox
    Friend WithEvents ConfirmTxt As System.Windows.Forms.TextBox
    Friend WithEvents NewButt As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.UserList = New System.Windows.Forms.ComboBox
        Me.PassTxt = New System.Windows.Forms.TextBox
        Me.OKButt = New System.Windows.Forms.Button
        Me.CancelButt = New System.Windows.Forms.Button
        Me.NewGroup = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.NewUserTxt = New System.Windows.Forms.TextBox
        Me.NewPassTxt = New System.Windows.Forms.TextBox
        Me.ConfirmTxt = New System.Windows.Forms.TextBox
        Me.NewButt = New System.Windows.Forms.Button
        Me.NewGroup.SuspendLayout()
        Me.SuspendLayout()
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Size = New System.Drawing.Size(70, 20)
        Me.Label1.Text = "User:"
        Me.UserList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.UserList.Location = New System.Drawing.Point(88, 12)
        Me.UserList.Name = "UserList"
        Me.UserList.Size = New System.Drawing.Size(200, 21)
        Me.UserList.TabIndex = 0
        Me.Label2.Location = New System.Drawing.Point(12, 44)
        Me.Label2.Size = New System.Drawing.Size(70, 20)
        Me.Label2.Text = "Password:"
        Me.PassTxt.Location = New System.Drawing.Point(88, 41)
        Me.PassTxt.Name = "PassTxt"
        Me.PassTxt.PasswordChar = "*"c
        Me.PassTxt.Size = New System.Drawing.Size(200, 20)
        Me.PassTxt.TabIndex = 1
        Me.OKButt.Location = New System.Drawing.Point(132, 70)
        Me.OKButt.Name = "OKButt"
        Me.OKButt.Size = New System.Drawing.Size(75, 23)
        Me.OKButt.TabIndex = 2
        Me.OKButt.Text = "OK"
        Me.CancelButt.Location = New System.Drawing.Point(213, 70)
        Me.CancelButt.Name = "CancelButt"
        Me.CancelButt.Size = New System.Drawing.Size(75, 23)
        Me.CancelButt.TabIndex = 3
        Me.CancelButt.Text = "Cancel"
        Me.NewGroup.Controls.Add(Me.Label3)
        Me.NewGroup.Controls.Add(Me.NewUserTxt)
        Me.NewGroup.Controls.Add(Me.Label4)
        Me.NewGroup.Controls.Add(Me.NewPassTxt)
        Me.NewGroup.Controls.Add(Me.Label5)
        Me.NewGroup.Controls.Add(Me.ConfirmTxt)
        Me.NewGroup.Controls.Add(Me.NewButt)
        Me.NewGroup.Location = New System.Drawing.Point(12, 102)
        Me.NewGroup.Size = New System.Drawing.Size(276, 132)
        Me.NewGroup.Text = "New account"
        Me.Label3.Location = New System.Drawing.Point(8, 22)
        Me.Label3.Size = New System.Drawing.Size(68, 20)
        Me.Label3.Text = "Name:"
        Me.NewUserTxt.Location = New System.Drawing.Point(76, 19)
        Me.NewUserTxt.Name = "NewUserTxt"
        Me.NewUserTxt.Size = New System.Drawing.Size(190, 20)
        Me.NewUserTxt.TabIndex = 4
        Me.Label4.Location = New System.Drawing.Point(8, 48)
        Me.Label4.Size = New System.Drawing.Size(68, 20)
        Me.Label4.Text = "Password:"
        Me.NewPassTxt.Location = New System.Drawing.Point(76, 45)
        Me.NewPassTxt.Name = "NewPassTxt"
        Me.NewPassTxt.PasswordChar = "*"c
        Me.NewPassTxt.Size = New System.Drawing.Size(190, 20)
        Me.NewPassTxt.TabIndex = 5
        Me.Label5.Location = New System.Drawing.Point(8, 74)
        Me.Label5.Size = New System.Drawing.Size(68, 20)
        Me.Label5.Text = "Confirm:"
        Me.ConfirmTxt.Location = New System.Drawing.Point(76, 71)
        Me.ConfirmTxt.Name = "ConfirmTxt"
        Me.ConfirmTxt.PasswordChar = "*"c
        Me.ConfirmTxt.Size = New System.Drawing.Size(190, 20)
        Me.ConfirmTxt.TabIndex = 6
        Me.NewButt.Location = New System.Drawing.Point(166, 98)
        Me.NewButt.Name = "NewButt"
        Me.NewButt.Size = New System.Drawing.Size(100, 23)
        Me.NewButt.TabIndex = 7
        Me.NewButt.Text = "Create account"
        Me.AcceptButton = Me.OKButt
        Me.ClientSize = New System.Drawing.Size(300, 246)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.UserList)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PassTxt)
        Me.Controls.Add(Me.OKButt)
        Me.Controls.Add(Me.CancelButt)
        Me.Controls.Add(Me.NewGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Digital Diary -- Login"
        Me.NewGroup.ResumeLayout(False)
        Me.NewGroup.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
