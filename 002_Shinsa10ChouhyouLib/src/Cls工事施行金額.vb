''' --------------------------------------------------------------------------------
'''　クラス名    ：Cls工事施行金額
'''　クラス概要  ：帳票印刷クラス（工事施行金額）
''' --------------------------------------------------------------------------------
Public Class Cls工事施行金額
    ''' <summary>
    ''' Separates two layers of data. JigyouNendoData and StruKoushuData carry typed values
    ''' (Integer, DateTime, Long) per fiscal period. StruPrintData, StruPrintDataRow and
    ''' StruPrintDataCol carry only Strings, nested as table, then row, then column. Turning the
    ''' first layer into the second is left to the code that fills these structures, which uses the
    ''' public constants for sizing.
    ''' </summary>
    Public Const IntPageInKoushu As Integer = 4
    Public Const IntPageRow As Integer = 6
    Public Const IntTableRow As Integer = 4
    Public Const IntTableCol As Integer = 4

    ''' --------------------------------------------------------------------------------
    '''　クラス名    ：JigyouNendoデータ情報(Dbより取得)
    ''' --------------------------------------------------------------------------------
    Public Structure JigyouNendoData
        Dim Ki As Integer
        Dim StartDate As DateTime
        Dim EndDate As DateTime
        Dim KoushuData() As StruKoushuData
    End Structure

    ''' --------------------------------------------------------------------------------
    '''　クラス名    ：KohjuData情報
    ''' --------------------------------------------------------------------------------
    Public Structure StruKoushuData
        Dim KoushuCode As String
        Dim KoushuName As String
        Dim MotoukeKoukyou As Long
        Dim MotoukeMinkan As Long
        Dim Shitauke As Long
        ''' <summary>
        ''' Goukei is stored, not derived, so nothing here forces it to equal MotoukeKoukyou plus
        ''' MotoukeMinkan plus Shitauke.
        ''' </summary>
        Dim Goukei As Long
    End Structure

    ''' 帳票出力

    Public Structure StruPrintData
        Dim Zeikomi As String
        Dim Zeinuki As String
        Dim Kousyu() As String
        Dim Table() As StruPrintDataRow
    End Structure

    Public Structure StruPrintDataRow
        Dim Ki As String
        Dim StartDate As String
        Dim EndDate As String
        ''' <summary>
        ''' Array fields in a structure start as Nothing. Row, and Col inside each element, must be
        ''' allocated before any element is assigned, or the assignment throws a
        ''' NullReferenceException.
        ''' </summary>
        Dim Row() As StruPrintDataCol
    End Structure

    Public Structure StruPrintDataCol
        Dim Col() As String
        Dim Sonota As String
        Dim Goukei As String
    End Structure

End Class
