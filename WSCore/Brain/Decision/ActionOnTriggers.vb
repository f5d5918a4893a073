Imports WSCore.Brain
Namespace Brain.Decision
''' <summary>
''' Holds the TriggerParam given at construction.
''' </summary>
Public Class ActionOnTriggers

    Private _TriggerParam As Triggers.TriggerParam
    Public Sub New(ByVal TriggerParam As Triggers.TriggerParam)
        Me._TriggerParam = TriggerParam
    End Sub

    Public Sub ApproachingGoal()
        'Demander une mesure

    End Sub

End Class
End Namespace
