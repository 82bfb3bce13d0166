''' <summary>
''' Declares the nested StruPrintData value type, one record of String fields, with no methods or
''' shared state. Besides single named values, it holds eleven numbered Ryuudou_Kamoku fields
''' matched by eleven Ryuudou_Gaku fields. Callers set the fields and pass the record by value.
''' </summary>
Public Class Cls法人_貸借対照表1

    Public Structure StruPrintData

        '表紙
        '日付
        Dim TextDate As String

        '企業名(株式会社)
        Dim Kaisyamei As String

        'Ａの部
        Dim Genkinyokin As String
        Dim UketoriTegata As String
        Dim Misyuukin As String
        Dim Urikakekin As String
        Dim Yuukasyouken As String
        Dim Shisyutukin As String
        Dim Zairyou As String
        Dim Kasituke As String
        Dim Maebarai As String
        Dim Kurinobe As String

        ''' <summary>
        ''' Ryuudou_Kamoku1 to 11 and Ryuudou_Gaku1 to 11 are separate members, so a slot is
        ''' addressed by name. The count is fixed at eleven, one more than the ten-slot Ryuudou_Hu
        ''' run in Cls個人_貸借対照表2.
        ''' </summary>
        Dim Ryuudou_Kamoku1 As String
        Dim Ryuudou_Kamoku2 As String
        Dim Ryuudou_Kamoku3 As String
        Dim Ryuudou_Kamoku4 As String
        Dim Ryuudou_Kamoku5 As String
        Dim Ryuudou_Kamoku6 As String
        Dim Ryuudou_Kamoku7 As String
        Dim Ryuudou_Kamoku8 As String
        Dim Ryuudou_Kamoku9 As String
        Dim Ryuudou_Kamoku10 As String
        Dim Ryuudou_Kamoku11 As String
        Dim Ryuudou_Gaku1 As String
        Dim Ryuudou_Gaku2 As String
        Dim Ryuudou_Gaku3 As String
        Dim Ryuudou_Gaku4 As String
        Dim Ryuudou_Gaku5 As String
        Dim Ryuudou_Gaku6 As String
        Dim Ryuudou_Gaku7 As String
        Dim Ryuudou_Gaku8 As String
        Dim Ryuudou_Gaku9 As String
        Dim Ryuudou_Gaku10 As String
        Dim Ryuudou_Gaku11 As String

        Dim Ryuudou_Sonota As String
        Dim Ryuudou_Kashidaore As String

        Dim RyuudouShisan As String

        ''' <summary>
        ''' Tatemono, Kikai, Kougu, LeaseShisan and SonotaYuukei each come as a group of three
        ''' fields ending in a Kei field. All are plain strings, so nothing here keeps a Kei value
        ''' consistent with its neighbours.
        ''' </summary>
        Dim Tatemono As String
        Dim TatemonoSyoukyaku As String
        Dim TatemonoKei As String
        Dim Kikai As String
        Dim KikaiSyoukyaku As String
        Dim KikaiKei As String
        Dim Kougu As String
        Dim KouguSyoukyaku As String
        Dim KouguKei As String
        Dim Toti As String
        Dim LeaseShisan As String
        Dim LeaseGenkashokyaku As String
        Dim LeaseShisanKei As String
        Dim KensetuKari As String
        Dim SonotaYuukei As String
        Dim SonotaSyoukyaku As String
        Dim SonotaYuukeiKei As String
        Dim YuukeiKoteiShisan As String


    End Structure

End Class
