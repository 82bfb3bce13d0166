''' <summary>
''' The sole-proprietor sheet has two parts, and this first part carries TextDate and Syougou.
''' Kamoku fields pair with Gaku fields by number.
''' </summary>
Public Class Cls個人_貸借対照表1
    ''' <summary>
    ''' Each field is declared with Dim inside a Structure, which makes it a Public String. An
    ''' unassigned field stays Nothing. Because a Structure is a value type, assigning it to another
    ''' variable copies every field.
    ''' </summary>
    Public Structure StruPrintData
        Dim TextDate As String
        Dim Syougou As String

        Dim Genkinyokin As String
        Dim UketoriTegata As String
        Dim Misyuukin As String
        Dim Urikakekin As String
        Dim Yuukasyouken As String
        Dim Shisyutukin As String
        Dim Zairyou As String

        '流動資産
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

        ''' <summary>
        ''' These are eleven amounts, one for each of Ryuudou_Kamoku1 to Ryuudou_Kamoku11. Setting a
        ''' Gaku without the Kamoku of the same number leaves an amount with no item name.
        ''' </summary>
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

        ''' <summary>
        ''' These two amounts stand apart from the numbered pairs and have no Kamoku field of their
        ''' own.
        ''' </summary>
        Dim Ryuudou_Sonota As String
        Dim Ryuudou_Kashidaore As String

        ''' <summary>
        ''' This total is kept as text like every other amount, so nothing here checks that it
        ''' matches the lines above it.
        ''' </summary>
        Dim RyuudouShisan As String

        Dim Tatemono As String  '建物及び構築物
        Dim Kikai As String 'Ｘの部
        Dim Kougu As String
        Dim Toti As String

        Dim KensetuKari As String
        Dim Saiken As String 'Ｘの部

        '固定資産
        Dim Kotei_Kamoku1 As String
        Dim Kotei_Kamoku2 As String
        Dim Kotei_Kamoku3 As String
        Dim Kotei_Kamoku4 As String
        Dim Kotei_Kamoku5 As String

        ''' <summary>
        ''' These are five amounts for Kotei_Kamoku1 to Kotei_Kamoku5, fewer than the eleven
        ''' current-asset slots.
        ''' </summary>
        Dim Kotei_Gaku1 As String
        Dim Kotei_Gaku2 As String
        Dim Kotei_Gaku3 As String
        Dim Kotei_Gaku4 As String
        Dim Kotei_Gaku5 As String

        Dim Kotei_Sonota As String

        Dim KoteiShisan As String
        Dim Shisan As String

    End Structure
End Class
