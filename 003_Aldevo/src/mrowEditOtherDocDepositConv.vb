' A GrapeCity MultiRow template whose constructor only runs the designer-generated layout setup.
Imports GrapeCity.Win.MultiRow
Partial Public Class mrowEditOtherDocDepositConv
    Inherits GrapeCity.Win.MultiRow.Template


    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

End Class
