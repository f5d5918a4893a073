Namespace Tools.Emails
Public Enum TMimeType
    NotDefined
    PlainText
    Html
End Enum

''' <summary>
''' One body part of a mail. The parser appends the body lines, then InStone freezes them into Data.
''' </summary>
Public Class TMimeEntity
    Public MimeType As TMimeType = TMimeType.NotDefined
    Public ContentType As String
    Public Data As String

    Private _lines As New System.Text.StringBuilder

    Public Sub AppendMessage(ByVal line As String)
        _lines.Append(line & vbCrLf)
    End Sub

    Public Sub InStone()
        Data = _lines.ToString
    End Sub
End Class
End Namespace
