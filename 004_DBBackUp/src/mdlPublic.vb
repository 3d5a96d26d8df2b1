'共通定数モジュール
Module mdlPublic


    ''' <summary>
    ''' OLE DB syntax for the SQLOLEDB provider, not SqlClient syntax.
    ''' </summary>
    Public gstrCon As String = "Provider=SQLOLEDB;Data Source=.\Apply10;Persist Security Info=True;" & _
                                                "Password=<password>;User ID=<user>;Initial Catalog=Apply10"

    'レジストリキー
    Public gRegKeyHome As String = "Software\Aldevo"
    ''' <summary>
    ''' Evaluated once at module initialisation, giving "HKEY_LOCAL_MACHINE\Software\Aldevo". Later
    ''' changes to gRegKeyHome do not reach it.
    ''' </summary>
    Public gRegKeyBase As String = Microsoft.Win32.Registry.LocalMachine.Name & "\" & gRegKeyHome
    ''' <summary>
    ''' Each subkey carries leading and trailing backslashes, so it is appended to gRegKeyBase with
    ''' no separator.
    ''' </summary>
    Public Const REG_KEY_CONFIG As String = "\Config\"                  'コンフィグ
    Public Const REG_KEY_PRTOPT As String = "\PrtOpt\"                  'プリンタの初期値
    Public Const REG_KEY_PRTOPT_WORK As String = "\PrtOptWork\"
    Public Const REG_KEY_PRTOPT_LAST3YEAR As String = "\PrtOptLast3Year\"
    Public Const REG_KEY_PRTOPT_ADDON As String = "\PrtOptAddon\"       'プリンタの初期値（追加発注書）
    Public Const REG_KEY_PRT_ADJUST As String = "\PrtAdjust\"
    Public Const REG_KEY_SERIAL As String = "\Serial\"

End Module
