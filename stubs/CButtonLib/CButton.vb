' Stand-in for the third-party CButtonLib.CButton control: a shaped button drawn plainly, raising ClickButtonArea.
Imports System.Drawing.Drawing2D

Public Class CButton
    Inherits Button

    Public Enum eShape
        Ellipse
        Rectangle
        Rounded
    End Enum

    Public Enum eFillType
        Solid
        Linear
        Gradient
        GradientLinear
    End Enum

    ''' <summary>
    ''' Raised when the button is clicked inside its shape, or pressed from the keyboard.
    ''' </summary>
    Public Event ClickButtonArea(ByVal Sender As Object, ByVal e As EventArgs)

    Public Property Shape As eShape = eShape.Rectangle
    Public Property FillType As eFillType = eFillType.Solid
    ' Direction of the blended fills.
    Public Property FillTypeLinear As LinearGradientMode = LinearGradientMode.Vertical
    ' Fill of a Solid button, and of any button while it is disabled.
    Public Property ColorFillSolid As Color = SystemColors.Control
    ' Colours and positions (0 to 1) of the blended fills (every FillType but Solid).
    Public Property ColorFillBlend As New cBlendItems
    Public Property BorderColor As Color = Color.Black
    Public Property BorderShow As Boolean = True
    ' Corner radii of the Rounded shape.
    Public ReadOnly Property Corners As New CornersProperty
    ' The focal points of a radial fill and their two designer handles: kept as set, since this
    ' plain stand-in draws every blended fill linearly.
    Public ReadOnly Property FocalPoints As New cFocalPoints
    Public Property CenterPtTracker As DesignerRectTracker
    Public Property FocusPtTracker As DesignerRectTracker
    ' Size at which Image is drawn.
    Public Property ImageSize As New Size(16, 16)
    ' A second picture, drawn at SideImageAlign with SideImageSize.
    Public Property SideImage As Image
    Public Property SideImageAlign As ContentAlignment = ContentAlignment.MiddleLeft
    Public Property SideImageSize As New Size(48, 48)
    ' Space kept between the edges and the text.
    Public Property TextMargin As New Padding(0)
    ' Colour of a one-pixel shadow under the text, drawn when it differs from the text colour.
    Public Property TextShadow As Color = Color.Black

    Private UpPoint As Point? = Nothing

    Public Sub New()
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
    End Sub

    ''' <summary>
    ''' The outline of the button in client coordinates.
    ''' </summary>
    Private Function ShapePath() As GraphicsPath
        Dim r As New Rectangle(0, 0, Math.Max(Width - 1, 1), Math.Max(Height - 1, 1))
        Dim p As New GraphicsPath
        Select Case Shape
            Case eShape.Ellipse
                p.AddEllipse(r)
            Case eShape.Rounded
                ' Each radius is kept within half the smaller side.
                Dim m As Integer = Math.Min(r.Width, r.Height) \ 2
                Dim ul As Integer = Math.Min(CInt(Corners.UpperLeft), m)
                Dim ur As Integer = Math.Min(CInt(Corners.UpperRight), m)
                Dim lr As Integer = Math.Min(CInt(Corners.LowerRight), m)
                Dim ll As Integer = Math.Min(CInt(Corners.LowerLeft), m)
                If ul > 0 Then p.AddArc(r.X, r.Y, ul * 2, ul * 2, 180, 90) Else p.AddLine(r.X, r.Y, r.X, r.Y)
                If ur > 0 Then p.AddArc(r.Right - ur * 2, r.Y, ur * 2, ur * 2, 270, 90) Else p.AddLine(r.Right, r.Y, r.Right, r.Y)
                If lr > 0 Then p.AddArc(r.Right - lr * 2, r.Bottom - lr * 2, lr * 2, lr * 2, 0, 90) Else p.AddLine(r.Right, r.Bottom, r.Right, r.Bottom)
                If ll > 0 Then p.AddArc(r.X, r.Bottom - ll * 2, ll * 2, ll * 2, 90, 90) Else p.AddLine(r.X, r.Bottom, r.X, r.Bottom)
                p.CloseFigure()
            Case Else
                p.AddRectangle(r)
        End Select
        Return p
    End Function

    Private Function FillBrush(ByVal path As GraphicsPath) As Brush
        If Not Enabled OrElse FillType = eFillType.Solid Then Return New SolidBrush(ColorFillSolid)

        ' Every blended fill is drawn as a plain linear blend across the shape.
        Dim lg As New LinearGradientBrush(path.GetBounds(), Color.White, Color.White, FillTypeLinear)
        lg.InterpolationColors = New ColorBlend() With {.Colors = ColorFillBlend.iColor, .Positions = ColorFillBlend.iPoint}
        Return lg
    End Function

    Protected Overrides Sub OnPaintBackground(ByVal pevent As PaintEventArgs)
        ' The corners outside the shape show the parent's colour.
        Dim back As Color = BackColor
        If Parent IsNot Nothing AndAlso (back.A < 255 OrElse Shape <> eShape.Rectangle) Then back = Parent.BackColor
        pevent.Graphics.Clear(back)
    End Sub

    Protected Overrides Sub OnPaint(ByVal pevent As PaintEventArgs)
        Dim g As Graphics = pevent.Graphics
        g.SmoothingMode = SmoothingMode.AntiAlias
        Using path As GraphicsPath = ShapePath()
            Using b As Brush = FillBrush(path)
                g.FillPath(b, path)
            End Using
            If BorderShow OrElse Focused Then
                Using pen As New Pen(If(Enabled, BorderColor, SystemColors.GrayText))
                    g.DrawPath(pen, path)
                End Using
            End If
        End Using

        If SideImage IsNot Nothing Then
            g.DrawImage(SideImage, Place(SideImageSize, SideImageAlign, ClientRectangle))
        End If
        If Image IsNot Nothing Then
            Dim pic As Rectangle = Place(ImageSize, ImageAlign, ClientRectangle)
            If Enabled Then
                g.DrawImage(Image, pic)
            Else
                Using sized As New Bitmap(Image, ImageSize)
                    ControlPaint.DrawImageDisabled(g, sized, pic.X, pic.Y, BackColor)
                End Using
            End If
        End If

        Dim textRect As New Rectangle(TextMargin.Left, TextMargin.Top, Width - TextMargin.Horizontal, Height - TextMargin.Vertical)
        Dim flags As TextFormatFlags = TextFlags(TextAlign) Or TextFormatFlags.WordBreak Or TextFormatFlags.NoPrefix
        If Enabled Then
            If TextShadow.A > 0 AndAlso TextShadow.ToArgb() <> ForeColor.ToArgb() Then
                Dim shadowRect As Rectangle = textRect
                shadowRect.Offset(1, 1)
                TextRenderer.DrawText(g, Text, Font, shadowRect, TextShadow, flags)
            End If
            TextRenderer.DrawText(g, Text, Font, textRect, ForeColor, flags)
        Else
            TextRenderer.DrawText(g, Text, Font, textRect, SystemColors.GrayText, flags)
        End If
    End Sub

    ' A rectangle of the given size aligned in the bounds.
    Private Shared Function Place(ByVal size As Size, ByVal align As ContentAlignment, ByVal bounds As Rectangle) As Rectangle
        Dim x As Integer = bounds.X
        Dim y As Integer = bounds.Y
        If (align And (ContentAlignment.TopCenter Or ContentAlignment.MiddleCenter Or ContentAlignment.BottomCenter)) <> 0 Then x += (bounds.Width - size.Width) \ 2
        If (align And (ContentAlignment.TopRight Or ContentAlignment.MiddleRight Or ContentAlignment.BottomRight)) <> 0 Then x += bounds.Width - size.Width
        If (align And (ContentAlignment.MiddleLeft Or ContentAlignment.MiddleCenter Or ContentAlignment.MiddleRight)) <> 0 Then y += (bounds.Height - size.Height) \ 2
        If (align And (ContentAlignment.BottomLeft Or ContentAlignment.BottomCenter Or ContentAlignment.BottomRight)) <> 0 Then y += bounds.Height - size.Height
        Return New Rectangle(New Point(x, y), size)
    End Function

    Private Shared Function TextFlags(ByVal align As ContentAlignment) As TextFormatFlags
        Dim f As TextFormatFlags = TextFormatFlags.Left
        If (align And (ContentAlignment.TopCenter Or ContentAlignment.MiddleCenter Or ContentAlignment.BottomCenter)) <> 0 Then f = TextFormatFlags.HorizontalCenter
        If (align And (ContentAlignment.TopRight Or ContentAlignment.MiddleRight Or ContentAlignment.BottomRight)) <> 0 Then f = TextFormatFlags.Right
        If (align And (ContentAlignment.MiddleLeft Or ContentAlignment.MiddleCenter Or ContentAlignment.MiddleRight)) <> 0 Then f = f Or TextFormatFlags.VerticalCenter
        If (align And (ContentAlignment.BottomLeft Or ContentAlignment.BottomCenter Or ContentAlignment.BottomRight)) <> 0 Then f = f Or TextFormatFlags.Bottom
        Return f
    End Function

    Protected Overrides Sub OnMouseUp(ByVal mevent As MouseEventArgs)
        ' The release point decides in OnClick whether the click fell inside the shape.
        UpPoint = mevent.Location
        Try
            MyBase.OnMouseUp(mevent)
        Finally
            UpPoint = Nothing
        End Try
    End Sub

    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        MyBase.OnClick(e)
        If UpPoint.HasValue Then
            Using path As GraphicsPath = ShapePath()
                If Not path.IsVisible(UpPoint.Value) Then Exit Sub
            End Using
        End If
        RaiseEvent ClickButtonArea(Me, e)
    End Sub
End Class

' Radii of the four corners of a Rounded CButton; setting All sets the four.
<System.ComponentModel.TypeConverter(GetType(System.ComponentModel.ExpandableObjectConverter))>
Public Class CornersProperty
    Public Property UpperLeft As Short
    Public Property UpperRight As Short
    Public Property LowerLeft As Short
    Public Property LowerRight As Short

    Public Property All() As Short
        Get
            Return UpperLeft
        End Get
        Set(ByVal value As Short)
            UpperLeft = value
            UpperRight = value
            LowerLeft = value
            LowerRight = value
        End Set
    End Property
End Class

' Centre and focus points of a CButton's radial fill, as fractions (0 to 1) of the button.
<System.ComponentModel.TypeConverter(GetType(System.ComponentModel.ExpandableObjectConverter))>
Public Class cFocalPoints
    Public Property CenterPtX As Single = 0.5
    Public Property CenterPtY As Single = 0.5
    Public Property FocusPtX As Single
    Public Property FocusPtY As Single
End Class
