''' <summary>
''' Holds one KengyouUriageGenka record for a ShinsaCode in the public DataKengyouUriageGenkaData
''' structure and moves it between that structure and db. The two GetData overloads clear db, add
''' select, from and where parts, and fill the structure from one returned row. They differ in which
''' row they read and in the fallback values they pass to cc.bsVal. GetSqlDelete and GetSqlInsert
''' only return the strings from db.DeleteFromWhere and db.InsertFromValue without passing them to
''' GetDataSet. The insert takes every value except the date from the structure's current contents,
''' and every method starts with db.Clear before adding any parts.
''' </summary>
Public Class DbTableKengyouUriageGenka
    Inherits ShinsaDataCls
    '---------------------------------------------------------------------
    '  データベースレイアウト
    '---------------------------------------------------------------------
    Private Const TableName As String = "KengyouUriageGenka"

    ''' <summary>
    ''' All amount fields are Int32; ToukiSeizouGenka1 and ToukiSeizouGenka2 are separate columns
    ''' even though both carry the same label.
    ''' </summary>
    Public Structure TableKengyouUriageGenkaData
        Dim ShinsaCode As Int32                     '審査コード
        Dim KisyuTanaorosi As Int32                 '期首商品棚卸高
        Dim ToukiShiire As Int32                    '当期商品仕入高
        Dim ToukiSeizouGenka1 As Int32              '当期製造原価
        Dim Goukei As Int32                         '小計
        Dim KimatuTanaorosi As Int32                '期末商品棚卸高
        Dim KengyouUriageGenka As Int32             '兼業売上原価
        Dim Zairyouhi As Int32                      '材料費
        Dim Roumuhi As Int32                        '労務費    
        Dim Keihi As Int32                          '経費    
        Dim GaityuuKakouhi As Int32                 '外注加工費    
        Dim ToukiSouHiyou As Int32                  '当期総費用    
        Dim KisyuShikakari As Int32                 '期首仕掛品棚卸高    
        Dim Kei As Int32                            '計    
        Dim KimatuShikakari As Int32                '期末仕掛品棚卸高    
        Dim ToukiSeizouGenka2 As Int32              '当期製造原価
        Dim KoushinDate As DateTime                 '更新年月日
    End Structure


    '---------------------------------------------------------------------
    '   構造体とデータクラスのインスタンス
    '---------------------------------------------------------------------
    Public DataKengyouUriageGenkaData As TableKengyouUriageGenkaData

    '=====================================================================
    '   コンストラクタ
    '=====================================================================
    Public Sub New()
        '------------------------------------------
        '   クラスの初期化
        '------------------------------------------
        With DataKengyouUriageGenkaData
            .ShinsaCode = 0                         '審査コード
            .KisyuTanaorosi = 0                     '期首商品棚卸高
            .ToukiShiire = 0                        '当期商品仕入高
            .ToukiSeizouGenka1 = 0                  '当期製造原価
            .Goukei = 0                             '小計
            .KimatuTanaorosi = 0                    '期末商品棚卸高
            .KengyouUriageGenka = 0                 '兼業売上原価
            .Zairyouhi = 0                          '材料費
            .Roumuhi = 0                            '労務費
            .Keihi = 0                              '経費
            .GaityuuKakouhi = 0                     '外注加工費
            .ToukiSouHiyou = 0                      '当期総費用
            .KisyuShikakari = 0                     '期首仕掛品棚卸高
            .Kei = 0                                '計
            .KimatuShikakari = 0                    '期末仕掛品棚卸高
            .ToukiSeizouGenka2 = 0                  '当期製造原価
            ' The same date is passed as the KoushinDate fallback to cc.bsVal in both GetData
            ' overloads.
            .KoushinDate = #1/1/1753#               '更新年月日
        End With
    End Sub

    ''' <summary>
    ''' Fills the structure from the matching rows, passing 0 to cc.bsVal for every column; when
    ''' several rows share the ShinsaCode it reads the last one returned, and no order is added.
    ''' </summary>
    Public Overloads Function GetData(ByVal ShinsaCode As Integer) As Boolean
        Dim RetValue As Boolean = False
        Try
            db.Clear()

            db.AddSelect("*")
            db.AddFrom(TableName)
            db.AddWhere("ShinsaCode", "=", ShinsaCode)
            If db.GetDataSet(db.SelectFromWhereOrder) = True Then
                If db.TableSet.Rows.Count > 0 Then
                    With DataKengyouUriageGenkaData
                        ' Example: with 2 matching rows intI is 1, so the second row is used; with
                        ' 1 row it is 0.
                        Dim intI As Integer = db.TableSet.Rows.Count - 1
                        .ShinsaCode = cc.bsVal(db.TableSet.Rows(intI).Item("ShinsaCode"), 0)
                        .KisyuTanaorosi = cc.bsVal(db.TableSet.Rows(intI).Item("KisyuTanaorosi"), 0)
                        .ToukiShiire = cc.bsVal(db.TableSet.Rows(intI).Item("ToukiShiire"), 0)
                        .ToukiSeizouGenka1 = cc.bsVal(db.TableSet.Rows(intI).Item("ToukiSeizouGenka1"), 0)
                        .Goukei = cc.bsVal(db.TableSet.Rows(intI).Item("Goukei"), 0)
                        .KimatuTanaorosi = cc.bsVal(db.TableSet.Rows(intI).Item("KimatuTanaorosi"), 0)
                        ' The column for KengyouUriageGenka is named by the TableName constant,
                        ' whose text equals the field name; GetSqlInsert writes that column the
                        ' same way.
                        .KengyouUriageGenka = cc.bsVal(db.TableSet.Rows(intI).Item(TableName), 0)
                        .Zairyouhi = cc.bsVal(db.TableSet.Rows(intI).Item("Zairyouhi"), 0)
                        .Roumuhi = cc.bsVal(db.TableSet.Rows(intI).Item("Roumuhi"), 0)
                        .Keihi = cc.bsVal(db.TableSet.Rows(intI).Item("Keihi"), 0)
                        .GaityuuKakouhi = cc.bsVal(db.TableSet.Rows(intI).Item("GaityuuKakouhi"), 0)
                        .ToukiSouHiyou = cc.bsVal(db.TableSet.Rows(intI).Item("ToukiSouHiyou"), 0)
                        .KisyuShikakari = cc.bsVal(db.TableSet.Rows(intI).Item("KisyuShikakari"), 0)
                        .Kei = cc.bsVal(db.TableSet.Rows(intI).Item("Kei"), 0)
                        .KimatuShikakari = cc.bsVal(db.TableSet.Rows(intI).Item("KimatuShikakari"), 0)
                        .ToukiSeizouGenka2 = cc.bsVal(db.TableSet.Rows(intI).Item("ToukiSeizouGenka2"), 0)
                        .KoushinDate = cc.bsVal(db.TableSet.Rows(intI).Item("KoushinDate"), #1/1/1753#)
                        ' True is set only after every field is read; if an Item lookup throws,
                        ' the fields already assigned keep their new values, the rest keep their
                        ' old ones, and False is returned with ErrMsg set.
                        RetValue = True
                    End With
                End If
            End If
        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
        Return RetValue
    End Function

    ''' <summary>
    ''' Same as the one-argument overload except that it reads the first row and passes defVal as
    ''' the fallback for most amount columns; ShinsaCode, Kei and KoushinDate keep fixed fallbacks.
    ''' </summary>
    Public Overloads Function GetData(ByVal ShinsaCode As Integer, ByVal defVal As Integer) As Boolean
        Dim RetValue As Boolean = False
        Try
            db.Clear()

            db.AddSelect("*")
            db.AddFrom(TableName)
            db.AddWhere("ShinsaCode", "=", ShinsaCode)
            If db.GetDataSet(db.SelectFromWhereOrder) = True Then
                If db.TableSet.Rows.Count > 0 Then
                    With DataKengyouUriageGenkaData
                        .ShinsaCode = cc.bsVal(db.TableSet.Rows(0).Item("ShinsaCode"), 0)
                        .KisyuTanaorosi = cc.bsVal(db.TableSet.Rows(0).Item("KisyuTanaorosi"), defVal)
                        .ToukiShiire = cc.bsVal(db.TableSet.Rows(0).Item("ToukiShiire"), defVal)
                        .ToukiSeizouGenka1 = cc.bsVal(db.TableSet.Rows(0).Item("ToukiSeizouGenka1"), defVal)
                        .Goukei = cc.bsVal(db.TableSet.Rows(0).Item("Goukei"), defVal)
                        .KimatuTanaorosi = cc.bsVal(db.TableSet.Rows(0).Item("KimatuTanaorosi"), defVal)
                        .KengyouUriageGenka = cc.bsVal(db.TableSet.Rows(0).Item(TableName), defVal)
                        .Zairyouhi = cc.bsVal(db.TableSet.Rows(0).Item("Zairyouhi"), defVal)
                        .Roumuhi = cc.bsVal(db.TableSet.Rows(0).Item("Roumuhi"), defVal)
                        .Keihi = cc.bsVal(db.TableSet.Rows(0).Item("Keihi"), defVal)
                        .GaityuuKakouhi = cc.bsVal(db.TableSet.Rows(0).Item("GaityuuKakouhi"), defVal)
                        .ToukiSouHiyou = cc.bsVal(db.TableSet.Rows(0).Item("ToukiSouHiyou"), defVal)
                        .KisyuShikakari = cc.bsVal(db.TableSet.Rows(0).Item("KisyuShikakari"), defVal)
                        ' Kei passes 0 here, not defVal, so a caller's defVal does not reach this
                        ' field.
                        .Kei = cc.bsVal(db.TableSet.Rows(0).Item("Kei"), 0)
                        .KimatuShikakari = cc.bsVal(db.TableSet.Rows(0).Item("KimatuShikakari"), defVal)
                        .ToukiSeizouGenka2 = cc.bsVal(db.TableSet.Rows(0).Item("ToukiSeizouGenka2"), defVal)
                        .KoushinDate = cc.bsVal(db.TableSet.Rows(0).Item("KoushinDate"), #1/1/1753#)
                        RetValue = True
                    End With
                End If
            End If
        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
        Return RetValue
    End Function


    ''' <summary>
    ''' Returns the string from db.DeleteFromWhere for this ShinsaCode; if anything throws, the
    ''' empty string is returned and ErrMsg is not set, unlike in GetData.
    ''' </summary>
    Public Overloads Function GetSqlDelete(ByVal ShinsaCode As Integer) As String
        Dim RetValue As String = ""
        Try
            db.Clear()

            db.AddFrom(TableName)
            db.AddWhere("ShinsaCode", "=", ShinsaCode)
            RetValue = db.DeleteFromWhere
        Catch ex As Exception
        End Try
        Return RetValue
    End Function

    ''' <summary>
    ''' Shadows hides every base member named GetSqlInsert, so a call through a ShinsaDataCls
    ''' reference reaches the base version instead of this one.
    ''' </summary>
    Public Shadows Function GetSqlInsert() As String
        Dim retValue As String = ""
        Try
            db.Clear()

            db.AddFrom(TableName)
            ' Values come from the structure as it stands, so GetData or direct assignment must
            ' come first; a fresh instance inserts zeros.
            With Me.DataKengyouUriageGenkaData
                db.AddInsert("ShinsaCode", .ShinsaCode)
                db.AddInsert("KisyuTanaorosi", .KisyuTanaorosi)
                db.AddInsert("ToukiShiire", .ToukiShiire)
                db.AddInsert("ToukiSeizouGenka1", .ToukiSeizouGenka1)
                db.AddInsert("Goukei", .Goukei)
                db.AddInsert("KimatuTanaorosi", .KimatuTanaorosi)
                db.AddInsert(TableName, .KengyouUriageGenka)
                db.AddInsert("Zairyouhi", .Zairyouhi)
                db.AddInsert("Roumuhi", .Roumuhi)
                db.AddInsert("Keihi", .Keihi)
                db.AddInsert("GaityuuKakouhi", .GaityuuKakouhi)
                db.AddInsert("ToukiSouHiyou", .ToukiSouHiyou)
                db.AddInsert("KisyuShikakari", .KisyuShikakari)
                db.AddInsert("Kei", .Kei)
                db.AddInsert("KimatuShikakari", .KimatuShikakari)
                db.AddInsert("ToukiSeizouGenka2", .ToukiSeizouGenka2)
                ' The current local time is written, not the structure's KoushinDate, so the
                ' stored date is when this string was built.
                db.AddInsert("KoushinDate", Now)

                retValue = db.InsertFromValue
            End With
        Catch ex As Exception
        End Try
        ' An empty string means the Catch path was taken.
        Return retValue
    End Function
End Class
