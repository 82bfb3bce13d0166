' Reads the ShihonHendouKanjou, ShihonHendou and ShihonHendouTate tables for one ShinsaCode.
' Results come back through two public structure fields and a returned string. GetKamoku fills
' strctShihonHendouKanjou from the first matching row, GetOneData fills strctShihonHendou from the
' first row of a given type, and GetTateKoumoku returns the NewName text for a given type. Each
' method opens its own ShinsaDbLib and keeps no result set, so they can be called in any order,
' and callers read a structure after its matching call. In each method a failed select throws with
' db.ErrMsg.
Option Strict Off
Option Explicit On 
Imports Shinsa16CalcLib.CommonConst
Imports Shinsa16CalcLib.KeisanBLL

Public Class HendouLib
    Inherits ShinsaPrintBase

#Region "構造体定義"
    ''' <summary>
    ''' Holds the two heading names from ShihonHendouKanjou; a NULL column is stored as an empty
    ''' string.
    ''' </summary>
    Structure ShihonHendouKanjou
        Dim strJunbikinName As String
        Dim strTumitatekinName As String
    End Structure

    ''' <summary>
    ''' Holds one ShihonHendou row as Long amounts plus its type. GetOneData writes 0 both for NULL
    ''' columns and for a missing row, so an all-zero structure can also mean that no row exists.
    ''' </summary>
    Structure ShihonHendou
        Dim shtType As Short
        Dim lShihonkin As Long
        Dim lShinkabuSyouko As Long
        Dim lShihonJunbikin As Long
        Dim lSonotaJouyokin As Long
        Dim lJouyokinGoukei As Long
        Dim lRiekiJunbikin As Long
        Dim lJunbikin As Long
        Dim lTumitatekin As Long
        Dim lKurikoshiRiekiJouyo As Long
        Dim lRiekiJouyoGouokei As Long
        Dim lJikoKabushiki As Long
        Dim lJikoKabuSyouko As Long
        Dim lKabunushiGoukei As Long
        Dim lYuukasyoukenSagaku As Long
        Dim lHedge As Long
        Dim lTotiSagaku As Long
        Dim lHyoukaKansanSagaku As Long
        Dim lShinkabuYoyaku As Long
        Dim lJunShisanGoukei As Long


    End Structure

#End Region

