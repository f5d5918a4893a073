Imports WSCore.Brain.Memory
Imports System.Data.OleDb
Imports WSCore.Brain
Imports WSCore.Tools

Namespace Brain.Communication.From_Server
Public Class MailOrders

End Class
End Namespace
