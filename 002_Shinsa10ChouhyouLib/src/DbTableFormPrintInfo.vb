''' <summary>
''' Keeps FormPrintInfo records keyed by ShinsaCode in a single-record field and a record array,
''' using the inherited db, cc, ErrMsg and RecCount members. GetData fills DataFormPrintInfoData
''' from the first matching row, and PutData writes that same field back, so a caller loads or sets
''' its fields first and then saves. PutData calls ChkData to choose between updating the existing
''' row and inserting a new one. GetDataList fills DataFormPrintInfoList with one entry per returned
''' row. Each query and save method returns False on failure and puts the exception message in
''' ErrMsg instead of throwing.
''' </summary>
Public Class DbTableFormPrintInfo
    Inherits ShinsaDataCls
    ''' <summary>
    ''' Every AddFrom call in this class is given this name, so all reads and writes here go to this
    ''' one table.
    ''' </summary>
    Private Const TableName As String = "FormPrintInfo"

    ''' <summary>
    ''' One entry per row; the field names match the column names used in GetData, GetDataList and
    ''' PutData.
    ''' </summary>
    Public Structure TableFormPrintInfoData
        Dim ShinsaCode As Integer
        Dim Shinseisya As String
        Dim RenrakuSyozoku As String
        Dim RenrakuShimei As String
        Dim RenrakuTel As String
        Dim RenrakuFax As String
        Dim Syoshi As String
        Dim GenkaFlag As Integer
        Dim GenkaGaku As Integer
        Dim KoushinDate As Date
        Dim KeiriSyozoku As String
        Dim KeiriShimei As String
    End Structure
    ''' <summary>
    ''' The current record: GetData fills it and PutData reads it. Its KoushinDate is never saved,
    ''' because PutData always stores the current time.
    ''' </summary>
    Public DataFormPrintInfoData As TableFormPrintInfoData
    ''' <summary>
    ''' Filled by GetDataList. It starts as one default entry, so it is never Nothing after
    ''' construction.
    ''' </summary>
    Public DataFormPrintInfoList() As TableFormPrintInfoData

    Public Sub New()
        DataFormPrintInfoData.ShinsaCode = 0
        DataFormPrintInfoData.Shinseisya = ""
        DataFormPrintInfoData.RenrakuSyozoku = ""
        DataFormPrintInfoData.RenrakuShimei = ""
        DataFormPrintInfoData.RenrakuTel = ""
        DataFormPrintInfoData.RenrakuFax = ""
        DataFormPrintInfoData.Syoshi = ""
        DataFormPrintInfoData.GenkaFlag = 0
        DataFormPrintInfoData.GenkaGaku = 0
        ' Default date for KoushinDate. GetData and GetDataList pass this same value as the
        ' fallback argument when they read that column.
        DataFormPrintInfoData.KoushinDate = New Date(1753, 1, 1, 0, 0, 0)
        DataFormPrintInfoData.KeiriSyozoku = ""
        DataFormPrintInfoData.KeiriShimei = ""

        ' A one-element array copying the defaults above. Callers that read element 0 before
        ' GetDataList runs get the default record instead of a null reference.
        ReDim DataFormPrintInfoList(0)
        With DataFormPrintInfoList(0)
            .ShinsaCode = DataFormPrintInfoData.ShinsaCode
            .Shinseisya = DataFormPrintInfoData.Shinseisya
            .RenrakuSyozoku = DataFormPrintInfoData.RenrakuSyozoku
            .RenrakuShimei = DataFormPrintInfoData.RenrakuShimei
            .RenrakuTel = DataFormPrintInfoData.RenrakuTel
            .RenrakuFax = DataFormPrintInfoData.RenrakuFax
            .Syoshi = DataFormPrintInfoData.Syoshi
            .GenkaFlag = DataFormPrintInfoData.GenkaFlag
            .GenkaGaku = DataFormPrintInfoData.GenkaGaku
            .KoushinDate = DataFormPrintInfoData.KoushinDate
            .KeiriSyozoku = DataFormPrintInfoData.KeiriSyozoku
            .KeiriShimei = DataFormPrintInfoData.KeiriShimei
        End With
    End Sub

    ''' <summary>
    ''' Looks up one ShinsaCode and copies the matching row into DataFormPrintInfoData. With no
    ''' match it returns False and leaves the current record unchanged. ErrMsg is set only when an
    ''' exception occurs, so a False result alone does not tell a missing row from an error.
    ''' </summary>
    Public Overloads Function GetData(ByVal ShinsaCode As Integer) As Boolean
        Dim intFncRtn As Boolean = False

        Try
            db.Clear()
            db.AddSelect("*")
            db.AddFrom(TableName)
            db.AddWhere("ShinsaCode", "=", ShinsaCode)
            ' Only Rows(0) is read, so if several rows share the ShinsaCode, only the first one
            ' returned is loaded.
            If db.GetDataSet(db.SelectFromWhereOrder()) Then
                If db.TableSet.Rows.Count > 0 Then
                    ' Each second argument to cc.bsVal equals the constructor's default for that
                    ' field: 0, an empty string, or the default date.
                    DataFormPrintInfoData.ShinsaCode = cc.bsVal(db.TableSet.Rows(0).Item("ShinsaCode"), 0)
                    DataFormPrintInfoData.Shinseisya = cc.bsVal(db.TableSet.Rows(0).Item("Shinseisya"), "")
                    DataFormPrintInfoData.RenrakuSyozoku = cc.bsVal(db.TableSet.Rows(0).Item("RenrakuSyozoku"), "")
                    DataFormPrintInfoData.RenrakuShimei = cc.bsVal(db.TableSet.Rows(0).Item("RenrakuShimei"), "")
                    DataFormPrintInfoData.RenrakuTel = cc.bsVal(db.TableSet.Rows(0).Item("RenrakuTel"), "")
                    DataFormPrintInfoData.RenrakuFax = cc.bsVal(db.TableSet.Rows(0).Item("RenrakuFax"), "")
                    DataFormPrintInfoData.Syoshi = cc.bsVal(db.TableSet.Rows(0).Item("Syoshi"), "")
                    DataFormPrintInfoData.GenkaFlag = cc.bsVal(db.TableSet.Rows(0).Item("GenkaFlag"), 0)
                    DataFormPrintInfoData.GenkaGaku = cc.bsVal(db.TableSet.Rows(0).Item("GenkaGaku"), 0)
                    DataFormPrintInfoData.KoushinDate = cc.bsVal(db.TableSet.Rows(0).Item("KoushinDate"), New Date(1753, 1, 1, 0, 0, 0))
                    DataFormPrintInfoData.KeiriSyozoku = cc.bsVal(db.TableSet.Rows(0).Item("KeiriSyozoku"), "")
                    DataFormPrintInfoData.KeiriShimei = cc.bsVal(db.TableSet.Rows(0).Item("KeiriShimei"), "")
                    intFncRtn = True
                End If
            End If
        Catch ex As Exception
            ' The exception text goes to the inherited ErrMsg and intFncRtn stays False.
            ErrMsg = ex.Message
        End Try

        Return intFncRtn
    End Function

    ''' <summary>
    ''' Returns True when at least one row has this ShinsaCode, and selects only that column. A
    ''' failed query also returns False, and PutData then takes the insert path.
    ''' </summary>
    Public Function ChkData(ByVal ShinsaCode As Integer) As Boolean
        Dim intFncRtn As Boolean = False

        Try
            db.Clear()
            db.AddSelect("ShinsaCode")
            db.AddFrom(TableName)
            db.AddWhere("ShinsaCode", "=", ShinsaCode)
            If db.GetDataSet(db.SelectFromWhereOrder()) Then
                If db.TableSet.Rows.Count > 0 Then
                    intFncRtn = True
                End If
            End If
        Catch ex As Exception
            ErrMsg = ex.Message
        End Try

        Return intFncRtn
    End Function


    ''' <summary>
    ''' Saves DataFormPrintInfoData. It updates the row when ChkData finds the ShinsaCode and
    ''' inserts one otherwise. For example, ShinsaCode 5 with a stored row is updated in place,
    ''' while 6 with no row gets a new one.
    ''' </summary>
    Public Function PutData() As Boolean
        Dim intFncRtn As Boolean = False

        Try
            Dim SQLtxt As String = ""
            db.Clear()
            db.AddFrom(TableName)
            ' In the update branch ShinsaCode is only used in the WHERE condition and is never
            ' changed, so a row keeps the key it was inserted with.
            If ChkData(DataFormPrintInfoData.ShinsaCode) Then
                '更新
                db.AddUpdate("Shinseisya", DataFormPrintInfoData.Shinseisya)
                db.AddUpdate("RenrakuSyozoku", DataFormPrintInfoData.RenrakuSyozoku)
                db.AddUpdate("RenrakuShimei", DataFormPrintInfoData.RenrakuShimei)
                db.AddUpdate("RenrakuTel", DataFormPrintInfoData.RenrakuTel)
                db.AddUpdate("RenrakuFax", DataFormPrintInfoData.RenrakuFax)
                db.AddUpdate("GenkaFlag", DataFormPrintInfoData.GenkaFlag)
                db.AddUpdate("GenkaGaku", DataFormPrintInfoData.GenkaGaku)
                ' Both branches set KoushinDate from Now(), so the saved value is the time of
                ' saving, not DataFormPrintInfoData.KoushinDate.
                db.AddUpdate("KoushinDate", Now())
                db.AddUpdate("Syoshi", DataFormPrintInfoData.Syoshi)
                db.AddUpdate("KeiriSyozoku", DataFormPrintInfoData.KeiriSyozoku)
                db.AddUpdate("KeiriShimei", DataFormPrintInfoData.KeiriShimei)
                db.AddWhere("ShinsaCode", "=", DataFormPrintInfoData.ShinsaCode)
                SQLtxt = db.UpdateFromWhere()
            Else
                '登録
                db.AddInsert("ShinsaCode", DataFormPrintInfoData.ShinsaCode)
                db.AddInsert("Shinseisya", DataFormPrintInfoData.Shinseisya)
                db.AddInsert("RenrakuSyozoku", DataFormPrintInfoData.RenrakuSyozoku)
                db.AddInsert("RenrakuShimei", DataFormPrintInfoData.RenrakuShimei)
                db.AddInsert("RenrakuTel", DataFormPrintInfoData.RenrakuTel)
                db.AddInsert("RenrakuFax", DataFormPrintInfoData.RenrakuFax)
                db.AddInsert("GenkaFlag", DataFormPrintInfoData.GenkaFlag)
                db.AddInsert("GenkaGaku", DataFormPrintInfoData.GenkaGaku)
                db.AddInsert("Syoshi", DataFormPrintInfoData.Syoshi)
                db.AddInsert("KoushinDate", Now())
                db.AddInsert("KeiriSyozoku", DataFormPrintInfoData.KeiriSyozoku)
                db.AddInsert("KeiriShimei", DataFormPrintInfoData.KeiriShimei)
                SQLtxt = db.InsertFromValue()
            End If

            ' A failed ExecSQL becomes an exception carrying db.ErrMsg. The catch below copies
            ' that text into ErrMsg and the method returns False.
            If db.ExecSQL(SQLtxt) Then
                intFncRtn = True
            Else
                Throw New Exception(db.ErrMsg)
            End If
        Catch ex As Exception
            ErrMsg = ex.Message
        End Try

        Return intFncRtn
    End Function

    ''' <summary>
    ''' Loads rows in DaijinChijiCode order into DataFormPrintInfoList and sets RecCount to the row
    ''' count. With zero rows it returns False and leaves both the array and RecCount as they were.
    ''' </summary>
    Public Function GetDataList() As Boolean
        Dim intFncRtn As Boolean = False
        Dim i As Integer

        Try
            db.Clear()
            db.AddSelect("*")
            db.AddFrom(TableName)
            db.AddOrderBy("DaijinChijiCode")
            If db.GetDataSet(db.SelectFromWhereOrder()) Then
                If db.TableSet.Rows.Count > 0 Then
                    ' RecCount is the loop bound and tells callers how many leading entries hold
                    ' rows. For example, 3 rows fill indexes 0 to 2.
                    RecCount = db.TableSet.Rows.Count
                    ReDim DataFormPrintInfoList(RecCount)
                    For i = 0 To RecCount - 1
                        ' Each field uses the same fallback values as GetData, so a list entry and
                        ' a single loaded record read the same columns the same way.
                        With DataFormPrintInfoList(i)
                            .ShinsaCode = cc.bsVal(db.TableSet.Rows(i).Item("ShinsaCode"), 0)
                            .Shinseisya = cc.bsVal(db.TableSet.Rows(i).Item("Shinseisya"), "")
                            .RenrakuSyozoku = cc.bsVal(db.TableSet.Rows(i).Item("RenrakuSyozoku"), "")
                            .RenrakuShimei = cc.bsVal(db.TableSet.Rows(i).Item("RenrakuShimei"), "")
                            .RenrakuTel = cc.bsVal(db.TableSet.Rows(i).Item("RenrakuTel"), "")
                            .RenrakuFax = cc.bsVal(db.TableSet.Rows(i).Item("RenrakuFax"), "")
                            .Syoshi = cc.bsVal(db.TableSet.Rows(i).Item("Syoshi"), "")
                            .GenkaFlag = cc.bsVal(db.TableSet.Rows(i).Item("GenkaFlag"), 0)
                            .GenkaGaku = cc.bsVal(db.TableSet.Rows(i).Item("GenkaGaku"), 0)
                            .KoushinDate = cc.bsVal(db.TableSet.Rows(i).Item("KoushinDate"), New Date(1753, 1, 1, 0, 0, 0))
                            .KeiriSyozoku = cc.bsVal(db.TableSet.Rows(i).Item("KeiriSyozoku"), "")
                            .KeiriShimei = cc.bsVal(db.TableSet.Rows(i).Item("KeiriShimei"), "")
                        End With
                    Next
                    intFncRtn = True
                End If
            End If

        Catch ex As Exception
            ErrMsg = ex.Message
        End Try

        Return intFncRtn
    End Function
End Class
