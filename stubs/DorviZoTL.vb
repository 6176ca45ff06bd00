' Stand-in for the maker's DorviZo list control library (not to be had here): a small working
' replacement for DorviZoTL, a list of nodes each drawn with an image, a text and a description,
' one of them selected.
Imports System.Drawing
Imports System.Windows.Forms

Namespace Global.DorviZo
    Public Class DorviZoTLN
        Public Text As String = ""
        Public Description As String = ""
        Public Image As Image
    End Class

    Public Class DorviZoTL
        Inherits Control

        Private ListNodes As New List(Of DorviZoTLN)
        Private Selected As DorviZoTLN
        Public PointedNode As DorviZoTLN
        Public TextFont As New Font("Arial", 9.0!)
        Public DescriptionFont As New Font("Arial", 8.0!, FontStyle.Italic)
        Public LeftMargin As Integer = 3
        Public RightMargin As Integer = 3
        Public TopMargin As Integer = 3
        Public BottomMargin As Integer = 3
        Public SpaceBetweenImageAndText As Integer = 2
        Public SpaceBetweenTextAndDesc As Integer = 2
        Public BorderColor As Color = Color.Gray
        Public SelectedBackColor As Color = SystemColors.Highlight
        Public SelectedBorderColor As Color = SystemColors.HotTrack
        Public SelectedTextColor As Color = SystemColors.HighlightText
        ''' <summary>True: the control's own look (system colours); False: the BackColor and border and selection colours set.</summary>
        Public StylesEnabled As Boolean = True

        ''' <summary>Raised when SelectedNode changes, by a click or by code.</summary>
        Public Event SelectedNodeChanged As EventHandler

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = Color.White
        End Sub

        Public ReadOnly Property Nodes() As List(Of DorviZoTLN)
            Get
                Return ListNodes
            End Get
        End Property

        Public Property SelectedNode() As DorviZoTLN
            Get
                Return Selected
            End Get
            Set(ByVal value As DorviZoTLN)
                If value Is Selected Then Exit Property
                Selected = value
                Invalidate()
                RaiseEvent SelectedNodeChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>The node of the given text in the given list, or Nothing.</summary>
        Public Function GetByName(ByVal Name As String, ByVal FromNodes As List(Of DorviZoTLN)) As DorviZoTLN
            For Each N As DorviZoTLN In FromNodes
                If N.Text = Name Then Return N
            Next
            Return Nothing
        End Function

        Private Function NodeHeight(ByVal N As DorviZoTLN) As Integer
            Dim H As Integer = TextFont.Height + SpaceBetweenTextAndDesc + DescriptionFont.Height
            If N.Image IsNot Nothing Then H = Math.Max(H, N.Image.Height)
            Return H + TopMargin + BottomMargin
        End Function

        Private Function NodeAt(ByVal Y As Integer) As DorviZoTLN
            Dim Top As Integer = 0
            For Each N As DorviZoTLN In ListNodes
                Dim H As Integer = NodeHeight(N)
                If Y >= Top AndAlso Y < Top + H Then Return N
                Top += H
            Next
            Return Nothing
        End Function

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            Dim N As DorviZoTLN = NodeAt(e.Y)
            If N IsNot Nothing Then SelectedNode = N
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            PointedNode = NodeAt(e.Y)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim G As Graphics = e.Graphics
            G.Clear(If(StylesEnabled, SystemColors.Window, BackColor))
            Dim Top As Integer = 0
            For Each N As DorviZoTLN In ListNodes
                Dim H As Integer = NodeHeight(N)
                Dim Box As New Rectangle(0, Top, Width - 1, H - 1)
                Dim Fore As Color = ForeColor
                If N Is Selected Then
                    Using B As New SolidBrush(If(StylesEnabled, SystemColors.Highlight, SelectedBackColor))
                        G.FillRectangle(B, Box)
                    End Using
                    Using P As New Pen(If(StylesEnabled, SystemColors.HotTrack, SelectedBorderColor))
                        G.DrawRectangle(P, Box)
                    End Using
                    Fore = SelectedTextColor
                Else
                    Using P As New Pen(If(StylesEnabled, SystemColors.ControlDark, BorderColor))
                        G.DrawRectangle(P, Box)
                    End Using
                End If
                Dim X As Integer = LeftMargin
                If N.Image IsNot Nothing Then
                    G.DrawImage(N.Image, X, Top + TopMargin, N.Image.Width, N.Image.Height)
                    X += N.Image.Width + SpaceBetweenImageAndText
                End If
                Dim TextWidth As Integer = Math.Max(1, Width - X - RightMargin)
                TextRenderer.DrawText(G, N.Text, TextFont, New Rectangle(X, Top + TopMargin, TextWidth, TextFont.Height), Fore, TextFormatFlags.EndEllipsis)
                TextRenderer.DrawText(G, N.Description, DescriptionFont, New Rectangle(X, Top + TopMargin + TextFont.Height + SpaceBetweenTextAndDesc, TextWidth, DescriptionFont.Height), Fore, TextFormatFlags.EndEllipsis)
                Top += H
            Next
        End Sub
    End Class
End Namespace
