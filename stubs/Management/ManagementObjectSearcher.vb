' Stand-in for WMI (System.Management) off Windows: the searcher, its result collection and objects.
' The WQL is answered by WmiQuery from this Linux machine (see WmiClasses.vb).
Namespace System.Management

    Public Class ManagementObjectSearcher
        Implements IDisposable

        Private ReadOnly Scope As String
        Private ReadOnly Query As String

        Public Sub New(queryString As String)
            Me.New("root\cimv2", queryString)
        End Sub

        Public Sub New(scope As String, queryString As String)
            Me.Scope = scope
            Query = queryString
        End Sub

        ' As on Windows, a bad query or class throws here, not in the constructor.
        Public Function [Get]() As ManagementObjectCollection
            Return New ManagementObjectCollection(WmiQuery.Run(Scope, Query))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable, IDisposable

        Private ReadOnly Items As List(Of ManagementObject)

        Friend Sub New(items As List(Of ManagementObject))
            Me.Items = items
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementBaseObject
        Private ReadOnly Values As Dictionary(Of String, Object)

        Friend Sub New(values As Dictionary(Of String, Object))
            Me.Values = values
        End Sub

        ' A property the class or the SELECT list lacks throws "Not found", as WMI does; a missing value is Nothing.
        Default Public ReadOnly Property Item(propertyName As String) As Object
            Get
                If Not Values.ContainsKey(propertyName) Then Throw New ManagementException("Not found")
                Return Values(propertyName)
            End Get
        End Property
    End Class

    Public Class ManagementObject
        Inherits ManagementBaseObject

        Friend Sub New(values As Dictionary(Of String, Object))
            MyBase.New(values)
        End Sub
    End Class

    Public Class ManagementException
        Inherits Runtime.InteropServices.ExternalException

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

End Namespace
