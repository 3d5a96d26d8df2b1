' Fills SQL parameter lists and copies them into a command's parameter collection. AddSqlParameter
' appends a parameter to a list. AddParams then walks that list in order, replaces each DBNull
' value with a per-type fallback or with the caller's default, and adds the parameter to the
' collection. Values are changed on the parameter objects themselves, so the caller's list sees
' the new values.
Imports System.Data.SqlClient
Imports System.Runtime.CompilerServices


Namespace Extensions
Public Module SqlParameterExtension
    ''' <summary>
    ''' This extension will be inserted into the list of SQL Parameter list məlumatlarını əlavə əmələ gətirir.
    ''' </summary>
    ''' <param name="list">This is my Sql Parameter List</param>
    ''' <param name="parameter">This is my Sql Parameter</param>
    ''' <returns>SQL Parameter </returns>
    <Extension()> _
    Public Function AddSqlParameter(list As List(Of SqlParameter), parameter As SqlParameter) As SqlParameter
        list.Add(parameter)
        ' Returns the same instance it added, so the caller can keep setting its properties after
        ' the call.
        Return parameter
    End Function
    ''' <summary>
    ''' paramters param
    ''' </summary>
    <Extension()>
    Public Sub AddParams(ByVal collection As SqlParameterCollection, ByVal list As List(Of SqlParameter), Optional objDefaultValue As Object = Nothing)
        For Each param As SqlParameter In list
            ' Only DBNull values are replaced; Nothing and real values pass through unchanged.
            If IsDBNull(param.Value) Then
                ' With a caller default, every DBNull parameter gets that one value whatever its
                ' type.
                If objDefaultValue Is Nothing Then
                    Select Case (param.SqlDbType)
                        Case SqlDbType.BigInt
                            param.Value = 0
                        Case SqlDbType.Int
                            ' @RegistNumber1 is the only Int parameter kept as DBNull; for
                            ' example, any other DBNull Int becomes 0.
                            If param.ParameterName = "@RegistNumber1" Then
                                param.Value = DBNull.Value 'Otdel ReestrNumber1
                            Else
                                param.Value = 0
                            End If
                        Case SqlDbType.Bit
                            param.Value = False
                        Case SqlDbType.NVarChar
                            If param.ParameterName = "@RegistNumber2" Or param.ParameterName = "@RegistNumber3" Then
                                param.Value = DBNull.Value 'Otdel ReestrNumber2 ve ReestrNumber 3
                            Else
                                param.Value = String.Empty
                            End If
                        Case SqlDbType.DateTime
                            param.Value = DBNull.Value
                        Case SqlDbType.Decimal
                            ' 0R is a Double zero assigned to a Decimal parameter.
                            param.Value = 0R
                        Case SqlDbType.Money
                            param.Value = 0
                        Case SqlDbType.Text
                            param.Value = String.Empty
                        ' These empty cases, and any type not listed, keep DBNull.
                        Case SqlDbType.Binary
                        Case SqlDbType.Char
                        Case SqlDbType.Float
                        Case SqlDbType.Image
                        Case SqlDbType.NChar
                        Case SqlDbType.NText
                        Case Else
                    End Select
                Else
                    param.Value = objDefaultValue
                End If
            End If
            ' A SqlParameter can belong to only one collection, so this list cannot be added to a
            ' second command while the first still holds it.
            collection.Add(param)
        Next
    End Sub
End Module
End Namespace
