''' <summary>
''' Wraps the Kigyou table: each method clears the shared db query builder, builds a SELECT on the
''' table, runs it and copies the result rows into the public structure fields. GetData fills the
''' single record DataKigyouData for one code, and GetDataList fills the array DataKigyouDataList
''' with every row ordered by code. The GetComboName overloads format a record as a six-digit code,
''' a delimiter and the Syougou value, reading either a fresh single-record lookup or an array slot
''' that an earlier GetDataList call must have filled. Failures end as False or an empty string, and
''' only GetData and GetDataList keep the exception text in ErrMsg.
''' </summary>
Public Class DbTableKigyou
	Inherits ShinsaDataCls
	''' <summary>
	''' Every query in the class is built against this table name.
	''' </summary>
	Private Const TableName As String = "Kigyou"


#Region "データ構造体"
	'-----------------------------------------------------------------------
	Structure TableKigyouData
		Public KigyouCode As Integer
		Public Syougou_kana As String
		Public Syougou As String
		Public DaihyouSei_kana As String
		Public DaihyouMei_kana As String
		Public DaihyouSei As String
		Public DaihyouMei As String
		Public TodofukenCode As String
		Public CityCode As String
		Public PostCode As String
		Public Address As String
		Public Tel As String
		Public HoujinKojin As Integer
		Public DaijinChijiCode As Integer
		Public IppanTokusyu As Integer
		Public KousyuCode As Integer
		Public KyokaBangou As String
		Public KyokaDate As Date
		Public KoushinDate As Date
		Public TourokuDate As Date
	End Structure
	'-----------------------------------------------------------------------
#End Region


#Region "フィールド"
	''' <summary>
	''' Holds the last record read by GetData and is overwritten on each successful lookup,
	''' including lookups made through the string overload of GetComboName.
	''' </summary>
	Public DataKigyouData As TableKigyouData
	''' <summary>
	''' Filled by GetDataList; before that call it holds only the constructor's single default
	''' record.
	''' </summary>
	Public DataKigyouDataList() As TableKigyouData

#Region "コンストラクタ"
	Public Sub New()
		DataKigyouData.KigyouCode = 0
		DataKigyouData.Syougou_kana = ""
		DataKigyouData.Syougou = ""
		DataKigyouData.DaihyouSei_kana = ""
		DataKigyouData.DaihyouMei_kana = ""
		DataKigyouData.DaihyouSei = ""
		DataKigyouData.DaihyouMei = ""
		DataKigyouData.TodofukenCode = ""
		DataKigyouData.CityCode = ""
		DataKigyouData.PostCode = ""
		DataKigyouData.Address = ""
		DataKigyouData.Tel = ""
		DataKigyouData.HoujinKojin = 0
		DataKigyouData.DaijinChijiCode = 0
		DataKigyouData.IppanTokusyu = 0
		DataKigyouData.KousyuCode = 0
		DataKigyouData.KyokaBangou = ""
		' This date is the same fallback GetData and GetDataList use for a null date column, so a
		' new record and an empty date column read the same.
		DataKigyouData.KyokaDate = #1/1/1753#
		DataKigyouData.KoushinDate = #1/1/1753#
		DataKigyouData.TourokuDate = #1/1/1753#

		' Gives the list one default element, so index 0 is readable before any list load.
		ReDim DataKigyouDataList(0)
		DataKigyouDataList(0) = DataKigyouData
	End Sub
#End Region

