Partial Class frmCompanyInfoList
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblS_OfficeCityCD As Label
    Friend WithEvents radS_Kana615 As RadioButton
    Friend WithEvents radS_Kana614 As RadioButton
    Friend WithEvents radS_Kana613 As RadioButton
    Friend WithEvents radS_Kana612 As RadioButton
    Friend WithEvents radS_Kana611 As RadioButton
    Friend WithEvents radS_Kana515 As RadioButton
    Friend WithEvents radS_Kana514 As RadioButton
    Friend WithEvents lblCompanyCD As Label
    Friend WithEvents radS_Kana513 As RadioButton
    Friend WithEvents radS_Kana512 As RadioButton
    Friend WithEvents radS_Kana511 As RadioButton
    Friend WithEvents lblSearch As Label
    Friend WithEvents radS_Kana315 As RadioButton
    Friend WithEvents lblFAX As Label
    Friend WithEvents radS_Kana314 As RadioButton
    Friend WithEvents radS_Kana313 As RadioButton
    Friend WithEvents radS_Kana312 As RadioButton
    Friend WithEvents radS_Kana311 As RadioButton
    Friend WithEvents radS_Kana215 As RadioButton
    Friend WithEvents lblSort As Label
    Friend WithEvents radS_Kana214 As RadioButton
    Friend WithEvents lblS_TRN As Label
    Friend WithEvents radS_Kana213 As RadioButton
    Friend WithEvents lblShihonkin As Label
    Friend WithEvents radS_Kana212 As RadioButton
    Friend WithEvents radS_Kana211 As RadioButton
    Friend WithEvents radS_Kana115 As RadioButton
    Friend WithEvents radS_Kana114 As RadioButton
    Friend WithEvents radS_Kana113 As RadioButton
    Friend WithEvents radS_Kana112 As RadioButton
    Friend WithEvents lblS_CompanyCD As Label
    Friend WithEvents lblTEL As Label
    Friend WithEvents lblDaihyouNM As Label
    Friend WithEvents radS_Kana111 As RadioButton
    Friend WithEvents lblS_TEL As Label
    Friend WithEvents txtS_OfficeCityCD As TextBox
    Friend WithEvents radS_Kana45 As RadioButton
    Friend WithEvents radS_Kana85 As RadioButton
    Friend WithEvents radS_Kana35 As RadioButton
    Friend WithEvents radS_Kana75 As RadioButton
    Friend WithEvents radS_Kana25 As RadioButton
    Friend WithEvents radS_Kana65 As RadioButton
    Friend WithEvents radS_Kana15 As RadioButton
    Friend WithEvents radS_Kana55 As RadioButton
    Friend WithEvents lblTRN As Label
    Friend WithEvents lblS_UserStaffNM As Label
    Friend WithEvents lblS_ShortNM As Label
    Friend WithEvents radS_Kana05 As RadioButton
    Friend WithEvents txtShihonkin As TextBox
    Friend WithEvents txtS_CompanyCD As TextBox
    Friend WithEvents radS_Kana44 As RadioButton
    Friend WithEvents radS_Kana84 As RadioButton

End Class
