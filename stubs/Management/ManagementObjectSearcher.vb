' Stand-in for System.Management (WMI), which Mono leaves unimplemented: the searcher, collection, object and exception the program calls; the classes come from Win32Classes.
Imports System.Text.RegularExpressions

Namespace Global.System.Management

    ' What WMI throws for a query, class or property it does not know.
    Public Class ManagementException
        Inherits Exception

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    ' One instance of a WMI class: its properties by name, in any case, as WMI reads them.
    Public Class ManagementObject
        Private ReadOnly _properties As Dictionary(Of String, Object)

        Friend Sub New(ByVal properties As Dictionary(Of String, Object))
            _properties = New Dictionary(Of String, Object)(properties, StringComparer.OrdinalIgnoreCase)
        End Sub

        ' A property of the class that has no value gives Nothing; one the class lacks throws.
        Public Function GetPropertyValue(ByVal propertyName As String) As Object
            Dim value As Object = Nothing
            If Not _properties.TryGetValue(propertyName, value) Then Throw New ManagementException("Not found")
            Return value
        End Function

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Return GetPropertyValue(propertyName)
            End Get
        End Property
    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable

        Private ReadOnly _objects As List(Of ManagementObject)

        Friend Sub New(ByVal objects As List(Of ManagementObject))
            _objects = objects
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return _objects.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _objects.GetEnumerator()
        End Function
    End Class

    ' Runs "SELECT * FROM class" in a scope (root\cimv2 when none is given).
    Public Class ManagementObjectSearcher
        Private ReadOnly _scope As String
        Private ReadOnly _query As String

        Public Sub New(ByVal queryString As String)
            Me.New("root\cimv2", queryString)
        End Sub

        Public Sub New(ByVal scope As String, ByVal queryString As String)
            _scope = scope
            _query = queryString
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            Dim m As Match = Regex.Match(_query, "^\s*select\s+\*\s+from\s+(\w+)\s*$", RegexOptions.IgnoreCase)
            If Not m.Success Then Throw New ManagementException("Invalid query")
            Return New ManagementObjectCollection(Win32Classes.Instances(_scope, m.Groups(1).Value))
        End Function
    End Class

End Namespace
