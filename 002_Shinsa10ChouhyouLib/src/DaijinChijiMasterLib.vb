' Reads DaijinChijiMaster either as a full list or by a single code. GetDataList loads every row,
' ordered by DaijinChijiCode, into the shared ds and sets DataCnt. GetDataCnt then gives the row
' count, and GetKoshuData copies the row at a given position into strctMasterData, so GetDataList
' must run first. GetDaijinChijiName does not use that shared state and runs its own query on each
' call. The two query methods show failures in a message box, while GetKoshuData rethrows to its
' caller.
Imports System.Data.SqlServerCe
Imports System.Windows.Forms

Public Class DaijinChijiMasterLib
    Inherits Shinsa10ChouhyouLib.ShinsaPrintBase

    '--------------------------------------------------------------------------------
    'メンバ定数定義
    '--------------------------------------------------------------------------------
    Public strctMasterData As MasterData
    ''' <summary>
    ''' Holds the result of the last successful GetDataList, and GetKoshuData reads its rows from
    ''' it.
    ''' </summary>
    Dim ds As DataSet = Nothing
    ''' <summary>
    ''' Reset to 0 at the start of each GetDataList. After a failed load it stays 0, so GetKoshuData
    ''' then does nothing.
    ''' </summary>
    Dim DataCnt As Integer = 0

    '--------------------------------------------------------------------------------
    '機能：レコード数を返す

    '引数：なし

    '戻値でパラメタなし（プロパティ）：GetDataCnt

    '機能：ＨｉｔしたレコードのListが設定されているDataSetオブジェクトからレコード数を返す 
    '--------------------------------------------------------------------------------

    Public Function GetDataCnt() As Integer
        GetDataCnt = DataCnt
    End Function

    '--------------------------------------------------------------------------------

    '機能：データセットの、GetDataListで取得したデータより行をポインタにより指定してデータを取り出す

    '引数：pos : short

    '戻値でパラメタなし（プロパティ）：GetKoshuData

    '機能：ＨｉｔしたレコードのListが設定されているDataSetオブジェクトから引数で示された位置のデータを取得し、プロパティに返す。
    '：エラーは呼び出し元へ返す
    '--------------------------------------------------------------------------------
    Public Sub GetKoshuData(ByVal pos As Short)

        Try
            ' The DataCnt guard makes the call a no-op until a load succeeds. pos is zero-based
            ' and is not range-checked. The caller must keep it between 0 and GetDataCnt() - 1, or
            ' the exception from Rows is rethrown.
            If DataCnt > 0 Then
                Dim dr As DataRow
                dr = ds.Tables(0).Rows(pos)
                ' The code is stored into a Short by implicit conversion, so a value outside the
                ' Short range throws and is rethrown.
                strctMasterData.shtCode = dr.Item("DaijinChijiCode")
                strctMasterData.strName = dr.Item("DaijinChijiName")
            End If

        Catch ex As Exception
            Throw ex
        Finally

        End Try

    End Sub

    '--------------------------------------------------------------------------------

    '機能：データを全件取得する

    '引数：なし

    '戻値：なし

    '機能：大臣知事マスタより全件検索し、プロパティのDataSet,
    '：DataCntに情報を入れる。

    '--------------------------------------------------------------------------------
    Public Sub GetDataList()

        Dim sdb As New ShinsaDbLib

        DataCnt = 0

        Try

            sdb.SetCONN()

            sdb.ResetWhere()
            ' Ordering by code means position 0 in GetKoshuData is the smallest code and positions
            ' rise with it.
            Dim strWhere As String = " order by DaijinChijiCode"

            Dim sqlstr As String = "select DaijinChijiCode, DaijinChijiName from DaijinChijiMaster" + strWhere
            sdb.SetSQL(sqlstr)

            If sdb.GetDataSet = True Then

                ds = sdb.ResultData
                DataCnt = ds.Tables(0).Rows.Count
            Else
                Throw New Exception(sdb.ErrMsg)
            End If


        Catch ex As Exception
            ' The error is shown and not rethrown. DataCnt stays 0, but ds keeps whatever an
            ' earlier successful load left in it.
            MsgBox(ex.Message)
        Finally
            sdb = Nothing
        End Try


    End Sub

    ''************************************************************************************
    ''	機能：データをKeyから１件取得する関数
    ''	引数：Byval code	As Integer	：	キーコード(DaijinChijiCode)
    ''	戻値：String	：	大臣知事名
    ''	機能：Keyをもとに１件データを取得し、名称を返す
    ''************************************************************************************
    Public Function GetDaijinChijiName(ByVal code As Integer) As String

        Dim sqlstr As String
        Dim sdb As New ShinsaDbLib
        Dim rtn As String

        rtn = ""

        Try

            sdb.SetCONN()

            sdb.ResetWhere()
            sdb.AddWhere("DaijinChijiCode", "=", code)
            Dim strWhere As String = sdb.GetWhere()

            sqlstr = "select DaijinChijiName from DaijinChijiMaster" + strWhere

            sdb.SetSQL(sqlstr)

            If sdb.GetDataSet = True Then
                Dim rec As Short
                Dim dr As DataRow

                With sdb.ResultData
                    rec = .Tables(0).Rows.Count

                    If rec > 0 Then
                        dr = .Tables(0).Rows(0)
                        rtn = dr.Item("DaijinChijiName")
                    End If
                End With
            Else
                Throw New Exception(sdb.ErrMsg)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally

            sdb = Nothing
        End Try

        Return rtn
    End Function

    'マスタ値設定用構造体
    Public Structure MasterData
        ''' <summary>
        ''' Set together with strName by GetKoshuData from the DaijinChijiCode and DaijinChijiName
        ''' of the selected row.
        ''' </summary>
        Dim shtCode As Short
        Dim strName As String
    End Structure

End Class
