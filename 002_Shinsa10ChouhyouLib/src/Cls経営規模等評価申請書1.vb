''' --------------------------------------------------------------------------------
'''　クラス名    ：Cls経営規模等評価申請書１
'''　クラス概要  ：帳票印刷クラス（経営規模等評価申請書 １ページ目）
''' --------------------------------------------------------------------------------
Public Class Cls経営規模等評価申請書1
    Inherits Cls経営状況分析申請書

    ''' 帳票出力情報
    Public Structure StruPrintData
        ''' <summary>
        ''' Holds the first page of the 経営規模等評価申請書 form. Because the class inherits Cls経営状況分析申請書,
        ''' the 許可 and date fields use that class's structures and can be blanked with its
        ''' Clear審査許可データ and Clear年月日 functions. The array fields start as Nothing and need
        ''' allocation before use.
        ''' </summary>
        Dim TextDate As String 'add-2020/04/27
        ''' <summary>
        ''' The nine Keshi fields form three groups of three, numbered group_position, and are
        ''' independent Strings.
        ''' </summary>
        Dim Keshi1_1 As String
        Dim Keshi1_2 As String
        Dim Keshi1_3 As String
        Dim Keshi2_1 As String
        Dim Keshi2_2 As String
        Dim Keshi2_3 As String
        Dim Keshi3_1 As String
        Dim Keshi3_2 As String
        Dim Keshi3_3 As String
        Dim Chihokyoku As String
        Dim Hokkaidokyoku As String
        Dim Todouhuken As String
        Dim Shinseisya As String
        Dim ShinseisyaTitle As String
        Dim ShinseisyaIn As String
        Dim DairininTitle As String
        Dim Dairinin As String
        Dim DairininIn As String
        ''' <summary>
        ''' Both 許可 records are StruShinseiKyokaData values with array members. Assign them from
        ''' Clear審査許可データ before writing elements.
        ''' </summary>
        Dim ShinseijiKyokaData As StruShinseiKyokaData
        Dim ZenkaiShinseijiKyokaData As StruShinseiKyokaData
        Dim KijunDate As StruWarekiNenGatuHi
        Dim Kubun As String
        Dim Syori_kubun1() As String '---2011/08/08--
        Dim Syori_kubun2() As String '---2011/08/08--
        Dim Shihon() As String
        Dim HoujinKojin As String
        Dim SyougouKana() As String
        Dim Syougou() As String
        Dim ShimeiKana() As String
        Dim Shimei() As String
        Dim SyozaiCode() As String
        Dim Syozai() As String
        Dim Yuubin() As String
        Dim Tel() As String
        Dim Kyoka_kensetu() As String
        Dim Hyouka_kensetu() As String
        Dim HoujinBangou() As String
    End Structure

End Class
