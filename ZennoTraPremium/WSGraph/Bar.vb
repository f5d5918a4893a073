Namespace WSGraph.Bar

    ''' <summary>
    ''' A bar chart: one bar per slice, in the order the slices were added.
    ''' </summary>
    Public Class BarChart
        Inherits Base

        Public Property Alignment As b_BarTypes = b_BarTypes.Spaced
        Public ReadOnly Property BarSliceCollection As New List(Of BarSlice)

    End Class

    ''' <summary>
    ''' One bar: its value, its colour and the label written under it.
    ''' </summary>
    Public Class BarSlice

        Public Property Value As Double
        Public Property Color As Color
        Public Property Text As String

        Public Sub New(ByVal value As Double, ByVal color As Color, ByVal text As String)
            Me.Value = value
            Me.Color = color
            Me.Text = text
        End Sub

    End Class

End Namespace
