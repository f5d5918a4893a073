Namespace Brain.Triggers
''' <summary>
''' The parameter handed to ActionOnTriggers.
''' </summary>
Public Class TriggerParam

End Class
End Namespace
