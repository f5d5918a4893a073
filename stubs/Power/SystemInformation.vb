' Stand-in for SystemInformation.PowerStatus, which Mono's X11 driver does not implement: the power line state from /sys/class/power_supply.
Namespace Global.System.Windows.Forms
    Friend NotInheritable Class SystemInformation
        Public Shared ReadOnly Property PowerStatus() As PowerStatus
            Get
                Return New PowerStatus
            End Get
        End Property
    End Class

    Friend NotInheritable Class PowerStatus
        ' Online or Offline from the first mains supply; Unknown when the machine lists none.
        Public ReadOnly Property PowerLineStatus() As PowerLineStatus
            Get
                Dim supplies As String = "/sys/class/power_supply"
                If IO.Directory.Exists(supplies) Then
                    For Each supply As String In IO.Directory.GetDirectories(supplies)
                        If IO.File.Exists(supply & "/type") AndAlso IO.File.ReadAllText(supply & "/type").Trim = "Mains" Then
                            If IO.File.ReadAllText(supply & "/online").Trim = "1" Then Return Global.System.Windows.Forms.PowerLineStatus.Online
                            Return Global.System.Windows.Forms.PowerLineStatus.Offline
                        End If
                    Next
                End If
                Return Global.System.Windows.Forms.PowerLineStatus.Unknown
            End Get
        End Property
    End Class
End Namespace
