' Reads the Gijutusya rows for one ShinsaCode and answers count queries on the same table for a
' given KousyuCode. GetGijutusya loads every row for the code, ordered by NameCode, into the
' private ds. GetDataCnt and GetOneData then read from ds, so they depend on an earlier
' GetGijutusya call that returned True. GetOneData copies one row into the public strctGijutusya,
' which each call overwrites. The five count functions each open their own ShinsaDbLib, test the
' slot 1 and slot 2 columns of each row, and return count(*) without touching ds.
Option Strict Off
Option Explicit On 
Imports Shinsa16CalcLib.CommonConst
Imports Shinsa16CalcLib.KeisanBLL

Public Class GijutusyaLib
    Inherits ShinsaPrintBase

#Region "構造体定義"


    ''' <summary>
    ''' Holds one row after GetOneData. NULL text becomes an empty string and a NULL Short code
    ''' becomes 0, so a 0 cannot be told apart from a stored 0. Each person has two parallel
    ''' KousyuCode/ShikakuCode/Kousyuu sets, slot 1 and slot 2, and these are the column pairs the
    ''' count queries test.
    ''' </summary>
    Structure Gijutusya
        Dim strGijutusyaName As String '技術士氏名
        Dim strBirthday As String '生年月日
        Dim shtKousyuCode1 As Short '技術部門コード1
        Dim shtShikakuCode1 As Short '資格コード1
        Dim shtKousyuu1 As Short '項数1
        Dim shtKousyuCode2 As Short '技術部門コード2
        Dim shtshikakuCode2 As Short '資格コード2
        Dim shtKousyuu2 As Short '項数2
        Dim strKouhuNo As String '交付番号
    End Structure
#End Region

#Region "プロパティ定義"
    ''' <summary>
    ''' Report code reads this directly after each GetOneData call. Because it is a field, each
    ''' assignment to a member updates it in place.
    ''' </summary>
    Public strctGijutusya As New Gijutusya
    ''' <summary>
    ''' Holds the result set between calls. It is assigned only when GetGijutusya finds at least one
    ''' row and stays Nothing until then.
    ''' </summary>
    Private ds As DataSet = Nothing
#End Region

