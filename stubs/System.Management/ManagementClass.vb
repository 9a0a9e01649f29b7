' Stand-in for Windows' WMI (System.Management), which Mono does not implement. It holds only the
' members that etc_Module.vb calls: the one Win32_OperatingSystem instance, whose InstallDate is
' the creation time of the file system's root folder in UTC, as a CIM datetime.
Public Class ManagementClass
    Private ReadOnly path As String

    Public Sub New(ByVal path As String)
        Me.path = path
    End Sub

    Public Function GetInstances() As ManagementObjectCollection
        Dim instances As New ManagementObjectCollection
        If path = "Win32_OperatingSystem" Then
            Dim root As String = IO.Path.GetPathRoot(Environment.CurrentDirectory)
            Dim installDate As String = IO.Directory.GetCreationTimeUtc(root).ToString("yyyyMMddHHmmss.ffffff") & "+000"
            instances.Add(New ManagementObject(New Dictionary(Of String, Object) From {{"InstallDate", installDate}}))
        End If
        Return instances
    End Function

    Public Sub Dispose()
    End Sub
End Class

Public Class ManagementObjectCollection
    Inherits List(Of ManagementObject)

    Public Sub Dispose()
    End Sub
End Class

Public Class ManagementObject
    Private ReadOnly properties As Dictionary(Of String, Object)

    Public Sub New(ByVal properties As Dictionary(Of String, Object))
        Me.properties = properties
    End Sub

    Default Public ReadOnly Property Item(ByVal name As String) As Object
        Get
            Return properties(name)
        End Get
    End Property

    Public Sub Dispose()
    End Sub
End Class
