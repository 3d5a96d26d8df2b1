' Stand-in for SQL Server Management Objects: Microsoft.SqlServer.Management.Smo Server, Backup, Restore,
' BackupDeviceItem and the enum members 003/004 frmDBBackup use. A database is the SQL Server stand-in's
' SQLite file of that catalog (stubs/Data); a backup (.bak) is a whole copy of it made with VACUUM INTO, and a restore
' puts a verified copy in place of the catalog's file.
Imports System.IO
Imports Mono.Data.Sqlite
Imports Microsoft.SqlServer.Management.Common

Namespace Microsoft.SqlServer.Management.Smo
    Public Enum BackupActionType
        Database
    End Enum

    Public Enum BackupTruncateLogType
        TruncateOnly
    End Enum

    Public Enum RestoreActionType
        Database
    End Enum

    Public Enum DeviceType
        File = 2
    End Enum

    Public Class Server
        Public ReadOnly Property ConnectionContext As New ServerConnection

        Public ReadOnly Property Name As String
            Get
                Return ConnectionContext.ServerInstance
            End Get
        End Property
    End Class

    Public Class BackupDeviceItem
        Public Sub New(name As String, deviceType As DeviceType)
            Me.Name = name
            Me.DeviceType = deviceType
        End Sub

        Public Property Name As String
        Public Property DeviceType As DeviceType
    End Class

    Public Class BackupRestoreBase
        Public ReadOnly Property Devices As New List(Of BackupDeviceItem)
        Public Property Database As String
        Public Property PercentCompleteNotification As Integer

        ' A bare file name is a file in the server's default backup directory, as on SQL Server.
        Protected Function DeviceFiles(srv As Server) As List(Of String)
            srv.ConnectionContext.Connect()
            Return Devices.Select(Function(d) If(Path.IsPathRooted(d.Name), d.Name, Path.Combine(SqlServerInstance.BackupDirectory(), d.Name))).ToList()
        End Function
    End Class

    Public Class Backup
        Inherits BackupRestoreBase

        Public Property Action As BackupActionType
        Public Property Incremental As Boolean
        Public Property Initialize As Boolean
        Public Property LogTruncation As BackupTruncateLogType

        ''' <summary>
        ''' Action, Incremental, LogTruncation and PercentCompleteNotification have no effect here:
        ''' every run is a full copy and raises no PercentComplete events, unlike SMO, where
        ''' Incremental gives a differential backup.
        ''' </summary>
        Public Sub SqlBackup(srv As Server)
            Dim source As String = Path.Combine(SqlStandIn.StandInSettings.DataFolder, Database & ".db")
            If Not File.Exists(source) Then Throw New InvalidOperationException("Database '" & Database & "' does not exist.")
            ' Each device gets a whole copy, where SMO stripes one backup across several devices.
            For Each target As String In DeviceFiles(srv)
                If Initialize Then File.Delete(target)
                Using con As New SqliteConnection("Data Source=" & source)
                    con.Open()
                    Using cmd As New SqliteCommand("VACUUM INTO @target", con)
                        cmd.Parameters.AddWithValue("@target", target)
                        cmd.ExecuteNonQuery()
                    End Using
                End Using
            Next
        End Sub
    End Class

    Public Class Restore
        Inherits BackupRestoreBase

        Public Property Action As RestoreActionType
        Public Property ReplaceDatabase As Boolean

        Public Function SqlVerify(srv As Server, ByRef errorMessage As String) As Boolean
            Try
                For Each bak As String In DeviceFiles(srv)
                    If Not File.Exists(bak) Then Throw New FileNotFoundException("Cannot open backup device '" & bak & "'.")
                    Using con As New SqliteConnection("Data Source=" & bak & ";Read Only=True")
                        con.Open()
                        Using cmd As New SqliteCommand("PRAGMA integrity_check", con)
                            Dim result As String = CStr(cmd.ExecuteScalar())
                            If result <> "ok" Then Throw New InvalidDataException("The backup set on file '" & bak & "' is not valid: " & result)
                        End Using
                    End Using
                Next
                Return True
            Catch ex As Exception
                errorMessage = ex.Message
                Return False
            End Try
        End Function

        Public Sub SqlRestore(srv As Server)
            Dim target As String = Path.Combine(SqlStandIn.StandInSettings.DataFolder, Database & ".db")
            If File.Exists(target) AndAlso Not ReplaceDatabase Then Throw New InvalidOperationException("Database '" & Database & "' already exists.")
            ' Single throws unless exactly one device is set, where SMO reads a backup striped
            ' over several devices.
            Dim bak As String = DeviceFiles(srv).Single()
            File.Copy(bak, target & ".restore", True)
            For Each f As String In {target, target & "-journal", target & "-wal", target & "-shm"}
                File.Delete(f)
            Next
            File.Move(target & ".restore", target)
        End Sub
    End Class
End Namespace
