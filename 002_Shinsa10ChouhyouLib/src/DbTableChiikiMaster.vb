''' <summary>
''' Looks up ChiikiMaster rows by code or by name and builds display strings from them. GetData and
''' GetNameToCode fill DataChiikiMasterData from the first matching row. The full GetData fills
''' DataChiikiMasterList ordered by ChiikiCode then ChiikiCDCode and sets RecCount. Get名称In都道府県
''' calls the single-row GetData, so it also overwrites DataChiikiMasterData, and then adds a
''' DbTableDaijinChijiMaster lookup. GetShiKuChouSonCodeWithMaeZero only pads a code and does not
''' use db.
''' </summary>
Public Class DbTableChiikiMaster
    Inherits ShinsaDataCls

    Private Const TableName As String = "ChiikiMaster"
    Public Structure TableChiikiMasterData
        Public ChiikiCode As String
        Public ChiikiCDCode As String
        Public ChiikiName As String
        Public ChiikiNameKana As String
    End Structure

    Public DataChiikiMasterData As TableChiikiMasterData
    Public DataChiikiMasterList() As TableChiikiMasterData

    Public Function GetData(ByVal ChiikiCode As String) As Boolean
        GetData = False
        Try
            db.Clear()
            db.AddSelect("*")
            db.AddFrom(TableName)
            db.AddWhere("ChiikiCode", "=", ChiikiCode)
            If db.GetDataSet(db.SelectFromWhereOrder) AndAlso db.TableSet.Rows.Count > 0 Then
                DataChiikiMasterData.ChiikiCode = cc.bsVal(db.TableSet.Rows(0).Item("ChiikiCode"), "")
                DataChiikiMasterData.ChiikiCDCode = cc.bsVal(db.TableSet.Rows(0).Item("ChiikiCDCode"), "")
                DataChiikiMasterData.ChiikiName = cc.bsVal(db.TableSet.Rows(0).Item("ChiikiName"), "")
                DataChiikiMasterData.ChiikiNameKana = cc.bsVal(db.TableSet.Rows(0).Item("ChiikiNameKana"), "")
                Return True
            End If
        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
    End Function

    Public Function GetData() As Boolean
        GetData = False
        Try
            db.Clear()
            db.AddSelect("*")
            db.AddFrom(TableName)
            db.AddOrderBy("ChiikiCode")
            db.AddOrderBy("ChiikiCDCode")
            If db.GetDataSet(db.SelectFromWhereOrder) AndAlso db.TableSet.Rows.Count > 0 Then
                Me.RecCount = db.TableSet.Rows.Count
                ' Upper bound RecCount gives RecCount + 1 slots; only 0 to RecCount - 1 are
                ' filled.
                ReDim DataChiikiMasterList(Me.RecCount)
                For i As Integer = 0 To Me.RecCount - 1
                    With DataChiikiMasterList(i)
                        .ChiikiCode = cc.bsVal(db.TableSet.Rows(i).Item("ChiikiCode"), "")
                        .ChiikiCDCode = cc.bsVal(db.TableSet.Rows(i).Item("ChiikiCDCode"), "")
                        .ChiikiName = cc.bsVal(db.TableSet.Rows(i).Item("ChiikiName"), "")
                        .ChiikiNameKana = cc.bsVal(db.TableSet.Rows(i).Item("ChiikiNameKana"), "")
                    End With
                Next
                Return True
            End If
        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
    End Function

    Public Function Get名称In都道府県(ChiikiCode As String) As String
        Dim rtn As String = ""
        Try
            If ChiikiCode.Length < 5 Then
                ' Left-pads to five characters, e.g. "123" becomes "00000123" and Right keeps
                ' "00123"; codes of five or more characters pass through unchanged.
                ChiikiCode = Right("00000" & ChiikiCode, 5)
            End If

            If GetData(ChiikiCode) Then
                Dim chij As New DbTableDaijinChijiMaster
                Try
                    ' The first two characters of the padded code are the key for
                    ' DbTableDaijinChijiMaster, e.g. "00123" looks up "00".
                    If chij.GetData(Left(ChiikiCode, 2)) Then
                        Dim s As String = ""
                        s &= chij.DataDaijinChijiMasterData.TodofukenName
                        s &= DataChiikiMasterData.ChiikiName
                        rtn = s
                    Else
                        rtn = DataChiikiMasterData.ChiikiName '県名がないといわれたので 2.19FIXED
                    End If
                Catch ex As Exception
                Finally
                    ' Any exception from the DaijinChiji lookup is swallowed, leaving rtn at "".
                    chij = Nothing
                End Try
            End If
        Catch ex As Exception
        End Try
        Return rtn
    End Function

    ''' <summary>
    ''' Returns a Boolean, not a code. It fills DataChiikiMasterData from the first row whose
    ''' ChiikiName equals the argument, so with duplicate names only that row is kept; read
    ''' ChiikiCode from the record afterward.
    ''' </summary>
    Public Function GetNameToCode(ByVal ChiikiName As String) As Boolean
        GetNameToCode = False
        Try
            db.Clear()
            db.AddSelect("*")
            db.AddFrom(TableName)
            db.AddWhere("ChiikiName", "=", ChiikiName)
            If db.GetDataSet(db.SelectFromWhereOrder) AndAlso db.TableSet.Rows.Count > 0 Then
                DataChiikiMasterData.ChiikiCode = cc.bsVal(db.TableSet.Rows(0).Item("ChiikiCode"), "")
                DataChiikiMasterData.ChiikiCDCode = cc.bsVal(db.TableSet.Rows(0).Item("ChiikiCDCode"), "")
                DataChiikiMasterData.ChiikiName = cc.bsVal(db.TableSet.Rows(0).Item("ChiikiName"), "")
                DataChiikiMasterData.ChiikiNameKana = cc.bsVal(db.TableSet.Rows(0).Item("ChiikiNameKana"), "")
                Return True
            End If
        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Does the same five-character zero padding as Get名称In都道府県 with a loop: "42" runs the loop
    ''' three times and gives "00042". Longer codes come back unchanged. A Nothing argument throws
    ''' inside the Try, so the result stays "".
    ''' </summary>
    Public Function GetShiKuChouSonCodeWithMaeZero(ByVal CityCode As String) As String
        GetShiKuChouSonCodeWithMaeZero = ""
        Try
            Dim i As Integer = CityCode.Length
            If i < 5 Then
                For c As Integer = 1 To 5 - i
                    GetShiKuChouSonCodeWithMaeZero &= "0"
                Next
                GetShiKuChouSonCodeWithMaeZero &= CityCode
            Else
                GetShiKuChouSonCodeWithMaeZero = CityCode
            End If
        Catch ex As Exception
        End Try
    End Function

End Class
