' A stand-in for Windows' LogicalDisk performance counters, which Mono does not have: off Windows
' the build compiles this class in place of System.dll's PerformanceCounter, so that Form1's
' counters read the disk. It finds the block device mounted at InstanceName in
' /proc/self/mountinfo, reads that device's sectors read and written in /proc/diskstats, and
' returns bytes per second since its previous call, as a Windows rate counter does.
Namespace Global.System.Diagnostics
    Public Class PerformanceCounter
        Implements ComponentModel.ISupportInitialize

        Public Property CategoryName As String
        Public Property CounterName As String
        Public Property InstanceName As String

        Private lastInstance As String
        Private lastBytes As Long
        Private lastTime As Date

        Public Sub BeginInit() Implements ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ComponentModel.ISupportInitialize.EndInit
        End Sub

        ' Bytes per second since the previous call for the same instance; 0 on the first call.
        Public Function NextValue() As Single
            SyncLock Me
                Dim bytes As Long = DeviceBytes()
                Dim now As Date = Date.UtcNow
                Dim rate As Single = 0
                If InstanceName = lastInstance AndAlso now > lastTime Then
                    rate = CSng((bytes - lastBytes) / (now - lastTime).TotalSeconds)
                End If
                lastInstance = InstanceName
                lastBytes = bytes
                lastTime = now
                Return rate
            End SyncLock
        End Function

        ' The bytes read, written or both, by CounterName, of the device mounted at InstanceName.
        Private Function DeviceBytes() As Long
            Dim device As String = Nothing
            For Each line As String In IO.File.ReadAllLines("/proc/self/mountinfo")
                ' Fields: mount id, parent id, major:minor, root, mount point, ...
                Dim fields() As String = line.Split(" "c)
                If fields(4) = InstanceName Then device = fields(2)
            Next
            For Each line As String In IO.File.ReadAllLines("/proc/diskstats")
                ' Fields: major, minor, name, then the counts, sectors read 6th and written 10th.
                Dim fields() As String = line.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                If fields(0) & ":" & fields(1) = device Then
                    Dim read As Long = CLng(fields(5)) * 512
                    Dim written As Long = CLng(fields(9)) * 512
                    Select Case CounterName
                        Case "Disk Read Bytes/sec"
                            Return read
                        Case "Disk Write Bytes/sec"
                            Return written
                        Case Else
                            Return read + written
                    End Select
                End If
            Next
            Return 0
        End Function
    End Class
End Namespace
