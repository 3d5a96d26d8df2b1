' Extension methods on SqlParameterCollection that build typed SQL Server parameters in one call.
' Each Add* method puts "@" in front of the bare name and sets the SqlDbType, plus size, precision
' and scale where given. It then adds the parameter to the collection and returns it, so the
' caller can adjust it further. AddParams works differently: it copies prebuilt parameters from a
' list, skipping one name and any parameter with no value, and passes each through NothingToDBNull
' before adding it.
Imports System.Data.SqlTypes
Imports System.Data.SqlClient

Namespace Extensions
''' <summary>
''' パラメータクラス関連の拡張メソッド
''' </summary>
Public Module SqlParameterExtension

    ''' <summary>
    ''' パラメータコレクションにString型のパラメータを追加します
    ''' </summary>
    ''' <param name="parameters"></param>
    ''' <param name="param">パラメータ名（@なし）</param>
    ''' <param name="value">値</param>
    ''' <param name="size">サイズ</param>
    <Runtime.CompilerServices.Extension()> _
    Public Function AddVarChar(ByVal parameters As SqlParameterCollection, ByVal param As String, ByVal value As Object, ByVal size As Integer) As SqlParameter
        ' The caller passes the name without "@", so "CustName" becomes "@CustName". Size caps the
        ' length sent. The value is stored as given, so a Nothing value is not turned into DBNull
        ' here.
        Return parameters.Add(New SqlParameter With {.ParameterName = "@" & param, .Value = value, .SqlDbType = SqlDbType.VarChar, .Size = size})
    End Function

    ''' <summary>
    ''' パラメータコレクションにNVarChar型のパラメータを追加します
    ''' </summary>
    ''' <param name="parameters"></param>
    ''' <param name="param">パラメータ名</param>
    ''' <param name="value">値</param>
    ''' <param name="size">サイズ</param>
    <Runtime.CompilerServices.Extension()> _
    Public Function AddNVarChar(ByVal parameters As SqlParameterCollection, ByVal param As String, ByVal value As Object, ByVal size As Integer) As SqlParameter
        ' Works the same way as AddVarChar, but the NVarChar type sends the value as Unicode text.
        Return parameters.Add(New SqlParameter With {.ParameterName = "@" & param, .Value = value, .SqlDbType = SqlDbType.NVarChar, .Size = size})
    End Function

    ''' <summary>
    ''' パラメータコレクションにDateTime型のパラメータを追加します
    ''' </summary>
    ''' <param name="parameters"></param>
    ''' <param name="param">パラメータ名</param>
    ''' <param name="value">値</param>
    <Runtime.CompilerServices.Extension()> _
    Public Function AddDatetime(ByVal parameters As SqlParameterCollection, ByVal param As String, ByVal value As Object) As SqlParameter
        ' No size is set because DateTime has a fixed width.
        Return parameters.Add(New SqlParameter With {.ParameterName = "@" & param, .Value = value, .SqlDbType = SqlDbType.DateTime})
    End Function

    ''' <summary>
    ''' パラメータコレクションにInt型のパラメータを追加します
    ''' </summary>
    ''' <param name="parameters"></param>
    ''' <param name="param">パラメータ名</param>
    ''' <param name="value">値</param>
    <Runtime.CompilerServices.Extension()> _
    Public Function AddInt(ByVal parameters As SqlParameterCollection, ByVal param As String, ByVal value As Object) As SqlParameter
        ' When the argument is an Integer, VB overload resolution picks the Integer overload
        ' further down instead of this Object one. Both overloads store the argument as Value.
        Return parameters.Add(New SqlParameter With {.ParameterName = "@" & param, .Value = value, .SqlDbType = SqlDbType.Int})
    End Function

    ''' <summary>
    ''' パラメータコレクションにDecimal型のパラメータを追加します
    ''' </summary>
    ''' <param name="parameters"></param>
    ''' <param name="param">パラメータ名</param>
    ''' <param name="value">値</param>
    ''' <param name="db_size">サイズ</param>
    ''' <param name="db_scale">小数 &讎ﾊ 桁 数</param>
    <Runtime.CompilerServices.Extension()> _
    Public Function AddDecimal(ByVal parameters As SqlParameterCollection, ByVal param As String, ByVal value As Object, ByVal db_size As Byte, ByVal db_scale As Byte) As SqlParameter
        ' db_size becomes Precision (total digits) and db_scale becomes Scale (digits after the
        ' point). With 10 and 2, the parameter holds values up to 99999999.99.
        Return parameters.Add(New SqlParameter With {.ParameterName = "@" & param, .Value = value, .SqlDbType = SqlDbType.Decimal, .Precision = db_size, .Scale = db_scale})
    End Function

    ''' <summary>
    ''' パラメータコレクションにText型のパラメータを追加します
    ''' </summary>
    ''' <param name="parameters"></param>
    ''' <param name="param">パラメータ名</param>
    ''' <param name="value">値</param>
    ''' <param name="size">サイズ</param>
    <Runtime.CompilerServices.Extension()> _
    Public Function AddText(ByVal parameters As SqlParameterCollection, ByVal param As String, ByVal value As Object, ByVal size As Integer) As SqlParameter
        ' Text is the legacy large-text type. Size is applied the same way as for VarChar.
        Return parameters.Add(New SqlParameter With {.ParameterName = "@" & param, .Value = value, .SqlDbType = SqlDbType.Text, .Size = size})
    End Function

    ''' <summary>
    ''' パラメータコレクションにDateTime型のパラメータを追加します
    ''' </summary>
    ''' <param name="parameters"></param>
    ''' <param name="param">パラメータ名</param>
    <Runtime.CompilerServices.Extension()> _
    Public Function AddDatetime(ByVal parameters As SqlParameterCollection, ByVal param As String) As SqlParameter
        ' Adds a DateTime parameter with no value, so the caller must assign Value afterwards
        ' through the returned parameter.
        Return parameters.Add(New SqlParameter With {.ParameterName = "@" & param, .SqlDbType = SqlDbType.DateTime})
    End Function

    ''' <summary>
    ''' パラメータコレクションにInt型のパラメータを追加します
    ''' </summary>
    ''' <param name="parameters"></param>
    ''' <param name="param">パラメータ名</param>
    ''' <param name="db_size">サイズ</param>
    <Runtime.CompilerServices.Extension()> _
    Public Function AddInt(ByVal parameters As SqlParameterCollection, ByVal param As String, ByVal db_size As Integer) As SqlParameter
        ' db_size is stored as the parameter's Value, not as a size. AddInt("Id", 5) sends @Id =
        ' 5.
        Return parameters.Add(New SqlParameter With {.ParameterName = "@" & param, .SqlDbType = SqlDbType.Int, .Value = db_size})
    End Function

    ''' <summary>
    ''' パラメータクラスを追加します
    ''' </summary>
    ''' <param name="parameters"></param>
    ''' <param name="sqlParameters">パラメータリスト（Value必須）</param>
    ''' <param name="key">キー名（指定されたキー名がparamListに含まれる場合には追加しない）</param>
    <Runtime.CompilerServices.Extension()> _
    Public Sub AddParams(ByVal parameters As SqlParameterCollection, ByVal sqlParameters As List(Of SqlParameter), ByVal key As String)
        ' The LINQ query is deferred and runs in the For Each below. It keeps parameters whose
        ' name differs from key and whose Value is set. VB string comparison treats Nothing as "",
        ' so a Nothing key excludes only parameters with an empty name.
        Dim qr = From data As SqlParameter In sqlParameters Where data.ParameterName <> key AndAlso data.Value IsNot Nothing
        For Each param In qr
            ' A SqlParameter instance can belong to only one SqlParameterCollection at a time. If
            ' the list's items are still attached to another command's collection, Add throws.
            parameters.Add(NothingToDBNull(param))
        Next
    End Sub

    ''' <summary>
    ''' パラメータクラスを作成します
    ''' </summary>
    ''' <param name="parameters"></param>
    ''' <remarks>パラメータクエリのValueがnullの場合にdbnullに変換する</remarks>
    Private Function NothingToDBNull(ByVal parameters As SqlParameter) As SqlParameter

        ' When the source has no value, a new Variant parameter holding DBNull.Value is returned,
        ' so the database receives NULL instead of a missing argument. Otherwise the same instance
        ' is returned unchanged.
        If parameters.Value Is Nothing Then
            Return New SqlParameter(parameters.ParameterName, SqlDbType.Variant) With {.Value = DBNull.Value}
        Else
            Return parameters
        End If
    End Function

End Module
End Namespace
