' Extends Cls経営状況分析申請書 to hold the 工事種類別完成工事高 form. It inherits the protected cc helper and the
' StruWarekiNenGatuHi date type. Clear工事高データ builds a blank row in which every string is empty and
' every array comes from cc.ConvTextToStrAry. GetKousyuMaster loads the master table into
' TableDataKousyuMaster, so it must run and return True before that field is read.
Imports Shinsa16CalcLib

''' --------------------------------------------------------------------------------
'''　クラス名    ：Cls工事種類別完成工事高
'''　クラス概要  ：帳票印刷クラス（工事種類別完成工事高）
''' --------------------------------------------------------------------------------
Public Class Cls工事種類別完成工事高
    Inherits Cls経営状況分析申請書
    Public Const IntHyouRows As Integer = 5 ' 表の行数

    ''' <summary>
    ''' Stays Nothing until a GetKousyuMaster call succeeds. A failed call does not assign it, so
    ''' any earlier list is left in place.
    ''' </summary>
    Public TableDataKousyuMaster() As DbTableKoshuMaster.TableKoshuMasterData

    ''' --------------------------------------------------------------------------------
    '''　機能：データ一行分の初期化
    ''' --------------------------------------------------------------------------------
    Public Structure StruKoujidakaData
        Dim GyousyuCode() As String
        Dim Kousyu1 As String
        Dim Kousyu2 As String
        Dim ZenKouji() As String ' 前前事業年度完成工事高（元請）
        Dim ZenKoujiGaku As String ' 前前事業年度完成工事高（下請）
        Dim ZenzenKoujiGaku As String ' 前々事業年度完成工事高　合計
        Dim ZenMotoukeKouji() As String ' 前事業年度完成工事高（元請）
        Dim ZenMotoukeKoujiGaku As String ' 前事業年度完成工事高（下請）
        Dim ZenzenMotoukeKoujiGaku As String ' 前事業年度完成工事高　合計
        Dim Kouji() As String ' 完成工事高（元請）
        Dim MotoukeKouji() As String ' 完成工事高（元請）
    End Structure

    ''' --------------------------------------------------------------------------------
    '''　機能：データ一行分の初期化
    ''' --------------------------------------------------------------------------------
    Public Function Clear工事高データ() As StruKoujidakaData
        ' rtn is a local structure whose arrays start as Nothing. Each array field is assigned
        ' from cc.ConvTextToStrAry, and each String field is set to "" rather than left as
        ' Nothing.
        Dim rtn As StruKoujidakaData

        rtn.GyousyuCode = cc.ConvTextToStrAry("", 3, False)
        rtn.Kousyu1 = ""
        rtn.Kousyu2 = ""
        ' The same count of 10 is passed for ZenKouji, ZenMotoukeKouji, Kouji and MotoukeKouji. A
        ' change to it should be made in all four calls so the rows keep one shape.
        rtn.ZenKouji = cc.ConvTextToStrAry("", 10, False) '---2011/12/19 元請5行→10行へ
        rtn.ZenKoujiGaku = ""
        rtn.ZenzenKoujiGaku = ""
        rtn.ZenMotoukeKouji = cc.ConvTextToStrAry("", 10, False) '---2011/12/19 元請5行→10行へ
        rtn.ZenMotoukeKoujiGaku = ""
        rtn.ZenzenMotoukeKoujiGaku = ""
        rtn.Kouji = cc.ConvTextToStrAry("", 10, False) '---2011/12/19 元請5行→10行へ
        rtn.MotoukeKouji = cc.ConvTextToStrAry("", 10, False) '---2011/12/19 元請5行→10行へ

        Return rtn
    End Function

    ''' --------------------------------------------------------------------------------
    '''　機能：工事種類　マスター情報
    ''' --------------------------------------------------------------------------------
    Public Function GetKousyuMaster() As Boolean

        ' Starts False, so the result is True only when GetData returns True. An exception thrown
        ' by GetData or by the list read is caught and yields False.
        Dim rtn As Boolean = False
        Dim objDB As New DbTableKoshuMaster

        Try
            ' 全データを取得
            If objDB.GetData = True Then

                TableDataKousyuMaster = objDB.DataKoshuMasterList
                rtn = True
            End If

        Catch ex As Exception

        Finally
            ' Runs on success, failure and exception alike. It drops the local reference to the
            ' database object, and the loaded list remains reachable through
            ' TableDataKousyuMaster.
            objDB = Nothing
        End Try

        Return rtn
    End Function

    ''' 帳票出力情報
    Public Structure StruPrintData
        '---2011/12/19 元請5行→10行へ
        Dim Sinseisya As String
        Dim SinseisyaTitle As String
        Dim TextLine As String
        Dim ZenShinsa_ji As StruWarekiNenGatuHi
        Dim ZenShinsa_sou As StruWarekiNenGatuHi
        Dim ZenShinsa_from As StruWarekiNenGatuHi
        Dim ZenShinsa_to As StruWarekiNenGatuHi
        Dim ZenzenShinsa_from As StruWarekiNenGatuHi
        Dim ZenzenShinsa_to As StruWarekiNenGatuHi
        Dim Shinsa_ji As StruWarekiNenGatuHi
        Dim Shinsa_sou As StruWarekiNenGatuHi
        Dim KeisanKijun As String
        ''' <summary>
        ''' Elements of KoujiData are structures whose arrays start as Nothing. Allocate the array
        ''' and fill each entry, for example with Clear工事高データ, before writing into its inner arrays.
        ''' </summary>
        Dim KoujiData() As StruKoujidakaData
        Dim Goukei_ZenKouji() As String ' 【計】　（１）元請
        Dim Goukei_ZenMotoukeKouji() As String ' 【計】　（２）下請
        Dim Goukei_Kouji() As String ' 【計】　（１）元請
        Dim Goukei_MotoukeKouji() As String ' 【計】　（１）下請
        Dim Tokurei_Ari As String
        Dim Tokurei_Nashi As String
    End Structure

End Class
