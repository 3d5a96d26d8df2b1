Option Strict Off
Option Explicit On

Namespace IMEComp
''' <summary>
''' Watches a TextBox and raises Converted with the reading (furigana) of what was entered.
''' On Windows the reading of a committed conversion comes from the IME, which is a host that
''' cannot be had here. So the reading given is the one this class can know: the kana typed
''' into the box (hiragana or katakana inserted as one change), as half-width katakana, the form
''' the reading boxes take. Text without kana (kanji, pasted text) raises nothing.
''' </summary>
Public Class clsGetKana

    Public Event Converted(ByVal sender As Object, ByVal e As ConvertedEventArgs)

    Private WithEvents mtxtTarget As TextBox
    Private mstrBefore As String

    Public Sub New(ByVal txtTarget As TextBox)
        mtxtTarget = txtTarget
        mstrBefore = txtTarget.Text
    End Sub

    Private Sub mtxtTarget_TextChanged(sender As Object, e As EventArgs) Handles mtxtTarget.TextChanged
        Dim strAfter As String = mtxtTarget.Text
        ' The inserted part lies between the common head and the common tail of old and new text.
        Dim intHead As Integer = 0
        Do While intHead < mstrBefore.Length AndAlso intHead < strAfter.Length AndAlso mstrBefore(intHead) = strAfter(intHead)
            intHead += 1
        Loop
        Dim intTail As Integer = 0
        Do While intTail < mstrBefore.Length - intHead AndAlso intTail < strAfter.Length - intHead _
                AndAlso mstrBefore(mstrBefore.Length - 1 - intTail) = strAfter(strAfter.Length - 1 - intTail)
            intTail += 1
        Loop
        Dim strInserted As String = strAfter.Substring(intHead, strAfter.Length - intHead - intTail)
        mstrBefore = strAfter

        If strInserted <> String.Empty AndAlso System.Text.RegularExpressions.Regex.IsMatch(strInserted, "^[\u3041-\u3096\u30A1-\u30FA\u30FC\uFF66-\uFF9F]+$") Then
            RaiseEvent Converted(mtxtTarget, New ConvertedEventArgs(StrConv(strInserted, VbStrConv.Katakana Or VbStrConv.Narrow, 1041), strInserted))
        End If
    End Sub

End Class
End Namespace
