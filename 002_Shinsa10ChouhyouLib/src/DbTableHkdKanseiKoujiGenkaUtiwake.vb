''' <summary>
''' Reads, deletes and inserts the KanseiKoujiGenkaUtiwake row kept per ShinsaCode. GetData selects
''' by the public ShinsaCode field and copies the first matching row into
''' DataHkdKanseiKoujiGenkaUtiwakeData. GetSqlDelete builds DELETE text keyed on that same field,
''' while GetSqlInsert builds INSERT text from the structure's own values. The two SQL methods only
''' return text and leave running it to the caller. All three call db.Clear() before adding their
''' own clauses to db, which this class does not declare and which they share.
''' </summary>
Public Class DbTableHkdKanseiKoujiGenkaUtiwake
    Inherits ShinsaDataCls

    ''' <summary>
    ''' Table name used in every FROM clause built here; the column names passed to db are spelled
    ''' out in each method and must match this table.
    ''' </summary>
    Private Const TableName As String = "KanseiKoujiGenkaUtiwake"


    ''' <summary>
    ''' Key used by GetData and GetSqlDelete to pick the row. GetSqlInsert ignores it and writes
    ''' DataHkdKanseiKoujiGenkaUtiwakeData.ShinsaCode instead, so a caller replacing a row must set
    ''' both to the same code.
    ''' </summary>
    Public ShinsaCode As Integer = 0

    '完成工事原価テーブル内容
    Public Structure TableHkdKanseiKoujiGenkaUtiwakeData
        ''' <summary>
        ''' Key column as read back from the table; this, not the class field, is what GetSqlInsert
        ''' stores.
        ''' </summary>
        Public ShinsaCode As Integer
        Public DouryokuYousuiKounetuhi As Integer
        Public KikaiTouKeihi As Integer
        Public GenkaSyoukyakuhi As Integer
        Public Sekkeihi As Integer
        Public RoumuKanrihi As Integer
        Public Sozeikouka As Integer
        Public TidaiYatin As Integer
        Public Hokenryou As Integer
        Public JuugyouinKyuuryouTeate As Integer
        Public Taisyokukin As Integer
        Public HouteiHukurihi As Integer        '2018.03.06
        Public HukuriKouseihi As Integer
        Public JimuYouhinhi As Integer
        Public TushinKoutuhi As Integer
        Public Kousaihi As Integer
        Public Hosyouhi As Integer
        ''' <summary>
        ''' Kamoku1 to Kamoku5 and Gaku1 to Gaku5 are read and written under matching numbers, so
        ''' KamokuN and GakuN travel side by side through GetData and GetSqlInsert.
        ''' </summary>
        Public Kamoku1 As String
        Public Kamoku2 As String
        Public Kamoku3 As String
        Public Kamoku4 As String
        Public Kamoku5 As String
        Public Gaku1 As Integer
        Public Gaku2 As Integer
        Public Gaku3 As Integer
        Public Gaku4 As Integer
        Public Gaku5 As Integer
        Public Zappi As Integer
        ''' <summary>
        ''' Read and written as stored; nothing here adds up the other amounts to check or recompute
        ''' it.
        ''' </summary>
        Public KeihiGoukei As Integer
        ''' <summary>
        ''' Filled by GetData, but GetSqlInsert does not write this value and stamps the row with
        ''' Now instead.
        ''' </summary>
        Public KoushinDate As DateTime
    End Structure

    ''' <summary>
    ''' The one record that GetData fills and GetSqlInsert reads. When GetData finds no row it
    ''' leaves this untouched, so it may still hold an earlier row.
    ''' </summary>
    Public DataHkdKanseiKoujiGenkaUtiwakeData As TableHkdKanseiKoujiGenkaUtiwakeData


    'データ取得メソッド
    'return:True=正常,False=異常(ErrMsgにエラー内容)
    Public Shadows Function GetData() As Boolean
        GetData = False
        Try
            db.Clear()
            db.AddSelect("*")
            db.AddFrom(TableName)
            db.AddWhere("ShinsaCode", "=", ShinsaCode)

            ' No order clause is added, so if several rows share the code, only row 0 is used.
            If db.GetDataSet(db.SelectFromWhereOrder) = True Then
                If db.TableSet.Rows.Count > 0 Then
                    '変数に内容をセット
                    DataHkdKanseiKoujiGenkaUtiwakeData.ShinsaCode = cc.bsVal(db.TableSet.Rows(0)("ShinsaCode"), 0)
                    DataHkdKanseiKoujiGenkaUtiwakeData.DouryokuYousuiKounetuhi = cc.bsVal(db.TableSet.Rows(0)("DouryokuYousuiKounetuhi"), 0)
                    DataHkdKanseiKoujiGenkaUtiwakeData.KikaiTouKeihi = cc.bsVal(db.TableSet.Rows(0)("KikaiTouKeihi"), 0)
                    DataHkdKanseiKoujiGenkaUtiwakeData.GenkaSyoukyakuhi = cc.bsVal(db.TableSet.Rows(0)("GenkaSyoukyakuhi"), 0)
                    DataHkdKanseiKoujiGenkaUtiwakeData.Sekkeihi = cc.bsVal(db.TableSet.Rows(0)("Sekkeihi"), 0)
                    DataHkdKanseiKoujiGenkaUtiwakeData.RoumuKanrihi = cc.bsVal(db.TableSet.Rows(0)("RoumuKanrihi"), 0)
                    DataHkdKanseiKoujiGenkaUtiwakeData.Sozeikouka = cc.bsVal(db.TableSet.Rows(0)("Sozeikouka"), 0)
                    DataHkdKanseiKoujiGenkaUtiwakeData.TidaiYatin = cc.bsVal(db.TableSet.Rows(0)("TidaiYatin"), 0)
                    DataHkdKanseiKoujiGenkaUtiwakeData.Hokenryou = cc.bsVal(db.TableSet.Rows(0)("Hokenryou"), 0)
                    DataHkdKanseiKoujiGenkaUtiwakeData.JuugyouinKyuuryouTeate = cc.bsVal(db.TableSet.Rows(0)("JuugyouinKyuuryouTeate"), 0)
                    DataHkdKanseiKoujiGenkaUtiwakeData.Taisyokukin = cc.bsVal(db.TableSet.Rows(0)("Taisyokukin"), 0)
                    DataHkdKanseiKoujiGenkaUtiwakeData.HouteiHukurihi = cc.bsVal(db.TableSet.Rows(0)("HouteiHukurihi"), 0)             '2018.03.06
                    DataHkdKanseiKoujiGenkaUtiwakeData.HukuriKouseihi = cc.bsVal(db.TableSet.Rows(0)("HukuriKouseihi"), 0)
                    DataHkdKanseiKoujiGenkaUtiwakeData.JimuYouhinhi = cc.bsVal(db.TableSet.Rows(0)("JimuYouhinhi"), 0)
                    DataHkdKanseiKoujiGenkaUtiwakeData.TushinKoutuhi = cc.bsVal(db.TableSet.Rows(0)("TushinKoutuhi"), 0)
                    DataHkdKanseiKoujiGenkaUtiwakeData.Kousaihi = cc.bsVal(db.TableSet.Rows(0)("Kousaihi"), 0)
                    DataHkdKanseiKoujiGenkaUtiwakeData.Hosyouhi = cc.bsVal(db.TableSet.Rows(0)("Hosyouhi"), 0)
                    DataHkdKanseiKoujiGenkaUtiwakeData.Kamoku1 = cc.bsVal(db.TableSet.Rows(0)("Kamoku1"), "")
                    DataHkdKanseiKoujiGenkaUtiwakeData.Kamoku2 = cc.bsVal(db.TableSet.Rows(0)("Kamoku2"), "")
                    DataHkdKanseiKoujiGenkaUtiwakeData.Kamoku3 = cc.bsVal(db.TableSet.Rows(0)("Kamoku3"), "")
                    DataHkdKanseiKoujiGenkaUtiwakeData.Kamoku4 = cc.bsVal(db.TableSet.Rows(0)("Kamoku4"), "")
                    DataHkdKanseiKoujiGenkaUtiwakeData.Kamoku5 = cc.bsVal(db.TableSet.Rows(0)("Kamoku5"), "")
                    DataHkdKanseiKoujiGenkaUtiwakeData.Gaku1 = cc.bsVal(db.TableSet.Rows(0)("Gaku1"), 0)
                    DataHkdKanseiKoujiGenkaUtiwakeData.Gaku2 = cc.bsVal(db.TableSet.Rows(0)("Gaku2"), 0)
                    DataHkdKanseiKoujiGenkaUtiwakeData.Gaku3 = cc.bsVal(db.TableSet.Rows(0)("Gaku3"), 0)
                    DataHkdKanseiKoujiGenkaUtiwakeData.Gaku4 = cc.bsVal(db.TableSet.Rows(0)("Gaku4"), 0)
                    DataHkdKanseiKoujiGenkaUtiwakeData.Gaku5 = cc.bsVal(db.TableSet.Rows(0)("Gaku5"), 0)
                    DataHkdKanseiKoujiGenkaUtiwakeData.Zappi = cc.bsVal(db.TableSet.Rows(0)("Zappi"), 0)
                    DataHkdKanseiKoujiGenkaUtiwakeData.KeihiGoukei = cc.bsVal(db.TableSet.Rows(0)("KeihiGoukei"), 0)
                    DataHkdKanseiKoujiGenkaUtiwakeData.KoushinDate = cc.bsVal(db.TableSet.Rows(0)("KoushinDate"), #1/1/1753#)
                    ' Set only after every field is copied. An exception partway through leaves
                    ' the record partly updated and the result False.
                    GetData = True
                End If
            End If
        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
    End Function

    '--------------------------------------------------------------------------------
    'SQL文取得メソッド(Delete)
    'parm:なし
    'return:実行SQL文
    '--------------------------------------------------------------------------------
    Public Shadows Function GetSqlDelete() As String
        GetSqlDelete = ""
        Try
            db.Clear()
            db.AddFrom(TableName)
            ' Keyed on the class field, so the DELETE text covers every row carrying that code.
            db.AddWhere("ShinsaCode", "=", ShinsaCode)
            GetSqlDelete = db.DeleteFromWhere()
        Catch ex As Exception
        End Try
    End Function

    '--------------------------------------------------------------------------------
    'SQL文取得メソッド(Insert)
    'parm:なし
    'return:実行SQL文
    '--------------------------------------------------------------------------------
    Public Shadows Function GetSqlInsert() As String
        GetSqlInsert = ""
        Try
            db.Clear()
            db.AddFrom(TableName)
            ' The key written is the structure's ShinsaCode, not the class field used by GetData
            ' and GetSqlDelete.
            db.AddInsert("ShinsaCode", DataHkdKanseiKoujiGenkaUtiwakeData.ShinsaCode)
            db.AddInsert("DouryokuYousuiKounetuhi", DataHkdKanseiKoujiGenkaUtiwakeData.DouryokuYousuiKounetuhi)
            db.AddInsert("KikaiTouKeihi", DataHkdKanseiKoujiGenkaUtiwakeData.KikaiTouKeihi)
            db.AddInsert("GenkaSyoukyakuhi", DataHkdKanseiKoujiGenkaUtiwakeData.GenkaSyoukyakuhi)
            db.AddInsert("Sekkeihi", DataHkdKanseiKoujiGenkaUtiwakeData.Sekkeihi)
            db.AddInsert("RoumuKanrihi", DataHkdKanseiKoujiGenkaUtiwakeData.RoumuKanrihi)
            db.AddInsert("Sozeikouka", DataHkdKanseiKoujiGenkaUtiwakeData.Sozeikouka)
            db.AddInsert("TidaiYatin", DataHkdKanseiKoujiGenkaUtiwakeData.TidaiYatin)
            db.AddInsert("Hokenryou", DataHkdKanseiKoujiGenkaUtiwakeData.Hokenryou)
            db.AddInsert("JuugyouinKyuuryouTeate", DataHkdKanseiKoujiGenkaUtiwakeData.JuugyouinKyuuryouTeate)
            db.AddInsert("Taisyokukin", DataHkdKanseiKoujiGenkaUtiwakeData.Taisyokukin)
            db.AddInsert("HouteiHukurihi", DataHkdKanseiKoujiGenkaUtiwakeData.HouteiHukurihi)                       '2018.03.06
            db.AddInsert("HukuriKouseihi", DataHkdKanseiKoujiGenkaUtiwakeData.HukuriKouseihi)
            db.AddInsert("JimuYouhinhi", DataHkdKanseiKoujiGenkaUtiwakeData.JimuYouhinhi)
            db.AddInsert("TushinKoutuhi", DataHkdKanseiKoujiGenkaUtiwakeData.TushinKoutuhi)
            db.AddInsert("Kousaihi", DataHkdKanseiKoujiGenkaUtiwakeData.Kousaihi)
            db.AddInsert("Hosyouhi", DataHkdKanseiKoujiGenkaUtiwakeData.Hosyouhi)
            db.AddInsert("Kamoku1", DataHkdKanseiKoujiGenkaUtiwakeData.Kamoku1)
            db.AddInsert("Kamoku2", DataHkdKanseiKoujiGenkaUtiwakeData.Kamoku2)
            db.AddInsert("Kamoku3", DataHkdKanseiKoujiGenkaUtiwakeData.Kamoku3)
            db.AddInsert("Kamoku4", DataHkdKanseiKoujiGenkaUtiwakeData.Kamoku4)
            db.AddInsert("Kamoku5", DataHkdKanseiKoujiGenkaUtiwakeData.Kamoku5)
            db.AddInsert("Gaku1", DataHkdKanseiKoujiGenkaUtiwakeData.Gaku1)
            db.AddInsert("Gaku2", DataHkdKanseiKoujiGenkaUtiwakeData.Gaku2)
            db.AddInsert("Gaku3", DataHkdKanseiKoujiGenkaUtiwakeData.Gaku3)
            db.AddInsert("Gaku4", DataHkdKanseiKoujiGenkaUtiwakeData.Gaku4)
            db.AddInsert("Gaku5", DataHkdKanseiKoujiGenkaUtiwakeData.Gaku5)
            db.AddInsert("Zappi", DataHkdKanseiKoujiGenkaUtiwakeData.Zappi)
            db.AddInsert("KeihiGoukei", DataHkdKanseiKoujiGenkaUtiwakeData.KeihiGoukei)
            ' The update stamp is the time the text is built, so the structure's KoushinDate never
            ' reaches the table from here. On any exception the method returns "" and ErrMsg stays
            ' unset.
            db.AddInsert("KoushinDate", Now)
            GetSqlInsert = db.InsertFromValue()
        Catch ex As Exception
        End Try
    End Function

End Class
