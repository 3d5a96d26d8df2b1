''' <summary>
''' MapPrefSelect（登録官庁選択）用ApplicationExceptionクラス
''' </summary>
Public Class MapPrefSelectException
    Inherits ApplicationException
End Class
