' Builds a display name for a ChiikiCode. It joins CHIIKIMASTER to DAIJINCHIJIMASTER on the code's
' first two characters and joins the prefecture name with the area name into one column. All
' errors are caught with no handling, so a failed query, an exception or a missing code each
' return an empty string.
Imports System.Data.SqlServerCe
Imports System.Windows.Forms

Public Class CommonDbLib200908
    Inherits Shinsa10ChouhyouLib.ShinsaPrintBase

    ''************************************************************************************
    ''	機能：データをKeyから１件取得する関数
    ''	引数：Byval code	As String	：	キーコード(ChiikiCode)
    ''	戻値：String	：	都道府県名＋地域名
    ''	機能：Keyをもとに１件データを取得し、名称を返す
    ''************************************************************************************
    Public Function GetShiKuChoSonCodeToName(ByVal code As String) As String

        Dim Sdb As New ShinsaDbLib
        Dim cm As New CommonUtil
        Dim name As String = ""

        Try
            Sdb.SetCONN()
            Dim sql As String = ""
            ' The left outer join keeps the area row even when no DAIJINCHIJICODE matches. For
            ' example, code '01234' joins on '01'.
            sql = "SELECT (T.TODOFUKENNAME + C.CHIIKINAME) AS 名称 " & _
                  "FROM CHIIKIMASTER c LEFT OUTER JOIN DAIJINCHIJIMASTER t " & _
                  "ON SUBSTRING(c.CHIIKICODE,1,2) = t.DAIJINCHIJICODE"

            Sdb.AddWhere("c.CHIIKICODE", "=", code)
            sql &= Sdb.GetWhere
            Sdb.SetSQL(sql)

            ' A False from GetDataSet is not reported. The method returns the empty default, as it
            ' does when no row matches.
            If Sdb.GetDataSet = True Then
                With Sdb.ResultData
                    If .Tables(0).Rows.Count > 0 Then
                        Dim dr As DataRow = .Tables(0).Rows(0)
                        ' GetStringData turns a NULL 名称 into an empty string rather than failing.
                        name = cm.GetStringData(dr.Item("名称"))
                    End If
                End With
            End If
        Catch ex As Exception

        Finally

            Sdb = Nothing
            cm = Nothing
        End Try

        Return name
    End Function

End Class
