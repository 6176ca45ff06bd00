' A list control that offers the known colour names and owner-draws each entry as a bordered
' colour swatch followed by the name. Items hold only names, so both drawing and selection rebuild
' the colour with Color.FromName. The constructor creates a font, pen and brush that every
' DrawItem call reuses. The list stays empty until ReloadColors fills it, and selecting an entry
' stores its colour in m_SelectedColor.
Partial Public Class DorviZoColorPicker

    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()
        ' Adding the control to the container ties its disposal to the container's.
        Container.Add(Me)
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        textBrush = New SolidBrush(ForeColor)
        Me.borderPen = New Pen(Color.Black)
        Me.fontColorName = New Font("Arial", 9)
        ' DrawItem is wired here rather than with a Handles clause, after the pen, font and brush
        ' it uses have been created.
        AddHandler DrawItem, AddressOf DorviZoColorPicker_DrawItem
    End Sub

    '/ Member Variables
    Protected m_SelectedColor As Color = Color.Empty

    Private colorRect As Rectangle
    Private textStart As PointF
    Private fontColorName As Font
    Private borderPen As Pen
    Private textBrush As SolidBrush
    Private itemColor As Color

    '/ Forces the ColorPicker to load all colors
    Public Sub ReloadColors()
        Me.Items.Clear()
        ' Each integer is cast to a KnownColor value, and only that colour's name is stored as the
        ' item.
        For i As Integer = 1 To 167
            Me.Items.Add(Color.FromKnownColor(i).Name)
        Next i

    End Sub

    Private Sub DorviZoColorPicker_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles MyBase.MeasureItem
        e.ItemHeight = 16
    End Sub

    Private Sub DorviZoColorPicker_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SelectedIndexChanged
        If Me.SelectedIndex >= 0 Then
            ' A SelectedIndex of -1 leaves the last chosen colour in place.
            m_SelectedColor = Color.FromName(Items(SelectedIndex))
        End If
    End Sub

    '/ Draws an item as its colour's swatch with a border, followed by the colour's name.
    Private Sub DorviZoColorPicker_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        e.DrawBackground()
        If e.Index < 0 Then Exit Sub
        itemColor = Color.FromName(Items(e.Index))
        ' The swatch is 22 px wide with a 2 px margin. For bounds at top 32 and height 16, it
        ' becomes (2, 34, 22, 12).
        colorRect = New Rectangle(e.Bounds.Left + 2, e.Bounds.Top + 2, 22, e.Bounds.Height - 4)
        Using swatch As New SolidBrush(itemColor)
            e.Graphics.FillRectangle(swatch, colorRect)
        End Using
        e.Graphics.DrawRectangle(borderPen, colorRect)
        ' Centres the text vertically by splitting the leftover height, bounds height minus font
        ' height, evenly above and below.
        textStart = New PointF(colorRect.Right + 4, e.Bounds.Top + (e.Bounds.Height - fontColorName.Height) / 2)
        ' The single shared brush is recoloured for each item, so selected rows use the highlight
        ' text colour.
        textBrush.Color = If((e.State And DrawItemState.Selected) = DrawItemState.Selected, SystemColors.HighlightText, ForeColor)
        e.Graphics.DrawString(CStr(Items(e.Index)), fontColorName, textBrush, textStart)
        e.DrawFocusRectangle()
    End Sub

End Class
