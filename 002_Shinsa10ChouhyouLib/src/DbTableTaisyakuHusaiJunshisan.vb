''' <summary>
''' Holds one balance-sheet liabilities and net-assets record, keyed by ShinsaCode, in the public
''' structure field DataTaisyakuHusaiJunshisanData, and moves it to and from the
''' TaisyakuHusaiJunshisan table. The constructor fills the structure with zeros, empty strings and
''' a fixed placeholder date. GetData copies the matching row's columns into the structure.
''' GetSqlInsert turns the structure back into insert text, and GetSqlDelete gives delete text for a
''' code. All three database methods use the inherited db object and start with db.Clear, so each
''' call begins from nothing but its own entries.
''' </summary>
Public Class DbTableTaisyakuHusaiJunshisan
	Inherits ShinsaDataCls

	''' <summary>
	''' Table name passed to db.AddFrom by GetData, GetSqlInsert and GetSqlDelete; all three must
	''' name the same table.
	''' </summary>
	Private Const TableName As String = "TaisyakuHusaiJunshisan"

	'テーブルデータとなる構造体宣言
	Structure TableTaisyakuHusaiJunshisanData
		''' <summary>
		''' Key of the record: GetData filters on it, GetSqlDelete filters on its own parameter, and
		''' GetSqlInsert writes this field as the ShinsaCode column.
		''' </summary>
		Dim ShinsaCode As Integer					'審査コード（キー）

		' < 流動負債 >
		Dim ShiharaiTegata As Integer							'支払手形
		Dim KoujiMibarai As Integer							'工事未払金
		Dim Kariire As Integer							'短期借入金
		Dim Mibaraikin As Integer							'未払金
		Dim MibaraiHiyou As Integer							'未払費用
		Dim MibaraiHoujinzei As Integer						'未払法人税等
		Dim KurinobeHusai As Integer						'繰延べ収益(流動負債)
		Dim MiseiUkeire As Integer							'未成工事受入金
		Dim Azukari As Integer							'預かり金
		Dim MaeukeSyuueki As Integer							'完成工事補償引当金
		''' <summary>
		''' Item name paired with the Hikiatekin amount below it; the name and the amount are read
		''' and written as separate columns.
		''' </summary>
		Dim HikiatekinMei As String
		Dim Hikiatekin As Integer							'その他引当金
		''' <summary>
		''' Ten numbered name and amount pairs, Ryuudou_Kamoku1/Ryuudou_Gaku1 through
		''' Ryuudou_Kamoku10/Ryuudou_Gaku10, plus an eleventh pair declared at the end of the
		''' structure. A pair is linked only by its number, so moving a value to another slot must
		''' move both the name and the amount.
		''' </summary>
		Dim Ryuudou_Kamoku1 As String 'その他流動負債内訳(項目)
		Dim Ryuudou_Gaku1 As Integer  'その他流動負債内訳(金額)
		Dim Ryuudou_Kamoku2 As String 'その他流動負債内訳(項目)
		Dim Ryuudou_Gaku2 As Integer  'その他流動負債内訳(金額)
		Dim Ryuudou_Kamoku3 As String 'その他流動負債内訳(項目)
		Dim Ryuudou_Gaku3 As Integer  'その他流動負債内訳(金額)
		Dim Ryuudou_Kamoku4 As String 'その他流動負債内訳(項目)
		Dim Ryuudou_Gaku4 As Integer  'その他流動負債内訳(金額)
		Dim Ryuudou_Kamoku5 As String 'その他流動負債内訳(項目)
		Dim Ryuudou_Gaku5 As Integer  'その他流動負債内訳(金額)
		Dim Ryuudou_Kamoku6 As String 'その他流動負債内訳(項目)
		Dim Ryuudou_Gaku6 As Integer  'その他流動負債内訳(金額)
		Dim Ryuudou_Kamoku7 As String 'その他流動負債内訳(項目)
		Dim Ryuudou_Gaku7 As Integer  'その他流動負債内訳(金額)
		Dim Ryuudou_Kamoku8 As String 'その他流動負債内訳(項目)
		Dim Ryuudou_Gaku8 As Integer  'その他流動負債内訳(金額)
		Dim Ryuudou_Kamoku9 As String 'その他流動負債内訳(項目)
		Dim Ryuudou_Gaku9 As Integer  'その他流動負債内訳(金額)
		Dim Ryuudou_Kamoku10 As String 'その他流動負債内訳(項目)
		Dim Ryuudou_Gaku10 As Integer  'その他流動負債内訳(金額)
		''' <summary>
		''' Ryuudou_Sonota and RyuudouHusai are stored as given: no method here adds the breakdown
		''' amounts into them, so keeping them consistent is up to the code that fills the
		''' structure.
		''' </summary>
		Dim Ryuudou_Sonota As Integer					'その他
		Dim RyuudouHusai As Integer							'流動負債

		' < 固定負債 >
		Dim Syasai As Integer							'社債
		Dim TyoukiKariire As Integer							'長期借入金

		Dim Kotei_KurinobeHusai As Integer						'繰延べ収益(固定負債)
		Dim Kotei_HikiatekinMei As String						'その他引当（項目）
		Dim Kotei_Hikiatekin As Integer							'その他引当金(固定負債)

		Dim HunoNoren As Integer			'負ののれん
		''' <summary>
		''' Five numbered name and amount pairs for the fixed-liability breakdown. As with the
		''' Ryuudou pairs, they are linked only by their shared number.
		''' </summary>
		Dim Kotei_Kamoku1 As String '長期未払金内訳(項目)
		Dim Kotei_Gaku1 As Integer  '長期未払金内訳(金額)
		Dim Kotei_Kamoku2 As String '長期未払金内訳(項目)
		Dim Kotei_Gaku2 As Integer  '長期未払金内訳(金額)
		Dim Kotei_Kamoku3 As String '長期未払金内訳(項目)
		Dim Kotei_Gaku3 As Integer  '長期未払金内訳(金額)
		Dim Kotei_Kamoku4 As String '長期未払金内訳(項目)
		Dim Kotei_Gaku4 As Integer  '長期未払金内訳(金額)
		Dim Kotei_Kamoku5 As String '長期未払金内訳(項目)
		Dim Kotei_Gaku5 As Integer  '長期未払金内訳(金額)
		Dim Kotei_Sonota As Integer						'その他
		Dim KoteiHusai As Integer							'固定負債

		''' <summary>
		''' Husai, JunShisan and HusaiJunshisan are plain stored values like every other total here.
		''' This class never checks them against their parts.
		''' </summary>
		Dim Husai As Integer					'負債

		' < 資本 >
		Dim Shihonkin As Integer				'資本金
		Dim ShinkabuSyouko As Integer				'新株式申込証拠金
		Dim ShihonJunbi As Integer	'資本準備
		Dim SonotaJouyo As Integer			'その他有価証券評価差額
		Dim ShihonJouyo As Integer	'資本剰余金
		Dim RiekiJunbi As Integer					'利益準備金
		Dim JunbikinMei As String  '積立金（項目名）
		Dim Junbikin As Integer					'積立金
		Dim TumitatekinMei As String  '積立金（項目名）
		Dim Tumitatekin As Integer					'積立金
		Dim KurikoshiJouyo As Integer	'繰越剰余金
		Dim RiekiJouyo As Integer	'利益剰余金
		Dim JikoKabushiki As Integer						'自己株式
		Dim JikoKabuSyouko As Integer						'自己株式申込証拠金
		Dim KabunushiShihon As Integer	'株主資本
		Dim SonotaSagaku As Integer			'その他有価証券評価差額金
		Dim Hedge As Integer			'繰延ヘッジ損益
		Dim TotiSagaku As Integer		'土地再評価差額金
		Dim HyoukaKansanSagaku As Integer						'評価換算差額等
		Dim ShinkabuYoyaku As Integer						'新株予約権
		Dim JunShisan As Integer		'純資産合計

		Dim HusaiJunshisan As Integer					'負債純資産合計
		' ===================================
		Dim KoushinDate As DateTime
		''' <summary>
		''' Fields after the separator line are handled last in the constructor, GetData and
		''' GetSqlInsert, in the same order as they are declared. A new field needs an entry in all
		''' three places, using the same text for the column name and the field name.
		''' </summary>
		Dim Kotei_LeaseSaimu As Integer
		Dim Ryudo_LeaseSaimu As Integer
		Dim KaikakeKin As Integer
		Dim MibaraiShouhizei As Integer
		''' <summary>
		''' Eleventh pair of the other current-liability breakdown, declared apart from pairs 1 to
		''' 10 but treated the same way in every method.
		''' </summary>
		Dim Ryuudou_Kamoku11 As String 'その他流動負債内訳(項目)
		Dim Ryuudou_Gaku11 As Integer  'その他流動負債内訳(金額)
	End Structure

	''' <summary>
	''' Public field of a Structure type, so callers edit it in place through the instance.
	''' Assigning it to another variable gives an independent copy, and edits to that copy do not
	''' reach GetSqlInsert.
	''' </summary>
	Public DataTaisyakuHusaiJunshisanData As TableTaisyakuHusaiJunshisanData


	''' <summary>
	''' Sets every field to a known starting value, so a new instance can be inserted without being
	''' loaded first.
	''' </summary>
	Public Sub New()
		' データの初期化
		With DataTaisyakuHusaiJunshisanData
			' Integer and DateTime fields of a structure already start at zero, so the Integer
			' assignments only make the starting state explicit. The string and date assignments
			' below do change values.
			.ShinsaCode = 0
			.ShiharaiTegata = 0
			.KoujiMibarai = 0
			.Kariire = 0
			.Mibaraikin = 0
			.MibaraiHiyou = 0
			.MibaraiHoujinzei = 0
			.KurinobeHusai = 0
			.MiseiUkeire = 0
			.Azukari = 0
			.MaeukeSyuueki = 0
			' Structure String fields start as Nothing. Setting them to "" means GetSqlInsert on a
			' fresh instance passes empty strings, not Nothing.
			.HikiatekinMei = ""
			.Hikiatekin = 0
			.Ryuudou_Kamoku1 = ""
			.Ryuudou_Gaku1 = 0
			.Ryuudou_Kamoku2 = ""
			.Ryuudou_Gaku2 = 0
			.Ryuudou_Kamoku3 = ""
			.Ryuudou_Gaku3 = 0
			.Ryuudou_Kamoku4 = ""
			.Ryuudou_Gaku4 = 0
			.Ryuudou_Kamoku5 = ""
			.Ryuudou_Gaku5 = 0
			.Ryuudou_Kamoku6 = ""
			.Ryuudou_Gaku6 = 0
			.Ryuudou_Kamoku7 = ""
			.Ryuudou_Gaku7 = 0
			.Ryuudou_Kamoku8 = ""
			.Ryuudou_Gaku8 = 0
			.Ryuudou_Kamoku9 = ""
			.Ryuudou_Gaku9 = 0
			.Ryuudou_Kamoku10 = ""
			.Ryuudou_Gaku10 = 0
			.Ryuudou_Sonota = 0
			.RyuudouHusai = 0
			.Syasai = 0
			.TyoukiKariire = 0
			.Kotei_KurinobeHusai = 0
			.Kotei_HikiatekinMei = ""
			.Kotei_Hikiatekin = 0
			.HunoNoren = 0
			.Kotei_Kamoku1 = ""
			.Kotei_Gaku1 = 0
			.Kotei_Kamoku2 = ""
			.Kotei_Gaku2 = 0
			.Kotei_Kamoku3 = ""
			.Kotei_Gaku3 = 0
			.Kotei_Kamoku4 = ""
			.Kotei_Gaku4 = 0
			.Kotei_Kamoku5 = ""
			.Kotei_Gaku5 = 0
			.Kotei_Sonota = 0
			.KoteiHusai = 0
			.Husai = 0
			.Shihonkin = 0
			.ShinkabuSyouko = 0
			.ShihonJunbi = 0
			.SonotaJouyo = 0
			.ShihonJouyo = 0
			.RiekiJunbi = 0
			.JunbikinMei = ""
			.Junbikin = 0
			.TumitatekinMei = ""
			.Tumitatekin = 0
			.KurikoshiJouyo = 0
			.RiekiJouyo = 0
			.JikoKabushiki = 0
			.JikoKabuSyouko = 0
			.KabunushiShihon = 0
			.SonotaSagaku = 0
			.Hedge = 0
			.TotiSagaku = 0
			.HyoukaKansanSagaku = 0
			.ShinkabuYoyaku = 0
			.JunShisan = 0
			.HusaiJunshisan = 0
			' Uses the same placeholder date that GetData uses when the column gives no date.
			' GetSqlInsert ignores this field and writes Now.
			.KoushinDate = #1/1/1753#
			.Kotei_LeaseSaimu = 0
			.Ryudo_LeaseSaimu = 0
			.KaikakeKin = 0
			.MibaraiShouhizei = 0
			.Ryuudou_Kamoku11 = ""
			.Ryuudou_Gaku11 = 0
		End With
	End Sub

	'''=========================================================================
	'''<summary>指定された審査コードのレコードを取得する</summary>
	'''<param name="ShinsaCode">審査コード（キー）</param>
	'''<returns>True:該当データあり、False:該当データなし</returns>
	'''=========================================================================
	Overloads Function GetData(ByVal ShinsaCode As Integer) As Boolean

		' Stays False unless a row is found and fully copied. This covers three cases:
		' db.GetDataSet not returning True, zero rows, or an exception.
		GetData = False

		Try
			' Clears db before adding this query's entries. GetSqlInsert and GetSqlDelete do the
			' same, because all three share the one db object.
			db.Clear()
			db.AddSelect("*")
			db.AddFrom(TableName)
			' The key is the only condition added, so every row with this ShinsaCode belongs to
			' the result.
			db.AddWhere("ShinsaCode", "=", ShinsaCode)

			' When this test fails or no rows come back, the structure is left untouched and keeps
			' whatever values it held before the call.
			If db.GetDataSet(db.SelectFromWhereOrder) = True Then

				' With zero matching rows, GetData returns False and the structure keeps its
				' earlier values. Callers should check the return value before reading the data.
				If db.TableSet.Rows.Count > 0 Then
					'----------------------------------
					'       該当する行がある。
					'----------------------------------
					Dim row As Integer
					' Uses the last row when several match. For example, with 3 matching rows
					' Count is 3 and row is 2, so the third row is copied and the first two are
					' ignored.
					row = db.TableSet.Rows.Count - 1
					With DataTaisyakuHusaiJunshisanData
						' In every cc.bsVal call, the second argument matches the constructor's
						' default for that field's type: 0 for Integer, "" for String, and the
						' placeholder date for KoushinDate. New columns should follow the same
						' pattern.
						.ShinsaCode = cc.bsVal(db.TableSet.Rows(row)("ShinsaCode"), 0)

						.ShiharaiTegata = cc.bsVal(db.TableSet.Rows(row)("ShiharaiTegata"), 0)  '支払手形
						.KoujiMibarai = cc.bsVal(db.TableSet.Rows(row)("KoujiMibarai"), 0)  '工事未払金
						.Kariire = cc.bsVal(db.TableSet.Rows(row)("Kariire"), 0)  '短期借入金
						.Mibaraikin = cc.bsVal(db.TableSet.Rows(row)("Mibaraikin"), 0)  '未払金
						.MibaraiHiyou = cc.bsVal(db.TableSet.Rows(row)("MibaraiHiyou"), 0)  '未払費用
						.MibaraiHoujinzei = cc.bsVal(db.TableSet.Rows(row)("MibaraiHoujinzei"), 0)  '未払法人税等
						.KurinobeHusai = cc.bsVal(db.TableSet.Rows(row)("KurinobeHusai"), 0)  '繰延べ収益(流動負債)
						.MiseiUkeire = cc.bsVal(db.TableSet.Rows(row)("MiseiUkeire"), 0)  '未成工事受入金
						.Azukari = cc.bsVal(db.TableSet.Rows(row)("Azukari"), 0)  '預かり金
						.MaeukeSyuueki = cc.bsVal(db.TableSet.Rows(row)("MaeukeSyuueki"), 0)  '完成工事補償引当金
						.HikiatekinMei = cc.bsVal(db.TableSet.Rows(row)("HikiatekinMei"), "")  'その他引当（項目）
						.Hikiatekin = cc.bsVal(db.TableSet.Rows(row)("Hikiatekin"), 0)  'その他引当金
						.Ryuudou_Kamoku1 = cc.bsVal(db.TableSet.Rows(row)("Ryuudou_Kamoku1"), "") '流動負債(その他)内訳(項目)
						.Ryuudou_Gaku1 = cc.bsVal(db.TableSet.Rows(row)("Ryuudou_Gaku1"), 0) '流動負債(その他)内訳(金額)
						.Ryuudou_Kamoku2 = cc.bsVal(db.TableSet.Rows(row)("Ryuudou_Kamoku2"), "") '流動負債(その他)内訳(項目)
						.Ryuudou_Gaku2 = cc.bsVal(db.TableSet.Rows(row)("Ryuudou_Gaku2"), 0) '流動負債(その他)内訳(金額)
						.Ryuudou_Kamoku3 = cc.bsVal(db.TableSet.Rows(row)("Ryuudou_Kamoku3"), "") '流動負債(その他)内訳(項目)
						.Ryuudou_Gaku3 = cc.bsVal(db.TableSet.Rows(row)("Ryuudou_Gaku3"), 0) '流動負債(その他)内訳(金額)
						.Ryuudou_Kamoku4 = cc.bsVal(db.TableSet.Rows(row)("Ryuudou_Kamoku4"), "") '流動負債(その他)内訳(項目)
						.Ryuudou_Gaku4 = cc.bsVal(db.TableSet.Rows(row)("Ryuudou_Gaku4"), 0) '流動負債(その他)内訳(金額)
						.Ryuudou_Kamoku5 = cc.bsVal(db.TableSet.Rows(row)("Ryuudou_Kamoku5"), "") '流動負債(その他)内訳(項目)
						.Ryuudou_Gaku5 = cc.bsVal(db.TableSet.Rows(row)("Ryuudou_Gaku5"), 0) '流動負債(その他)内訳(金額)
						.Ryuudou_Kamoku6 = cc.bsVal(db.TableSet.Rows(row)("Ryuudou_Kamoku6"), "") '流動負債(その他)内訳(項目)
						.Ryuudou_Gaku6 = cc.bsVal(db.TableSet.Rows(row)("Ryuudou_Gaku6"), 0) '流動負債(その他)内訳(金額)
						.Ryuudou_Kamoku7 = cc.bsVal(db.TableSet.Rows(row)("Ryuudou_Kamoku7"), "") '流動負債(その他)内訳(項目)
						.Ryuudou_Gaku7 = cc.bsVal(db.TableSet.Rows(row)("Ryuudou_Gaku7"), 0) '流動負債(その他)内訳(金額)
						.Ryuudou_Kamoku8 = cc.bsVal(db.TableSet.Rows(row)("Ryuudou_Kamoku8"), "") '流動負債(その他)内訳(項目)
						.Ryuudou_Gaku8 = cc.bsVal(db.TableSet.Rows(row)("Ryuudou_Gaku8"), 0) '流動負債(その他)内訳(金額)
						.Ryuudou_Kamoku9 = cc.bsVal(db.TableSet.Rows(row)("Ryuudou_Kamoku9"), "") '流動負債(その他)内訳(項目)
						.Ryuudou_Gaku9 = cc.bsVal(db.TableSet.Rows(row)("Ryuudou_Gaku9"), 0) '流動負債(その他)内訳(金額)
						.Ryuudou_Kamoku10 = cc.bsVal(db.TableSet.Rows(row)("Ryuudou_Kamoku10"), "") '流動負債(その他)内訳(項目)
						.Ryuudou_Gaku10 = cc.bsVal(db.TableSet.Rows(row)("Ryuudou_Gaku10"), 0) '流動負債(その他)内訳(金額)
						.Ryuudou_Sonota = cc.bsVal(db.TableSet.Rows(row)("Ryuudou_Sonota"), 0)  'その他
						.RyuudouHusai = cc.bsVal(db.TableSet.Rows(row)("RyuudouHusai"), 0)  '流動負債

						.Syasai = cc.bsVal(db.TableSet.Rows(row)("Syasai"), 0)  '社債
						.TyoukiKariire = cc.bsVal(db.TableSet.Rows(row)("TyoukiKariire"), 0)  '長期借入金

						.Kotei_KurinobeHusai = cc.bsVal(db.TableSet.Rows(row)("Kotei_KurinobeHusai"), 0)  '繰延べ収益(固定負債)
						.Kotei_HikiatekinMei = cc.bsVal(db.TableSet.Rows(row)("Kotei_HikiatekinMei"), "")  'その他引当（項目）
						.Kotei_Hikiatekin = cc.bsVal(db.TableSet.Rows(row)("Kotei_Hikiatekin"), 0)  'その他引当金(固定負債)

						.HunoNoren = cc.bsVal(db.TableSet.Rows(row)("HunoNoren"), 0)  '負ののれん
						.Kotei_Kamoku1 = cc.bsVal(db.TableSet.Rows(row)("Kotei_Kamoku1"), "") '長期未払金内訳(項目)
						.Kotei_Gaku1 = cc.bsVal(db.TableSet.Rows(row)("Kotei_Gaku1"), 0) '長期未払金内訳(金額)
						.Kotei_Kamoku2 = cc.bsVal(db.TableSet.Rows(row)("Kotei_Kamoku2"), "") '長期未払金内訳(項目)
						.Kotei_Gaku2 = cc.bsVal(db.TableSet.Rows(row)("Kotei_Gaku2"), 0) '長期未払金内訳(金額)
						.Kotei_Kamoku3 = cc.bsVal(db.TableSet.Rows(row)("Kotei_Kamoku3"), "") '長期未払金内訳(項目)
						.Kotei_Gaku3 = cc.bsVal(db.TableSet.Rows(row)("Kotei_Gaku3"), 0) '長期未払金内訳(金額)
						.Kotei_Kamoku4 = cc.bsVal(db.TableSet.Rows(row)("Kotei_Kamoku4"), "") '長期未払金内訳(項目)
						.Kotei_Gaku4 = cc.bsVal(db.TableSet.Rows(row)("Kotei_Gaku4"), 0) '長期未払金内訳(金額)
						.Kotei_Kamoku5 = cc.bsVal(db.TableSet.Rows(row)("Kotei_Kamoku5"), "") '長期未払金内訳(項目)
						.Kotei_Gaku5 = cc.bsVal(db.TableSet.Rows(row)("Kotei_Gaku5"), 0) '長期未払金内訳(金額)
						.Kotei_Sonota = cc.bsVal(db.TableSet.Rows(row)("Kotei_Sonota"), 0)  'その他
						.KoteiHusai = cc.bsVal(db.TableSet.Rows(row)("KoteiHusai"), 0)  '固定負債

						.Husai = cc.bsVal(db.TableSet.Rows(row)("Husai"), 0)  '負債

						.Shihonkin = cc.bsVal(db.TableSet.Rows(row)("Shihonkin"), 0)  '資本金
						.ShinkabuSyouko = cc.bsVal(db.TableSet.Rows(row)("ShinkabuSyouko"), 0)  '新株式申込証拠金
						.ShihonJunbi = cc.bsVal(db.TableSet.Rows(row)("ShihonJunbi"), 0) '資本準備
						.SonotaJouyo = cc.bsVal(db.TableSet.Rows(row)("SonotaJouyo"), 0) 'その他有価証券評価差額
						.ShihonJouyo = cc.bsVal(db.TableSet.Rows(row)("ShihonJouyo"), 0) '資本剰余金
						.RiekiJunbi = cc.bsVal(db.TableSet.Rows(row)("RiekiJunbi"), 0)  '利益準備金
						.JunbikinMei = cc.bsVal(db.TableSet.Rows(row)("JunbikinMei"), "")  '積立金（項目名）
						.Junbikin = cc.bsVal(db.TableSet.Rows(row)("Junbikin"), 0)  '積立金
						.TumitatekinMei = cc.bsVal(db.TableSet.Rows(row)("TumitatekinMei"), "")  '積立金（項目名）
						.Tumitatekin = cc.bsVal(db.TableSet.Rows(row)("Tumitatekin"), 0)  '積立金
						.KurikoshiJouyo = cc.bsVal(db.TableSet.Rows(row)("KurikoshiJouyo"), 0) '繰越剰余金
						.RiekiJouyo = cc.bsVal(db.TableSet.Rows(row)("RiekiJouyo"), 0) '利益剰余金
						.JikoKabushiki = cc.bsVal(db.TableSet.Rows(row)("JikoKabushiki"), 0)  '自己株式
						.JikoKabuSyouko = cc.bsVal(db.TableSet.Rows(row)("JikoKabuSyouko"), 0)  '自己株式申込証拠金
						.KabunushiShihon = cc.bsVal(db.TableSet.Rows(row)("KabunushiShihon"), 0) '株主資本
						.SonotaSagaku = cc.bsVal(db.TableSet.Rows(row)("SonotaSagaku"), 0) 'その他有価証券評価差額金
						.Hedge = cc.bsVal(db.TableSet.Rows(row)("Hedge"), 0) '繰延ヘッジ損益
						.TotiSagaku = cc.bsVal(db.TableSet.Rows(row)("TotiSagaku"), 0) '土地再評価差額金
						.HyoukaKansanSagaku = cc.bsVal(db.TableSet.Rows(row)("HyoukaKansanSagaku"), 0)  '評価換算差額等
						.ShinkabuYoyaku = cc.bsVal(db.TableSet.Rows(row)("ShinkabuYoyaku"), 0)  '新株予約権
						.JunShisan = cc.bsVal(db.TableSet.Rows(row)("JunShisan"), 0) '純資産合計

						.HusaiJunshisan = cc.bsVal(db.TableSet.Rows(row)("HusaiJunshisan"), 0)  '負債純資産合計

						' KoushinDate is copied here from the stored column. GetSqlInsert replaces
						' it with the current time, so the value read here is never written back.
						.KoushinDate = cc.bsVal(db.TableSet.Rows(row)("KoushinDate"), #1/1/1753#)
						.Kotei_LeaseSaimu = cc.bsVal(db.TableSet.Rows(row)("Kotei_LeaseSaimu"), 0)
						.Ryudo_LeaseSaimu = cc.bsVal(db.TableSet.Rows(row)("Ryudo_LeaseSaimu"), 0)
						.KaikakeKin = cc.bsVal(db.TableSet.Rows(row)("KaikakeKin"), 0)
						.MibaraiShouhizei = cc.bsVal(db.TableSet.Rows(row)("MibaraiShouhizei"), 0)
						.Ryuudou_Kamoku11 = cc.bsVal(db.TableSet.Rows(row)("Ryuudou_Kamoku11"), "") '流動負債(その他)内訳(項目)
						.Ryuudou_Gaku11 = cc.bsVal(db.TableSet.Rows(row)("Ryuudou_Gaku11"), 0) '流動負債(その他)内訳(金額)
					End With
					' Set only after every assignment in the With block has finished. If an
					' exception occurs partway through, the fields assigned before it keep their
					' new values, yet the function still returns False.
					GetData = True
				End If
			End If

		Catch ex As Exception
			' ErrMsg is not declared in this class and is set only on this path. A False result
			' with an unchanged ErrMsg therefore means no exception occurred: the query result was
			' not True or had no rows.
			ErrMsg = ex.Message
		End Try

	End Function

	'''=========================================================================
	'''<summary>テーブルを指定してレコードを挿入するＳＱＬ文の作成</summary>
	'''<returns>挿入ＳＱＬ文（エラーの場合は空白)</returns>
	'''=========================================================================
	Shadows Function GetSqlInsert() As String

		' The caller gets "" if any step below throws, because the Catch block records nothing.
		' The empty string is the only failure signal this method gives.
		GetSqlInsert = ""

		Try

			' Clears earlier entries so that where conditions or select entries left by GetData or
			' GetSqlDelete are not mixed into the insert.
			db.Clear()
			db.AddFrom(TableName)
			' Each AddInsert pairs a column name with the structure field of the same name. A
			' misspelled name here only shows up when the returned text is run.
			db.AddInsert("ShinsaCode", DataTaisyakuHusaiJunshisanData.ShinsaCode)

			db.AddInsert("ShiharaiTegata", DataTaisyakuHusaiJunshisanData.ShiharaiTegata)  '支払手形
			db.AddInsert("KoujiMibarai", DataTaisyakuHusaiJunshisanData.KoujiMibarai)  '工事未払金
			db.AddInsert("Kariire", DataTaisyakuHusaiJunshisanData.Kariire)  '短期借入金
			db.AddInsert("Mibaraikin", DataTaisyakuHusaiJunshisanData.Mibaraikin)  '未払金
			db.AddInsert("MibaraiHiyou", DataTaisyakuHusaiJunshisanData.MibaraiHiyou)  '未払費用
			db.AddInsert("MibaraiHoujinzei", DataTaisyakuHusaiJunshisanData.MibaraiHoujinzei)  '未払法人税等
			db.AddInsert("KurinobeHusai", DataTaisyakuHusaiJunshisanData.KurinobeHusai)  '繰延べ収益(流動負債)
			db.AddInsert("MiseiUkeire", DataTaisyakuHusaiJunshisanData.MiseiUkeire)  '未成工事受入金
			db.AddInsert("Azukari", DataTaisyakuHusaiJunshisanData.Azukari)  '預かり金
			db.AddInsert("MaeukeSyuueki", DataTaisyakuHusaiJunshisanData.MaeukeSyuueki)  '完成工事補償引当金
			db.AddInsert("HikiatekinMei", DataTaisyakuHusaiJunshisanData.HikiatekinMei)  'その他引当（項目）
			db.AddInsert("Hikiatekin", DataTaisyakuHusaiJunshisanData.Hikiatekin)  'その他引当金
			db.AddInsert("Ryuudou_Kamoku1", DataTaisyakuHusaiJunshisanData.Ryuudou_Kamoku1) '流動負債(その他)内訳(項目)
			db.AddInsert("Ryuudou_Gaku1", DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku1) '流動負債(その他)内訳(金額)
			db.AddInsert("Ryuudou_Kamoku2", DataTaisyakuHusaiJunshisanData.Ryuudou_Kamoku2) '流動負債(その他)内訳(項目)
			db.AddInsert("Ryuudou_Gaku2", DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku2) '流動負債(その他)内訳(金額)
			db.AddInsert("Ryuudou_Kamoku3", DataTaisyakuHusaiJunshisanData.Ryuudou_Kamoku3) '流動負債(その他)内訳(項目)
			db.AddInsert("Ryuudou_Gaku3", DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku3) '流動負債(その他)内訳(金額)
			db.AddInsert("Ryuudou_Kamoku4", DataTaisyakuHusaiJunshisanData.Ryuudou_Kamoku4) '流動負債(その他)内訳(項目)
			db.AddInsert("Ryuudou_Gaku4", DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku4) '流動負債(その他)内訳(金額)
			db.AddInsert("Ryuudou_Kamoku5", DataTaisyakuHusaiJunshisanData.Ryuudou_Kamoku5) '流動負債(その他)内訳(項目)
			db.AddInsert("Ryuudou_Gaku5", DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku5) '流動負債(その他)内訳(金額)
			db.AddInsert("Ryuudou_Kamoku6", DataTaisyakuHusaiJunshisanData.Ryuudou_Kamoku6) '流動負債(その他)内訳(項目)
			db.AddInsert("Ryuudou_Gaku6", DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku6) '流動負債(その他)内訳(金額)
			db.AddInsert("Ryuudou_Kamoku7", DataTaisyakuHusaiJunshisanData.Ryuudou_Kamoku7) '流動負債(その他)内訳(項目)
			db.AddInsert("Ryuudou_Gaku7", DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku7) '流動負債(その他)内訳(金額)
			db.AddInsert("Ryuudou_Kamoku8", DataTaisyakuHusaiJunshisanData.Ryuudou_Kamoku8) '流動負債(その他)内訳(項目)
			db.AddInsert("Ryuudou_Gaku8", DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku8) '流動負債(その他)内訳(金額)
			db.AddInsert("Ryuudou_Kamoku9", DataTaisyakuHusaiJunshisanData.Ryuudou_Kamoku9) '流動負債(その他)内訳(項目)
			db.AddInsert("Ryuudou_Gaku9", DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku9) '流動負債(その他)内訳(金額)
			db.AddInsert("Ryuudou_Kamoku10", DataTaisyakuHusaiJunshisanData.Ryuudou_Kamoku10) '流動負債(その他)内訳(項目)
			db.AddInsert("Ryuudou_Gaku10", DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku10) '流動負債(その他)内訳(金額)
			db.AddInsert("Ryuudou_Sonota", DataTaisyakuHusaiJunshisanData.Ryuudou_Sonota)  'その他
			db.AddInsert("RyuudouHusai", DataTaisyakuHusaiJunshisanData.RyuudouHusai)  '流動負債

			db.AddInsert("Syasai", DataTaisyakuHusaiJunshisanData.Syasai)  '社債
			db.AddInsert("TyoukiKariire", DataTaisyakuHusaiJunshisanData.TyoukiKariire)  '長期借入金

			db.AddInsert("Kotei_KurinobeHusai", DataTaisyakuHusaiJunshisanData.Kotei_KurinobeHusai)  '繰延べ収益(固定負債)
			db.AddInsert("Kotei_HikiatekinMei", DataTaisyakuHusaiJunshisanData.Kotei_HikiatekinMei)  'その他引当（項目）
			db.AddInsert("Kotei_Hikiatekin", DataTaisyakuHusaiJunshisanData.Kotei_Hikiatekin)  'その他引当金(固定負債)

			db.AddInsert("HunoNoren", DataTaisyakuHusaiJunshisanData.HunoNoren)  '負ののれん
			db.AddInsert("Kotei_Kamoku1", DataTaisyakuHusaiJunshisanData.Kotei_Kamoku1) '長期未払金内訳(項目)
			db.AddInsert("Kotei_Gaku1", DataTaisyakuHusaiJunshisanData.Kotei_Gaku1) '長期未払金内訳(金額)
			db.AddInsert("Kotei_Kamoku2", DataTaisyakuHusaiJunshisanData.Kotei_Kamoku2) '長期未払金内訳(項目)
			db.AddInsert("Kotei_Gaku2", DataTaisyakuHusaiJunshisanData.Kotei_Gaku2) '長期未払金内訳(金額)
			db.AddInsert("Kotei_Kamoku3", DataTaisyakuHusaiJunshisanData.Kotei_Kamoku3) '長期未払金内訳(項目)
			db.AddInsert("Kotei_Gaku3", DataTaisyakuHusaiJunshisanData.Kotei_Gaku3) '長期未払金内訳(金額)
			db.AddInsert("Kotei_Kamoku4", DataTaisyakuHusaiJunshisanData.Kotei_Kamoku4) '長期未払金内訳(項目)
			db.AddInsert("Kotei_Gaku4", DataTaisyakuHusaiJunshisanData.Kotei_Gaku4) '長期未払金内訳(金額)
			db.AddInsert("Kotei_Kamoku5", DataTaisyakuHusaiJunshisanData.Kotei_Kamoku5) '長期未払金内訳(項目)
			db.AddInsert("Kotei_Gaku5", DataTaisyakuHusaiJunshisanData.Kotei_Gaku5) '長期未払金内訳(金額)
			db.AddInsert("Kotei_Sonota", DataTaisyakuHusaiJunshisanData.Kotei_Sonota)  'その他
			db.AddInsert("KoteiHusai", DataTaisyakuHusaiJunshisanData.KoteiHusai)  '固定負債

			db.AddInsert("Husai", DataTaisyakuHusaiJunshisanData.Husai)  '負債

			db.AddInsert("Shihonkin", DataTaisyakuHusaiJunshisanData.Shihonkin)  '資本金
			db.AddInsert("ShinkabuSyouko", DataTaisyakuHusaiJunshisanData.ShinkabuSyouko)  '新株式申込証拠金
			db.AddInsert("ShihonJunbi", DataTaisyakuHusaiJunshisanData.ShihonJunbi) '資本準備
			db.AddInsert("SonotaJouyo", DataTaisyakuHusaiJunshisanData.SonotaJouyo) 'その他有価証券評価差額
			db.AddInsert("ShihonJouyo", DataTaisyakuHusaiJunshisanData.ShihonJouyo) '資本剰余金
			db.AddInsert("RiekiJunbi", DataTaisyakuHusaiJunshisanData.RiekiJunbi)  '利益準備金
			db.AddInsert("JunbikinMei", DataTaisyakuHusaiJunshisanData.JunbikinMei)  '積立金（項目名）
			db.AddInsert("Junbikin", DataTaisyakuHusaiJunshisanData.Junbikin)  '積立金
			db.AddInsert("TumitatekinMei", DataTaisyakuHusaiJunshisanData.TumitatekinMei)  '積立金（項目名）
			db.AddInsert("Tumitatekin", DataTaisyakuHusaiJunshisanData.Tumitatekin)  '積立金
			db.AddInsert("KurikoshiJouyo", DataTaisyakuHusaiJunshisanData.KurikoshiJouyo) '繰越剰余金
			db.AddInsert("RiekiJouyo", DataTaisyakuHusaiJunshisanData.RiekiJouyo) '利益剰余金
			db.AddInsert("JikoKabushiki", DataTaisyakuHusaiJunshisanData.JikoKabushiki)  '自己株式
			db.AddInsert("JikoKabuSyouko", DataTaisyakuHusaiJunshisanData.JikoKabuSyouko)  '自己株式申込証拠金
			db.AddInsert("KabunushiShihon", DataTaisyakuHusaiJunshisanData.KabunushiShihon) '株主資本
			db.AddInsert("SonotaSagaku", DataTaisyakuHusaiJunshisanData.SonotaSagaku) 'その他有価証券評価差額金
			db.AddInsert("Hedge", DataTaisyakuHusaiJunshisanData.Hedge) '繰延ヘッジ損益
			db.AddInsert("TotiSagaku", DataTaisyakuHusaiJunshisanData.TotiSagaku) '土地再評価差額金
			db.AddInsert("HyoukaKansanSagaku", DataTaisyakuHusaiJunshisanData.HyoukaKansanSagaku)  '評価換算差額等
			db.AddInsert("ShinkabuYoyaku", DataTaisyakuHusaiJunshisanData.ShinkabuYoyaku)  '新株予約権
			db.AddInsert("JunShisan", DataTaisyakuHusaiJunshisanData.JunShisan) '純資産合計

			db.AddInsert("HusaiJunshisan", DataTaisyakuHusaiJunshisanData.HusaiJunshisan)  '負債純資産合計

			' Writes the current time, not the KoushinDate field, so every insert stamps the
			' moment the text was built. A caller-set KoushinDate has no effect.
			db.AddInsert("KoushinDate", Now)
			db.AddInsert("Kotei_LeaseSaimu", DataTaisyakuHusaiJunshisanData.Kotei_LeaseSaimu)
			db.AddInsert("Ryudo_LeaseSaimu", DataTaisyakuHusaiJunshisanData.Ryudo_LeaseSaimu)
			db.AddInsert("KaikakeKin", DataTaisyakuHusaiJunshisanData.KaikakeKin)
			db.AddInsert("MibaraiShouhizei", DataTaisyakuHusaiJunshisanData.MibaraiShouhizei)
			db.AddInsert("Ryuudou_Kamoku11", DataTaisyakuHusaiJunshisanData.Ryuudou_Kamoku11) '流動負債(その他)内訳(項目)
			db.AddInsert("Ryuudou_Gaku11", DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku11) '流動負債(その他)内訳(金額)

			' Returns text only; nothing in this class runs it. The values come from the structure
			' as it stands at this moment, so edits made after this call are not included.
			GetSqlInsert = db.InsertFromValue

		Catch ex As Exception

		End Try

	End Function

	'''=========================================================================
	'''<summary>テーブルを指定してレコードを削除するＳＱＬ文の作成</summary>
	'''<param name="ShinsaCode">審査コード（キー）</param>
	'''<returns>削除ＳＱＬ文（エラーの場合は空白)</returns>
	'''=========================================================================
	Overloads Function GetSqlDelete(ByVal ShinsaCode As Integer) As String

		' Returns "" if building the text throws, because the Catch block records nothing, just as
		' in GetSqlInsert.
		GetSqlDelete = ""

		Try
			db.Clear()
			db.AddFrom(TableName)
			' Filters on the ShinsaCode parameter, not on the structure's ShinsaCode field, so the
			' text can target a code other than the one loaded by GetData.
			db.AddWhere("ShinsaCode", "=", ShinsaCode)
			' Only the text is built here; nothing in this class runs it. The loaded structure is
			' unchanged by this call.
			GetSqlDelete = db.DeleteFromWhere

		Catch ex As Exception

		End Try

	End Function

End Class
