' Stand-in for the maker's DorviZoButt control library (not to be had here): a small working
' replacement for GraphicButton, a LinkLabel drawn with an image for each state.
Namespace Global.DorviZoButt
    Public Class GraphicButton
        Inherits System.Windows.Forms.LinkLabel

        Private ImgNormal, ImgOver, ImgPressed, ImgDisabled As System.Drawing.Image
        Private MouseOver, MousePressed As Boolean
        Private LinkClickAnywhere As Boolean
        Private FocusRectangle As Boolean
        Private ClickRaising As Boolean

        Public Property NormalImage() As System.Drawing.Image
            Get
                Return ImgNormal
            End Get
            Set(ByVal value As System.Drawing.Image)
                ImgNormal = value
                Invalidate()
            End Set
        End Property

        Public Property OverImage() As System.Drawing.Image
            Get
                Return ImgOver
            End Get
            Set(ByVal value As System.Drawing.Image)
                ImgOver = value
                Invalidate()
            End Set
        End Property

        Public Property PressedImage() As System.Drawing.Image
            Get
                Return ImgPressed
            End Get
            Set(ByVal value As System.Drawing.Image)
                ImgPressed = value
                Invalidate()
            End Set
        End Property

        Public Property DisabledImage() As System.Drawing.Image
            Get
                Return ImgDisabled
            End Get
            Set(ByVal value As System.Drawing.Image)
                ImgDisabled = value
                Invalidate()
            End Set
        End Property

        ''' <summary>True: a click anywhere on the control raises LinkClicked, not only on the text.</summary>
        Public Property PublicLinkClick() As Boolean
            Get
                Return LinkClickAnywhere
            End Get
            Set(ByVal value As Boolean)
                LinkClickAnywhere = value
            End Set
        End Property

        Public Property FocusRect() As Boolean
            Get
                Return FocusRectangle
            End Get
            Set(ByVal value As Boolean)
                FocusRectangle = value
            End Set
        End Property

        ''' <summary>The image for the present state, falling back to NormalImage.</summary>
        Public Function StateImage() As System.Drawing.Image
            Dim Img As System.Drawing.Image = Nothing
            If Not Enabled Then
                Img = ImgDisabled
            ElseIf MousePressed Then
                Img = ImgPressed
            ElseIf MouseOver Then
                Img = ImgOver
            End If
            If Img Is Nothing Then Img = ImgNormal
            Return Img
        End Function

        Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
            Dim Img As System.Drawing.Image = StateImage()
            If Img Is Nothing Then
                MyBase.OnPaint(e)
            Else
                e.Graphics.DrawImage(Img, ClientRectangle)
            End If
            If FocusRectangle AndAlso Focused Then System.Windows.Forms.ControlPaint.DrawFocusRectangle(e.Graphics, ClientRectangle)
        End Sub

        Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
            MouseOver = True
            Invalidate()
            MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
            MouseOver = False
            MousePressed = False
            Invalidate()
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
            MousePressed = True
            Invalidate()
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
            MousePressed = False
            Invalidate()
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnEnabledChanged(ByVal e As System.EventArgs)
            Invalidate()
            MyBase.OnEnabledChanged(e)
        End Sub

        Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
            MyBase.OnClick(e)
            If LinkClickAnywhere AndAlso Enabled Then
                Dim Target As System.Windows.Forms.LinkLabel.Link = Nothing
                If Links.Count > 0 Then Target = Links(0)
                ClickRaising = True
                OnLinkClicked(New System.Windows.Forms.LinkLabelLinkClickedEventArgs(Target))
                ClickRaising = False
            End If
        End Sub

        ' With PublicLinkClick the click on the control raises LinkClicked once; the label's own
        ' raise for a click on its text is dropped.
        Protected Overrides Sub OnLinkClicked(ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
            If LinkClickAnywhere AndAlso Not ClickRaising Then Exit Sub
            MyBase.OnLinkClicked(e)
        End Sub
    End Class
End Namespace
