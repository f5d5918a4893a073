Namespace Senses
''' <summary>
''' The results of a long sampling run, one SenseResult for each sense that sampled.
''' </summary>
Public Class SamplingResult
    Public Results As New List(Of SenseResult)
End Class

Public Class SenseResult
    Public SenseName As String
    Public SenseValueType As String
    Public SenseValue As Object
End Class
End Namespace
