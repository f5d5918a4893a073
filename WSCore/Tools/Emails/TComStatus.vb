Namespace Tools.Emails
''' <summary>
''' Stage of the dialog with the server at which a client command is used.
''' </summary>
Public Enum TComStatus
    All
    Authorization
    Transaction
End Enum

''' <summary>
''' Handler of a client command: the connection and the command with the server reply.
''' </summary>
Public Delegate Sub TClientCommandDelegate(ByVal socket As TComBase, ByVal command As TClientCommand)
End Namespace
