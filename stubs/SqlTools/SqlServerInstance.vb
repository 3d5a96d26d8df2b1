' Part of the SQL Server stand-in (SMO, bcp, sqlcmd and their setup): the one local instance, Apply10,
' as SQL Server 2008 R2 registers it: its uninstall entry and its default backup directory.
Imports Microsoft.Win32

Public Module SqlServerInstance
    Public Const InstanceName As String = "Apply10"
    Public Const DisplayName As String = "Microsoft SQL Server 2008 R2"
    Public Const UninstallKey As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\Microsoft SQL Server 10_50 " & InstanceName
    Public Const ServerKey As String = "SOFTWARE\Microsoft\Microsoft SQL Server\MSSQL10_50.APPLY10\MSSQLServer"

    ' Local names of this machine, with or without \Apply10. Mono starts a process with shell-like argument
    ' parsing, so bcp and sqlcmd get "-S localhost\Apply10" as localhostApply10.
    Public Function IsThisMachine(serverName As String) As Boolean
        For Each host As String In {"localhost", ".", "(local)", "127.0.0.1", Environment.MachineName}
            For Each name As String In {host, host & "\" & InstanceName, host & InstanceName}
                If String.Equals(serverName, name, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
        Next
        Return False
    End Function

    Public Function BackupDirectory() As String
        Return CStr(Registry.GetValue("HKEY_LOCAL_MACHINE\" & ServerKey, "BackupDirectory", Nothing))
    End Function
End Module
