' Looks up the tblDbHen row for a CkuCod and course code whose SgoHtn is the highest not above a
' given score. It copies that row's columns into the public DataDbHenData structure. The
' constructor zeros the structure, and GetData overwrites it only when a row is found, so after a
' False result it still holds earlier values.
Imports Shinsa16CalcLib.DbCommon
Imports Shinsa16CalcLib.cf

Public Class DbTabletblDbHenCls
    Inherits ShinsaDataPositioningCls

    Private Const TableName As String = "tblDbHen"

    Structure TableDbHen
        Dim KosCod As Integer
        Dim CkuCod As Double
        Dim SgoHtn As Double
        Dim KkdHtn As Double
        Dim JssHtn As Double
        Dim GjsHtn As Double
        Dim KjkHtn As Double
        Dim SskHtn As Double
    End Structure

    Public DataDbHenData As TableDbHen

    Public Sub New()
        DataDbHenData.KosCod = 0
        DataDbHenData.CkuCod = 0
        DataDbHenData.SgoHtn = 0
        DataDbHenData.KkdHtn = 0
        DataDbHenData.JssHtn = 0
        DataDbHenData.GjsHtn = 0
        DataDbHenData.KjkHtn = 0
        DataDbHenData.SskHtn = 0
    End Sub
    ''' <summary>
    ''' Unlike DbTableSogoRankuCls, intKoshuCode is matched exactly as given, without scaling or
    ''' conversion.
    ''' </summary>
    Overloads Function GetData(ByVal CkuCod As Double, ByVal intKoshuCode As Integer, ByVal nP As Integer) As Boolean
        GetData = False
        Try
            db.Clear()
            db.AddSelect("*")
            db.AddFrom(TableName)
            db.AddWhere("CkuCod", "=", CkuCod)
            db.AddWhere("SgoHtn", "<=", nP)
            db.AddWhere("KosCod", "=", intKoshuCode)
            ' Descending order puts the nearest SgoHtn at or below nP in row 0, and only that row
            ' is read.
            db.AddOrderBy("SgoHtn desc")
            Dim SQL As String = db.SelectFromWhereOrder()
            If db.GetDataSet(SQL) AndAlso db.TableSet.Rows.Count > 0 Then
                DataDbHenData.KosCod = bsVal(db.TableSet.Rows(0)("KosCod"), 0)
                DataDbHenData.CkuCod = bsVal(db.TableSet.Rows(0)("CkuCod"), 0R)
                DataDbHenData.SgoHtn = bsVal(db.TableSet.Rows(0)("SgoHtn"), 0R)
                DataDbHenData.KkdHtn = bsVal(db.TableSet.Rows(0)("KkdHtn"), 0R)
                DataDbHenData.JssHtn = bsVal(db.TableSet.Rows(0)("JssHtn"), 0R)
                DataDbHenData.GjsHtn = bsVal(db.TableSet.Rows(0)("GjsHtn"), 0R)
                DataDbHenData.KjkHtn = bsVal(db.TableSet.Rows(0)("KjkHtn"), 0R)
                DataDbHenData.SskHtn = bsVal(db.TableSet.Rows(0)("SskHtn"), 0R)
                GetData = True
            End If
        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
    End Function
End Class
