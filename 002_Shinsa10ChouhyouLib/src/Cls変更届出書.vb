''' --------------------------------------------------------------------------------
'''　クラス名    ：Cls変更届出書
'''　クラス概要  ：帳票印刷クラス（変更届出書）
''' --------------------------------------------------------------------------------
Public Class Cls変更届出書

    ''' <summary>
    ''' IntMaru is 14. Maru is Nothing in a new StruPrintData until allocated.
    ''' </summary>
    Public Const IntMaru As Integer = 14

    ''' 帳票出力情報
    Public Structure StruPrintData
        ''' <summary>
        ''' Dates are held as ready-formatted text, not as date values.
        ''' </summary>
        Dim TextShinseiDate As String ' 申請年月日
        Dim TextKyokaDate As String ' 許可年月日
        Dim KokudoKeshi As String ' 国土大臣線消し
        Dim Chiji As String ' 知事
        Dim ChijiKeshi As String ' 知事線消し
        Dim TextHanToku As String ' 建設業
        Dim TextKyokaNo As String ' 許可番号
        Dim TextHojinNo As String ' 法人番号
        Dim KyokuKeshi As String ' 申請者線消し
        Dim Chiji2 As String ' 知事をつける場合は、第の下に「知事」
        Dim ChijiKeshi2 As String ' 知事をつける場合は、第の下に「知事線消し」
        Dim Jyusyo As String ' 住所
        Dim Syougou As String ' 商号
        Dim Shimei As String ' 代表者氏名
        Dim TextKi As String ' 第（○○）期
        Dim TextStartDate As String ' 開始日
        Dim TextEndDate As String ' 終了日
        Dim Maru() As String
        Dim Chiji3 As String
        Dim Chiji4 As String
    End Structure

End Class
