''' <summary>
''' Maps the KoujiKeireki table to and from TableKoujiKeirekiData records for one ShinsaCode.
''' GetDataList reads every row for that code except KousyuCode 99, sorted in one of two orders,
''' into DataKoujiKeirekiDataList and sets RecCount. GetSqlInsert goes the other way and turns the
''' single DataKoujiKeirekiData record into an insert statement string. Both methods use the
''' inherited db object and call db.Clear() before adding their own clauses. Read errors go to
''' ErrMsg, while errors in building the insert only leave the returned string empty.
''' </summary>
Public Class DbTableKoujiKeireki

    Inherits ShinsaDataCls

    ''' <summary>
    ''' This is kept apart from DataKoujiKeirekiData.ShinsaCode. GetDataList filters by its own
    ''' parameter instead.
    ''' </summary>
    Public ShinsaCode As Integer = 0

    ''' <summary>
    ''' Both methods pass this to db.AddFrom. The column names used with it are spelled out in full
    ''' in each method.
    ''' </summary>
    Private Const TableName As String = "KoujiKeireki"
    ''' <summary>
    ''' Holds one table row, field by field. GetDataList reads columns with these exact names and
    ''' GetSqlInsert writes them, so a new column needs a field here plus a line in the constructor,
    ''' in GetDataList and in GetSqlInsert.
    ''' </summary>
    Public Structure TableKoujiKeirekiData
        Public ShinsaCode As Integer '審査コード
        Public KeirekiNo As Integer '経歴番号
        Public Tyuumonsya As String '注文者
        Public MotoShita As Integer '元請下請
        Public JVKubun As Integer 'JV区分
        Public KanseiMisei As Integer '完成未成
        Public KousyuCode As Integer '工種コード
        Public KoujiName As String '工事名称
        Public KoujiGenba As String '工事現場
        Public GijutusyaName As String '技術者名
        Public Syunin As Integer '主任技術者
        Public kanri As Integer '管理技術者
        Public UkeoiGaku As Long '請負総額
        Public Utiwake As Long '工事別内訳(自己の工事別内訳額(元請))
        Public TyakkouDate As Date '着工年月日
        Public KanseiDate As Date '完成年月日
        Public KeirekiNo_WK As Integer '経歴番号(WK)……同額比較用
        Public IsInsatuTaisho As Integer '印刷対象フラグ
        Public GijutusyaName2 As String '現場代理人名称
        Public Syunin2 As Integer '現場代理人
        Public kanri2 As Integer '点数割り振り方法(0固定)
        ''' <summary>
        ''' GetDataList fills this, but GetSqlInsert ignores it and writes Now instead.
        ''' </summary>
        Public KoushinDate As Date '更新日
        Public KoujiShinkouKijun As Integer '工事進行基準適用(明細書と同様の扱い：デフォルト0)
        Public KoujiUkeoiGaku As Long '工事進行基準による額(相手先請負金額?)
    End Structure
    ''' <summary>
    ''' This is the record that GetSqlInsert turns into SQL. Callers set its fields before calling.
    ''' </summary>
    Public DataKoujiKeirekiData As TableKoujiKeirekiData
    ''' <summary>
    ''' The upper bound of 0 gives one element from the start. The constructor fills it, and a
    ''' successful GetDataList replaces the whole array.
    ''' </summary>
    Public DataKoujiKeirekiDataList(0) As TableKoujiKeirekiData

    Public Sub New()
        ' These match the second arguments that GetDataList passes to cc.bsVal, except
        ' KoujiUkeoiGaku, which is 0 here but read with -1L.
        With DataKoujiKeirekiData
            .ShinsaCode = 0
            .KeirekiNo = 0
            .Tyuumonsya = ""
            .MotoShita = 0
            .JVKubun = 0
            .KanseiMisei = 0
            .KousyuCode = 0
            .KoujiName = ""
            .KoujiGenba = ""
            .GijutusyaName = ""
            .Syunin = 0
            .kanri = 0
            .UkeoiGaku = 0
            .Utiwake = 0
            .TyakkouDate = #1/1/1753#
            .KanseiDate = #1/1/1753#
            .KeirekiNo_WK = 0
            .IsInsatuTaisho = 0
            .GijutusyaName2 = ""
            .Syunin2 = 0
            .kanri2 = 0
            .KoushinDate = #1/1/1753#
            .KoujiShinkouKijun = 0
            .KoujiUkeoiGaku = 0
        End With
        ' Copies the blank record into element 0, so code that reads the list before any
        ' successful GetDataList sees empty strings rather than Nothing.
        With DataKoujiKeirekiDataList(0)
            .ShinsaCode = DataKoujiKeirekiData.ShinsaCode
            .KeirekiNo = DataKoujiKeirekiData.KeirekiNo
            .Tyuumonsya = DataKoujiKeirekiData.Tyuumonsya
            .MotoShita = DataKoujiKeirekiData.MotoShita
            .JVKubun = DataKoujiKeirekiData.JVKubun
            .KanseiMisei = DataKoujiKeirekiData.KanseiMisei
            .KousyuCode = DataKoujiKeirekiData.KousyuCode
            .KoujiName = DataKoujiKeirekiData.KoujiName
            .KoujiGenba = DataKoujiKeirekiData.KoujiGenba
            .GijutusyaName = DataKoujiKeirekiData.GijutusyaName
            .Syunin = DataKoujiKeirekiData.Syunin
            .kanri = DataKoujiKeirekiData.kanri
            .UkeoiGaku = DataKoujiKeirekiData.UkeoiGaku
            .Utiwake = DataKoujiKeirekiData.Utiwake
            .TyakkouDate = DataKoujiKeirekiData.TyakkouDate
            .KanseiDate = DataKoujiKeirekiData.KanseiDate
            .KeirekiNo_WK = DataKoujiKeirekiData.KeirekiNo_WK
            .IsInsatuTaisho = DataKoujiKeirekiData.IsInsatuTaisho
            .GijutusyaName2 = DataKoujiKeirekiData.GijutusyaName2
            .Syunin2 = DataKoujiKeirekiData.Syunin2
            .kanri2 = DataKoujiKeirekiData.kanri2
            .KoushinDate = DataKoujiKeirekiData.KoushinDate
            .KoujiShinkouKijun = DataKoujiKeirekiData.KoujiShinkouKijun
            .KoujiUkeoiGaku = DataKoujiKeirekiData.KoujiUkeoiGaku
        End With
    End Sub

    ''' <summary>
    ''' DataGridView表示用
    ''' </summary>
    Public Function GetDataList(ByVal ShinsaCode As Integer, Optional ByVal Non As Boolean = False) As Boolean
        ' Becomes True only when the query succeeds and returns at least one row. With zero rows
        ' or an exception, DataKoujiKeirekiDataList and RecCount keep whatever they held before.
        Dim RtnSts As Boolean = False
        Try
            db.Clear()
            Call db.AddSelect("*")
            Call db.AddFrom(TableName)
            Call db.AddWhere("ShinsaCode", "=", ShinsaCode)
            ' Rows whose KousyuCode is 99 are left out, and the value is passed as a string.
            Call db.AddWhere("KousyuCode", "<> ", "99")
            ' When Non is True, rows go by KousyuCode, then KanseiMisei, then largest UkeoiGaku
            ' first. For example, two rows sharing both codes with UkeoiGaku 500 and 800 come out
            ' as 800 then 500. Otherwise rows go by KousyuCode, then KeirekiNo.
            If Non Then
                Call db.AddOrderBy("KousyuCode")
                Call db.AddOrderBy("KanseiMisei")
                Call db.AddOrderBy("UkeoiGaku DESC")
            Else
                Call db.AddOrderBy("KousyuCode")
                Call db.AddOrderBy("KeirekiNo")
            End If
            If db.GetDataSet(db.SelectFromWhereOrder) = True Then
                If db.TableSet.Rows.Count > 0 Then
                    Me.RecCount = db.TableSet.Rows.Count
                    ' ReDim takes an upper bound, so 3 rows give indices 0 to 3. The loop fills 0
                    ' to 2 and index 3 stays a default record, so iterate up to RecCount, not the
                    ' array length.
                    ReDim DataKoujiKeirekiDataList(Me.RecCount)
                    For ii As Integer = 0 To Me.RecCount - 1
                        With DataKoujiKeirekiDataList(ii)
                            ' Each column goes through cc.bsVal with a second argument of the
                            ' field's type: 0, 0L, an empty string or the placeholder date.
                            .ShinsaCode = cc.bsVal(db.TableSet.Rows(ii).Item("ShinsaCode"), 0)
                            .KeirekiNo = cc.bsVal(db.TableSet.Rows(ii).Item("KeirekiNo"), 0)
                            .Tyuumonsya = cc.bsVal(db.TableSet.Rows(ii).Item("Tyuumonsya"), "")
                            .MotoShita = cc.bsVal(db.TableSet.Rows(ii).Item("MotoShita"), 0)
                            .JVKubun = cc.bsVal(db.TableSet.Rows(ii).Item("JVKubun"), 0)
                            .KanseiMisei = cc.bsVal(db.TableSet.Rows(ii).Item("KanseiMisei"), 0)
                            .KousyuCode = cc.bsVal(db.TableSet.Rows(ii).Item("KousyuCode"), 0)
                            .KoujiName = cc.bsVal(db.TableSet.Rows(ii).Item("KoujiName"), "")
                            .KoujiGenba = cc.bsVal(db.TableSet.Rows(ii).Item("KoujiGenba"), "")
                            .GijutusyaName = cc.bsVal(db.TableSet.Rows(ii).Item("GijutusyaName"), "")
                            .Syunin = cc.bsVal(db.TableSet.Rows(ii).Item("Syunin"), 0)
                            .kanri = cc.bsVal(db.TableSet.Rows(ii).Item("kanri"), 0)
                            .UkeoiGaku = cc.bsVal(db.TableSet.Rows(ii).Item("UkeoiGaku"), 0L)
                            .Utiwake = cc.bsVal(db.TableSet.Rows(ii).Item("Utiwake"), 0L)
                            .TyakkouDate = cc.bsVal(db.TableSet.Rows(ii).Item("TyakkouDate"), #1/1/1753#)
                            .KanseiDate = cc.bsVal(db.TableSet.Rows(ii).Item("KanseiDate"), #1/1/1753#)
                            .KeirekiNo_WK = cc.bsVal(db.TableSet.Rows(ii).Item("KeirekiNo_WK"), 0)
                            .IsInsatuTaisho = cc.bsVal(db.TableSet.Rows(ii).Item("IsInsatuTaisho"), 0)
                            .GijutusyaName2 = cc.bsVal(db.TableSet.Rows(ii).Item("GijutusyaName2"), "")
                            .Syunin2 = cc.bsVal(db.TableSet.Rows(ii).Item("Syunin2"), 0)
                            .kanri2 = cc.bsVal(db.TableSet.Rows(ii).Item("kanri2"), 0)
                            .KoushinDate = cc.bsVal(db.TableSet.Rows(ii).Item("KoushinDate"), #1/1/1753#)
                            .KoujiShinkouKijun = cc.bsVal(db.TableSet.Rows(ii).Item("KoujiShinkouKijun"), 0)
                            ' This is the only field read with -1L as the second argument. Every
                            ' other numeric field here uses 0 or 0L.
                            .KoujiUkeoiGaku = cc.bsVal(db.TableSet.Rows(ii).Item("KoujiUkeoiGaku"), -1L)
                        End With
                    Next
                    RtnSts = True
                End If
            End If
        Catch ex As Exception
            ' The message is stored and False is returned. The exception is not rethrown.
            Me.ErrMsg = ex.Message
        End Try
        GetDataList = RtnSts
    End Function

    ''' <summary>
    ''' Shadows hides the base class's GetSqlInsert, so a call made through a ShinsaDataCls
    ''' reference reaches the base version instead.
    ''' </summary>
    Public Shadows Function GetSqlInsert() As String

        Dim sql As String = ""
        Try
            db.Clear()
            db.AddFrom(TableName)

            With DataKoujiKeirekiData
                db.AddInsert("ShinsaCode", .ShinsaCode)
                db.AddInsert("KeirekiNo", .KeirekiNo)
                db.AddInsert("Tyuumonsya", .Tyuumonsya)
                db.AddInsert("MotoShita", .MotoShita)
                db.AddInsert("JVKubun", .JVKubun)
                db.AddInsert("KanseiMisei", .KanseiMisei)
                db.AddInsert("KousyuCode", .KousyuCode)
                db.AddInsert("KoujiName", .KoujiName)
                db.AddInsert("KoujiGenba", .KoujiGenba)
                db.AddInsert("GijutusyaName", .GijutusyaName)
                db.AddInsert("Syunin", .Syunin)
                db.AddInsert("kanri", .kanri)
                db.AddInsert("UkeoiGaku", .UkeoiGaku)
                db.AddInsert("Utiwake", .Utiwake)
                db.AddInsert("TyakkouDate", .TyakkouDate)
                db.AddInsert("KanseiDate", .KanseiDate)
                db.AddInsert("KeirekiNo_WK", .KeirekiNo_WK)
                db.AddInsert("IsInsatuTaisho", .IsInsatuTaisho)
                db.AddInsert("GijutusyaName2", .GijutusyaName2)
                db.AddInsert("Syunin2", .Syunin2)
                db.AddInsert("kanri2", .kanri2)
                ' Stamps the time of building the statement rather than the record's KoushinDate.
                db.AddInsert("KoushinDate", Now)
                db.AddInsert("KoujiShinkouKijun", .KoujiShinkouKijun)
                db.AddInsert("KoujiUkeoiGaku", .KoujiUkeoiGaku)

            End With


            ' If any step throws, sql keeps its initial empty value and is returned as is. ErrMsg
            ' is not set here, unlike in GetDataList.
            sql = db.InsertFromValue
        Catch ex As Exception
        End Try
        GetSqlInsert = sql

    End Function


End Class
