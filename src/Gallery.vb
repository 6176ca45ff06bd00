''' <summary>
''' Shows every record of the DDGallery table as a titled thumbnail in a list view, and opens a
''' chosen record's full picture in its own window. A shared default instance, created on demand by
''' DefInstance, lets other code reach one form without holding a reference. The constructor makes
''' itself that instance when DefInstance is building it or when this class holds the program's
''' entry point. Loading fills the image list and the list view in one reader pass. The button, a
''' double-click and the Enter key all lead to one routine, which looks the record up again by the
''' focused item's title.
''' </summary>
Public Class Gallery
    ''' <summary>
    ''' The shared default instance, replaced whenever it is missing or disposed.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As Gallery
    Private Shared m_InitializingDefInstance As Boolean
    ''' <summary>
    ''' Bitmap decoded from the last opened record; it is kept between calls.
    ''' </summary>
    Private FRMbmp As Bitmap

    Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            ' True only while DefInstance is constructing, so the new form becomes the default.
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    ' The startup form also becomes the default; any error from the entry-point
                    ' lookup is swallowed and leaves the default unset.
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        InitializeComponent()
        Icon = DDImgLst.LoadIco("DD.ico")
    End Sub

    Public Shared Property DefInstance() As Gallery
        Get
            ' A disposed form cannot be shown again, so a closed default is replaced by a fresh
            ' one.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New Gallery()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As Gallery)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    Private Sub Gallery_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Panel3.BackgroundImage = DDImgLst.LoadImg("GalleryTitle.jpg")
            ImgLst1.Images.Clear()
            LView1.Items.Clear()
            ' Lets the cleared form repaint before the database read starts.
            Application.DoEvents()

            ProConn.Open()
            ProComm.CommandText = "SELECT * FROM DDGallery"
            ProComm.Connection = ProConn
            Dim GalDR As OleDb.OleDbDataReader = ProComm.ExecuteReader
            ' Iter counts the pictures added, and each list item is given its own picture's index,
            ' Iter - 1; a row without a picture gets none (-1).
            Dim Iter As Integer = 0
            ' Rows with a picture, without one, then with one get image indexes 0, -1 and 1.
            Do While GalDR.Read
                If IsDBNull(GalDR("GalImg")) = False Then
                    PhotoByte = CType(GalDR("GalImg"), Byte())
                    ' Each stored byte array is decoded and appended in read order, so an image's
                    ' position in the list matches the counter.
                    ImgLst1.Images.Add(Image.FromStream(New IO.MemoryStream(PhotoByte)), Color.Transparent)
                    Iter += 1
                End If

                Application.DoEvents()
                LView1.Items.Add(GalDR("GalTit"), If(IsDBNull(GalDR("GalImg")), -1, Iter - 1))
            Loop
            ProConn.Close()
            If LView1.Items.Count = 0 Then
                ' An empty table offers the editing dialog on its Gallery tab, and the gallery
                ' closes whatever the answer.
                If MsgBox("Your Gallery Database is empty." & vbCr & "Do you want to start adding records?", MsgBoxStyle.YesNo, "No records found") = MsgBoxResult.Yes Then
                    Form6.TabsControl.SelectTab("Gallery")
                    Form6.ShowDialog()
                End If
                Me.Close()
            End If
        Catch ex As Exception
            ' Any failure while reading closes the connection and reports the message, and the
            ' list keeps the items added before it.
            ProConn.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
       

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If LView1.FocusedItem Is Nothing Then Exit Sub
        ProConn.Open()
        Try
            ProComm.Parameters.Clear()
            ' The record is found again by its title, so when titles repeat only the first
            ' matching row is shown.
            ProComm.CommandText = "SELECT * FROM DDGallery WHERE GalTit=?"
            ProComm.Parameters.AddWithValue("GalTit", LView1.FocusedItem.Text)
            ProComm.Connection = ProConn
            Dim GalDR As OleDb.OleDbDataReader = ProComm.ExecuteReader
            ' Clearing right after execution leaves the shared command with no parameters when it
            ' is used again.
            ProComm.Parameters.Clear()
            Do While GalDR.Read
                If IsDBNull(GalDR("GalImg")) = False Then
                    PhotoByte = CType(GalDR("GalImg"), Byte())
                    FRMbmp = Image.FromStream(New IO.MemoryStream(PhotoByte))
                Else
                    ' A title without a picture has nothing to show.
                    Exit Do
                End If
                Dim FRM As New Form
                FRM.BackgroundImage = FRMbmp
                ' The window is 6 pixels wider and 23 taller than the picture to leave room for
                ' its frame, so a 400 by 300 picture gives 406 by 323.
                FRM.Size = New Point(FRMbmp.Size.Width + 6, FRMbmp.Size.Height + 23)
                FRM.MaximizeBox = False
                FRM.Text = LView1.FocusedItem.Text
                FRM.StartPosition = FormStartPosition.CenterScreen
                FRM.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
                ' The reader and connection stay open until the picture window is closed, and
                ' the window is released then.
                FRM.ShowDialog()
                FRM.Dispose()
                Application.DoEvents()
                Exit Do
            Loop
        Finally
            ' Runs on every exit path, including errors while reading or showing the picture.
            ProConn.Close()
        End Try
    End Sub

    Private Sub LView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LView1.DoubleClick
        ' Double-clicking opens the picture through the same routine.
        Button2_Click(sender, e)
    End Sub

    Private Sub LView1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles LView1.KeyPress
        ' Enter opens the picture like the button does.
        If Asc(e.KeyChar) = Keys.Return Then
            ' Keys.Return is 13, the carriage-return code that Enter produces.
            Button2_Click(sender, New System.EventArgs)
        End If
    End Sub
End Class
