Namespace Tools
Public Class WSCRYPTO

    ''' <summary>
    ''' The account names are stored as CORTEX.Registration is: Base64 written backwards.
    ''' </summary>
    Public Shared Function Decode(ByVal Stored As String) As String
        Return System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(StrReverse(Stored)))
    End Function

End Class
End Namespace
