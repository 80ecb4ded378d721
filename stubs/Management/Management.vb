' Stands in for Windows' WMI (System.Management), whose ManagementObjectSearcher.Get Mono leaves
' unimplemented. Only the members DalneNex calls; Win32.vb answers the queries from this machine.
Imports System.Text.RegularExpressions

''' <summary>A WMI query such as "SELECT * FROM Win32_Share".</summary>
Public Class ObjectQuery
    Public ReadOnly Property QueryString As String

    Public Sub New(ByVal query As String)
        QueryString = query
    End Sub
End Class

''' <summary>How to sign in to a scope; an empty one uses the caller's own credentials.</summary>
Public Class ConnectionOptions
End Class

''' <summary>A namespace path such as \\host\root\cimv2. Only this machine answers.</summary>
Public Class ManagementScope
    Private ReadOnly host As String
    Public ReadOnly Property IsConnected As Boolean

    Public Sub New(ByVal path As String, ByVal options As ConnectionOptions)
        host = path.TrimStart("\"c).Split("\"c)(0)
    End Sub

    Public Sub Connect()
        If Not Win32.IsThisMachine(host) Then Throw New UnauthorizedAccessException("WMI of " & host & " cannot be reached from this machine")
        _IsConnected = True
    End Sub
End Class

''' <summary>Runs a query against a scope (this machine when none is given).</summary>
Public Class ManagementObjectSearcher
    Implements IDisposable
    Private ReadOnly scope As ManagementScope
    Private ReadOnly query As String

    Public Sub New(ByVal queryString As String)
        query = queryString
    End Sub

    Public Sub New(ByVal scope As ManagementScope, ByVal query As ObjectQuery)
        Me.scope = scope
        Me.query = query.QueryString
    End Sub

    Public Function [Get]() As ManagementObjectCollection
        If scope IsNot Nothing AndAlso Not scope.IsConnected Then scope.Connect()
        Return New ManagementObjectCollection(Win32.Objects(Regex.Match(query, "\bFROM\s+(\w+)", RegexOptions.IgnoreCase).Groups(1).Value))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class

Public Class ManagementObjectCollection
    Implements IEnumerable, IDisposable
    Private ReadOnly items As List(Of ManagementObject)

    Friend Sub New(ByVal items As List(Of ManagementObject))
        Me.items = items
    End Sub

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return items.GetEnumerator()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class

''' <summary>One instance of a WMI class; property names ignore case, as WMI's do.</summary>
Public Class ManagementBaseObject
    Public ReadOnly Property Properties As New Dictionary(Of String, PropertyData)(StringComparer.OrdinalIgnoreCase)

    Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
        Get
            Return Properties(propertyName).Value
        End Get
    End Property
End Class

Public Class ManagementObject
    Inherits ManagementBaseObject
End Class

Public Class PropertyData
    Public ReadOnly Property Value As Object

    Friend Sub New(ByVal value As Object)
        Me.Value = value
    End Sub
End Class
