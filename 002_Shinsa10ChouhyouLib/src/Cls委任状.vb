''' --------------------------------------------------------------------------------
'''　クラス名    ：Cls委任状
'''　クラス概要  ：帳票印刷クラス（委任状）
''' --------------------------------------------------------------------------------
Public Class Cls委任状

    ''' 帳票出力情報
    Public Structure StruPrintData
        ''' <summary>
        ''' Holds the text fields printed on the 委任状 form; every field is a String that the caller
        ''' must set.
        ''' </summary>
        Dim Jimusyo As String
        Dim Jyusyo As String
        Dim TelFax As String
        Dim GyouseiSyoshi As String
        Dim TourokuNo As String
        Dim TextMokuteki As String
        Dim TextDate As String
        Dim Syozaiti As String
        Dim Syougou As String
        Dim Daihyousya As String
    End Structure

End Class
