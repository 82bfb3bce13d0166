' Reads and inserts rows of the Gijutusya table, keyed by ShinsaCode and NameCode. One record
' lives in DataGijutusyaData and a result set lives in DataGijutusyaList; the constructor fills
' both with placeholder values. The GetData overloads copy the first matching row into
' DataGijutusyaData, and GetDataList fills the array and RecCount. GetSqlInsert reads
' DataGijutusyaData, so that field must be loaded or set first, and the returned text goes on to
' ExecuteSql. No method rethrows: failures come back as False or "", and the read methods also
' copy the exception message into ErrMsg.
Option Explicit On

Imports System.Runtime.InteropServices
Imports System
Imports System.Windows.Forms

''' <summary>
''' Gijutusyaテーブル request
''' </summary>
Public Class DbTableGijutusya
    Inherits ShinsaDataCls

    ''' <summary>
    ''' Every method passes this to AddFrom, so all reads and the insert target the same table.
    ''' </summary>
    Private Const TableName As String = "Gijutusya"

    ''' <summary>
    ''' Most fields copy a column of the same name. CPDpts comes from the CPDPoints column, while
    ''' KbnCPDLevel and HyoujiKbn are derived in code and are not read from a column.
    ''' </summary>
    Public Structure TableGijutusyaData
        Dim ShinsaCode As Integer
        Dim NameCode As String
        Dim GijutusyaName As String
        Dim Birthday As DateTime
        Dim KousyuCode1 As Integer
        Dim ShikakuCode1 As String
        Dim Kousyuu1 As Integer
        Dim KousyuCode2 As Integer
        Dim ShikakuCode2 As String
        Dim Kousyuu2 As Integer
        Dim KouhuNo As String
        Dim KoushinDate As DateTime
        Dim KeizokuKoyou As Integer '※使っていない
        Dim ZenShinseikijunbi As Integer
        Dim SyokuinID As Integer
        Dim GijutusyaKbn As String
        Dim CPDpts As String
        Dim GinouLevel As Integer
        Dim LevelupDate As DateTime
        ''' <summary>
        ''' Display text built from GijutusyaKbn, CPDPoints, GinouLevel and LevelupDate; only the
        ''' first GetData overload and GetDataList fill it.
        ''' </summary>
        Dim KbnCPDLevel As String
        ''' <summary>
        ''' Set to "1" when both kousyu codes are zero or less and both shikaku codes are empty,
        ''' otherwise "0".
        ''' </summary>
        Dim HyoujiKbn As String
    End Structure

    ''' <summary>
    ''' Shared state: the first GetData overload writes every field but KeizokuKoyou's default, and
    ''' GetSqlInsert reads from here, so a read followed by an insert reuses the loaded values.
    ''' </summary>
    Public DataGijutusyaData As TableGijutusyaData
    ''' <summary>
    ''' After the constructor this holds one copy of the initial record. After GetDataList it holds
    ''' RecCount + 1 elements.
    ''' </summary>
    Public DataGijutusyaList() As TableGijutusyaData

    '初期値設定
    Public Sub New()
        'Birtyday,KoushinDateは、DBにBrowseしても、ないので
        '1753/01/01の日付を初期化値とする。
        DataGijutusyaData.ShinsaCode = 0
        DataGijutusyaData.NameCode = ""
        DataGijutusyaData.GijutusyaName = ""
        ' The same date is the fallback passed to bsVal for every date column in the read methods,
        ' so a loaded record and a fresh one share the same placeholder.
        DataGijutusyaData.Birthday = #1/1/1753#
        ' -1 counts as "no code" in the HyoujiKbn test because that test uses <= 0.
        DataGijutusyaData.KousyuCode1 = -1
        DataGijutusyaData.ShikakuCode1 = ""
        DataGijutusyaData.Kousyuu1 = -1
        DataGijutusyaData.KousyuCode2 = -1
        DataGijutusyaData.ShikakuCode2 = ""
        DataGijutusyaData.Kousyuu2 = -1
        DataGijutusyaData.KouhuNo = ""
        DataGijutusyaData.KoushinDate = #1/1/1753#
        DataGijutusyaData.ZenShinseikijunbi = 0
        DataGijutusyaData.GetHashCode()
        DataGijutusyaData.KbnCPDLevel = "                        "
        DataGijutusyaData.CPDpts = ""
        ' Matches the "0" the read methods assign when any kousyu or shikaku code is present.
        DataGijutusyaData.HyoujiKbn = "0"
        DataGijutusyaData.GijutusyaKbn = ""
        DataGijutusyaData.GinouLevel = 0
        DataGijutusyaData.LevelupDate = #1/1/1753#
        ' ReDim with upper bound 0 gives exactly one element, so index 0 is valid before any list
        ' has been loaded. Assigning the structure stores a copy, so later edits to
        ' DataGijutusyaData do not change this element.
        ReDim DataGijutusyaList(0)
        DataGijutusyaList(0) = DataGijutusyaData
    End Sub

    ''' <summary>
    ''' Gijutusyaテーブル　指定キーのSELECT
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <param name="NameCode"></param>
    ''' <returns></returns>
    Public Overloads Function GetData(ByVal ShinsaCode As Integer, ByVal NameCode As String) As Boolean

        ' Stays False unless a row is found and copied; an empty result and an exception both
        ' leave it False.
        GetData = False
        Dim sLevelTyuukyuBasic As String    '中級:基本情報(技術講習会)
        Dim sLevelHajimeteKyoshuu As String '初めての審査講習会
        Try
            db.Clear()
            db.AddSelect("*")
            db.AddFrom(TableName)
            db.AddWhere("ShinsaCode", "=", ShinsaCode)
            db.AddWhere("NameCode", "=", NameCode)
            If db.GetDataSet(db.SelectFromWhereOrder) Then
                If db.TableSet.Rows.Count > 0 Then
                    ' Only row 0 is used. If the two keys match more than one row, the others are
                    ' ignored.
                    DataGijutusyaData.ShinsaCode = bsVal(db.TableSet.Rows(0)("ShinsaCode"), 0)
                    DataGijutusyaData.NameCode = bsVal(db.TableSet.Rows(0)("NameCode"), "")
                    DataGijutusyaData.GijutusyaName = bsVal(db.TableSet.Rows(0)("GijutusyaName"), "")
                    DataGijutusyaData.Birthday = bsVal(db.TableSet.Rows(0)("Birthday"), #1/1/1753#)
                    DataGijutusyaData.KousyuCode1 = bsVal(db.TableSet.Rows(0)("KousyuCode1"), -1)
                    DataGijutusyaData.ShikakuCode1 = bsVal(db.TableSet.Rows(0)("ShikakuCode1"), "")
                    DataGijutusyaData.Kousyuu1 = bsVal(db.TableSet.Rows(0)("Kousyuu1"), -1)
                    DataGijutusyaData.KousyuCode2 = bsVal(db.TableSet.Rows(0)("KousyuCode2"), -1)
                    DataGijutusyaData.ShikakuCode2 = bsVal(db.TableSet.Rows(0)("ShikakuCode2"), "")
                    DataGijutusyaData.Kousyuu2 = bsVal(db.TableSet.Rows(0)("Kousyuu2"), -1)
                    DataGijutusyaData.KouhuNo = bsVal(db.TableSet.Rows(0)("KouhuNo"), "")
                    DataGijutusyaData.KoushinDate = bsVal(db.TableSet.Rows(0)("KoushinDate"), #1/1/1753#)
                    DataGijutusyaData.KeizokuKoyou = bsVal(db.TableSet.Rows(0)("KeizokuKoyou"), 0)
                    DataGijutusyaData.ZenShinseikijunbi = bsVal(db.TableSet.Rows(0)("ZenShinseikijunbi"), 0)
                    DataGijutusyaData.GijutusyaKbn = bsVal(db.TableSet.Rows(0)("GijutusyaKbn"), "")
                    Dim GijutusyaKbn As String = bsVal(db.TableSet.Rows(0)("GijutusyaKbn"), "")
                    ' The kind picks the text layout: "" or "0" gives CPD points only, "1" gives
                    ' level only, and "2" gives both. Any other value skips every case, so
                    ' KbnCPDLevel and CPDpts keep whatever they held before this call.
                    Select Case bsVal(db.TableSet.Rows(0)("GijutusyaKbn"), "")
                        Case "", "0"
                            ' The padding keeps the points two characters wide. The dash and
                            ' trailing spaces then fill the width that the level part occupies in
                            ' the other cases.
                            DataGijutusyaData.KbnCPDLevel = "CPD:" & (Microsoft.VisualBasic.Right("  " & bsVal(db.TableSet.Rows(0)("CPDPoints"), 0).ToString, 2))
                            DataGijutusyaData.KbnCPDLevel = DataGijutusyaData.KbnCPDLevel & "-                "
                            DataGijutusyaData.CPDpts = bsVal(db.TableSet.Rows(0)("CPDPoints"), 0).ToString
                        Case "1"
                            DataGijutusyaData.CPDpts = "0"
                            ' With Option Strict off, the integer level and, on the next line, the
                            ' date convert implicitly to strings. The date text follows the
                            ' current culture's short date format.
                            sLevelTyuukyuBasic = bsVal(db.TableSet.Rows(0)("GinouLevel"), 0)
                            sLevelHajimeteKyoshuu = bsVal(db.TableSet.Rows(0)("LevelupDate"), #1/1/1753#)
                            ' This drops the first two characters. Under a yyyy/MM/dd culture,
                            ' 2020/05/10 becomes "20/05/10", so the year shows as two digits.
                            sLevelHajimeteKyoshuu = sLevelHajimeteKyoshuu.Substring(2)
                            ' The six leading spaces stand in for the six-character "CPD:nn"
                            ' prefix, so "-L:" lines up with the same text in the other kinds. For
                            ' level 3 on 2020/05/10 the result is "      -L:3, 20/05/10".
                            DataGijutusyaData.KbnCPDLevel = "      -L:" & sLevelTyuukyuBasic & ", " & sLevelHajimeteKyoshuu
                        Case "2"
                            'Basic
                            DataGijutusyaData.KbnCPDLevel = "CPD:" & (Microsoft.VisualBasic.Right("  " & bsVal(db.TableSet.Rows(0)("CPDPoints"), 0).ToString, 2))
                            DataGijutusyaData.CPDpts = bsVal(db.TableSet.Rows(0)("CPDPoints"), 0).ToString
                            'Add
                            sLevelTyuukyuBasic = bsVal(db.TableSet.Rows(0)("GinouLevel"), 0)
                            sLevelHajimeteKyoshuu = bsVal(db.TableSet.Rows(0)("LevelupDate"), #1/1/1753#)
                            sLevelHajimeteKyoshuu = sLevelHajimeteKyoshuu.Substring(2)
                            ' The level part is appended straight after the CPD prefix, with no
                            ' spacer. For points 8, level 3 and 2020/05/10 the result is "CPD:
                            ' 8-L:3, 20/05/10".
                            DataGijutusyaData.KbnCPDLevel = DataGijutusyaData.KbnCPDLevel & "-L:" & sLevelTyuukyuBasic & ", " & sLevelHajimeteKyoshuu
                    End Select
                    ' All four conditions are evaluated (And, not AndAlso). That is harmless here
                    ' because none has side effects.
                    If DataGijutusyaData.KousyuCode1 <= 0 And _
                       DataGijutusyaData.ShikakuCode1 = "" And _
                       DataGijutusyaData.KousyuCode2 <= 0 And _
                       DataGijutusyaData.ShikakuCode2 = "" Then
                        DataGijutusyaData.HyoujiKbn = "1"
                    Else
                        DataGijutusyaData.HyoujiKbn = "0"
                    End If
                    ' These are stored for every kind, including "" and "0", where they do not
                    ' appear in KbnCPDLevel.
                    DataGijutusyaData.GinouLevel = bsVal(db.TableSet.Rows(0)("GinouLevel"), 0)
                    DataGijutusyaData.LevelupDate = bsVal(db.TableSet.Rows(0)("LevelupDate"), #1/1/1753#)
                    GetData = True
                End If
            End If

        Catch ex As Exception
            ' The exception is swallowed. Fields assigned before the failing line keep their new
            ' values, so DataGijutusyaData may be partly updated when False comes back.
            ErrMsg = ex.Message
        End Try
    End Function

    'ｲﾝｽﾀﾝｽ用
    Public Overloads Function GetData(ByVal ShinsaCode As Integer, ByVal NameCode As String, _
                            ByVal GijutusyaKbnPRM As String) As Boolean  'Instans

        ' This variant copies the same base columns but never sets KbnCPDLevel, CPDpts, GinouLevel
        ' or LevelupDate; those keep values from earlier calls or the constructor.
        GetData = False
        Try
            db.Clear()
            db.AddSelect("*")
            db.AddFrom(TableName)
            db.AddWhere("ShinsaCode", "=", ShinsaCode)
            db.AddWhere("NameCode", "=", NameCode)
            ' "Gijutu" excludes kind "1", "Ginou" keeps kinds 1 and 2, and any other value adds no
            ' kind filter at all.
            If GijutusyaKbnPRM = "Gijutu" Then
                db.AddWhere("GijutusyaKbn", "<>", "1")   'Basic以外
            ElseIf GijutusyaKbnPRM = "Ginou" Then
                ' This condition is passed as one literal text with no separate value, unlike the
                ' other AddWhere calls.
                db.AddWhere("(GijutusyaKbn = 1 or GijutusyaKbn = 2)")
            End If
            If db.GetDataSet(db.SelectFromWhereOrder) Then
                If db.TableSet.Rows.Count > 0 Then
                    DataGijutusyaData.ShinsaCode = bsVal(db.TableSet.Rows(0)("ShinsaCode"), 0)
                    DataGijutusyaData.NameCode = bsVal(db.TableSet.Rows(0)("NameCode"), "")
                    DataGijutusyaData.GijutusyaName = bsVal(db.TableSet.Rows(0)("GijutusyaName"), "")
                    DataGijutusyaData.Birthday = bsVal(db.TableSet.Rows(0)("Birthday"), #1/1/1753#)
                    DataGijutusyaData.KousyuCode1 = bsVal(db.TableSet.Rows(0)("KousyuCode1"), -1)
                    DataGijutusyaData.ShikakuCode1 = bsVal(db.TableSet.Rows(0)("ShikakuCode1"), "")
                    DataGijutusyaData.Kousyuu1 = bsVal(db.TableSet.Rows(0)("Kousyuu1"), -1)
                    DataGijutusyaData.KousyuCode2 = bsVal(db.TableSet.Rows(0)("KousyuCode2"), -1)
                    DataGijutusyaData.ShikakuCode2 = bsVal(db.TableSet.Rows(0)("ShikakuCode2"), "")
                    DataGijutusyaData.Kousyuu2 = bsVal(db.TableSet.Rows(0)("Kousyuu2"), -1)
                    DataGijutusyaData.KouhuNo = bsVal(db.TableSet.Rows(0)("KouhuNo"), "")
                    DataGijutusyaData.KoushinDate = bsVal(db.TableSet.Rows(0)("KoushinDate"), #1/1/1753#)
                    DataGijutusyaData.KeizokuKoyou = bsVal(db.TableSet.Rows(0)("KeizokuKoyou"), 0)
                    DataGijutusyaData.ZenShinseikijunbi = bsVal(db.TableSet.Rows(0)("ZenShinseikijunbi"), 0)
                    DataGijutusyaData.GijutusyaKbn = bsVal(db.TableSet.Rows(0)("GijutusyaKbn"), "")
                    If DataGijutusyaData.KousyuCode1 <= 0 And _
                       DataGijutusyaData.ShikakuCode1 = "" And _
                       DataGijutusyaData.KousyuCode2 <= 0 And _
                       DataGijutusyaData.ShikakuCode2 = "" Then
                        DataGijutusyaData.HyoujiKbn = "1"
                    Else
                        DataGijutusyaData.HyoujiKbn = "0"
                    End If
                    GetData = True
                End If
            End If

        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Gijutusyaテーブル　指定キーのList
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <returns></returns>
    Public Function GetDataList(ByVal ShinsaCode As Integer, Optional ByVal OrderKey As String = "") As Boolean

        ' False unless at least one row is found. In that case DataGijutusyaList and RecCount keep
        ' their earlier contents.
        GetDataList = False

        Dim Key As String = ""
        Dim sLevelTyuukyuBasic As String    '中級:基本情報(技術講習会)
        Dim sLevelHajimeteKyoshuu As String '初めての審査講習会
        Try
            db.Clear()
            db.AddSelect("*")
            db.AddFrom(TableName)
            db.AddWhere("ShinsaCode", "=", ShinsaCode)
            ' OrderKey is passed through unchanged; without it, rows come back ordered by
            ' NameCode.
            If OrderKey <> "" Then
                db.AddOrderBy(OrderKey)
            Else
                db.AddOrderBy("NameCode")
            End If
            If db.GetDataSet(db.SelectFromWhereOrder) Then
                If db.TableSet.Rows.Count > 0 Then
                    ' RecCount is only updated when rows exist, so after an empty or failed call
                    ' it still reflects the previous list.
                    RecCount = db.TableSet.Rows.Count
                    ' ReDim without Preserve discards the old contents. Upper bound RecCount gives
                    ' one more slot than the loop fills, so the last element keeps default values
                    ' (Nothing strings, zero numbers). Callers should iterate from 0 to RecCount -
                    ' 1.
                    ReDim DataGijutusyaList(RecCount)
                    For i As Integer = 0 To RecCount - 1
                        DataGijutusyaList(i).ShinsaCode = bsVal(db.TableSet.Rows(i)("ShinsaCode"), 0)
                        DataGijutusyaList(i).NameCode = bsVal(db.TableSet.Rows(i)("NameCode"), "")
                        DataGijutusyaList(i).GijutusyaName = bsVal(db.TableSet.Rows(i)("GijutusyaName"), "")
                        DataGijutusyaList(i).Birthday = bsVal(db.TableSet.Rows(i)("Birthday"), #1/1/1753#)
                        DataGijutusyaList(i).KousyuCode1 = bsVal(db.TableSet.Rows(i)("KousyuCode1"), -1)
                        DataGijutusyaList(i).ShikakuCode1 = bsVal(db.TableSet.Rows(i)("ShikakuCode1"), "")
                        DataGijutusyaList(i).Kousyuu1 = bsVal(db.TableSet.Rows(i)("Kousyuu1"), -1)
                        DataGijutusyaList(i).KousyuCode2 = bsVal(db.TableSet.Rows(i)("KousyuCode2"), -1)
                        DataGijutusyaList(i).ShikakuCode2 = bsVal(db.TableSet.Rows(i)("ShikakuCode2"), "")
                        DataGijutusyaList(i).Kousyuu2 = bsVal(db.TableSet.Rows(i)("Kousyuu2"), -1)
                        DataGijutusyaList(i).KouhuNo = bsVal(db.TableSet.Rows(i)("KouhuNo"), "")
                        DataGijutusyaList(i).KoushinDate = bsVal(db.TableSet.Rows(i)("KoushinDate"), #1/1/1753#)
                        DataGijutusyaList(i).KeizokuKoyou = bsVal(db.TableSet.Rows(i)("KeizokuKoyou"), 0)
                        DataGijutusyaList(i).ZenShinseikijunbi = bsVal(db.TableSet.Rows(i)("ZenShinseikijunbi"), 0)
                        DataGijutusyaList(i).GijutusyaKbn = bsVal(db.TableSet.Rows(i)("GijutusyaKbn"), "") 'BASIC CPD Add
                        Dim GijutusyaKbn As String = bsVal(db.TableSet.Rows(i)("GijutusyaKbn"), "")
                        ' Same layout rules as in GetData. For a kind outside "", "0", "1" and
                        ' "2", this element's KbnCPDLevel and CPDpts stay at the default values
                        ' left by the ReDim.
                        Select Case bsVal(db.TableSet.Rows(i)("GijutusyaKbn"), "")
                            Case "", "0"
                                ' As in GetData, the points are padded to two characters:
                                ' 5 gives "CPD: 5", 12 gives "CPD:12".
                                DataGijutusyaList(i).KbnCPDLevel = "CPD:" & (Microsoft.VisualBasic.Right("  " & bsVal(db.TableSet.Rows(i)("CPDPoints"), 0).ToString, 2))
                                DataGijutusyaList(i).KbnCPDLevel = DataGijutusyaList(i).KbnCPDLevel & "-                "
                                DataGijutusyaList(i).CPDpts = bsVal(db.TableSet.Rows(i)("CPDPoints"), 0).ToString
                            Case "1"
                                DataGijutusyaList(i).CPDpts = "0"
                                ' These two locals are reused across iterations but reassigned
                                ' before each use, so no value carries over from the previous row.
                                sLevelTyuukyuBasic = bsVal(db.TableSet.Rows(i)("GinouLevel"), 0)
                                sLevelHajimeteKyoshuu = bsVal(db.TableSet.Rows(i)("LevelupDate"), #1/1/1753#)
                                sLevelHajimeteKyoshuu = sLevelHajimeteKyoshuu.Substring(2)
                                DataGijutusyaList(i).KbnCPDLevel = "      -L:" & sLevelTyuukyuBasic & ", " & sLevelHajimeteKyoshuu
                            Case "2"
                                'Basic
                                DataGijutusyaList(i).KbnCPDLevel = "CPD:" & (Microsoft.VisualBasic.Right("  " & bsVal(db.TableSet.Rows(i)("CPDPoints"), 0).ToString, 2))
                                DataGijutusyaList(i).CPDpts = bsVal(db.TableSet.Rows(i)("CPDPoints"), 0).ToString
                                'Add
                                sLevelTyuukyuBasic = bsVal(db.TableSet.Rows(i)("GinouLevel"), 0)
                                sLevelHajimeteKyoshuu = bsVal(db.TableSet.Rows(i)("LevelupDate"), #1/1/1753#)
                                sLevelHajimeteKyoshuu = sLevelHajimeteKyoshuu.Substring(2)
                                DataGijutusyaList(i).KbnCPDLevel = DataGijutusyaList(i).KbnCPDLevel & "-L:" & sLevelTyuukyuBasic & ", " & sLevelHajimeteKyoshuu
                        End Select
                        ' Same display rule as in GetData: "1" only when no kousyu or shikaku code
                        ' is present in the row.
                        If DataGijutusyaList(i).KousyuCode1 <= 0 And _
                           DataGijutusyaList(i).ShikakuCode1 = "" And _
                           DataGijutusyaList(i).KousyuCode2 <= 0 And _
                           DataGijutusyaList(i).ShikakuCode2 = "" Then
                            DataGijutusyaList(i).HyoujiKbn = "1"
                        Else
                            DataGijutusyaList(i).HyoujiKbn = "0"
                        End If
                        DataGijutusyaList(i).GinouLevel = bsVal(db.TableSet.Rows(i)("GinouLevel"), 0)
                        DataGijutusyaList(i).LevelupDate = bsVal(db.TableSet.Rows(i)("LevelupDate"), #1/1/1753#)
                    Next
                    GetDataList = True
                End If
            End If

        Catch ex As Exception
            ' Elements filled before the exception stay in the freshly re-dimensioned array, while
            ' RecCount already holds the new row count.
            ErrMsg = ex.Message
        End Try


    End Function

    ''' <summary>
    ''' SQL INSERT 文（値を含む) 返しのSqlはExecuteSql()へ。
    ''' </summary>
    ''' <returns></returns>
    Public Shadows Function GetSqlInsert() As String
        ' Shadows hides the base class method of the same name, so a call through a
        ' ShinsaDataCls-typed reference reaches the base version instead. An exception leaves the
        ' result "" without setting ErrMsg.
        GetSqlInsert = ""
        Try
            db.Clear()
            ' Only the first eleven identity and qualification columns plus KoushinDate are
            ' written. GijutusyaKbn, CPD, level and ZenShinseikijunbi values in DataGijutusyaData
            ' are not part of the insert.
            db.AddFrom(TableName)
            db.AddInsert("ShinsaCode", DataGijutusyaData.ShinsaCode)
            db.AddInsert("NameCode", DataGijutusyaData.NameCode)
            db.AddInsert("GijutusyaName", DataGijutusyaData.GijutusyaName)
            db.AddInsert("Birthday", DataGijutusyaData.Birthday)
            db.AddInsert("KousyuCode1", DataGijutusyaData.KousyuCode1)
            db.AddInsert("ShikakuCode1", DataGijutusyaData.ShikakuCode1)
            db.AddInsert("Kousyuu1", DataGijutusyaData.Kousyuu1)
            db.AddInsert("KousyuCode2", DataGijutusyaData.KousyuCode2)
            db.AddInsert("ShikakuCode2", DataGijutusyaData.ShikakuCode2)
            db.AddInsert("Kousyuu2", DataGijutusyaData.Kousyuu2)
            db.AddInsert("KouhuNo", DataGijutusyaData.KouhuNo)
            ' The update date is taken from the clock at build time, so
            ' DataGijutusyaData.KoushinDate is ignored here.
            db.AddInsert("KoushinDate", Now)
            ' The statement text is returned rather than run; executing it is left to the caller.
            GetSqlInsert = db.InsertFromValue()

        Catch ex As Exception

        End Try

    End Function
End Class