#Region "プロパティ定義"
    ''' <summary>
    ''' Filled by GetKamoku only when a row exists; otherwise it keeps what an earlier call left.
    ''' Its string members are Nothing before the first successful call.
    ''' </summary>
    Public strctShihonHendouKanjou As ShihonHendouKanjou
    ''' <summary>
    ''' Every GetOneData call that completes sets every member.
    ''' </summary>
    Public strctShihonHendou As ShihonHendou
#End Region

#Region "DBデータ取得処理"
    ''' <summary>
    ''' 項目名称のデータを取得するプロパティ
    ''' </summary>
    ''' <param name="intShinsaCode">審査コード</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetKamoku(ByVal intShinsaCode As Integer) As Boolean
        ' Returns True only when a row is found and copied. Zero rows return False and leave
        ' strctShihonHendouKanjou unchanged. If several rows share the ShinsaCode, only the first
        ' is used, and with no order by clause the database decides which row comes first.
        Dim db As New ShinsaDbLib
        Dim DR As DataRow
        Dim shtCnt As Short
        Dim blnRtn As Boolean = False

        Try
            db.SetCONN()
            db.AddWhere("ShinsaCode", "=", intShinsaCode)
            Dim where As String = db.GetWhere()
            db.SetSQL("select * from ShihonHendouKanjou" & where)

            If db.GetDataSet() Then
                With db.ResultData()
                    shtCnt = .Tables(0).Rows.Count
                    If shtCnt <= 0 Then
                        Exit Try
                    End If
                    DR = .Tables(0).Rows(0)

                    If IsDBNull(DR("JunbikinName")) = False Then
                        ' Option Strict Off lets the column value convert to String implicitly.
                        strctShihonHendouKanjou.strJunbikinName = DR("JunbikinName")
                    Else
                        strctShihonHendouKanjou.strJunbikinName = ""
                    End If
                    If IsDBNull(DR("TumitatekinName")) = False Then
                        strctShihonHendouKanjou.strTumitatekinName = DR("TumitatekinName")
                    Else
                        strctShihonHendouKanjou.strTumitatekinName = ""
                    End If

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
    ''' 株主資本等変動計算書のデータを取得するプロパティ
    ''' </summary>
    ''' <param name="intShinsaCode">審査コード</param>
    ''' <remarks></remarks>
    Public Sub GetOneData(ByVal intShinsaCode As Integer, ByVal shtType As Short)
        ' Looks up the ShihonHendou row for a ShinsaCode and type and copies it into
        ' strctShihonHendou. It returns nothing, so callers read the structure afterwards.
        Dim db As New ShinsaDbLib
        Dim DR As DataRow
        Dim shtCnt As Short


        Try
            db.SetCONN()
            db.AddWhere("ShinsaCode", "=", intShinsaCode)
            ' The type filter narrows the lookup to one row kind, so shtType 2 reads only rows
            ' where type = 2. If several rows match, only the first is used.
            db.AddWhere("type", "=", shtType)
            Dim where As String = db.GetWhere()
            db.SetSQL("select * from ShihonHendou" & where)
            If db.GetDataSet() Then
                With db.ResultData()
                    shtCnt = .Tables(0).Rows.Count
                    If shtCnt <= 0 Then
                        ' With no row, every member including shtType is cleared to 0, so no value
                        ' from an earlier call remains.
                        strctShihonHendou.shtType = 0
                        strctShihonHendou.lShihonkin = 0
                        strctShihonHendou.lShinkabuSyouko = 0
                        strctShihonHendou.lShihonJunbikin = 0
                        strctShihonHendou.lSonotaJouyokin = 0
                        strctShihonHendou.lJouyokinGoukei = 0
                        strctShihonHendou.lRiekiJunbikin = 0
                        strctShihonHendou.lJunbikin = 0
                        strctShihonHendou.lTumitatekin = 0
                        strctShihonHendou.lKurikoshiRiekiJouyo = 0
                        strctShihonHendou.lRiekiJouyoGouokei = 0
                        strctShihonHendou.lJikoKabushiki = 0
                        strctShihonHendou.lJikoKabuSyouko = 0
                        strctShihonHendou.lKabunushiGoukei = 0
                        strctShihonHendou.lYuukasyoukenSagaku = 0
                        strctShihonHendou.lHedge = 0
                        strctShihonHendou.lTotiSagaku = 0
                        strctShihonHendou.lHyoukaKansanSagaku = 0
                        strctShihonHendou.lShinkabuYoyaku = 0
                        strctShihonHendou.lJunShisanGoukei = 0
                        Exit Try
                    End If
                    DR = .Tables(0).Rows(0)
                    If IsDBNull(DR("Type")) = False Then
                        ' shtType comes from the row's Type column, not from the argument, and
                        ' becomes 0 when that column is NULL.
                        strctShihonHendou.shtType = DR("Type")
                    Else
                        strctShihonHendou.shtType = 0
                    End If
                    If IsDBNull(DR("Shihonkin")) = False Then
                        ' Amounts convert implicitly to Long. A value that is not numeric or does
                        ' not fit in a Long throws; members assigned before that point then hold
                        ' new values, and later ones keep the old values.
                        strctShihonHendou.lShihonkin = DR("Shihonkin")
                    Else
                        strctShihonHendou.lShihonkin = 0
                    End If
                    If IsDBNull(DR("ShinkabuSyouko")) = False Then
                        strctShihonHendou.lShinkabuSyouko = DR("ShinkabuSyouko")
                    Else
                        strctShihonHendou.lShinkabuSyouko = 0
                    End If
                    If IsDBNull(DR("ShihonJunbikin")) = False Then
                        strctShihonHendou.lShihonJunbikin = DR("ShihonJunbikin")
                    Else
                        strctShihonHendou.lShihonJunbikin = 0
                    End If
                    If IsDBNull(DR("SonotaJouyokin")) = False Then
                        strctShihonHendou.lSonotaJouyokin = DR("SonotaJouyokin")
                    Else
                        strctShihonHendou.lSonotaJouyokin = 0
                    End If
                    If IsDBNull(DR("JouyokinGoukei")) = False Then
                        strctShihonHendou.lJouyokinGoukei = DR("JouyokinGoukei")
                    Else
                        strctShihonHendou.lJouyokinGoukei = 0
                    End If
                    If IsDBNull(DR("RiekiJunbikin")) = False Then
                        strctShihonHendou.lRiekiJunbikin = DR("RiekiJunbikin")
                    Else
                        strctShihonHendou.lRiekiJunbikin = 0
                    End If
                    If IsDBNull(DR("Junbikin")) = False Then
                        strctShihonHendou.lJunbikin = DR("Junbikin")
                    Else
                        strctShihonHendou.lJunbikin = 0
                    End If
                    If IsDBNull(DR("Tumitatekin")) = False Then
                        strctShihonHendou.lTumitatekin = DR("Tumitatekin")
                    Else
                        strctShihonHendou.lTumitatekin = 0
                    End If
                    If IsDBNull(DR("KurikoshiRiekiJouyo")) = False Then
                        strctShihonHendou.lKurikoshiRiekiJouyo = DR("KurikoshiRiekiJouyo")
                    Else
                        strctShihonHendou.lKurikoshiRiekiJouyo = 0
                    End If
                    If IsDBNull(DR("RiekiJouyoGouokei")) = False Then
                        strctShihonHendou.lRiekiJouyoGouokei = DR("RiekiJouyoGouokei")
                    Else
                        strctShihonHendou.lRiekiJouyoGouokei = 0
                    End If
                    If IsDBNull(DR("JikoKabushiki")) = False Then
                        strctShihonHendou.lJikoKabushiki = DR("JikoKabushiki")
                    Else
                        strctShihonHendou.lJikoKabushiki = 0
                    End If
                    If IsDBNull(DR("JikoKabuSyouko")) = False Then
                        strctShihonHendou.lJikoKabuSyouko = DR("JikoKabuSyouko")
                    Else
                        strctShihonHendou.lJikoKabuSyouko = 0
                    End If
                    If IsDBNull(DR("KabunushiGoukei")) = False Then
                        strctShihonHendou.lKabunushiGoukei = DR("KabunushiGoukei")
                    Else
                        strctShihonHendou.lKabunushiGoukei = 0
                    End If
                    If IsDBNull(DR("YuukasyoukenSagaku")) = False Then
                        strctShihonHendou.lYuukasyoukenSagaku = DR("YuukasyoukenSagaku")
                    Else
                        strctShihonHendou.lYuukasyoukenSagaku = 0
                    End If
                    If IsDBNull(DR("Hedge")) = False Then
                        strctShihonHendou.lHedge = DR("Hedge")
                    Else
                        strctShihonHendou.lHedge = 0
                    End If
                    If IsDBNull(DR("TotiSagaku")) = False Then
                        strctShihonHendou.lTotiSagaku = DR("TotiSagaku")
                    Else
                        strctShihonHendou.lTotiSagaku = 0
                    End If
                    If IsDBNull(DR("HyoukaKansanSagaku")) = False Then
                        strctShihonHendou.lHyoukaKansanSagaku = DR("HyoukaKansanSagaku")
                    Else
                        strctShihonHendou.lHyoukaKansanSagaku = 0
                    End If
                    If IsDBNull(DR("ShinkabuYoyaku")) = False Then
                        strctShihonHendou.lShinkabuYoyaku = DR("ShinkabuYoyaku")
                    Else
                        strctShihonHendou.lShinkabuYoyaku = 0
                    End If
                    If IsDBNull(DR("JunShisanGoukei")) = False Then
                        strctShihonHendou.lJunShisanGoukei = DR("JunShisanGoukei")
                    Else
                        strctShihonHendou.lJunShisanGoukei = 0
                    End If
                End With
            Else
                Throw New Exception(db.ErrMsg)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            db = Nothing
        End Try


    End Sub

    ''' <summary>
    ''' 帳票の項目は動的なものである
    ''' データベースの値のみで項目を取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetTateKoumoku(ByVal intShinsaCode As Integer, ByVal shtType As Short) As String
        ' Returns the NewName text of the ShihonHendouTate row for a ShinsaCode and type, or an
        ' empty string when NewName is NULL.
        Dim db As New ShinsaDbLib
        Dim strToday As String = ""
        Dim DR As DataRow
        Dim shtCnt As Short

        Try
            db.SetCONN()
            db.AddWhere("ShinsaCode", "=", intShinsaCode)
            db.AddWhere("type", "=", shtType)
            Dim where As String = db.GetWhere()

            db.SetSQL("select * from ShihonHendouTate" & where)
            If db.GetDataSet() Then
                With db.ResultData()
                    shtCnt = .Tables(0).Rows.Count
                    ' A missing row throws rather than returning empty text. The message uses
                    ' shtType as the row number, so 3 produces a message about row 3, and the
                    ' catch passes the exception on to the caller.
                    If shtCnt <= 0 Then
                        Dim xxx AS String
                        xxx = "株主資本等変動計算書の" & shtType & "行目の項目名称が見つかりませんでした。" & vbNewLine
                        xxx &= "空白にして出力します。"
                        Throw New Exception(xxx)


                    End If
                    DR = .Tables(0).Rows(0)
                End With
                ' DR is read after the With block ends. This line is reached only when a row was
                ' found, because the zero-row case has already thrown.
                If IsDBNull(DR("NewName")) = False Then
                    strToday = DR("NewName")
                End If
            Else
                Throw New Exception(db.ErrMsg)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            db = Nothing
        End Try
        Return strToday
    End Function

#End Region

End Class
