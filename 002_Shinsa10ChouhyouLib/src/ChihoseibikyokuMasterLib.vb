' Resolves a ChiikiCode to the KyokuName stored in ChihoseibikyokuMaster through ShinsaDbLib,
' reading only the first matching row. Any error, including a failed query, is shown in a message
' box. In that case the caller gets an empty string, the same result as an unknown code.
Imports System.Data.SqlServerCe
Imports System.Windows.Forms

Public Class ChihoseibikyokuMasterLib
    Inherits Shinsa10ChouhyouLib.ShinsaPrintBase

    '--------------------------------------------------------------------------------
    'メンバ定数定義
    '--------------------------------------------------------------------------------
    Dim ds As DataSet = Nothing

    ''************************************************************************************
    ''	機能：データをKeyから１件取得する関数
    ''	引数：Byval code	As String	：	キーコード(ChiikiCode)
    ''	戻値：String	：	局名
    ''	機能：Keyをもとに１件データを取得し、局名を返す
    ''************************************************************************************
    Public Function GetKyokuName(ByVal code As String) As String

        Dim sqlstr As String
        Dim sdb As New ShinsaDbLib
        Dim rtn As String

        rtn = ""

        Try
            sdb.SetCONN()

            sdb.ResetWhere()
            ' The code is the only filter condition. GetWhere returns it as clause text to append
            ' to the SELECT.
            sdb.AddWhere("ChiikiCode", "=", code)
            Dim strWhere As String = sdb.GetWhere()

            sqlstr = "select KyokuName from ChihoseibikyokuMaster" + strWhere

            sdb.SetSQL(sqlstr)

            If sdb.GetDataSet = True Then
                Dim rec As Short
                Dim dr As DataRow

                With sdb.ResultData
                    rec = .Tables(0).Rows.Count

                    If rec > 0 Then
                        dr = .Tables(0).Rows(0)
                        rtn = dr.Item("KyokuName")
                        ' Lengthens the title for printing. For example, a stored 'X整備局長' becomes
                        ' 'X地方整備局長'. Replace changes every occurrence in the name, not just the
                        ' first.
                        rtn = rtn.Replace("整備局長", "地方整備局長")
                    End If
                End With
            Else
                ' Raising ErrMsg here sends a failed query to the message box in the catch, and
                ' the method then returns the empty default.
                Throw New Exception(sdb.ErrMsg)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally

            sdb = Nothing
        End Try

        Return rtn
    End Function

End Class
