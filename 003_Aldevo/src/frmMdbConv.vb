Option Strict On
Option Explicit On

Imports GrapeCity.Win.MultiRow
Imports VBReport8.Document

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMdbConv
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Write-only, so code in this class reads the stored flag through mblnBoth rather than through
    ''' this property.
    ''' </summary>
    Public WriteOnly Property Both As Boolean '２つのデータ取り込みか否か
        Set(value As Boolean)
            mblnBoth = value
        End Set
    End Property

    ''' <summary>
    ''' Created with each form instance, so every open copy of this form has its own instance.
    ''' </summary>
    Private mclsCP As New clsCommonProc
    Private mclsDB As New clsDatabase

    Private mblnBoth As Boolean
    ''' <summary>
    ''' Stays 0 until something in this class assigns it.
    ''' </summary>
    Private mlngDocCD As Long

    ''' <summary>
    ''' Starts as Nothing and is shared across this class's methods; an OleDbTransaction is started
    ''' from a connection, so _trn is only meaningful with the connection that began it.
    ''' </summary>
    Private _con As System.Data.OleDb.OleDbConnection = Nothing
    Private _trn As System.Data.OleDb.OleDbTransaction = Nothing
    ''' <summary>
    ''' Starts False on every new form.
    ''' </summary>
    Private mblnAll As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run first, because every control field stays Nothing until it does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form releases its handle and child controls even if
        ' disposing the component container throws.
        Try
            ' Components are disposed only on an explicit Dispose call. InitializeComponent here
            ' never creates the container, so the Nothing check skips it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmdSelectImport = New System.Windows.Forms.Button()
        Me.cmdCheckFalse = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtErr = New System.Windows.Forms.TextBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.txtSendMsg = New System.Windows.Forms.TextBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdCheckTrue = New System.Windows.Forms.Button()
        Me.dgvTable = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExistAccess = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.OriginalTable = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.cmdPathBuild2Data = New System.Windows.Forms.Button()
        Me.txtPathBuild2Data = New System.Windows.Forms.TextBox()
        Me.cmdAllImport = New System.Windows.Forms.Button()
        Me.chkSPConv = New System.Windows.Forms.CheckBox()
        CType(Me.dgvTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Gray
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(13, 511)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(645, 28)
        Me.Label5.TabIndex = 70
        Me.Label5.Text = "インポートエラー（取り込み失敗）"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Gray
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(13, 105)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(645, 28)
        Me.Label4.TabIndex = 69
        Me.Label4.Text = "取り込み進捗状況"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdSelectImport
        '
        Me.cmdSelectImport.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdSelectImport.ForeColor = System.Drawing.Color.Blue
        Me.cmdSelectImport.Location = New System.Drawing.Point(318, 647)
        Me.cmdSelectImport.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdSelectImport.Name = "cmdSelectImport"
        Me.cmdSelectImport.Size = New System.Drawing.Size(161, 38)
        Me.cmdSelectImport.TabIndex = 3
        Me.cmdSelectImport.Text = "選択したテーブルのみ取り込み実行"
        Me.cmdSelectImport.UseVisualStyleBackColor = True
        Me.cmdSelectImport.Visible = False
        '
        'cmdCheckFalse
        '
        Me.cmdCheckFalse.Location = New System.Drawing.Point(128, 647)
        Me.cmdCheckFalse.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdCheckFalse.Name = "cmdCheckFalse"
        Me.cmdCheckFalse.Size = New System.Drawing.Size(107, 38)
        Me.cmdCheckFalse.TabIndex = 1
        Me.cmdCheckFalse.Text = "全チェック解除"
        Me.cmdCheckFalse.UseVisualStyleBackColor = True
        Me.cmdCheckFalse.Visible = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Gray
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(13, 105)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(470, 28)
        Me.Label6.TabIndex = 72
        Me.Label6.Text = "宅建業"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Visible = False
        '
        'txtErr
        '
        Me.txtErr.Location = New System.Drawing.Point(13, 538)
        Me.txtErr.Margin = New System.Windows.Forms.Padding(4)
        Me.txtErr.Multiline = True
        Me.txtErr.Name = "txtErr"
        Me.txtErr.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtErr.Size = New System.Drawing.Size(645, 100)
        Me.txtErr.TabIndex = 71
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(454, 655)
        Me.cmdCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(98, 30)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Text = "キャンセル"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'txtSendMsg
        '
        Me.txtSendMsg.Location = New System.Drawing.Point(13, 132)
        Me.txtSendMsg.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSendMsg.Multiline = True
        Me.txtSendMsg.Name = "txtSendMsg"
        Me.txtSendMsg.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSendMsg.Size = New System.Drawing.Size(645, 377)
        Me.txtSendMsg.TabIndex = 66
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(560, 655)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 5
        Me.cmdClose.Text = "閉じる（&C）"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdCheckTrue
        '
        Me.cmdCheckTrue.Location = New System.Drawing.Point(13, 647)
        Me.cmdCheckTrue.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdCheckTrue.Name = "cmdCheckTrue"
        Me.cmdCheckTrue.Size = New System.Drawing.Size(107, 38)
        Me.cmdCheckTrue.TabIndex = 2
        Me.cmdCheckTrue.Text = "全チェック"
        Me.cmdCheckTrue.UseVisualStyleBackColor = True
        Me.cmdCheckTrue.Visible = False
        '
        'dgvTable
        '
        Me.dgvTable.AllowUserToAddRows = False
        Me.dgvTable.AllowUserToDeleteRows = False
        Me.dgvTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.ExistAccess, Me.OriginalTable})
        Me.dgvTable.Location = New System.Drawing.Point(13, 132)
        Me.dgvTable.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvTable.Name = "dgvTable"
        Me.dgvTable.RowTemplate.Height = 21
        Me.dgvTable.Size = New System.Drawing.Size(470, 505)
        Me.dgvTable.TabIndex = 67
        Me.dgvTable.Visible = False
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.Visible = False
        '
        'ExistAccess
        '
        Me.ExistAccess.DataPropertyName = "ExistAccess"
        Me.ExistAccess.HeaderText = "取込選択"
        Me.ExistAccess.Name = "ExistAccess"
        Me.ExistAccess.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ExistAccess.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'OriginalTable
        '
        Me.OriginalTable.DataPropertyName = "OriginalTable"
        Me.OriginalTable.HeaderText = "テーブル名 "
        Me.OriginalTable.Name = "OriginalTable"
        Me.OriginalTable.Width = 320
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.ForeColor = System.Drawing.Color.Blue
        Me.Label43.Location = New System.Drawing.Point(178, 12)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(471, 22)
        Me.Label43.TabIndex = 62
        Me.Label43.Text = "※許認可プロ②【宅建業】のデータベース保存フォルダ（Build2）を指定します。"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label49.Location = New System.Drawing.Point(13, 9)
        Me.Label49.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(157, 28)
        Me.Label49.TabIndex = 61
        Me.Label49.Text = "取込元データベース指定"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdPathBuild2Data
        '
        Me.cmdPathBuild2Data.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdPathBuild2Data.Location = New System.Drawing.Point(420, 37)
        Me.cmdPathBuild2Data.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdPathBuild2Data.Name = "cmdPathBuild2Data"
        Me.cmdPathBuild2Data.Size = New System.Drawing.Size(40, 30)
        Me.cmdPathBuild2Data.TabIndex = 0
        Me.cmdPathBuild2Data.Text = "･･･"
        Me.cmdPathBuild2Data.UseVisualStyleBackColor = True
        '
        'txtPathBuild2Data
        '
        Me.txtPathBuild2Data.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtPathBuild2Data.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPathBuild2Data.Location = New System.Drawing.Point(35, 41)
        Me.txtPathBuild2Data.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPathBuild2Data.MaxLength = 255
        Me.txtPathBuild2Data.Name = "txtPathBuild2Data"
        Me.txtPathBuild2Data.Size = New System.Drawing.Size(377, 22)
        Me.txtPathBuild2Data.TabIndex = 59
        '
        'cmdAllImport
        '
        Me.cmdAllImport.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdAllImport.ForeColor = System.Drawing.Color.Blue
        Me.cmdAllImport.Location = New System.Drawing.Point(500, 37)
        Me.cmdAllImport.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdAllImport.Name = "cmdAllImport"
        Me.cmdAllImport.Size = New System.Drawing.Size(158, 50)
        Me.cmdAllImport.TabIndex = 4
        Me.cmdAllImport.Text = "取り込み実行"
        Me.cmdAllImport.UseVisualStyleBackColor = True
        '
        'chkSPConv
        '
        Me.chkSPConv.AutoSize = True
        Me.chkSPConv.Location = New System.Drawing.Point(13, 72)
        Me.chkSPConv.Name = "chkSPConv"
        Me.chkSPConv.Size = New System.Drawing.Size(324, 19)
        Me.chkSPConv.TabIndex = 73
        Me.chkSPConv.Text = "取り込むテーブルを指定する（通常は使用しません）"
        Me.chkSPConv.UseVisualStyleBackColor = True
        '
        'frmMdbConv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(674, 701)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkSPConv)
        Me.Controls.Add(Me.cmdAllImport)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtErr)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.txtSendMsg)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdCheckTrue)
        Me.Controls.Add(Me.dgvTable)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.cmdPathBuild2Data)
        Me.Controls.Add(Me.txtPathBuild2Data)
        Me.Controls.Add(Me.cmdSelectImport)
        Me.Controls.Add(Me.cmdCheckFalse)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMdbConv"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "【宅建業】2000からのデータ取り込み"
        CType(Me.dgvTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' Starts hidden, as do both check buttons and the grid, so none of them appear when the form
    ''' first opens.
    ''' </summary>
    Friend WithEvents cmdSelectImport As System.Windows.Forms.Button
    Friend WithEvents cmdCheckFalse As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtErr As System.Windows.Forms.TextBox
    ''' <summary>
    ''' With ControlBox off, the title bar has no close button, so the buttons on the form are the
    ''' only visible way to leave it.
    ''' </summary>
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents txtSendMsg As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Created in InitializeComponent but never added to Controls; as a dialog component it is
    ''' shown on demand, not placed on the form.
    ''' </summary>
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdCheckTrue As System.Windows.Forms.Button
    ''' <summary>
    ''' The grid sits at the same position as txtSendMsg, and Label6 at the same position as Label4,
    ''' so only one of each pair should be visible at a time.
    ''' </summary>
    Friend WithEvents dgvTable As System.Windows.Forms.DataGridView
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents cmdPathBuild2Data As System.Windows.Forms.Button
    ''' <summary>
    ''' MaxLength caps what the user can type here at 255 characters.
    ''' </summary>
    Friend WithEvents txtPathBuild2Data As System.Windows.Forms.TextBox
    Friend WithEvents cmdAllImport As System.Windows.Forms.Button
    ''' <summary>
    ''' These columns bind by DataPropertyName, so a bound source needs columns named ID,
    ''' ExistAccess and OriginalTable.
    ''' </summary>
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents ExistAccess As DataGridViewCheckBoxColumn
    Friend WithEvents OriginalTable As DataGridViewTextBoxColumn
    Friend WithEvents chkSPConv As CheckBox

End Class
