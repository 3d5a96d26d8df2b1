' Declares the controls and private fields of a Windows Forms form. The controls are text boxes,
' combo boxes, buttons, labels and a BindingSource. The fields are an OleDb command builder, a
' DataRowView, two Long codes, a toolbar event value, three name strings and a cancel flag.
Imports System.Data.OleDb

''' <summary>
''' 担当者の登録・更新
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAddStaff
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents, so any method with a Handles clause naming it receives
    ''' its events. Being Friend, the field can be reached from anywhere in the same assembly.
    ''' </summary>
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtRegistDate As System.Windows.Forms.TextBox
    Friend WithEvents txtExpirationDate As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblTEl As System.Windows.Forms.Label
    Friend WithEvents txtCityName As System.Windows.Forms.TextBox
    Friend WithEvents lblJobType As System.Windows.Forms.Label
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtShootingDate As System.Windows.Forms.TextBox
    Friend WithEvents lblShootingdate As System.Windows.Forms.Label
    Friend WithEvents txtTEL As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A BindingSource sits between controls and a data source, so controls bound to it follow its
    ''' current item and pass their edits through it.
    ''' </summary>
    Friend WithEvents TStaffMstBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents LabelCityCD As System.Windows.Forms.Label
    Friend WithEvents btnCityCD As System.Windows.Forms.Button
    Friend WithEvents txtEmployeeNumber2 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnPref As System.Windows.Forms.Button
    Friend WithEvents cmbJobTitle As System.Windows.Forms.ComboBox
    Friend WithEvents lblDaihyouInfo As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbJobTitle2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblExecutiveNM As System.Windows.Forms.Label
    Friend WithEvents cmbExecutiveNM As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label

#Region " private変数の宣言 "
    ''' <summary>
    ''' An OleDbCommandBuilder derives INSERT, UPDATE and DELETE commands for a data adapter from
    ''' that adapter's SELECT command, which must return a key column for the derived update and
    ''' delete commands.
    ''' </summary>
    Private bd As OleDb.OleDbCommandBuilder
    ''' <summary>DataRowViewオブジェクト</summary>
    Private mdrv As DataRowView
    ''' <summary>
    ''' Both codes hold 0 until something assigns them, because Long fields default to zero.
    ''' </summary>
    Private mlngCompanyCD As Long
    Private mlngStaffCD As Long

    ''' <summary>ツールバーイベント値</summary>
    Private mintEventValue As clsCommon.enmBtnEvent

#End Region

    ''' <summary>
    ''' These strings hold Nothing until code sets them.
    ''' </summary>
    Private mstrStaffNM As String
    Private mstrExecutiveNM As String
    Private mstrStaffKana As String
    ''' <summary>
    ''' The cancel flag starts as False.
    ''' </summary>
    Private mblnCancel As Boolean

End Class
