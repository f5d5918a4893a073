Imports WSCore.Brain.Memory
Imports System.Data.OleDb
Imports WSCore.Brain
Imports WSCore.Tools

Namespace Brain.Communication.to_user
Public Class Social_Intelligence


End Class
End Namespace
