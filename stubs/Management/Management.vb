' Stand-in for System.Management (WMI), which Mono doesn't implement (ManagementClass throws
' NotImplementedException): the class Win32_OperatingSystem that 003's frmEnv reads for the memory
' sizes, with the members it calls. The values (in KB, as WMI gives them) come from /proc/meminfo.
' Compiled into 003 (Aldevo.vbproj); VB takes this source type before the one in System.Management.dll.
Imports System.IO

Namespace Global.System.Management

    ''' <summary>A WMI class by its name; only Win32_OperatingSystem has an instance here.</summary>
    Public Class ManagementClass
        Implements IDisposable
        Private ReadOnly mPath As String

        Public Sub New(path As String)
            mPath = path
        End Sub

        Public Function GetInstances() As ManagementObjectCollection
            Dim items As New List(Of ManagementObject)
            If String.Equals(mPath, "Win32_OperatingSystem", StringComparison.OrdinalIgnoreCase) Then
                Dim kb As New Dictionary(Of String, Long)
                For Each line As String In File.ReadAllLines("/proc/meminfo")
                    Dim parts As String() = line.Split({":"c, " "c}, StringSplitOptions.RemoveEmptyEntries)
                    If parts.Length >= 2 Then kb(parts(0)) = CLng(parts(1))
                Next
                Dim os As New ManagementObject
                os.Values("TotalVisibleMemorySize") = kb("MemTotal")
                os.Values("FreePhysicalMemory") = kb("MemAvailable")
                os.Values("TotalVirtualMemorySize") = kb("MemTotal") + kb("SwapTotal")
                os.Values("FreeVirtualMemory") = kb("MemAvailable") + kb("SwapFree")
                os.Values("SizeStoredInPagingFiles") = kb("SwapTotal")
                os.Values("FreeSpaceInPagingFiles") = kb("SwapFree")
                items.Add(os)
            End If
            Return New ManagementObjectCollection(items)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>The instances GetInstances found.</summary>
    Public Class ManagementObjectCollection
        Implements IEnumerable, IDisposable
        Private ReadOnly mItems As List(Of ManagementObject)

        Friend Sub New(items As List(Of ManagementObject))
            mItems = items
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mItems.GetEnumerator()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>One instance: its properties by name (Nothing for one it doesn't have).</summary>
    Public Class ManagementObject
        Implements IDisposable
        Friend ReadOnly Values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(propertyName As String) As Object
            Get
                Dim value As Object = Nothing
                Values.TryGetValue(propertyName, value)
                Return value
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
