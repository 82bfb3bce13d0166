''' --------------------------------------------------------------------------------
'''　クラス名    ：Cls経営規模等評価申請書２
'''　クラス概要  ：帳票印刷クラス（経営規模等評価申請書 ２ページ目）
''' --------------------------------------------------------------------------------
Public Class Cls経営規模等評価申請書2

    ''' 帳票出力情報
    Public Structure StruPrintData
        ''' <summary>
        ''' Holds the second page of the 経営規模等評価申請書 form as String and String-array fields. It does
        ''' not inherit Cls経営状況分析申請書, so it has no cc helper or Clear functions, and every array
        ''' must be allocated by the caller.
        ''' </summary>
        Dim Shihon() As String
        Dim Taisyou As String
        Dim Kijun() As String
        Dim ZenKijun() As String
        Dim Rieki() As String
        Dim Eigyou_rieki() As String
        Dim ZenEigyou_rieki() As String
        Dim Genka_syoukyaku() As String
        Dim ZenGenka_syoukyaku() As String
        Dim Ninzuu() As String
        Dim Kikan_no() As String
        ''' <summary>
        ''' The scalar KikanMei follows the Kikan_no array, so the name is one text value while the
        ''' number is split into elements.
        ''' </summary>
        Dim KikanMei As String
        Dim Tuuti_no As String
        Dim Saishinsa_jikou As String
        Dim Tuuti_Date As String
        Dim Saishinsa_riyuu As String
        Dim RenrakusakiSyozoku As String
        Dim RenrakusakiShimei As String
        Dim RenrakusakiTel As String
        Dim RenrakusakiFax As String
    End Structure

End Class
