''' <summary>
''' Maps the KoujiKeirekiSonota table, which holds one row of counts and Long totals per KousyuCode,
''' to and from TableKoujiKeirekiSonotaData records. GetDataList reads the rows for one ShinsaCode,
''' leaving out KousyuCode 990 and 99, into DataKoujiKeirekiSonotaDataList ordered by KousyuCode and
''' sets RecCount. GetSqlInsert builds an insert string from the single DataKoujiKeirekiSonotaData
''' record. The read and insert code follow the same pattern as the table's other two classes.
''' </summary>
Public Class DbTableKoujiKeirekiSonota

    Inherits ShinsaDataCls

    Private Const TableName As String = "KoujiKeirekiSonota"
    ''' <summary>
    ''' Its field names double as column names in both GetDataList and GetSqlInsert, so renaming one
    ''' means changing both methods.
    ''' </summary>
    Public Structure TableKoujiKeirekiSonotaData
        Public ShinsaCode As Integer '審査コード
        Public KousyuCode As Integer '工種コード
        ''' <summary>
        ''' Kensu and SonotaKensu are Integer, while the four amounts that follow are Long.
        ''' </summary>
        Public Kensu As Integer '件数
        Public SonotaKensu As Integer 'その他件数
        Public SonotaUkeoi As Long 'その他計請負
        Public SonotaUtiwake As Long 'その他計内訳
        Public SonotaMotouke As Long 'その他計元請
        Public SonotaMotoUtiwake As Long 'その他計元請内訳（自己の工事別内訳(注文者が建設業者または建設業者団体)額

    End Structure

    Public DataKoujiKeirekiSonotaData As TableKoujiKeirekiSonotaData
    ''' <summary>
    ''' Holds one zeroed element until a GetDataList call finds rows.
    ''' </summary>
    Public DataKoujiKeirekiSonotaDataList(0) As TableKoujiKeirekiSonotaData

    Public Sub New()
        With DataKoujiKeirekiSonotaData
            .ShinsaCode = 0
            .KousyuCode = 0
            .Kensu = 0
            .SonotaKensu = 0
            .SonotaUkeoi = 0
            .SonotaUtiwake = 0
            .SonotaMotouke = 0
            .SonotaMotoUtiwake = 0
        End With
        With DataKoujiKeirekiSonotaDataList(0)
            .ShinsaCode = DataKoujiKeirekiSonotaData.ShinsaCode
            .KousyuCode = DataKoujiKeirekiSonotaData.KousyuCode
            .Kensu = DataKoujiKeirekiSonotaData.Kensu
            .SonotaKensu = DataKoujiKeirekiSonotaData.SonotaKensu
            .SonotaUkeoi = DataKoujiKeirekiSonotaData.SonotaUkeoi
            .SonotaUtiwake = DataKoujiKeirekiSonotaData.SonotaUtiwake
            .SonotaMotouke = DataKoujiKeirekiSonotaData.SonotaMotouke
            .SonotaMotoUtiwake = DataKoujiKeirekiSonotaData.SonotaMotoUtiwake
        End With

    End Sub

    ''' <summary>
    ''' DataGridView表示用
    ''' </summary>
    Public Function GetDataList(ByVal ShinsaCode As Integer) As Boolean
        ' Becomes True only when the query succeeds with one or more rows. Otherwise the earlier
        ' list, RecCount and return value stay unchanged, and an exception also sets ErrMsg.
        Dim RtnSts As Boolean = False
        Try
            db.Clear()
            Call db.AddSelect("*")
            Call db.AddFrom(TableName)
            Call db.AddWhere("ShinsaCode", "=", ShinsaCode)
            ' KousyuCode 990 and 99 are excluded, both compared as strings.
            Call db.AddWhere("KousyuCode", "<>", "990")
            Call db.AddWhere("KousyuCode", "<>", "99")
            Call db.AddOrderBy("KousyuCode")
            If db.GetDataSet(db.SelectFromWhereOrder) = True Then
                If db.TableSet.Rows.Count > 0 Then
                    Me.RecCount = db.TableSet.Rows.Count
                    ' An upper bound of RecCount leaves the final element unfilled, so loop up to
                    ' RecCount - 1.
                    ReDim DataKoujiKeirekiSonotaDataList(Me.RecCount)
                    For ii As Integer = 0 To Me.RecCount - 1
                        With DataKoujiKeirekiSonotaDataList(ii)
                            .ShinsaCode = cc.bsVal(db.TableSet.Rows(ii).Item("ShinsaCode"), 0)
                            .KousyuCode = cc.bsVal(db.TableSet.Rows(ii).Item("KousyuCode"), 0)
                            .Kensu = cc.bsVal(db.TableSet.Rows(ii).Item("Kensu"), 0)
                            .SonotaKensu = cc.bsVal(db.TableSet.Rows(ii).Item("SonotaKensu"), 0)
                            .SonotaUkeoi = cc.bsVal(db.TableSet.Rows(ii).Item("SonotaUkeoi"), 0L)
                            .SonotaUtiwake = cc.bsVal(db.TableSet.Rows(ii).Item("SonotaUtiwake"), 0L)
                            .SonotaMotouke = cc.bsVal(db.TableSet.Rows(ii).Item("SonotaMotouke"), 0L)
                            .SonotaMotoUtiwake = cc.bsVal(db.TableSet.Rows(ii).Item("SonotaMotoUtiwake"), 0L)
                        End With
                    Next
                    RtnSts = True
                End If
            End If
        Catch ex As Exception
            Me.ErrMsg = ex.Message
        End Try
        GetDataList = RtnSts
    End Function

    ''' <summary>
    ''' Shadows, not Overrides, means a call through a ShinsaDataCls reference does not reach this
    ''' method.
    ''' </summary>
    Public Shadows Function GetSqlInsert() As String

        Dim sql As String = ""
        Try
            db.Clear()
            db.AddFrom(TableName)

            With DataKoujiKeirekiSonotaData
                db.AddInsert("ShinsaCode", .ShinsaCode)
                db.AddInsert("KousyuCode", .KousyuCode)
                db.AddInsert("Kensu", .Kensu)
                db.AddInsert("SonotaKensu", .SonotaKensu)
                db.AddInsert("SonotaUkeoi", .SonotaUkeoi)
                db.AddInsert("SonotaUtiwake", .SonotaUtiwake)
                db.AddInsert("SonotaMotouke", .SonotaMotouke)
                db.AddInsert("SonotaMotoUtiwake", .SonotaMotoUtiwake)
            End With


            ' Any exception is swallowed, and the initial empty sql is returned with no ErrMsg.
            sql = db.InsertFromValue
        Catch ex As Exception
        End Try
        GetSqlInsert = sql

    End Function


End Class
