Namespace Tools
''' <summary>
''' Dates are kept in the database as numbers yyyymmdd, e.g. 20090101.
''' </summary>
Public Class DateConv

    Public Shared Function DATENum(ByVal TheDate As Date) As Long
        Return CLng(TheDate.Year) * 10000 + TheDate.Month * 100 + TheDate.Day
    End Function

    Public Shared Function NumDATE(ByVal TheNum As Long) As Date
        Return DateSerial(CInt(TheNum \ 10000), CInt((TheNum \ 100) Mod 100), CInt(TheNum Mod 100))
    End Function

    ''' <summary>
    ''' Week of the year of today.
    ''' </summary>
    Public Shared Function Week() As Integer
        Return DatePart(DateInterval.WeekOfYear, Now)
    End Function

End Class
End Namespace
