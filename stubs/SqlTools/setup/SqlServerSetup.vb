' Setup of the SQL Server stand-in (stubs/SqlTools) on this machine, as installing SQL Server 2008 R2 with
' the instance Apply10 leaves it: its uninstall entry, its DATA folder, its backup folder and the registry
' value BackupDirectory. Mono takes a C:\ path as a file name in the working folder, so run it from the
' folder the programs are started from: there it makes the DATA folder under the name the programs check.
Imports System.IO
Imports Microsoft.Win32

Module SqlServerSetup
    Sub Main()
        Directory.CreateDirectory("C:\Microsoft SQL Server\MSSQL10_50.APPLY10\MSSQL\DATA")
        Dim backup As String = Path.Combine(Environment.CurrentDirectory, "MSSQL10_50.APPLY10", "MSSQL", "Backup")
        Directory.CreateDirectory(backup)
        Using key As RegistryKey = Registry.LocalMachine.CreateSubKey(SqlServerInstance.UninstallKey)
            key.SetValue("DisplayName", SqlServerInstance.DisplayName)
        End Using
        Using key As RegistryKey = Registry.LocalMachine.CreateSubKey(SqlServerInstance.ServerKey)
            key.SetValue("BackupDirectory", backup)
        End Using
    End Sub
End Module
