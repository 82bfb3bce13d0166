''' <summary>
''' Looks up one YubinBangoMaster row by the YubinNo field and joins its address parts. GetData
''' copies the first match into DataYubinBangoMasterData. Get名称 calls GetData and builds the address
''' string from that record, so YubinNo must be set before either call.
''' </summary>
Public Class DbTableYubinBangoMaster
    Inherits ShinsaDataCls

    Public YubinNo As String
    Private Const TableName As String = "YubinBangoMaster"

    '郵便番号マスタテーブル内容
    Public Structure TableYubinBangoMasterData
        Public YubinNo As String
        Public Jusho1 As String
        Public Jusho2 As String
        Public Jusho3 As String
    End Structure

    Public DataYubinBangoMasterData As TableYubinBangoMasterData

    Sub New()
        YubinNo = ""
    End Sub


    'データ取得メソッド
    'return:True=正常,False=異常(ErrMsgにエラー内容)
    Public Shadows Function GetData() As Boolean
        GetData = False
        Try
            db.Clear()
            db.AddSelect("*")
            db.AddFrom(TableName)
            db.AddWhere("YubinNo", "=", YubinNo)

            If db.GetDataSet(db.SelectFromWhereOrder) = True Then
                If db.TableSet.Rows.Count > 0 Then
                    '変数に内容をセット
                    DataYubinBangoMasterData.YubinNo = cc.bsVal(db.TableSet.Rows(0)("YubinNo"), "")
                    DataYubinBangoMasterData.Jusho1 = cc.bsVal(db.TableSet.Rows(0)("Jusho1"), "")
                    DataYubinBangoMasterData.Jusho2 = cc.bsVal(db.TableSet.Rows(0)("Jusho2"), "")
                    DataYubinBangoMasterData.Jusho3 = cc.bsVal(db.TableSet.Rows(0)("Jusho3"), "")
                    GetData = True
                End If
            End If
        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
    End Function

    ' ***********************************************************************************
    ' * 関数名　：　Get名称　住所取得関数
    ' *
    ' * 関数説明： 住所読込
    ' * 
    ' * 返り値　：　住所
    ' * 引数　　： なし
    ' *
    ' * 備考　　： Get_住所で使用
    ' *
    ' * 履歴　　：　Ver 1.0　2014/11/20　新規作成
    ' *
    ' ***********************************************************************************
    Public Function Get名称() As String
        Get名称 = ""
        Try
            If GetData() = True Then
                Dim sName As String = ""

                sName = sName & DataYubinBangoMasterData.Jusho1
                sName = sName & DataYubinBangoMasterData.Jusho2
                If DataYubinBangoMasterData.Jusho3 <> "以下に掲載がない場合" Then
                    sName = sName & DataYubinBangoMasterData.Jusho3
                End If
                Get名称 = sName
            End If
        Catch ex As Exception
        End Try
    End Function


End Class
