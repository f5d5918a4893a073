Namespace WSGraph

    ''' <summary>
    ''' Settings shared by the charts: the title, the background colour, the border and the size of
    ''' the image that Render draws.
    ''' </summary>
    Public MustInherit Class Base

        ''' <summary>
        ''' How the bars of a bar chart stand: DeadLinked bars touch their neighbours, Spaced bars
        ''' keep a gap between them.
        ''' </summary>
        Public Enum b_BarTypes
            DeadLinked
            Spaced
        End Enum

        Public Property KeyTitle As String = ""
        Public Property Color As Color = Color.White
        ' A frame around the image.
        Public Property GraphBorder As Boolean
        ' When set, Render widens the image so that no bar is narrower than 12 pixels.
        Public Property AutoSize As Boolean
        Public Property ImageSize As New Size(400, 300)

    End Class

End Namespace
