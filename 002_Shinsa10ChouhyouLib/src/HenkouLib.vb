Option Strict Off
Option Explicit On 
Imports Shinsa16CalcLib.CommonConst
Imports Shinsa16CalcLib.KeisanBLL

Public Class HenkouLib
    Inherits ShinsaPrintBase

#Region "構造体定義"

    Structure Henkotodoke
        Dim strTodofukenCode As String
        Dim shtShoruiCode As Short
        Dim shtShiyoFlag As Short
        Dim Ki As Integer
    End Structure
#End Region

#Region "プロパティ定義"
    Public strctHenkotodoke As Henkotodoke
#End Region

#Region "DBデータ取得処理"
    ''' <summary>
    ''' 変更届記録テーブル取得
    ''' </summary>
    ''' <param name="intShinsaCode">審査コード</param>
    ''' <param name="TodofukenCode">都道府県コード</param>
    ''' <param name="ShoruiCode">書類コード</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetOneData(ByVal intShinsaCode As Integer, ByVal TodofukenCode As Short, ByVal ShoruiCode As Short) As Boolean
        ' Returns True when a row is found, after copying ShiyoFlag and Ki from the first row.
        ' With no row it returns False, sets shtShiyoFlag to 0 and leaves Ki as an earlier call
        ' set it.
        Dim db As New ShinsaDbLib
        Dim DR As DataRow
        Dim shtCnt As Short
        Dim blnRtn As Boolean = False

        Try
            db.SetCONN()
            db.ResetWhere()
            db.AddWhere("ShinsaCode", "=", intShinsaCode)
            db.AddWhere("TodofukenCode", "=", TodofukenCode)
            db.AddWhere("ShoruiCode", "=", ShoruiCode)
            Dim where As String = db.GetWhere()
            db.SetSQL("select * from Henkotodoke" & where)
            If db.GetDataSet() Then
                With db.ResultData()
                    shtCnt = .Tables(0).Rows.Count
                    If shtCnt <= 0 Then
                        '該当データが無い
                        strctHenkotodoke.shtShiyoFlag = 0
                        Exit Try
                    End If
                    DR = .Tables(0).Rows(0)
                    strctHenkotodoke.shtShiyoFlag = DR("ShiyoFlag")
                    strctHenkotodoke.Ki = DR("Ki")
                    ' Returning from inside the Try still runs the Finally before the method
                    ' exits.
                    Return True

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
#End Region

End Class
