' Supplies layout constants, row structures and a print record for a combined diagnosis report. It
' also has lookups that read rank data through DbTableSogoRankuCls and average data through
' DbTabletblDbHenCls. Getメモリ, Getランク, GetMin and GetMax take no key arguments: each reads the
' public fields dbl地区コード, intFldType and int工種コード, so these must be set first. Each lookup creates
' its own table object and keeps none between calls. Get平均 instead takes its keys as arguments and
' stores its result in val平均.
Imports Shinsa16CalcLib
Public Class Cls経審の総合診断
    Inherits ChouhyouStruct
    '審査項目別診断、総合評点診断のを使用する
    Public Const IntLine審査項目別 As Integer = 100
    Public Const IntKeta総合診断 As Integer = 54
    Public Const IntLine総合評点 As Integer = 100
    Public Const IntLine比較 As Integer = 75
    Public Const IntKeta総合評点 As Integer = 62

    Public Const IntKeta審査項目 As Integer = 44
    Public Const IntKeta比較 As Integer = 56
    '表に出力するデータの中継的なデータを定義するための構造体
    Public Structure StruKeisinNoSougouShindanRow1
        Public Text As String
        Public LineSize As Integer
    End Structure
    Public Structure StruKeisinNoSougouShindanRow2
        Public Hyouten As String
        Public LineSize As Integer
    End Structure
    '印刷ファイルのクラス
    Structure StruPrintData
        Public TextDate As String '印刷日時
        Public TextAppName As String 'アプリケーション名
        Public Kigyoumei As String '企業名
        Public KyokaBangou As String '許可番号
        Public Kessannki As String '決算期
        Public TextKoushuName As String '工種名
        Public TextSougouShindan As String '総合診断
        'A.経営事項審査中日刊の総合診断
        Public T1X1 As StruKeisinNoSougouShindanRow1
        Public T1X2 As StruKeisinNoSougouShindanRow1
        Public T1Y As StruKeisinNoSougouShindanRow1
        Public T1Z As StruKeisinNoSougouShindanRow1
        Public T1W As StruKeisinNoSougouShindanRow1
        'B.建設業者として必要な総合的経営状況を有していると判断できるかどうかへの診断
        Public SougouHyouten As String
        Public TextSougou As String
        Public LineSougouSize As Integer
        'C.詳細分析
        Public TextMemori() As String
        Public T4X1 As StruKeisinNoSougouShindanRow2
        Public T4X2 As StruKeisinNoSougouShindanRow2
        Public T4Y As StruKeisinNoSougouShindanRow2
        Public T4Z As StruKeisinNoSougouShindanRow2
        Public T4W As StruKeisinNoSougouShindanRow2
        Public TextHikaku As String '得点範囲から機械的に作成される比較文章
    End Structure
    ''' <summary>
    ''' This is the shared key for the four rank lookups below; the defaults of 0 and p are used if
    ''' a caller does not set them.
    ''' </summary>
    Public dbl地区コード As Double = 0
    Public intFldType As DbTableSogoRankuCls.nFldType = DbTableSogoRankuCls.nFldType.p
    Public int工種コード As Integer = 0

    ''' <summary>
    ''' Holds its default until Get平均 runs.
    ''' </summary>
    Public val平均 As DbTabletblDbHenCls.TableDbHen
#Region " 表に出力するデータの中継的なデータをクリアする "
    Public Function ClearKeisinNoSougouShindanRow1() As StruKeisinNoSougouShindanRow1
        Dim ClearString As StruKeisinNoSougouShindanRow1
        Try
            ' New leaves Text as Nothing, so the assignment below makes it an empty string that
            ' callers can use without a null check.
            ClearString = New StruKeisinNoSougouShindanRow1
            '値をクリア
            ClearString.Text = ""
            ClearString.LineSize = 0
            Return ClearString
        Catch ex As Exception
        End Try
    End Function
    Public Function ClearKeisinNoSougouShindanRow2() As StruKeisinNoSougouShindanRow2
        Dim ClearString As StruKeisinNoSougouShindanRow2
        Try
            ClearString = New StruKeisinNoSougouShindanRow2
            '値をクリア
            ClearString.Hyouten = ""
            ClearString.LineSize = 0
            Return ClearString
        Catch ex As Exception
        End Try
    End Function
#End Region
    Public Function Getメモリ() As Integer()
        Dim cTable As DbTableSogoRankuCls
        Getメモリ = Nothing
        cTable = New DbTableSogoRankuCls
        Try
            ' The Memori array is taken only when GetDataMemori reports success. On False or an
            ' exception the function returns Nothing, so callers must check for it before
            ' indexing.
            If cTable.GetDataMemori(Me.dbl地区コード, Me.intFldType, Me.int工種コード) = True Then
                Getメモリ = cTable.Memori
            End If
        Catch ex As Exception
        Finally
            cTable = Nothing
        End Try
    End Function

    Public Function Getランク(ByVal nVal As Integer) As Integer
        Dim cTable As DbTableSogoRankuCls
        Getランク = 0
        cTable = New DbTableSogoRankuCls
        Try
            ' Returns whatever GetDataRank gives for nVal under the current keys; an exception
            ' leaves the result at 0.
            Getランク = cTable.GetDataRank(Me.dbl地区コード, Me.intFldType, Me.int工種コード, nVal)
        Catch ex As Exception
        Finally
            cTable = Nothing
        End Try
    End Function

    Public Function GetMin() As Integer
        Dim cTable As DbTableSogoRankuCls
        GetMin = 0
        cTable = New DbTableSogoRankuCls
        Try
            ' As with GetMax, a thrown exception yields 0, which callers cannot tell apart from a
            ' real minimum of 0.
            GetMin = cTable.GetDataRankMin(Me.dbl地区コード, Me.intFldType, Me.int工種コード)
        Catch ex As Exception
        Finally
            cTable = Nothing
        End Try
    End Function

    Public Function GetMax() As Integer
        Dim cTable As DbTableSogoRankuCls
        GetMax = 0
        cTable = New DbTableSogoRankuCls
        Try
            GetMax = cTable.GetDataRankMax(Me.dbl地区コード, Me.intFldType, Me.int工種コード)
        Catch ex As Exception
        Finally
            cTable = Nothing
        End Try
    End Function

    Public Sub Get平均(ByVal CkuCod As Double, ByVal intKoshuCode As Integer, ByVal nP As Integer)
        Dim cTable As DbTabletblDbHenCls
        cTable = New DbTabletblDbHenCls
        Try
            ' val平均 takes the table's DataDbHenData whether GetData returns True or False; only an
            ' exception leaves the previous value in place.
            If cTable.GetData(CkuCod, intKoshuCode, nP) = True Then
                Me.val平均 = cTable.DataDbHenData
            Else
                Me.val平均 = cTable.DataDbHenData
            End If
        Catch ex As Exception
        Finally
            cTable = Nothing
        End Try
    End Sub
End Class
