''' <summary>
''' Holds the data printed on a roster of engineers and their CPD units. It has an applicant header,
''' three page strings, and per-row string arrays for number, name, birth date, two-part work-type
''' code, category and units. Totals are kept both as text and as integers.
''' </summary>
Public Class ClsCPD取得技術者名簿
    Public Const IntHyouRows As Integer = 20
    '表に出力するデータの中継的なデータを定義するための構造体
    Public Structure StruGyoushuCode
        Public Code1 As String
        Public Code2 As String
    End Structure
    '印刷ファイルのクラス
    Public Structure StruPrintData
        Public Sinseisya As String '申請者名
        Public SinseisyaTitle As String '申請者名
        Public TextLine As String 'テキスト項目
        Public Page1 As String
        Public Page2 As String
        Public Page3 As String
        ''' <summary>
        ''' These arrays are Nothing in a new structure and must be ReDim'd before any element is
        ''' assigned.
        ''' </summary>
        Public Hyou1Renban() As String '連番
        Public Hyou1Shimei() As String '技術者名
        Public Hyou1Seinengappi() As String '生年月日
        Public Hyou1GyoushuCode2() As StruGyoushuCode '業種コード
        Public Hyou1Gijutushakbn() As String '技術者区分
        Public Hyou1GijutushaCPDpts() As String 'CPD取得単位
        Public HyoujiKbn() As String '区分に応じた表示

        Public totalCPD_NoLicense As String
        Public totalCPD_OnLicense As String
        Public int_totalCPD_NoLicense As Integer
        Public int_totalCPD_OnLicense As Integer
        Public totalCPD As String
        Public int_totalCPD As Integer

    End Structure

End Class