#Region "データ取得"
	'----------------------------------------------------------------
	'データ取得
	'----------------------------------------------------------------
	Public Overloads Function GetData(KigyouCode As Integer) As Boolean
		Dim result As Boolean = False
		Try
			' db is shared by every method, so its select, where and order parts must be cleared
			' before a new query is built.
			db.Clear()
			db.AddSelect("*")
			db.AddFrom(TableName)
			db.AddWhere("KigyouCode", "=", KigyouCode)
			' Only the first matching row is copied. If nothing matches, DataKigyouData keeps
			' whatever it held before and the result stays False.
			If db.GetDataSet(db.SelectFromWhereOrder) AndAlso db.TableSet.Rows.Count > 0 Then
				' Each column goes through cc.bsVal with a default of the field's type, so null
				' columns become 0, an empty string or the 1753 date.
				DataKigyouData.KigyouCode = cc.bsVal(db.TableSet.Rows(0).Item("KigyouCode"), 0)
				DataKigyouData.Syougou_kana = cc.bsVal(db.TableSet.Rows(0).Item("Syougou_kana"), "")
				DataKigyouData.Syougou = cc.bsVal(db.TableSet.Rows(0).Item("Syougou"), "")
				DataKigyouData.DaihyouSei_kana = cc.bsVal(db.TableSet.Rows(0).Item("DaihyouSei_kana"), "")
				DataKigyouData.DaihyouMei_kana = cc.bsVal(db.TableSet.Rows(0).Item("DaihyouMei_kana"), "")
				DataKigyouData.DaihyouSei = cc.bsVal(db.TableSet.Rows(0).Item("DaihyouSei"), "")
				DataKigyouData.DaihyouMei = cc.bsVal(db.TableSet.Rows(0).Item("DaihyouMei"), "")
				DataKigyouData.TodofukenCode = cc.bsVal(db.TableSet.Rows(0).Item("TodofukenCode"), "")
				DataKigyouData.CityCode = cc.bsVal(db.TableSet.Rows(0).Item("CityCode"), "")
				DataKigyouData.PostCode = cc.bsVal(db.TableSet.Rows(0).Item("PostCode"), "")
				DataKigyouData.Address = cc.bsVal(db.TableSet.Rows(0).Item("Address"), "")
				DataKigyouData.Tel = cc.bsVal(db.TableSet.Rows(0).Item("Tel"), "")
				DataKigyouData.HoujinKojin = cc.bsVal(db.TableSet.Rows(0).Item("HoujinKojin"), 0)
				DataKigyouData.DaijinChijiCode = cc.bsVal(db.TableSet.Rows(0).Item("DaijinChijiCode"), 0)
				DataKigyouData.IppanTokusyu = cc.bsVal(db.TableSet.Rows(0).Item("IppanTokusyu"), 0)
				DataKigyouData.KousyuCode = cc.bsVal(db.TableSet.Rows(0).Item("KousyuCode"), 0)
				DataKigyouData.KyokaBangou = cc.bsVal(db.TableSet.Rows(0).Item("KyokaBangou"), "")
				DataKigyouData.KyokaDate = cc.bsVal(db.TableSet.Rows(0).Item("KyokaDate"), #1/1/1753#)
				DataKigyouData.KoushinDate = cc.bsVal(db.TableSet.Rows(0).Item("KoushinDate"), #1/1/1753#)
				DataKigyouData.TourokuDate = cc.bsVal(db.TableSet.Rows(0).Item("TourokuDate"), #1/1/1753#)

				result = True
			End If
		Catch ex As Exception
			' The message is kept in ErrMsg for the caller, and False is returned.
			ErrMsg = ex.Message
		End Try
		Return result
	End Function
#End Region

#Region "全データ取得"
	'-------------------------------------------------------------------
	'データ取得
	'-------------------------------------------------------------------
	Public Function GetDataList() As Boolean
		Dim result As Boolean = False
		Try
			db.Clear()
			db.AddSelect("*")
			db.AddFrom(TableName)
			' Ordering by code makes the array index follow ascending codes.
			db.AddOrderBy("KigyouCode")
			If db.GetDataSet(db.SelectFromWhereOrder()) AndAlso db.TableSet.Rows.Count > 0 Then
				' When the query fails or returns no rows, RecCount and the list keep their
				' earlier values.
				RecCount = db.TableSet.Rows.Count
				' ReDim takes an upper bound, so the array gets RecCount + 1 slots: for 3 rows,
				' indices 0 to 3, and the loop fills 0 to 2.
				ReDim DataKigyouDataList(RecCount)

				For i As Integer = 0 To RecCount - 1
					DataKigyouDataList(i).KigyouCode = cc.bsVal(db.TableSet.Rows(i).Item("KigyouCode"), 0)
					DataKigyouDataList(i).Syougou_kana = cc.bsVal(db.TableSet.Rows(i).Item("Syougou_kana"), "")
					DataKigyouDataList(i).Syougou = cc.bsVal(db.TableSet.Rows(i).Item("Syougou"), "")
					DataKigyouDataList(i).DaihyouSei_kana = cc.bsVal(db.TableSet.Rows(i).Item("DaihyouSei_kana"), "")
					DataKigyouDataList(i).DaihyouMei_kana = cc.bsVal(db.TableSet.Rows(i).Item("DaihyouMei_kana"), "")
					DataKigyouDataList(i).DaihyouSei = cc.bsVal(db.TableSet.Rows(i).Item("DaihyouSei"), "")
					DataKigyouDataList(i).DaihyouMei = cc.bsVal(db.TableSet.Rows(i).Item("DaihyouMei"), "")
					DataKigyouDataList(i).TodofukenCode = cc.bsVal(db.TableSet.Rows(i).Item("TodofukenCode"), "")
					DataKigyouDataList(i).CityCode = cc.bsVal(db.TableSet.Rows(i).Item("CityCode"), "")
					DataKigyouDataList(i).PostCode = cc.bsVal(db.TableSet.Rows(i).Item("PostCode"), "")
					DataKigyouDataList(i).Address = cc.bsVal(db.TableSet.Rows(i).Item("Address"), "")
					DataKigyouDataList(i).Tel = cc.bsVal(db.TableSet.Rows(i).Item("Tel"), "")
					DataKigyouDataList(i).HoujinKojin = cc.bsVal(db.TableSet.Rows(i).Item("HoujinKojin"), 0)
					DataKigyouDataList(i).DaijinChijiCode = cc.bsVal(db.TableSet.Rows(i).Item("DaijinChijiCode"), 0)
					DataKigyouDataList(i).IppanTokusyu = cc.bsVal(db.TableSet.Rows(i).Item("IppanTokusyu"), 0)
					DataKigyouDataList(i).KousyuCode = cc.bsVal(db.TableSet.Rows(i).Item("KousyuCode"), 0)
					DataKigyouDataList(i).KyokaBangou = cc.bsVal(db.TableSet.Rows(i).Item("KyokaBangou"), "")
					DataKigyouDataList(i).KyokaDate = cc.bsVal(db.TableSet.Rows(i).Item("KyokaDate"), #1/1/1753#)
					DataKigyouDataList(i).KoushinDate = cc.bsVal(db.TableSet.Rows(i).Item("KoushinDate"), #1/1/1753#)
					DataKigyouDataList(i).TourokuDate = cc.bsVal(db.TableSet.Rows(i).Item("TourokuDate"), #1/1/1753#)
				Next

				result = True
			End If
		Catch ex As Exception
			ErrMsg = ex.Message
		End Try
		Return result
	End Function
#End Region

#Region "コンボデータ取得"
	'----------------------------------------------------------------
	'データ取得
	'----------------------------------------------------------------
	Public Function GetComboName(strKigyouCode As String, delimiter As String) As String
		Dim Co As String = ""
		Try
			' A non-numeric string falls back to code 0 through bsVal before the lookup runs.
			Dim KigyouCode As Integer = cc.bsVal(strKigyouCode, 0)
			If GetData(KigyouCode) Then
				' The format pads to at least six digits: code 42 gives "000042", then the
				' delimiter and the Syougou value follow.
				Co &= Format(DataKigyouData.KigyouCode, "00000#")
				Co &= delimiter
				Co &= DataKigyouData.Syougou
			End If
		Catch ex As Exception
		End Try
		Return Co
	End Function
#End Region

#Region "コンボリスト取得"
	'-------------------------------------------------------------------
	'データ取得
	'-------------------------------------------------------------------
	Public Function GetComboList() As Boolean
		Dim result As Boolean = False
		Try
			' Success depends entirely on the parameterless GetData overload, and any exception it
			' throws is swallowed here, so the result is False.
			If GetData() Then
				result = True
			End If
		Catch ex As Exception
		End Try
		Return result
	End Function

	''' <summary>
	''' Reads DataKigyouDataList, so GetDataList has to run first to get real rows. An index outside
	''' the array throws on the first append, which is caught, so an empty string comes back.
	''' </summary>
	Public Function GetComboName(Ipos As Integer, delimiter As String) As String
		Dim Co As String = ""
		Try
			Co &= Format(DataKigyouDataList(Ipos).KigyouCode, "00000#")
			Co &= delimiter
			Co &= DataKigyouDataList(Ipos).Syougou
		Catch ex As Exception
		End Try
		Return Co
	End Function
#End Region
#End Region
End Class
