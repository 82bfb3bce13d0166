' Reads the ShikakuMaster table, either whole or for a single code. GetData fills the public
' DataShikakuMasterList array and RecCount with every row, ordered by SortCode. GetShikakuName
' runs its own query for one code and returns only that code's name. Both methods use the
' inherited db and cc members and report exceptions through ErrMsg instead of throwing. Each query
' is built in a fixed order: Clear, then the select, from and where or order-by parts, then
' GetDataSet.
Option Explicit On
'==========================================================================================
'クラス:ShikakuMaster
'
'
'==========================================================================================
Public Class DbTableShikakuMaster
    Inherits ShinsaDataCls

    ''' <summary>
    ''' Both queries read from this table, so renaming the table only needs this constant changed.
    ''' </summary>
    Const TableName As String = "ShikakuMaster"

    ''' <summary>
    ''' Holds one table row. Each field is filled from the column with the same name, so a new
    ''' column needs a field here and a matching assignment in GetData.
    ''' </summary>
    Structure TableShikakuMasterData
        Dim ShikakuCode As String                   '資格コード
        Dim ShikakuName As String                   '資格名
        Dim SortCode As Integer                     'ソートコード
        Dim KoshuKbn01 As Integer                   '種別区分(社保)
        Dim KoshuKbn02 As Integer
        Dim KoshuKbn03 As Integer
        Dim KoshuKbn04 As Integer
        Dim KoshuKbn05 As Integer
        Dim KoshuKbn06 As Integer
        Dim KoshuKbn07 As Integer
        Dim KoshuKbn08 As Integer
        Dim KoshuKbn09 As Integer
        Dim KoshuKbn10 As Integer
        Dim KoshuKbn11 As Integer
        Dim KoshuKbn12 As Integer
        Dim KoshuKbn13 As Integer
        Dim KoshuKbn14 As Integer
        Dim KoshuKbn15 As Integer
        Dim KoshuKbn16 As Integer
        Dim KoshuKbn17 As Integer
        Dim KoshuKbn18 As Integer
        Dim KoshuKbn19 As Integer
        Dim KoshuKbn20 As Integer
        Dim KoshuKbn21 As Integer
        Dim KoshuKbn22 As Integer
        Dim KoshuKbn23 As Integer
        Dim KoshuKbn24 As Integer
        Dim KoshuKbn25 As Integer
        Dim KoshuKbn26 As Integer
        Dim KoshuKbn27 As Integer
        Dim KoshuKbn28 As Integer
        Dim KoshuKbn29 As Integer
        Dim KoshuKbn99 As Integer                   '種別区分(国保)
    End Structure
    ''' <summary>
    ''' Stays Nothing until GetData first finds rows. A later call that finds none, or that fails,
    ''' leaves the old contents in place.
    ''' </summary>
    Public DataShikakuMasterList() As TableShikakuMasterData

    ''' <summary>
    ''' Shadows hides the base GetData only when it is called through a DbTableShikakuMaster
    ''' reference. A call through a ShinsaDataCls reference still reaches the base method.
    ''' </summary>
    Public Shadows Function GetData() As Boolean
        GetData = False

        Try
            ' Clear runs before any other part is added, so nothing from an earlier query built on
            ' db is sent with this one.
            Call db.Clear()
            Call db.AddSelect("*")
            Call db.AddFrom(TableName)
            Call db.AddOrderBy("SortCode")
            ' With no rows, or if GetDataSet returns False, the method returns False without
            ' touching RecCount or the array.
            If db.GetDataSet(db.SelectFromWhereOrder) AndAlso db.TableSet.Rows.Count > 0 Then
                RecCount = db.TableSet.Rows.Count
                ' ReDim takes an upper bound, not a count. Three rows give indices 0 to 3, and
                ' entry 3 keeps default values. Callers should loop to RecCount - 1 rather than to
                ' the array's upper bound.
                ReDim DataShikakuMasterList(RecCount)

                For i As Integer = 0 To RecCount - 1
                    With DataShikakuMasterList(i)
                        .ShikakuCode = cc.bsVal(db.TableSet.Rows(i)("ShikakuCode"), "")
                        .ShikakuName = cc.bsVal(db.TableSet.Rows(i)("ShikakuName"), "")
                        .SortCode = cc.bsVal(db.TableSet.Rows(i)("SortCode"), 0)
                        .KoshuKbn01 = cc.bsVal(db.TableSet.Rows(i)("KoshuKbn01"), 0)
                        .KoshuKbn02 = cc.bsVal(db.TableSet.Rows(i)("KoshuKbn02"), 0)
                        .KoshuKbn03 = cc.bsVal(db.TableSet.Rows(i)("KoshuKbn03"), 0)
                        .KoshuKbn04 = cc.bsVal(db.TableSet.Rows(i)("KoshuKbn04"), 0)
                        .KoshuKbn05 = cc.bsVal(db.TableSet.Rows(i)("KoshuKbn05"), 0)
                        .KoshuKbn06 = cc.bsVal(db.TableSet.Rows(i)("KoshuKbn06"), 0)
                        .KoshuKbn07 = cc.bsVal(db.TableSet.Rows(i)("KoshuKbn07"), 0)
                        .KoshuKbn08 = cc.bsVal(db.TableSet.Rows(i)("KoshuKbn08"), 0)
                        .KoshuKbn09 = cc.bsVal(db.TableSet.Rows(i)("KoshuKbn09"), 0)
                        .KoshuKbn10 = cc.bsVal(db.TableSet.Rows(i)("KoshuKbn10"), 0)
                        .KoshuKbn11 = cc.bsVal(db.TableSet.Rows(i)("KoshuKbn11"), 0)
                        .KoshuKbn12 = cc.bsVal(db.TableSet.Rows(i)("KoshuKbn12"), 0)
                        .KoshuKbn13 = cc.bsVal(db.TableSet.Rows(i)("KoshuKbn13"), 0)
                        .KoshuKbn14 = cc.bsVal(db.TableSet.Rows(i)("KoshuKbn14"), 0)
                        .KoshuKbn15 = cc.bsVal(db.TableSet.Rows(i)("KoshuKbn15"), 0)
                        .KoshuKbn16 = cc.bsVal(db.TableSet.Rows(i)("KoshuKbn16"), 0)
                        .KoshuKbn17 = cc.bsVal(db.TableSet.Rows(i)("KoshuKbn17"), 0)
                        .KoshuKbn18 = cc.bsVal(db.TableSet.Rows(i)("KoshuKbn18"), 0)
                        .KoshuKbn19 = cc.bsVal(db.TableSet.Rows(i)("KoshuKbn19"), 0)
                        .KoshuKbn20 = cc.bsVal(db.TableSet.Rows(i)("KoshuKbn20"), 0)
                        .KoshuKbn21 = cc.bsVal(db.TableSet.Rows(i)("KoshuKbn21"), 0)
                        .KoshuKbn22 = cc.bsVal(db.TableSet.Rows(i)("KoshuKbn22"), 0)
                        .KoshuKbn23 = cc.bsVal(db.TableSet.Rows(i)("KoshuKbn23"), 0)
                        .KoshuKbn24 = cc.bsVal(db.TableSet.Rows(i)("KoshuKbn24"), 0)
                        .KoshuKbn25 = cc.bsVal(db.TableSet.Rows(i)("KoshuKbn25"), 0)
                        .KoshuKbn26 = cc.bsVal(db.TableSet.Rows(i)("KoshuKbn26"), 0)
                        .KoshuKbn27 = cc.bsVal(db.TableSet.Rows(i)("KoshuKbn27"), 0)
                        .KoshuKbn28 = cc.bsVal(db.TableSet.Rows(i)("KoshuKbn28"), 0)
                        .KoshuKbn29 = cc.bsVal(db.TableSet.Rows(i)("KoshuKbn29"), 0)
                        .KoshuKbn99 = cc.bsVal(db.TableSet.Rows(i)("KoshuKbn99"), 0)
                    End With
                Next
                ' True is returned only when at least one row was read and no exception occurred.
                GetData = True
            End If

        Catch ex As Exception
            ' If an exception occurs partway through the loop, RecCount and the array may already
            ' be replaced. The later entries still hold default values, and the method returns
            ' False.
            ErrMsg = ex.Message
        End Try
    End Function

    Public Function GetShikakuName(ByVal ShikakuCode As String) As String
        ' An unknown code and a failed query both return an empty string; ErrMsg is set only
        ' when the query fails.
        GetShikakuName = ""

        Try
            Call db.Clear()
            Call db.AddSelect("*")
            Call db.AddFrom(TableName)
            Call db.AddWhere("ShikakuCode", "=", ShikakuCode)
            ' When several rows share the code, only the first row returned supplies the name, and
            ' no order is set for this query.
            If db.GetDataSet(db.SelectFromWhereOrder) AndAlso db.TableSet.Rows.Count > 0 Then
                GetShikakuName = cc.bsVal(db.TableSet.Rows(0)("ShikakuName"), "")
            End If

        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
    End Function

End Class
