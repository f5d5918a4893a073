' Stand-in for the third-party XComponent.SliderBar.MACTrackBar control: a track bar drawn plainly, moved by mouse and keys.
Namespace SliderBar

    Public Class MACTrackBar
        Inherits Control

        ''' <summary>
        ''' Raised whenever Value changes, by the user or by code.
        ''' </summary>
        Public Event ValueChanged(ByVal sender As Object, ByVal value As Decimal)

        Private _Minimum As Integer = 0
        Private _Maximum As Integer = 10
        Private _Value As Integer = 0
        Private Dragging As Boolean

        Public Property Orientation As Orientation = Orientation.Horizontal
        ' Distance from the top (left when vertical) to the track line.
        Public Property IndentHeight As Integer = 6
        Public Property TrackLineColor As Color = Color.Gray
        Public Property TrackLineHeight As Integer = 3
        Public Property TrackerSize As New Size(16, 16)
        Public Property BorderColor As Color = SystemColors.ActiveBorder
        Public Property TickStyle As TickStyle = TickStyle.BottomRight
        Public Property TickColor As Color = Color.Gray
        Public Property TickHeight As Integer = 4
        ' Side of the track where the step numbers are written.
        Public Property TextTickStyle As TickStyle = TickStyle.BottomRight

        Private _TrackerColor As Color = Color.Blue
        Public Property TrackerColor() As Color
            Get
                Return _TrackerColor
            End Get
            Set(ByVal value As Color)
                _TrackerColor = value
                Invalidate()
            End Set
        End Property

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw _
                     Or ControlStyles.UserPaint Or ControlStyles.Selectable Or ControlStyles.SupportsTransparentBackColor, True)
            TabStop = True
        End Sub

        Public Property Minimum() As Integer
            Get
                Return _Minimum
            End Get
            Set(ByVal value As Integer)
                _Minimum = value
                If _Maximum < value Then _Maximum = value
                Me.Value = _Value
                Invalidate()
            End Set
        End Property

        Public Property Maximum() As Integer
            Get
                Return _Maximum
            End Get
            Set(ByVal value As Integer)
                _Maximum = value
                If _Minimum > value Then _Minimum = value
                Me.Value = _Value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' The current step, kept between Minimum and Maximum.
        ''' </summary>
        Public Property Value() As Integer
            Get
                Return _Value
            End Get
            Set(ByVal value As Integer)
                value = Math.Max(_Minimum, Math.Min(_Maximum, value))
                If value = _Value Then Exit Property
                _Value = value
                Invalidate()
                RaiseEvent ValueChanged(Me, value)
            End Set
        End Property

        ' Length of the track and the across-track position of its line.
        Private ReadOnly Property Along() As Integer
            Get
                Return If(Orientation = Orientation.Horizontal, Width, Height)
            End Get
        End Property

        Private ReadOnly Property TrackStart() As Integer
            Get
                Return TrackerSize.Width \ 2 + 1
            End Get
        End Property

        Private ReadOnly Property TrackLength() As Integer
            Get
                Return Math.Max(Along - 2 * TrackStart, 1)
            End Get
        End Property

        ' Position along the track of a step.
        Private Function PosOf(ByVal stepValue As Integer) As Integer
            If _Maximum = _Minimum Then Return TrackStart
            Return TrackStart + CInt(TrackLength * (stepValue - _Minimum) / (_Maximum - _Minimum))
        End Function

        ' Nearest step to a position along the track.
        Private Function StepAt(ByVal pos As Integer) As Integer
            If _Maximum = _Minimum Then Return _Minimum
            Return _Minimum + CInt(Math.Round((pos - TrackStart) * (_Maximum - _Minimum) / TrackLength))
        End Function

        ' Turns (along, across) into client coordinates: across runs down a horizontal bar and
        ' right on a vertical one, whose minimum is at the bottom.
        Private Function At(ByVal alongPos As Integer, ByVal across As Integer) As Point
            If Orientation = Orientation.Horizontal Then Return New Point(alongPos, across)
            Return New Point(across, Height - alongPos)
        End Function

        Private Function Box(ByVal alongPos As Integer, ByVal across As Integer, ByVal alongSize As Integer, ByVal acrossSize As Integer) As Rectangle
            If Orientation = Orientation.Horizontal Then Return New Rectangle(alongPos, across, alongSize, acrossSize)
            Return New Rectangle(across, Height - alongPos - alongSize, acrossSize, alongSize)
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            Dim line As Integer = IndentHeight + TrackerSize.Height \ 2
            Dim lineTop As Integer = line - TrackLineHeight \ 2

            Using b As New SolidBrush(If(Enabled, TrackLineColor, SystemColors.GrayText))
                g.FillRectangle(b, Box(TrackStart, lineTop, TrackLength, Math.Max(TrackLineHeight, 1)))
            End Using

            Dim tickAfter As Integer = IndentHeight + TrackerSize.Height + 2
            Using pen As New Pen(TickColor), textBrush As New SolidBrush(If(Enabled, ForeColor, SystemColors.GrayText))
                For s As Integer = _Minimum To _Maximum
                    Dim p As Integer = PosOf(s)
                    If TickStyle = TickStyle.BottomRight OrElse TickStyle = TickStyle.Both Then g.DrawLine(pen, At(p, tickAfter), At(p, tickAfter + TickHeight))
                    If TickStyle = TickStyle.TopLeft OrElse TickStyle = TickStyle.Both Then g.DrawLine(pen, At(p, IndentHeight - 2), At(p, IndentHeight - 2 - TickHeight))
                    If TextTickStyle <> TickStyle.None Then
                        Dim label As String = CStr(s)
                        Dim sz As SizeF = g.MeasureString(label, Font)
                        Dim across As Integer
                        If TextTickStyle = TickStyle.TopLeft Then
                            across = IndentHeight - 2 - TickHeight - CInt(If(Orientation = Orientation.Horizontal, sz.Height, sz.Width))
                        Else
                            across = tickAfter + TickHeight + 1
                        End If
                        Dim pt As Point = At(p, across)
                        If Orientation = Orientation.Horizontal Then pt.X -= CInt(sz.Width / 2) Else pt.Y -= CInt(sz.Height / 2)
                        g.DrawString(label, Font, textBrush, pt)
                    End If
                Next
            End Using

            Dim thumb As Rectangle = Box(PosOf(_Value) - TrackerSize.Width \ 2, IndentHeight, TrackerSize.Width, TrackerSize.Height)
            Using b As New SolidBrush(If(Enabled, TrackerColor, SystemColors.Control)), pen As New Pen(If(Enabled, BorderColor, SystemColors.GrayText))
                g.FillRectangle(b, thumb)
                g.DrawRectangle(pen, thumb)
            End Using
            If Focused Then ControlPaint.DrawFocusRectangle(g, ClientRectangle)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left Then Exit Sub
            Focus()
            Dragging = True
            MoveTo(e.Location)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If Dragging Then MoveTo(e.Location)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            Dragging = False
        End Sub

        Private Sub MoveTo(ByVal pt As Point)
            Value = StepAt(If(Orientation = Orientation.Horizontal, pt.X, Height - pt.Y))
        End Sub

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Select Case keyData
                Case Keys.Left, Keys.Right, Keys.Up, Keys.Down, Keys.Home, Keys.End, Keys.PageUp, Keys.PageDown
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Select Case e.KeyCode
                Case Keys.Right, Keys.Up
                    Value += 1
                Case Keys.Left, Keys.Down
                    Value -= 1
                Case Keys.PageUp
                    Value += Math.Max((_Maximum - _Minimum) \ 5, 1)
                Case Keys.PageDown
                    Value -= Math.Max((_Maximum - _Minimum) \ 5, 1)
                Case Keys.Home
                    Value = _Minimum
                Case Keys.End
                    Value = _Maximum
            End Select
        End Sub
    End Class

End Namespace
