' Defines a GrapeCity MultiRow Template subclass whose constructor only calls InitializeComponent
' and adds no other logic.
Imports GrapeCity.Win.MultiRow

''' <summary>
''' 業務履歴（最初の免許・組織変更）のテンプレートクラス
''' </summary>
<System.ComponentModel.ToolboxItem(True)>
Partial Public Class mrowBusinessHistory
    Inherits Template

    Public Sub New()

        ' この呼び出しはコンポーネント デザイナで必要です。
        InitializeComponent()

    End Sub

End Class
