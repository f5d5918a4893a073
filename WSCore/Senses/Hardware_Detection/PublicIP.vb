Imports System.Net
Imports System.Text
Imports System.Net.Sockets
Imports System.Text.RegularExpressions

Namespace Senses.Hardware_Detection
Public Class PublicIP
    Inherits Sense

    Public Shared Function GetPublicIpAddress() As String
        Dim fullUrl As String = "http://whatismyip.com/tools/ip-whois-lookup.asp"
        ' Matches four dot-separated groups of one to three digits. Only the first match in the
        ' page is used.
        Dim myPattern As String = "\d\d?\d?\.\d\d?\d?\.\d\d?\d?\.\d\d?\d?"
        'to be able to read the text from the URL, you need a webclient

        Dim wc As New System.Net.WebClient
        Dim MyGetHtml As String = ""
        Dim enc As New System.Text.UTF8Encoding
        Try

            MyGetHtml = enc.GetString(wc.DownloadData(fullUrl))

        Catch err As WebException
            ' A network failure gives an empty string.
            Return String.Empty
        Finally
            wc.Dispose()
        End Try
        Dim r As Regex = New Regex(myPattern)
        Dim m As Match = r.Match(MyGetHtml)

        Dim a As New IPAddress(0)
        ' A match that is no address, such as 300.1.2.3, gives 0.0.0.0 as no match does.
        If m.Success Then
            If Not System.Net.IPAddress.TryParse(m.Value, a) Then a = New IPAddress(0)
        End If
        Return a.ToString

    End Function
    Public Overrides Function Tick_InstantValue() As Object

        Return GetPublicIpAddress()

    End Function

End Class
End Namespace
