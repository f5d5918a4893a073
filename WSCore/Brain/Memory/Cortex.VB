Imports WSCore.Tools
Imports System.Windows.Forms
Namespace Brain.Memory
' Class to manage Cortex actions
Public Class Cortex

    ''' <summary>
    ''' The minimal time to create the first analysis. 
    ''' Used to wait at least some days of data matrix creation
    ''' </summary>
    Private _Minimal_period As Long
    Private _Usable_period As Long
    Private _LastDateDT As Long
    Private _LastComMatrix As Long
    Private _LastComAPPLOG As Long
    Private _LastUpdate As Long
    Private _PeriodeMatrix As Byte

    Private _IsBaseReady As Boolean

    Public Property IsBaseReady() As Boolean
        Get
            Return _IsBaseReady
        End Get
        Set(ByVal Value As Boolean)
            _IsBaseReady = Value
        End Set
    End Property


    Public Property Minimal_period() As Long
        Get
            Return _Minimal_period
        End Get
        Set(ByVal Value As Long)
            _Minimal_period = Value
        End Set
    End Property

    Public Property Usable_period() As Long
        Get
            Return _Usable_period
        End Get
        Set(ByVal Value As Long)
            _Usable_period = Value
        End Set
    End Property

    Public Property LastDateDT() As Long
        Get
            Return _LastDateDT
        End Get
        Set(ByVal Value As Long)
            _LastDateDT = Value
        End Set
    End Property

    Public Property LastComMatrix() As Long
        Get
            Return _LastComMatrix
        End Get
        Set(ByVal Value As Long)
            _LastComMatrix = Value
        End Set
    End Property

    Public Property LastComAPPLOG() As Long
        Get
            Return _LastComAPPLOG
        End Get
        Set(ByVal Value As Long)
            _LastComAPPLOG = Value
        End Set
    End Property

    Public Property LastUpdate() As Long
        Get
            Return _LastUpdate
        End Get
        Set(ByVal Value As Long)
            _LastUpdate = Value
        End Set
    End Property

    Public Property PeriodeMatrix() As Byte
        Get
            Return _PeriodeMatrix
        End Get
        Set(ByVal Value As Byte)
            _PeriodeMatrix = Value
        End Set
    End Property

    Sub New()

        Dim CommandText As String
        Dim olecmd As OleDb.OleDbCommand
        Dim oleDbConnect As New OleDb.OleDbConnection
        Dim oleDbDatareader As OleDb.OleDbDataReader


        CommandText = "SELECT * FROM CORTEX"

        oleDbConnect.ConnectionString = WSCore.Brain.Memory.Access.ConnectionString()

        Try

            _IsBaseReady = BaseReady()

            oleDbConnect.Open()

            olecmd = oleDbConnect.CreateCommand
            olecmd.CommandText = CommandText
            oleDbDatareader = olecmd.ExecuteReader

            If oleDbDatareader.HasRows Then
                While oleDbDatareader.Read

                    _Minimal_period = Val(oleDbDatareader("Minimal_period"))
                    _Usable_period = Val(oleDbDatareader("Usable_period"))

                    If IsDBNull(oleDbDatareader("LastDateDT")) = False Then
                        _LastDateDT = oleDbDatareader("LastDateDT")
                    Else
                        _LastDateDT = 20090101
                    End If

                    If IsDBNull(oleDbDatareader("LastComMatrix")) = False Then
                        _LastComMatrix = oleDbDatareader("LastComMatrix")
                    Else
                        _LastComMatrix = 20090101
                    End If

                    If IsDBNull(oleDbDatareader("LastComAPPLOG")) = False Then
                        _LastComAPPLOG = oleDbDatareader("LastComAPPLOG")
                    Else
                        _LastComAPPLOG = 20090101
                    End If

                    If IsDBNull(oleDbDatareader("LastUpdate")) = False Then
                        _LastUpdate = oleDbDatareader("LastUpdate")
                    Else
                        _LastUpdate = 20090101
                    End If

                    _PeriodeMatrix = oleDbDatareader("PeriodeMatrix")

                End While
            End If

            oleDbDatareader.Close()
            olecmd.Dispose()
            Debug.Write("Cette erreur est generee par le cortex" & vbCrLf)
            oleDbConnect.Close()

        Catch oException As Exception
            If WSCore.Protocol.FromApplication.Debugmode Then
                Debug.Write("Connection failed to open successfully. " & oException.ToString & vbCrLf)
            End If

        End Try

    End Sub

    ''' <summary>
    ''' BaseReady To know if ZennoTra has seen anough data to make any decision
    ''' </summary>
    ''' <returns>True if we have seen enought data</returns>
    Private Function BaseReady() As Boolean

        Dim CommandText As String
        Dim olecmd As OleDb.OleDbCommand
        Dim oleDbConnect As New OleDb.OleDbConnection
        Dim oleDbDatareader As OleDb.OleDbDataReader
        Dim NDATEMin, NDATEMax As Long

        Dim Result As Boolean = True
        CommandText = "SELECT Min(MATRIX.NDATE) AS FirstOfNDATE, Max(MATRIX.NDATE) AS LastOfNDATE FROM MATRIX;"
        oleDbConnect.ConnectionString = WSCore.Brain.Memory.Access.ConnectionString
        oleDbConnect.Open()

        olecmd = oleDbConnect.CreateCommand
        olecmd.CommandText = CommandText
        oleDbDatareader = olecmd.ExecuteReader


        While oleDbDatareader.Read

            If IsDBNull(oleDbDatareader("FirstOfNDATE")) = False Then
                NDATEMin = oleDbDatareader("FirstOfNDATE")

            Else
                NDATEMin = 0
            End If

            If IsDBNull(oleDbDatareader("LastOfNDATE")) = False Then
                NDATEMax = oleDbDatareader("LastOfNDATE")

            Else
                NDATEMax = 0

            End If

        End While


        oleDbDatareader.Close()
        olecmd.Dispose()
        oleDbConnect.Close()

        'First check
        If NDATEMin <> 0 And NDATEMax <> 0 Then
            'Second check
            If DateDiff(DateInterval.Day, DateConv.NumDATE(NDATEMin), DateConv.NumDATE(NDATEMax)) < 7 Then
                Result = False
            End If


        Else
            Result = False
        End If
        
        Return Result

    End Function

End Class
End Namespace
