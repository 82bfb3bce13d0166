''' --------------------------------------------------------------------------------
'''　クラス名    ：Cls技術職員名簿詳細
'''　クラス概要  ：帳票印刷クラス（技術職員名簿詳細）
''' --------------------------------------------------------------------------------
Public Class Cls技術職員名簿詳細

    ''' <summary>
    ''' Holds the detailed 技術職員名簿 form as parallel per-row arrays. Here the 業種 and 有資格区分 entries are
    ''' StruCodeAndName values carrying a code and its name, whereas Cls技術職員名簿 keeps codes only.
    ''' </summary>
    Public Const IntHyouRows As Integer = 30 ' 表の行数

    ''' 帳票出力情報
    Public Structure StruPrintData
        Dim TextSinseisha As String ' 1行目１セル目
        Dim PageNo As String ' 1行目２セル目
        Dim TextDate As String ' 1行目３セル目
        Dim Hyou1No() As String ' ページ
        Dim Hyou1Renban() As String ' 行番号
        Dim Hyou1ShinkiKeisai() As String ' 新規掲載
        Dim Hyou1Shimei() As String ' 氏名
        Dim Hyou1Seinengappi() As String ' 生年月日
        Dim Hyou1ManNenrei() As String ' 満年齢
        Dim Hyou1Gyoushu1() As StruCodeAndName
        Dim Hyou1YuusikakuKubun1() As StruCodeAndName
        Dim Hyou1KoushuuJukou1() As String ' 講習受講
        Dim Hyou1Gyoushu2() As StruCodeAndName
        Dim Hyou1YuusikakuKubun2() As StruCodeAndName
        Dim Hyou1KoushuuJukou2() As String ' 講習受講
        Dim Hyou1KanriGijutushaShikakushaKoufuBangou() As String ' 管理技術者資格者証交付番号
        Dim Hyou1GijutushakbnCPDptsLevelLevelupYMD() As String
    End Structure
    ''' <summary>
    ''' One code with its display name. Both are Strings and start as Nothing until set.
    ''' </summary>
    Public Structure StruCodeAndName
        Dim Code As String
        Dim Name As String
    End Structure
End Class
