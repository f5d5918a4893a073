Namespace WSGraph

    ''' <summary>
    ''' Draws charts into images.
    ''' </summary>
    Public Class Render

        ''' <summary>
        ''' Draws the chart on an image of the chart's ImageSize: the title on top, the bars to scale
        ''' against the largest value (0 at the axis), each bar's label under it and, where it fits,
        ''' its value above it. The value axis shows 0 and the largest value.
        ''' </summary>
        Public Function DrawChart(ByVal chart As Bar.BarChart) As Image
            Dim slices As List(Of Bar.BarSlice) = chart.BarSliceCollection
            Dim size As Size = chart.ImageSize
            Const LeftMargin As Integer = 60, RightMargin As Integer = 10, TopMargin As Integer = 40, BottomMargin As Integer = 25
            ' Size is a copy, so widening it leaves chart.ImageSize unchanged. With AutoSize, 50
            ' slices need 60 + 10 + 50 × 12 = 670 pixels, so a 400-wide image grows to 670, while
            ' an image that is already wider keeps its width.
            If chart.AutoSize Then size.Width = Math.Max(size.Width, LeftMargin + RightMargin + slices.Count * 12)

            Dim img As New Bitmap(size.Width, size.Height)
            ' Starting at 0 means that with no slices, or only negative values, the top axis label
            ' reads 0 and negative values never set the scale.
            Dim maxValue As Double = 0
            For Each s As Bar.BarSlice In slices
                maxValue = Math.Max(maxValue, s.Value)
            Next

            Using g As Graphics = Graphics.FromImage(img), titleFont As New Font(FontFamily.GenericSansSerif, 10, FontStyle.Bold), _
                  labelFont As New Font(FontFamily.GenericSansSerif, 7), textBrush As New SolidBrush(Color.Black), axisPen As New Pen(Color.Gray)
                g.Clear(chart.Color)
                Dim centred As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                ' The title band is TopMargin − 16 = 24 pixels high.
                g.DrawString(chart.KeyTitle, titleFont, textBrush, New RectangleF(0, 0, size.Width, TopMargin - 16), centred)

                Dim plot As New Rectangle(LeftMargin, TopMargin, size.Width - LeftMargin - RightMargin, size.Height - TopMargin - BottomMargin)
                g.DrawLine(axisPen, plot.Left, plot.Top, plot.Left, plot.Bottom)
                g.DrawLine(axisPen, plot.Left, plot.Bottom, plot.Right, plot.Bottom)
                Dim axisFormat As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center}
                g.DrawString(maxValue.ToString("0.##"), labelFont, textBrush, New RectangleF(0, plot.Top - 10, LeftMargin - 4, 20), axisFormat)
                g.DrawString("0", labelFont, textBrush, New RectangleF(0, plot.Bottom - 10, LeftMargin - 4, 20), axisFormat)

                If slices.Count > 0 Then
                    ' With no slices, the slot division is skipped, but the title, the axes with
                    ' their labels and the border are still drawn.
                    Dim slot As Single = CSng(plot.Width / slices.Count)
                    ' For a 400 × 300 image with 5 slices, the plot is 330 wide, so each slot is
                    ' 66; a Spaced bar is 46.2 wide, centred, leaving 9.9 on each side.
                    Dim barWidth As Single = If(chart.Alignment = Base.b_BarTypes.DeadLinked, slot, slot * 0.7F)
                    For i As Integer = 0 To slices.Count - 1
                        Dim s As Bar.BarSlice = slices(i)
                        Dim x As Single = plot.Left + i * slot
                        ' A negative value is clamped to a zero-height bar, and a zero maxValue
                        ' gives every bar zero height instead of dividing by zero. A value of 5
                        ' against a max of 10 in a 235-high plot gives 117.5.
                        Dim h As Single = If(maxValue > 0, CSng(Math.Max(s.Value, 0) / maxValue * plot.Height), 0)
                        Using barBrush As New SolidBrush(s.Color)
                            g.FillRectangle(barBrush, x + (slot - barWidth) / 2, plot.Bottom - h, barWidth, h)
                        End Using
                        g.DrawString(s.Text, labelFont, textBrush, New RectangleF(x, plot.Bottom, slot, BottomMargin), centred)
                        Dim valueText As String = s.Value.ToString("0.##")
                        ' The value is written only when its text fits the slot width, in a
                        ' 14-pixel band just above the bar top.
                        If g.MeasureString(valueText, labelFont).Width <= slot Then
                            g.DrawString(valueText, labelFont, textBrush, New RectangleF(x, plot.Bottom - h - 14, slot, 14), centred)
                        End If
                    Next
                End If

                ' The border is drawn last so nothing covers it; the −1 keeps the right and bottom
                ' edges inside the image.
                If chart.GraphBorder Then g.DrawRectangle(axisPen, 0, 0, size.Width - 1, size.Height - 1)
            End Using
            ' The bitmap is not disposed here; that falls to the caller.
            Return img
        End Function

    End Class

End Namespace
