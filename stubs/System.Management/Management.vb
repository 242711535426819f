' Stand-in for WMI (System.Management), which Mono does not implement. It answers a query with the
' objects of the class after FROM in the device table named by the environment variable WMI_STANDIN,
' one "Win32_Class: Name" a line; no table, no objects. A Windows build takes the real WMI.
Imports System.IO

Public Class ManagementObjectSearcher
    Private ReadOnly query As String

    Public Sub New(queryString As String)
        query = queryString
    End Sub

    Public Function [Get]() As List(Of ManagementBaseObject)
        Dim wmiClass = query.Substring(query.IndexOf(" FROM ", StringComparison.OrdinalIgnoreCase) + 6).Trim().Split(" "c)(0)
        Dim table = Environment.GetEnvironmentVariable("WMI_STANDIN"), found As New List(Of ManagementBaseObject)
        If Not File.Exists(table) Then Return found
        For Each line In File.ReadAllLines(table)
            Dim parts = line.Split(New Char() {":"c}, 2)
            If parts.Length = 2 AndAlso parts(0).Trim() = wmiClass Then found.Add(New ManagementBaseObject With {.Name = parts(1).Trim()})
        Next
        Return found
    End Function
End Class

Public Class ManagementBaseObject
    Friend Name As String

    ' The table holds only the Name property.
    Default Public ReadOnly Property Item(propertyName As String) As Object
        Get
            Return If(propertyName = "Name", Name, Nothing)
        End Get
    End Property
End Class
