' Setup of the SQL Server stand-in (stubs/SqlTools) on this machine, as installing SQL Server 2008 R2 with
' the instance Apply10 leaves it: its uninstall entry, its folders DATA and Backup under
' C:\Microsoft SQL Server\MSSQL10_50.APPLY10\MSSQL and the registry value BackupDirectory. Mono resolves
' a C:\ path against the working folder, so run it from the folder the programs are started from.
Imports System.IO
Imports Microsoft.Win32

Module SqlServerSetup
    Sub Main()
        Dim root As String = Path.Combine(Environment.CurrentDirectory, "C:", "Microsoft SQL Server", "MSSQL10_50.APPLY10", "MSSQL")
        Directory.CreateDirectory(Path.Combine(root, "DATA"))
        Directory.CreateDirectory(Path.Combine(root, "Backup"))
        Using key As RegistryKey = Registry.LocalMachine.CreateSubKey(SqlServerInstance.UninstallKey)
            key.SetValue("DisplayName", SqlServerInstance.DisplayName)
        End Using
        Using key As RegistryKey = Registry.LocalMachine.CreateSubKey(SqlServerInstance.ServerKey)
            key.SetValue("BackupDirectory", Path.Combine(root, "Backup"))
        End Using
        Console.WriteLine("SQL Server stand-in set up: " & root)
    End Sub
End Module
