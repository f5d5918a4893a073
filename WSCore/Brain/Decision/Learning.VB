Namespace Brain.Decision
''' <summary>
''' The learning module 
''' sub-serves memory processes that solidify new, essential knowledge and skills into permanent memories.
''' </summary>
Public Class Learning

End Class
End Namespace
