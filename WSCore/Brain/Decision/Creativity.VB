Namespace Brain.Decision
''' <summary>
''' Creates and combines ideas. 
''' (exploration, serendipity, 
'''      combining unexplored ideas and unexpected sources)
''' </summary>
Public Class Creativity

End Class
End Namespace
