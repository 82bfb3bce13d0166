''' <summary>
''' Reads code-item names and master-table names for the print forms. GetItemList loads every
''' CodeItem row for one CKID into the private ds and DataCnt. GetDataCnt and GetItemData(pos) then
''' walk those rows one at a time, copying each into the public strctCodeItem. GetItemName,
''' GetKenmei, GetAtenaName and GetKyokuName are separate single lookups: each opens its own
''' connection, builds a one- or two-term WHERE through the db helper, and returns the first
''' matching name or an empty string. The lookups and GetItemList show database errors in a message
''' box instead of throwing, so callers see only an empty result or a zero count.
''' </summary>
Public Class CodeDataLib
    Inherits ShinsaPrintBase

    Public Structure CodeItem
        Dim shtItemNo As Short  ' -- データサーチ用項目番号
        Dim strItemName As String ' -- 項目名
    End Structure
    ''' <summary>
    ''' Filled by GetItemData with the last row read; it keeps its earlier contents when DataCnt is
    ''' 0.
    ''' </summary>
    Public strctCodeItem As CodeItem

    Private ds As DataSet = Nothing
    ''' <summary>
    ''' Row count of ds, set only by GetItemList. It is zeroed at the start of that call, so a
    ''' failed load reads as 0 while ds still holds the previous rows.
    ''' </summary>
    Private DataCnt As Integer = 0

    'データ件数取得
    Public Function GetDataCnt() As Integer
        Return DataCnt
    End Function

    '1件データ取得
    Public Sub GetItemData(ByVal pos As Short)
        Try
            ' The DataCnt guard skips the read before any list is loaded, while ds is still
            ' Nothing. pos must lie in 0 to DataCnt - 1; any other value makes the row lookup
            ' throw, and that exception is passed up.
            If DataCnt > 0 Then
                Dim Row As DataRow = ds.Tables(0).Rows(pos)
                ' Values are narrowed by implicit conversion, so an ItemNo outside the Short range
                ' or a null ItemName throws here.
                strctCodeItem.shtItemNo = Row("ItemNo")
                strctCodeItem.strItemName = Row("ItemName")
            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    '項目名取得
    Public Function GetItemName(ByVal intCKNo As Integer, ByVal intItemNo As Integer) As String
        Dim strItemName As String = ""

        Dim cDB As New ShinsaDbLib
        Dim DR As DataRow
        Dim strWhere As String

        Try
            'DataBaseの設定
            cDB.SetCONN()


            'Where分用パラメータ設定
            cDB.ResetWhere()
            ' Two integer terms are joined by And; for example, intCKNo 3 and intItemNo 5 give '
            ' Where CKID=3 And ItemNo=5'.
            cDB.AddWhere("CKID", "=", intCKNo)
            cDB.AddWhere("ItemNo", "=", intItemNo)
            strWhere = cDB.GetWhere

            'SQL設定&実行
            cDB.SetSQL("select ItemName from CodeItem" & strWhere)

            If cDB.GetDataSet() Then
                Dim DS As DataSet = cDB.ResultData
                Dim shtCnt As Short = DS.Tables(0).Rows.Count

                ' Only the first matching row is used; with no match strItemName stays empty.
                If shtCnt > 0 Then
                    DR = DS.Tables(0).Rows(0)

                    strItemName = DR.Item("ItemName")
                Else
                    'データがない場合
                End If
            Else
                Throw New Exception(cDB.ErrMsg)
            End If

        Catch ex As Exception
            ' A failed query (thrown above with cDB.ErrMsg) and a connection error both end here,
            ' so the caller receives the empty string after the message box.
            MsgBox(ex.Message)
        Finally
            cDB = Nothing
        End Try

        Return strItemName
    End Function
    '都道府県名取得
    Public Function GetKenmei(ByVal code As Integer) As String
        Dim cDB As New MasterDbLib()
        Dim DR As DataRow
        Dim strWhere As String
        Dim cUtil As New CommonUtil

        Dim strName As String = ""

        ' The code is matched as text after PadLeft to two places with '0', and the string
        ' overload of AddWhere quotes it. GetAtenaName below queries the same column without this
        ' padding.
        Dim strCode As String = cUtil.PadLeft(code, 2, "0")

        Try
            'DataBaseの設定
            cDB.SetCONN()

            'Where分用パラメータ設定
            cDB.ResetWhere()
            cDB.AddWhere("DaijinChijiCode", "=", strCode)
            strWhere = cDB.GetWhere

            'SQL設定&実行
            cDB.SetSQL("select TodofukenName from DaijinChijiMaster" & strWhere)

            If cDB.GetDataSet() Then
                Dim DS As DataSet = cDB.ResultData
                Dim shtCnt As Short = DS.Tables(0).Rows.Count

                If shtCnt > 0 Then

                    DR = DS.Tables(0).Rows(0)

                    strName = DR.Item("TodofukenName")
                Else
                    'データがない場合は何もしない
                End If
            Else
                Throw New Exception(cDB.ErrMsg)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cDB = Nothing
            cUtil = Nothing
        End Try

        Return strName

    End Function

    '大臣知事名称取得
    Public Function GetAtenaName(ByVal code As Integer) As String
        Dim cDB As New MasterDbLib()
        Dim DR As DataRow
        Dim strWhere As String

        Dim strName As String = ""

        Try
            'DataBaseの設定
            cDB.SetCONN()

            'Where分用パラメータ設定
            cDB.ResetWhere()
            ' code.ToString adds no leading zeros, so code 7 is matched as '7', unlike the padded
            ' value GetKenmei sends for the same column.
            cDB.AddWhere("DaijinChijiCode", "=", code.ToString)
            strWhere = cDB.GetWhere

            'SQL設定&実行
            cDB.SetSQL("select DaijinChijiName from DaijinChijiMaster" & strWhere)

            If cDB.GetDataSet() Then
                Dim DS As DataSet = cDB.ResultData
                Dim shtCnt As Short = DS.Tables(0).Rows.Count

                If shtCnt > 0 Then
                    DR = DS.Tables(0).Rows(0)

                    strName = DR.Item("DaijinChijiName")
                Else
                    'データがない場合は何もしない
                End If
            Else
                Throw New Exception(cDB.ErrMsg)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cDB = Nothing
        End Try

        Return strName
    End Function

    '国土交通局名称取得
    Public Function GetKyokuName(ByVal code As String) As String
        Dim cDB As New MasterDbLib()
        Dim DR As DataRow
        Dim strWhere As String

        Dim strName As String = ""

        Try
            'DataBaseの設定
            cDB.SetCONN()

            'Where分用パラメータ設定
            cDB.ResetWhere()
            ' The string overload quotes code and doubles any apostrophe inside it.
            cDB.AddWhere("ChiikiCode", "=", code)
            strWhere = cDB.GetWhere

            'SQL設定& 実行
            cDB.SetSQL("select KyokuName from ChiikiMaster" & strWhere)

            If cDB.GetDataSet() Then
                Dim DS As DataSet = cDB.ResultData
                Dim shtCnt As Short = DS.Tables(0).Rows.Count

                If shtCnt > 0 Then

                    DR = DS.Tables(0).Rows(0)
                    strName = DR.Item("KyokuName")
                Else
                    'データがない場合は何もしない
                End If
            Else
                Throw New Exception(cDB.ErrMsg)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cDB = Nothing
        End Try

        Return strName
    End Function


    Public Sub GetItemList(ByVal intCKNo As Integer)
        Dim cDB As New ShinsaDbLib()
        Dim strWhere As String
        Dim strSortOrder As String

        ' Cleared before the query so that GetDataCnt reports 0 if the load fails.
        DataCnt = 0

        Try
            'DataBaseの設定
            cDB.SetCONN()

            'Where分用パラメータ設定
            cDB.ResetWhere()
            cDB.AddWhere("CKID", "=", intCKNo)
            strWhere = cDB.GetWhere
            ' Ordering by ItemNo fixes which row each GetItemData index refers to.
            strSortOrder = " order by ItemNo"

            'SQL設定&実行
            cDB.SetSQL("select Itemno, ItemName from CodeItem" & strWhere & strSortOrder)

            If cDB.GetDataSet() Then
                ' The result is kept for later GetItemData calls; each call to GetItemList
                ' replaces it.
                ds = cDB.ResultData
                DataCnt = ds.Tables(0).Rows.Count
            Else
                Throw New Exception(cDB.ErrMsg)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cDB = Nothing
        End Try

    End Sub
End Class
