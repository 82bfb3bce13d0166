''' <summary>
''' Holds the data printed on a skilled-worker roster. It has an applicant header, three page
''' strings, and per-row string arrays for number, name, birth date, evaluation category and date,
''' level-up and update marks, skill level and level-up date. Three summary counts are kept as text.
''' </summary>
Public Class Cls技能者名簿
    Public Const IntHyouRows As Integer = 18

    Public Structure StruPrintData
        Public Sinseisya As String '申請者名
        Public SinseisyaTitle As String '申請者名
        Public TextLine As String 'テキスト項目
        Public Page1 As String
        Public Page2 As String
        Public Page3 As String
        Public Hyou1Renban() As String '連番
        Public Hyou1Shimei() As String '技術者名
        Public Hyou1Seinengappi() As String '生年月日
        Public Hyou1Gijutushakbn() As String '評価区分
        Public Hyou1Hyoukabi() As String '評価日
        Public Hyou1LevelUpOnOff() As String 'レベルアップ表示
        Public Hyou1KoujoOnOff() As String '更新表示
        Public Hyou1GinouLevel() As String '技能レベル
        Public Hyou1LevelupDate() As String 'レベルアップ日

        Public Hyou1sumGinouSuu As String
        Public Hyou1sumLevelupSuu As String
        Public Hyou1sumKoujoSuu As String
    End Structure

End Class
