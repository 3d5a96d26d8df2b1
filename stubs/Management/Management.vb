' Stand-in for WMI (System.Management), which Mono does not implement: the class Win32_OperatingSystem that
' frmEnv reads for the machine's memory sizes, in KB, from /proc/meminfo. Only the members frmEnv calls.
Namespace Global.System.Management

    Public Class ManagementClass
        Implements IDisposable
        Private ReadOnly mPath As String

        Public Sub New(path As String)
            mPath = path
        End Sub

        Public Function GetInstances() As ManagementObjectCollection
            If mPath <> "Win32_OperatingSystem" Then Throw New ManagementException("Invalid class " & mPath)
            Dim kb As New Dictionary(Of String, Long)
            For Each line As String In IO.File.ReadAllLines("/proc/meminfo")
                Dim parts() As String = line.Split({":"c, " "c}, StringSplitOptions.RemoveEmptyEntries)
                kb(parts(0)) = CLng(parts(1))
            Next
            Dim os As New ManagementObject
            os.Values("TotalVisibleMemorySize") = kb("MemTotal")
            os.Values("FreePhysicalMemory") = kb("MemFree")
            os.Values("TotalVirtualMemorySize") = kb("MemTotal") + kb("SwapTotal")
            os.Values("FreeVirtualMemory") = kb("MemAvailable") + kb("SwapFree")
            os.Values("SizeStoredInPagingFiles") = kb("SwapTotal")
            os.Values("FreeSpaceInPagingFiles") = kb("SwapFree")
            os.Values("TotalSwapSpaceSize") = kb("SwapTotal")
            Return New ManagementObjectCollection From {os}
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementObjectCollection
        Inherits List(Of ManagementObject)
        Implements IDisposable

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementObject
        Implements IDisposable
        Friend ReadOnly Values As New Dictionary(Of String, Object)

        ''' <summary>
        ''' A name that GetInstances did not set throws KeyNotFoundException in this stub, whereas
        ''' System.Management throws ManagementException for an unknown property.
        ''' </summary>
        Default Public ReadOnly Property Item(propertyName As String) As Object
            Get
                Return Values(propertyName)
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementException
        Inherits Exception

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class
End Namespace
