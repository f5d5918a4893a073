Imports WSCore.Brain
Imports System.Data.OleDb
Namespace Brain.Decision
Public Class Rules

    'Verification des facteurs qui pourraient empecher le shutdown:
    'Renvoie True si OK, False si pas OK

    Public Shared Function IsShutDownOK() As Boolean
        'Cas 0: le shutdown etait annule alors qu il etait planifie
        If Protocol.FromApplication.UserExit Then Return False

        ' Only a user exit blocks shutdown; every other case returns True.
        Return True

    End Function


End Class
End Namespace
