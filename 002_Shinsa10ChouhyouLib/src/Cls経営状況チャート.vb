''' --------------------------------------------------------------------------------
'''　クラス名    ：Cls経営状況チャート
'''　クラス概要  ：帳票印刷クラス（経営状況チャート）
''' --------------------------------------------------------------------------------
Public Class Cls経営状況チャート

    ''' <summary>
    ''' Holds the text and values for the 経営状況チャート form. Wariai is Double, while every other field
    ''' is a String.
    ''' </summary>
    Public Const Int直径 As Integer = 120
    Public Const IntZahyoutensuu As Integer = 8

    ''' 帳票出力情報
    Public Structure StruPrintData
        Dim TextDate As String
        Dim Kigyoumei As String
        Dim KyokaBangou As String
        Dim Kessannki As String
        Dim Jissuti() As String
        Dim Heikinti() As String
        Dim Wariai() As Double
        Dim Tiku As String
        Dim UriagedakaKubun As String
        Dim TextArea As String
        Dim TextAppName As String
    End Structure

End Class
