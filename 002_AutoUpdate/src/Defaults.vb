''' <summary>
''' Shared updater settings: a local-machine registry base path with a config subkey, the updater
''' version, a SQL Server OLE DB connection string, and an update database path beside the
''' executable.
''' </summary>
Module Defaults

    Public Const REG_KEY_CONFIG As String = "\Config\"
    Public gRegKeyBase As String = Microsoft.Win32.Registry.LocalMachine.Name & "\Software\Jalravik"
    Public Const AutoUpdateVer As Decimal = 4

    Public gstrCon As String = "Provider=SQLOLEDB;Data Source=.\Jalravik;Persist Security Info=True;Password=YOUR_PASSWORD;User ID=sa;Initial Catalog=Jalravik"

    Public gstrApply10Update0MDB As String = Application.StartupPath & "\JalravikUpdate0.mdb"

End Module
