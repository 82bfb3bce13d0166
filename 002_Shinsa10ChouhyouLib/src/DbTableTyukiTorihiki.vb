''' <summary>
''' Loads and writes the TyukiTorihiki rows of one ShinsaCode. GetDataList fills
''' DataTyukiTorihikiDataList, ordered by No, from the rows whose Zokusei is not null or empty.
''' ChkTorihikiData then inspects one entry of that list by index. GetSqlDelete builds DELETE text
''' for a whole ShinsaCode, while GetSqlInsert builds INSERT text from the single record
''' DataTyukiTorihikiData, so a caller saving the list must copy each entry into that record before
''' each call. ClearData resets that record, and the constructor uses it to seed the list.
''' </summary>
Public Class DbTableTyukiTorihiki
    Inherits ShinsaDataCls

    Private Const TableName As String = "TyukiTorihiki"


    '中期取引テーブル内容
    Public Structure TableTyukiTorihikiData
        Public ShinsaCode As Integer
        ''' <summary>
        ''' Row number within a ShinsaCode; GetDataList orders the list by it.
        ''' </summary>
        Public No As Integer
        Public Zokusei As String
        Public Meisyou As String
        Public Giketuken As String
        Public KankeiNaiyou As String
        Public TorihikiNaiyou As String
        ''' <summary>
        ''' Amounts are Long and are read with the fallback 0L. ChkTorihikiData may replace a value
        ''' of zero or less with -1.
        ''' </summary>
        Public TorihikiKingaku As Long
        Public Kamoku As String
        Public KimatuZandaka As Long
        Public KoushinDate As DateTime
    End Structure

    Public DataTyukiTorihikiData As TableTyukiTorihikiData
    ''' <summary>
    ''' Filled by GetDataList; the constructor leaves one cleared entry so that index 0 exists
    ''' before any load.
    ''' </summary>
    Public DataTyukiTorihikiDataList() As TableTyukiTorihikiData

    Sub New()
        ClearData()
        ReDim DataTyukiTorihikiDataList(0)
        ' Assigning a structure copies it, so later changes to DataTyukiTorihikiData do not reach
        ' this entry.
        DataTyukiTorihikiDataList(0) = DataTyukiTorihikiData
    End Sub
    Public Sub ClearData()
        With DataTyukiTorihikiData
            .ShinsaCode = 0
            .No = 0
            .Zokusei = ""
            .Meisyou = ""
            .Giketuken = ""
            .KankeiNaiyou = ""
            .TorihikiNaiyou = ""
            .TorihikiKingaku = 0
            .Kamoku = ""
            .KimatuZandaka = 0
            ' A cleared record is stamped with the current time rather than left at the default
            ' date.
            .KoushinDate = Now
        End With
    End Sub

    '--------------------------------------------------------------------------------
    'データリスト取得メソッド
    'parm:ShinsaCode  :診査コード
    'return:True=正常,False=異常(ErrMsgにエラー内容)
    '--------------------------------------------------------------------------------
    Public Function GetDataList(ByVal ShinsaCode As Integer) As Boolean
        GetDataList = False
        Try
            db.Clear()
            db.AddSelect("*")
            db.AddFrom(TableName)
            db.AddWhere("ShinsaCode", "=", ShinsaCode)
            ' The raw condition is passed as one string; rows with a null or empty Zokusei are
            ' left out, so every loaded entry has Zokusei filled.
            db.AddWhere("(Zokusei IS NOT NULL) And Zokusei <> ''")
            db.AddOrderBy("No")
            If db.GetDataSet(db.SelectFromWhereOrder) = True Then
                If db.TableSet.Rows.Count > 0 Then
                    RecCount = db.TableSet.Rows.Count
                    ' ReDim takes the upper bound, so the array gets RecCount + 1 slots; only 0 to
                    ' RecCount - 1 are filled below, and the slot at RecCount keeps default
                    ' values.
                    ReDim DataTyukiTorihikiDataList(RecCount)
                    For i As Integer = 0 To RecCount - 1
                        With DataTyukiTorihikiDataList(i)
                            .ShinsaCode = cc.bsVal(db.TableSet.Rows(i)("ShinsaCode"), 0)
                            .No = cc.bsVal(db.TableSet.Rows(i)("No"), 0)
                            .Zokusei = cc.bsVal(db.TableSet.Rows(i)("Zokusei"), "")
                            .Meisyou = cc.bsVal(db.TableSet.Rows(i)("Meisyou"), "")
                            .Giketuken = cc.bsVal(db.TableSet.Rows(i)("Giketuken"), "")
                            .KankeiNaiyou = cc.bsVal(db.TableSet.Rows(i)("KankeiNaiyou"), "")
                            .TorihikiNaiyou = cc.bsVal(db.TableSet.Rows(i)("TorihikiNaiyou"), "")
                            .TorihikiKingaku = cc.bsVal(db.TableSet.Rows(i)("TorihikiKingaku"), 0L)
                            .Kamoku = cc.bsVal(db.TableSet.Rows(i)("Kamoku"), "")
                            .KimatuZandaka = cc.bsVal(db.TableSet.Rows(i)("KimatuZandaka"), 0L)
                            .KoushinDate = cc.bsVal(db.TableSet.Rows(i)("KoushinDate"), #1/1/1753#)
                        End With
                    Next
                    GetDataList = True
                End If
            End If
        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
    End Function

    '--------------------------------------------------------------------------------
    ' 中期取引データをチェックする
    '--------------------------------------------------------------------------------
    Public Function ChkTorihikiData(ByVal pos As Integer) As Boolean
        ChkTorihikiData = False
        Try
            With DataTyukiTorihikiDataList(pos)
                ' 属性が入っていれば有り
                If .Zokusei.Length > 0 Then
                    ChkTorihikiData = True
                End If
                ' 名称が入っていれば有り
                If .Meisyou.Length > 0 Then
                    ChkTorihikiData = True
                End If
                ' 議決権が入っていれば有り
                If .Giketuken.Length > 0 Then
                    ChkTorihikiData = True
                End If
                ' 関係内容が入っていれば有り
                If .KankeiNaiyou.Length > 0 Then
                    ChkTorihikiData = True
                End If
                ' 取引内容が入っていれば有り
                If .TorihikiNaiyou.Length > 0 Then
                    ChkTorihikiData = True
                End If
                ' 取引金額が入っていれば有り
                If .TorihikiKingaku > 0 Then
                    ChkTorihikiData = True
                Else
                    .TorihikiKingaku = -1
                End If
                ' 科目が入っていれば有り
                If .Kamoku.Length > 0 Then
                    ChkTorihikiData = True
                End If
                ' 期末残高が入っていれば有り
                If .KimatuZandaka > 0 Then
                    ChkTorihikiData = True
                Else
                    .KimatuZandaka = -1
                    Exit Try
                End If
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    '--------------------------------------------------------------------------------
    'SQL文取得メソッド(Delete)
    'parm:ShinsaCode  :診査コード
    'return:実行SQL文
    '--------------------------------------------------------------------------------
    Public Overloads Function GetSqlDelete(ByVal ShinsaCode As Integer) As String
        GetSqlDelete = ""
        Try
            db.Clear()
            db.AddFrom(TableName)
            db.AddWhere("ShinsaCode", "=", ShinsaCode)
            GetSqlDelete = db.DeleteFromWhere()
        Catch ex As Exception
        End Try
    End Function

    '--------------------------------------------------------------------------------
    'SQL文取得メソッド(Insert)
    'parm:
    'return:実行SQL文
    '--------------------------------------------------------------------------------
    Public Shadows Function GetSqlInsert() As String
        GetSqlInsert = ""
        Try
            db.Clear()
            db.AddFrom(TableName)
            db.AddInsert("ShinsaCode", DataTyukiTorihikiData.ShinsaCode)
            db.AddInsert("No", DataTyukiTorihikiData.No)
            db.AddInsert("Zokusei", DataTyukiTorihikiData.Zokusei)
            db.AddInsert("Meisyou", DataTyukiTorihikiData.Meisyou)
            db.AddInsert("Giketuken", DataTyukiTorihikiData.Giketuken)
            db.AddInsert("KankeiNaiyou", DataTyukiTorihikiData.KankeiNaiyou)
            db.AddInsert("TorihikiNaiyou", DataTyukiTorihikiData.TorihikiNaiyou)
            db.AddInsert("TorihikiKingaku", DataTyukiTorihikiData.TorihikiKingaku)
            db.AddInsert("Kamoku", DataTyukiTorihikiData.Kamoku)
            db.AddInsert("KimatuZandaka", DataTyukiTorihikiData.KimatuZandaka)
            db.AddInsert("KoushinDate", Now)
            GetSqlInsert = db.InsertFromValue()
        Catch ex As Exception
        End Try
    End Function

End Class
