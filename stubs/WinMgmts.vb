' Stand-in for WMI, which Mono cannot reach (it has no COM): GetObject("WinMgmts:Win32_LogicalDisk='c:'")
' answers a disk whose VolumeSerialNumber is this machine's id, the first 8 hex digits of
' /etc/machine-id in upper case (empty when there is none). It only lets the licence check run.
Friend Module WinMgmts

    Friend Function GetObject(ByVal PathName As String) As Object
        Return New LogicalDisk()
    End Function

    Friend Class LogicalDisk
        Public ReadOnly Property VolumeSerialNumber As String
            Get
                If Not IO.File.Exists("/etc/machine-id") Then Return ""
                Dim id = IO.File.ReadAllText("/etc/machine-id").Trim()
                Return Left(id, 8).ToUpper()
            End Get
        End Property
    End Class

End Module
