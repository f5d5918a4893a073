Imports WSCore.Brain.Memory
Imports System.Data.OleDb
Imports WSCore.Brain
Imports WSCore.Tools

Namespace Brain.Communication.to_user
Public Class Question_Answers
    Public Sub showtest()

    End Sub

End Class
End Namespace
