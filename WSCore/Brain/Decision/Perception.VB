Namespace Brain.Decision
''' <summary>
''' Perception lets The brain make sense of the things seen and heard
''' </summary>
Public Class Perception


    ''' <summary>
    ''' Return True if the result of the sensor is ok for shutdown
    ''' </summary>
    ''' <returns>True if the result of the sensor is ok for shutdown</returns>
    Public Function IsSensOkForShutdown() As Boolean


        With Me
            If .IsThereNetwork_Activity Then
                Return False
            End If


            If .IsThereSoftware_Policy Then
                Return False
            End If


            If .IsThereProcessor_Activity Then
                Return False
            End If


        End With

        Return True

    End Function


    ''' <summary>
    ''' Check the network activity to rise alert of usage
    ''' </summary>
    Private Function IsThereNetwork_Activity() As Boolean



    End Function

    Private Function IsThereSoftware_Policy() As Boolean

    End Function

    Private Function IsThereProcessor_Activity() As Boolean

    End Function


End Class
End Namespace
