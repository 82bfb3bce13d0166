' Holds the 技術職員名簿 form as parallel per-row arrays inside StruPrintData. StruGyoushuCode and
' StruYuusikakuKubunCode hold groups of two and three code strings for each row. Every array field
' starts as Nothing. Nothing keeps the arrays the same length, so code that reads one row across
' them must size each one to cover that row.
Imports Shinsa16CalcLib

''' --------------------------------------------------------------------------------
'''　クラス名    ：Cls技術職員名簿
'''　クラス概要  ：帳票印刷クラス（技術職員名簿）
''' --------------------------------------------------------------------------------
Public Class Cls技術職員名簿

    Public Const IntHyouRows As Integer = 30 ' 表の行数

    ''' 帳票出力情報
    Public Structure StruPrintData
        Dim Sinseisya As String
        Dim SinseisyaTitle As String
        Dim TextLine As String
        Dim Page1 As String
        Dim Page2 As String
        Dim Page3 As String
        Dim Hyou1Renban() As String ' 行番号
        Dim Hyou1ShinkiKeisai() As String ' 新規掲載
        Dim Hyou1Shimei() As String ' 氏名
        Dim Hyou1Seinengappi() As String ' 生年月日
        Dim Hyou1ManNenrei() As String ' 満年齢
        ''' <summary>
        ''' Two code columns per row (the 1 and 2 groups) each have their own 業種 and 有資格区分 arrays
        ''' plus a 講習受講 array. Changing one group's layout needs the same change to the other.
        ''' </summary>
        Dim Hyou1GyoushuCode1() As StruGyoushuCode
        Dim Hyou1YuusikakuKubunCode1() As StruYuusikakuKubunCode
        Dim Hyou1KoushuuJukou1() As String ' 講習受講
        Dim Hyou1GyoushuCode2() As StruGyoushuCode
        Dim Hyou1YuusikakuKubunCode2() As StruYuusikakuKubunCode
        Dim Hyou1KoushuuJukou2() As String ' 講習受講
        Dim Hyou1KanriGijutushaShikakushaKoufuBangou() As String ' 管理技術者資格者証交付番号
        Dim Hyou2Maru() As String
        Dim Hyou1GijutushakbnCPDptsLevelLevelupYMD() As String
        Dim Hyou1GijutushaCPDpts() As String
        Dim HyoujiKbn() As String ' 0-表示,1-新資格者（３行目表示）
        Dim Hyou1Gijutushakbn() As String 'add-2020/04/28
    End Structure

    ''' 業種コード保持用の番地
    Public Structure StruGyoushuCode
        ''' <summary>
        ''' A pair of code strings for one 業種 cell.
        ''' </summary>
        Dim Code1 As String
        Dim Code2 As String
    End Structure

    ''' 有資格区分コード保持用の番地
    Public Structure StruYuusikakuKubunCode
        ''' <summary>
        ''' Three code strings for one 有資格区分 cell.
        ''' </summary>
        Dim Code1 As String
        Dim Code2 As String
        Dim Code3 As String
    End Structure
End Class
