' Stand-in for SQL Server Management Objects: Microsoft.SqlServer.Management.Common.ServerConnection.
' The SQL Server stand-in serves this machine only, so Connect fails for any other host.
Namespace Microsoft.SqlServer.Management.Common
    Public Class ServerConnection
        Public Property ServerInstance As String = "(local)"
        Public Property LoginSecure As Boolean = True
        Public Property Login As String = ""
        Public Property Password As String = ""
        Public ReadOnly Property IsOpen As Boolean

        Public Sub Connect()
            If Not SqlServerInstance.IsThisMachine(ServerInstance) Then
                Throw New InvalidOperationException("Failed to connect to server " & ServerInstance & ".")
            End If
            _IsOpen = True
        End Sub

        Public Sub Disconnect()
            _IsOpen = False
        End Sub
    End Class
End Namespace