#Region "DBデータ取得処理"

    ''' <summary>
    ''' 技術者データ取得を行う関数
    ''' </summary>
    ''' <param name="code">審査コード</param>
    ''' <returns>正常処理 = True</returns>
    ''' <remarks></remarks>
    Public Function GetGijutusya(ByVal code As Integer) As Boolean
        ' Returns True only when the select finds at least one row, and then replaces ds with the
        ' new result. Zero rows return False and leave ds as it was, so an earlier load can still
        ' be read through GetOneData. A failed select throws an exception carrying db.ErrMsg
        ' instead of returning False.
        Dim db As New ShinsaDbLib
        Dim shtCnt As Short = 0 'レコード数

        Dim blnRtn As Boolean = False

        Try

            'DB接続
            db.SetCONN()

            'コード指定
            db.ResetWhere()
            ' ShinsaCode is the only filter, so every technician row of that examination is
            ' loaded.
            db.AddWhere("ShinsaCode", "=", code)

            'コードwhere条件取得(文字型)

            Dim where As String = db.GetWhere()

            'SQL文セット
            Dim order As String = " order by NameCode"
            ' Ordering by NameCode fixes the row order that GetOneData's pos argument indexes.
            db.SetSQL("select * from Gijutusya" & where & order)

            'SELECT実行
            If db.GetDataSet() Then

                With db.ResultData
                    shtCnt = .Tables(0).Rows.Count
                    If shtCnt <= 0 Then
                        blnRtn = False
                        ' Exit Try passes through Finally to the Return with blnRtn still False.
                        Exit Try
                    End If
                    ds = db.ResultData
                    blnRtn = True
                End With
            Else
                Throw New Exception(db.ErrMsg)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            db = Nothing
        End Try
        Return blnRtn
    End Function

    ''' <summary>
    ''' レコード数取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDataCnt() As Integer
        Dim DataCnt As Integer = 0
        Try
            ' Throws while ds is Nothing, that is, before GetGijutusya has loaded any rows. After
            ' a successful load the count is at least 1.
            DataCnt = ds.Tables(0).Rows.Count
        Catch ex As Exception
            Throw ex
        End Try
        Return DataCnt
    End Function

    ''' <summary>
    ''' 構造体にDBの値を代入
    ''' </summary>
    ''' <param name="pos">レコード番号</param>
    ''' <remarks></remarks>
    Public Sub GetOneData(ByVal pos As Integer)
        Dim cmnClass As New CommonUtil
        Dim DRow As DataRow
        ' pos is a zero-based index in NameCode order, valid from 0 to GetDataCnt() - 1 (for
        ' example 0 to 2 for three rows). This lookup sits outside the Try, so a bad pos or an
        ' unloaded ds throws straight to the caller.
        DRow = ds.Tables(0).Rows(pos)
        Try
            ' The name goes through CommonUtil.GetStringData, while the other text columns are
            ' checked for DBNull here and become empty strings.
            strctGijutusya.strGijutusyaName = cmnClass.GetStringData(DRow("GijutusyaName"))
            If IsDBNull(DRow("Birthday")) = False Then
                Dim birthday As Date
                birthday = CDate(DRow("Birthday"))
                ' The stored date is passed to CommonUtil.GetWareki and kept as text; a NULL
                ' Birthday gives an empty string.
                strctGijutusya.strBirthday = cmnClass.GetWareki(birthday)
            Else
                strctGijutusya.strBirthday = ""
            End If

            If IsDBNull(DRow("KousyuCode1")) = False Then
                ' Each Short column falls back to 0 on DBNull, and CShort throws if a value cannot
                ' convert. In that case the fields already assigned hold the new row's values,
                ' while the later ones keep the previous row's values.
                strctGijutusya.shtKousyuCode1 = CShort(DRow("KousyuCode1"))
            Else
                strctGijutusya.shtKousyuCode1 = 0
            End If
            If IsDBNull(DRow("ShikakuCode1")) = False Then
                strctGijutusya.shtShikakuCode1 = CShort(DRow("ShikakuCode1"))
            Else
                strctGijutusya.shtShikakuCode1 = 0
            End If
            If IsDBNull(DRow("Kousyuu1")) = False Then
                strctGijutusya.shtKousyuu1 = CShort(DRow("Kousyuu1"))
            Else
                strctGijutusya.shtKousyuu1 = 0
            End If
            If IsDBNull(DRow("KousyuCode2")) = False Then
                strctGijutusya.shtKousyuCode2 = CShort(DRow("KousyuCode2"))
            Else
                strctGijutusya.shtKousyuCode2 = 0
            End If
            If IsDBNull(DRow("ShikakuCode2")) = False Then
                strctGijutusya.shtshikakuCode2 = CShort(DRow("ShikakuCode2"))
            Else
                strctGijutusya.shtshikakuCode2 = 0
            End If
            If IsDBNull(DRow("Kousyuu2")) = False Then
                strctGijutusya.shtKousyuu2 = CShort(DRow("Kousyuu2"))
            Else
                strctGijutusya.shtKousyuu2 = 0
            End If
            If IsDBNull(DRow("KouhuNo")) = False Then
                strctGijutusya.strKouhuNo = CStr(DRow("KouhuNo"))
            Else
                strctGijutusya.strKouhuNo = ""
            End If

        Catch ex As Exception
            Throw ex
        Finally
            cmnClass = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 技師の数を取得するプロパティ
    ''' </summary>
    ''' <param name="code">審査コード</param>
    ''' <param name="KousyuCode">技術部門コード</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetC1Count(ByVal code As Integer, ByVal KousyuCode As Short) As Integer
        ' Counts rows of one ShinsaCode where slot 1 or slot 2 holds the given KousyuCode together
        ' with a ShikakuCode from this function's list or range. A row that matches in both slots
        ' is counted once, because count(*) counts rows and both slot tests sit inside one OR.
        ' Returns 0 when the query yields no row.
        Dim db As New ShinsaDbLib
        Dim DR As DataRow
        Dim Cnt As Integer = 0
        Try
            db.SetCONN()

            '技術部門コード指定
            db.ResetWhere()

            '審査コード
            db.AddWhere("ShinsaCode", "=", code)

            Dim sqlWhere As String = db.GetWhere()

            ' This parenthesis groups the two slot tests so the OR below stays inside the
            ' ShinsaCode condition built by GetWhere. The final append closes it.
            sqlWhere = sqlWhere & " AND ("

            ' KousyuCode is joined as an unquoted number, so 5 gives "(KousyuCode1 = 5" and the
            ' column is compared numerically.
            sqlWhere = sqlWhere & "(KousyuCode1 = " & KousyuCode

            ' The range bounds are exclusive and compared as quoted text: '141' to '154' match,
            ' but '140' and '155' do not. '155' is absent from this list and appears in
            ' GetC2Count's list instead.
            sqlWhere = sqlWhere & " AND (ShikakuCode1 IN('111', '113', '120', '127', '129', '133', '137', '11A', '11C', '12A', '15A') OR (ShikakuCode1 > '140' AND ShikakuCode1 < '155'))"
            sqlWhere = sqlWhere & ")"

            sqlWhere = sqlWhere & " OR "
            sqlWhere = sqlWhere & "(KousyuCode2 = " & KousyuCode
            ' Slot 2 repeats the slot 1 list and range, so changing one list without the other
            ' would make the two slots count differently.
            sqlWhere = sqlWhere & " AND (ShikakuCode2 IN('111', '113', '120', '127', '129', '133', '137', '11A', '11C', '12A', '15A') OR (ShikakuCode2 > '140' AND ShikakuCode2 < '155'))"
            sqlWhere = sqlWhere & ")"

            sqlWhere = sqlWhere & ")"

            'SQL文セット
            db.SetSQL("select count(*) as cnt from Gijutusya" & sqlWhere)

            'SELECT実行
            If db.GetDataSet() Then
                With db.ResultData()
                    If .Tables(0).Rows.Count <= 0 Then
                        Exit Try
                    End If
                    DR = .Tables(0).Rows(0)
                    ' Under Option Strict Off, cnt is converted to Integer implicitly.
                    Cnt = DR("cnt")

                End With
            Else
                Throw New Exception(db.ErrMsg)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            db = Nothing
        End Try

        Return Cnt
    End Function
    ''' <summary>
    ''' Has the same query shape as GetC2Count's neighbours, with its own ShikakuCode list and the
    ''' exclusive range '170' to '199'. A row where both slots qualify is counted once.
    ''' </summary>
    Public Function GetC2Count(ByVal code As Integer, ByVal KousyuCode As Short) As Integer
        Dim db As New ShinsaDbLib
        Dim DR As DataRow
        Dim Cnt As Integer = 0
        Try
            db.SetCONN()

            '技術部門コード指定
            db.ResetWhere()

            '審査コード
            db.AddWhere("ShinsaCode", "=", code)

            Dim sqlWhere As String = db.GetWhere()

            sqlWhere = sqlWhere & " AND ("

            sqlWhere = sqlWhere & "(KousyuCode1 = " & KousyuCode

            sqlWhere = sqlWhere & " AND (ShikakuCode1 IN('212','214','215','216','221','222','223','228','230','234','238','239','155','166','168','169','21B','21D','21E','22B','16C') "
            ' These closing parentheses end the inner OR, the IN group and the slot 1 group in one
            ' append. For example, '185' matches through the range, while '170' and '199' match
            ' neither the range nor the list.
            sqlWhere = sqlWhere & "OR (ShikakuCode1 > '170' AND ShikakuCode1 < '199')))"

            sqlWhere = sqlWhere & " OR "
            sqlWhere = sqlWhere & "(KousyuCode2 = " & KousyuCode
            sqlWhere = sqlWhere & " AND (ShikakuCode2 IN('212','214','215','216','221','222','223','228','230','234','238','239','155','166','168','169','21B','21D','21E','22B','16C') "
            sqlWhere = sqlWhere & "OR (ShikakuCode2 > '170' AND ShikakuCode2 < '199')))"

            ' Closes the outer group that was opened after GetWhere.
            sqlWhere = sqlWhere & ")"

            'SQL文セット
            db.SetSQL("select count(*) as cnt from Gijutusya" & sqlWhere)

            'SELECT実行
            If db.GetDataSet() Then
                With db.ResultData()
                    If .Tables(0).Rows.Count <= 0 Then
                        Exit Try
                    End If
                    DR = .Tables(0).Rows(0)
                    Cnt = DR("cnt")

                End With
            Else
                Throw New Exception(db.ErrMsg)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            db = Nothing
        End Try

        Return Cnt
    End Function

    ''' <summary>
    ''' 項数を取得するプロパティ
    ''' </summary>
    ''' <param name="code">審査コード</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetKousyuuCount(ByVal code As Integer, ByVal KousyuCode As Short) As Integer
        ' Counts rows where the given KousyuCode sits in a slot whose own Kousyuu is exactly 1.
        ' The other slot's Kousyuu is not consulted for that match.
        Dim db As New ShinsaDbLib
        Dim DR As DataRow
        Dim Cnt As Integer = 0
        Try
            db.SetCONN()

            '技術部門コード指定
            db.ResetWhere()

            '審査コード
            db.AddWhere("ShinsaCode", "=", code)


            Dim sqlWhere As String = db.GetWhere()

            sqlWhere = sqlWhere & " AND ("

            sqlWhere = sqlWhere & "(KousyuCode1 = " & KousyuCode
            ' Only the value 1 qualifies; other values and NULL are not counted.
            sqlWhere = sqlWhere & " AND Kousyuu1 = 1)"

            sqlWhere = sqlWhere & " OR "

            sqlWhere = sqlWhere & "(KousyuCode2 = " & KousyuCode
            sqlWhere = sqlWhere & " AND Kousyuu2 = 1))"

            'SQL文セット
            db.SetSQL("select count(*) as cnt from Gijutusya" & sqlWhere)

            'SELECT実行
            If db.GetDataSet() Then
                With db.ResultData()
                    If .Tables(0).Rows.Count <= 0 Then
                        Exit Try
                    End If
                    DR = .Tables(0).Rows(0)
                    Cnt = DR("cnt")

                End With
            Else
                Throw New Exception(db.ErrMsg)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            db = Nothing
        End Try

        Return Cnt
    End Function

    ''' <summary>
    ''' 資格コード064の技術者数を取得するプロパティ
    ''' </summary>
    ''' <param name="code">審査コード</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetKikanCount(ByVal code As Integer, ByVal KousyuCode As Short) As Integer
        ' Counts rows where the given KousyuCode and ShikakuCode '064' are in the same slot. A
        ' KousyuCode in slot 1 with '064' only in slot 2 is not counted, because each test binds
        ' the two columns of one slot.
        Dim db As New ShinsaDbLib
        Dim DR As DataRow
        Dim Cnt As Integer = 0
        Try
            db.SetCONN()

            '技術部門コード指定
            db.ResetWhere()

            '審査コード
            db.AddWhere("ShinsaCode", "=", code)

            Dim sqlWhere As String = db.GetWhere()

            sqlWhere = sqlWhere & " AND ("

            sqlWhere = sqlWhere & "(KousyuCode1 = " & KousyuCode

            sqlWhere = sqlWhere & " AND ShikakuCode1 = '064')"

            sqlWhere = sqlWhere & " OR "

            sqlWhere = sqlWhere & "(KousyuCode2 = " & KousyuCode
            sqlWhere = sqlWhere & " AND ShikakuCode2 = '064'))"

            'SQL文セット
            db.SetSQL("select count(*) as cnt from Gijutusya" & sqlWhere)

            'SELECT実行
            If db.GetDataSet() Then
                With db.ResultData()
                    If .Tables(0).Rows.Count <= 0 Then
                        Exit Try
                    End If
                    DR = .Tables(0).Rows(0)
                    Cnt = DR("cnt")

                End With
            Else
                Throw New Exception(db.ErrMsg)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            db = Nothing
        End Try

        Return Cnt
    End Function
    ''' <summary>
    ''' Has the same shape as the other count functions, with its own ShikakuCode list and the
    ''' exclusive text range '270' to '299'. Its list does not include '064', so no row is counted
    ''' here through that code.
    ''' </summary>
    Public Function GetSonotaCount(ByVal code As Integer, ByVal KousyuCode As Short) As Integer
        Dim db As New ShinsaDbLib
        Dim DR As DataRow
        Dim Cnt As Integer = 0
        Try
            db.SetCONN()

            '技術部門コード指定
            db.ResetWhere()

            '審査コード
            db.AddWhere("ShinsaCode", "=", code)

            Dim sqlWhere As String = db.GetWhere()

            sqlWhere = sqlWhere & " AND ("

            sqlWhere = sqlWhere & "(KousyuCode1 = " & KousyuCode

            ' The list mixes plain digits with codes such as '06A', which are matched as exact
            ' text.
            sqlWhere = sqlWhere & " AND (ShikakuCode1 IN('001','002','003','004','256','258','259','265','061','06A','062','063','099') "
            sqlWhere = sqlWhere & "OR (ShikakuCode1 > '270' AND ShikakuCode1 < '299')))"

            sqlWhere = sqlWhere & " OR "
            sqlWhere = sqlWhere & "(KousyuCode2 = " & KousyuCode
            sqlWhere = sqlWhere & " AND (ShikakuCode2 IN('001','002','003','004','256','258','259','265','061','06A','062','063','099') "
            sqlWhere = sqlWhere & "OR (ShikakuCode2 > '270' AND ShikakuCode2 < '299')))"

            sqlWhere = sqlWhere & ")"

            'SQL文セット
            db.SetSQL("select count(*) as cnt from Gijutusya" & sqlWhere)

            'SELECT実行
            If db.GetDataSet() Then
                With db.ResultData()
                    If .Tables(0).Rows.Count <= 0 Then
                        Exit Try
                    End If
                    DR = .Tables(0).Rows(0)
                    Cnt = DR("cnt")

                End With
            Else
                Throw New Exception(db.ErrMsg)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            db = Nothing
        End Try

        Return Cnt
    End Function
#End Region


End Class
