' Stand-in for WMI's System.Management, which Mono leaves unimplemented: only the members that
' FileSystemTree calls, answering Win32_LogicalDisk from this machine's own drives through
' System.IO.DriveInfo. DriveType is the drive's DriveType as a number, numbered as WMI numbers it.
' Name is the drive's root followed by ".", as "C:\." would be on Windows: the control appends "\"
' to Name, and under MONO_IOMAP=all a root "/" given as "/" would give "/\", a path that Mono
' rejects as a bad UNC path, while "/." gives "/.\", which works at every level.
Imports System.Collections
Imports System.IO

Namespace System.Management

    Public Class ManagementObjectSearcher
        Private ReadOnly _query As String

        Public Sub New(ByVal queryString As String)
            _query = queryString
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            If _query.IndexOf("Win32_LogicalDisk", StringComparison.OrdinalIgnoreCase) < 0 Then
                Throw New NotSupportedException("Only Win32_LogicalDisk is answered: " & _query)
            End If
            Dim disks As New ArrayList
            For Each drive As DriveInfo In DriveInfo.GetDrives()
                Dim disk As New ManagementObject
                disk.Properties("DriveType") = CUInt(drive.DriveType)
                disk.Properties("Name") = Path.Combine(drive.Name, ".")
                disks.Add(disk)
            Next
            Return New ManagementObjectCollection(disks)
        End Function
    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable

        Private ReadOnly _objects As ArrayList

        Friend Sub New(ByVal objects As ArrayList)
            _objects = objects
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _objects.GetEnumerator()
        End Function
    End Class

    Public Class ManagementObject
        Friend ReadOnly Properties As New Hashtable

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Return Properties(propertyName)
            End Get
        End Property
    End Class

End Namespace
