''' <summary>
''' Header labels only; the row section has no cells or data fields.
''' </summary>
Public Class mrowEditMeiboChangeNotification
    Inherits GrapeCity.Win.MultiRow.Template


    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

End Class
