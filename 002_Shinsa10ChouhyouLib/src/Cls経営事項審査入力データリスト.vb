''' <summary>
''' Holds the row counts and print data for the input data list report. The class has no members
''' beyond these constants and the nested structure.
''' </summary>
Public Class Cls経営事項審査入力データリスト

    '第一号第三様式　2007新規[145-8]
    '第一号第三様式　2008新規[134-6]
    Public Const Hyou1完成工事高Rows As Integer = 33 '[134-6]
    ''' <summary>
    ''' Completed-works rows and prime-contract rows are both 33, but staff rows are 32. Sizing or
    ''' looping over one of these tables needs its own constant, not a shared value.
    ''' </summary>
    Public Const Hyou1技術職員数Rows As Integer = 32
    Public Const Hyou1元請完工高Rows As Integer = 33 '[134-6]

    '第二号様式
    Public Const Hyou2Rows As Integer = 15

    '第三号様式
    Public Const Hyou3Rows As Integer = 9

    ''' <summary>
    ''' Assigning a StruPrintData copies its String fields, but every array field still refers to
    ''' the same array. Editing an element through one copy therefore changes the other.
    ''' </summary>
    Public Structure StruPrintData
        Public TextTitle As String
        Public TextDate As String
        Public TextKigyoumei As String
        Public TextKyokabangou As String
        Public TextKessanki As String

        ''' <summary>
        ''' Array fields declared with () are Nothing until ReDim'd or assigned, so reading an
        ''' element before then throws NullReferenceException. Amounts and counts are held as
        ''' Strings, so they are already formatted text. An unset String field is Nothing, not "".
        ''' </summary>
        Public Hyou1KanseiKoujidataChokuzen4ki() As String '第一号～第六号 直前４年 全工事種類
        Public Hyou1KanseiKoujidataChokuzen3ki() As String '第一号～第六号 直前３年 全工事種類
        Public Hyou1KanseiKoujidataChokuzen2ki() As String '第一号～第六号 直前２年 全工事種類
        Public Hyou1KanseiKoujidataKijunKessan() As String '第一号～第六号 基準決算 全工事種類
        ''' <summary>
        ''' Two totals are kept per period, with no link between them in this structure. Which one a
        ''' report prints is decided where the structure is filled.
        ''' </summary>
        Public Hyou1KanseiKoujidataChokuzen4kiGoukei As String '第一号～第六号 直前４年 合計
        Public Hyou1KanseiKoujidataChokuzen3kiGoukei As String '第一号～第六号 直前３年 合計
        Public Hyou1KanseiKoujidataChokuzen2kiGoukei As String '第一号～第六号 直前２年 合計
        Public Hyou1KanseiKoujidataKijunKessanGoukei As String '第一号～第六号 基準決算 合計
        Public Hyou1KanseiKoujidataChokuzen4kiGoukeiHo As String '第一号～第六号 直前４年 合計 法適用を受けていない事業年度有り
        Public Hyou1KanseiKoujidataChokuzen3kiGoukeiHo As String '第一号～第六号 直前３年 合計 法適用を受けていない事業年度有り
        Public Hyou1KanseiKoujidataChokuzen2kiGoukeiHo As String '第一号～第六号 直前２年 合計 法適用を受けていない事業年度有り
        Public Hyou1KanseiKoujidataKijunKessanGoukeiHo As String '第一号～第六号 基準決算 合計 法適用を受けていない事業年度有り

        Public Hyou1GijutuShokuinsuu1kyuu() As String  '第一号 様式三 一級技術職員
        Public Hyou1GijutuShokuinsuuKenshuuUke() As String  '第一号 様式三 講習受講
        Public Hyou1GijutuShokuinsuuKanriHosa() As String  '第一号 様式三 監理技術者補佐
        Public Hyou1GijutuShokuinsuuKikan() As String  '第一号 様式三 基幹技能者
        Public Hyou1GijutuShokuinsuu2Kyuu() As String  '第一号 様式三 二級技術職員
        Public Hyou1GijutuShokuinsuuSonota() As String  '第一号 様式三 その他技術職員

        Public Hyou1MotoukeKanseiKoujidataChokuzen4ki() As String '第一号～第六号 直前４年 全工事種類
        Public Hyou1MotoukeKanseiKoujidataChokuzen3ki() As String '第一号～第六号 直前３年 全工事種類
        Public Hyou1MotoukeKanseiKoujidataChokuzen2ki() As String '第一号～第六号 直前２年 全工事種類
        Public Hyou1MotoukeKanseiKoujidataKijunKessan() As String '第一号～第六号 基準決算 全工事種類
        Public Hyou1MotoukeKanseiKoujidataChokuzen4kiGoukei As String '第一号～第六号 直前４年 合計
        Public Hyou1MotoukeKanseiKoujidataChokuzen3kiGoukei As String '第一号～第六号 直前３年 合計
        Public Hyou1MotoukeKanseiKoujidataChokuzen2kiGoukei As String '第一号～第六号 直前２年 合計
        Public Hyou1MotoukeKanseiKoujidataKijunKessanGoukei As String '第一号～第六号 基準決算 合計

        Public Hyou2Chokuzen3ki() As String  '第二号 直前３年 
        Public Hyou2Chokuzen2ki() As String  '第二号 直前２年 
        Public Hyou2KijunKessan() As String  '第二号 基準決算 

        Public Hyou3Chokuzen3ki() As String  '第三号 直前３年 
        Public Hyou3Chokuzen2ki() As String  '第三号 直前２年 
        Public Hyou3KijunKessan() As String  '第三号 基準決算 

        Public Hyou4W1KoyouhokenUmu As String  'その他審査項目（社会保険等の加入状況）
        Public Hyou4W1KenkouhokenKouseinennkinhokenUmu As String  'その他審査項目（社会保険等の加入状況）
        Public Hyou4W1KenkouhokenKouseinennkinhokenUmu2 As String  'その他審査項目（社会保険等の加入状況）
        Public Hyou4W1KensetugyouTaishokukinUmu As String  'その他審査項目（社会保険等の加入状況）
        Public Hyou4W1TaishokukinKigyounenkinUmu As String  'その他審査項目（社会保険等の加入状況）
        Public Hyou4W1HouteigaiRoudouSaigaiUmu As String  'その他審査項目（社会保険等の加入状況）

        Public Hyou4W2EigyouNensuu As String    'その他審査項目（営業年数の加点）
        Public Hyou4W2MinjiSaiseiKaishakouseiUmu As String    'その他審査項目（営業年数の加点）

        Public Hyou4W3BousaikyouteiUmu As String    'その他審査項目（防災活動への貢献の加点）

        Public Hyou4W4EigyouTeisiShobunUmu As String    'その他審査項目（建設業法違反等）
        Public Hyou4W4ShijiShobunUmu As String    'その他審査項目（建設業法違反等）

        Public Hyou4W5KansaJusin As String    'その他審査項目（監査の受審状況）
        Public Hyou4W5KouninKaikeisiNinzuu As String    'その他審査項目（公認会計士等の数）
        Public Hyou4W5KeiriSikenGoukakushaNinzuu As String    'その他審査項目（経理試験合格者の数）
        Public Hyou4W6KenkyuuKaihatuHi As String    'その他審査項目（研究開発費の額）
        Public Hyou4W7KensetuKikaiHoyuuSuu As String    'その他審査項目（建設機械の保有状況）
        Public Hyou4W8Iso9001Umu As String    'その他審査項目（ＩＳＯ品質）
        Public Hyou4W8Iso14001Umu As String    'その他審査項目（ＩＳＯ環境）
        Public Hyou4W8EcoActionUmu As String    'その他審査項目（エコアクション２１）

        Public Hyou4W1_9JoseiNintei As String    'その他審査項目（女性の雇用等）
        Public Hyou4W1_9JisedaiNintei As String    'その他審査項目（次世代育成支援）
        Public Hyou4W1_9WakamonoKoyou As String    'その他審査項目（若者雇用促進）

        Public Hyou4W1_10SyuugyouRireki As String   'その他審査項目（就業履歴の書類の有無）
        Public Hyou4W1_10SyuugyouRirekiTekiyo As String   'その他審査項目（就業履歴の書類の適用）

        Public Hyou5W9StaffSu As String
        Public Hyou5W9YouthStaffSu As String
        Public Hyou5W9NewYouthStaffSu As String

        Public Hyou7W10CPDPoint As String '審査項目(CPD)

        Public Hyou7W10GijutsuSu As String    '項目別シミュレーションの各数値
        Public Hyou7W10LevelUpSu As String    '項目別シミュレーションの各数値
        Public Hyou7W10GinouSu As String    '項目別シミュレーションの各数値
        Public Hyou7W10KoujoSu As String '項目別シミュレーションの各数値

        Public TextAppName As String
        Public TextW1_10Tekiyou As String

    End Structure

End Class
