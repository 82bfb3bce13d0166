' Wraps one late-bound Excel COM session so callers can open a workbook, move between sheets and
' cells, write values and formulas, copy ranges, rows, columns and whole sheets, and save. All
' state lives in the public obj* fields: StartExcel fills objExcel, OpenBook fills objWorkBooks
' and objWorkBook, SelectSheet sets objActSheet, and SelectCell or the address overload of SetData
' sets objActRange. Calls must therefore run in that order, and EndExcel tears everything down.
' Most failures are caught and written to ErrMsg instead of thrown, but several copy and select
' methods swallow errors silently, and a few methods have no Try, so their exceptions reach the
' caller. Calls made through Object are late-bound, so the project must compile with Option Strict
' Off.
Imports System.Runtime.InteropServices

Public Class ExecLib

    'Excel2000固定値
    Public Const Excel_XlFileFormat_xlExcel8 As Integer = 56
    Public Const xlWBATWorksheet As Integer = -4167

    '出力メンバー
    Private _ErrMsg As String
    Private _BaseFileName As String
    Private _OutFileName As String

    'インスタンスメンバー
    Public objExcel As Object = Nothing
    Public objWorkBooks As Object = Nothing
    Public objWorkBook As Object = Nothing
    Public objActSheet As Object = Nothing
    Public objActRange As Object = Nothing

    Public Property ErrMsg() As String
        Get
            Return _ErrMsg
        End Get
        Set(ByVal Value As String)
            _ErrMsg = Value
        End Set
    End Property

    Public Property BaseFileName() As String
        Get
            Return _BaseFileName
        End Get

        Set(ByVal Value As String)
            _BaseFileName = Value
        End Set
    End Property

    Public Property OutFileName() As String
        Get
            Return _OutFileName
        End Get

        Set(ByVal Value As String)
            _OutFileName = Value
        End Set
    End Property

    'Excelインスタンス生成
    Public Function StartExcel() As Boolean

        StartExcel = False
        Try
            objExcel = CreateObject("Excel.Application")
            StartExcel = True
        Catch exp As Exception
            ' CreateObject fails when the Excel.Application ProgID cannot be created, and this
            ' message assumes the cause is a missing install.
            ErrMsg = "Microsoft Office Excelをインストールしてください。"
        End Try
    End Function

    'Excelを閉じる
    Public Sub EndExcel()

        Try
            '利用中オブジェクト解除

            objActSheet = Nothing
            objActRange = Nothing

            If Not IsNothing(objWorkBook) Then
                Try
                    ' Close(False) discards unsaved changes, so SaveBook must be called before
                    ' EndExcel for any edits to persist.
                    objWorkBook.Close(False)
                Catch exClose As Exception
                    ErrMsg = exClose.Message
                End Try
                ' ReleaseComObject drops the runtime wrapper's hold on Excel. Without it,
                ' EXCEL.EXE can stay alive after Quit.
                If Marshal.IsComObject(objWorkBook) Then Marshal.ReleaseComObject(objWorkBook)  'ワークブックを解放
                objWorkBook = Nothing
            End If

            If Not IsNothing(objWorkBooks) Then
                If Marshal.IsComObject(objWorkBooks) Then Marshal.ReleaseComObject(objWorkBooks) 'ワークブック開放
                objWorkBooks = Nothing
            End If

            If Not IsNothing(objExcel) Then
                objExcel.Quit()
                If Marshal.IsComObject(objExcel) Then Marshal.ReleaseComObject(objExcel) 'Excel開放
                objExcel = Nothing
            End If

            ' Collects wrappers that were only set to Nothing, such as objActSheet and
            ' objActRange, which are never passed to ReleaseComObject.
            GC.Collect()

        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
    End Sub

    '指定ファイルを開く
    Public Function OpenBook(ByVal strFileName As String) As Boolean

        'Excelパスが格納されていることを前提とする
        OpenBook = False
        Try
            ' Requires a successful StartExcel. If objExcel is Nothing, the late-bound call
            ' throws, and the function returns False with ErrMsg set.
            objWorkBooks = objExcel.Workbooks
            objWorkBook = objWorkBooks.Open(strFileName)
            ' Turning alerts off here also affects later calls: DeleteSheet deletes without a
            ' confirmation dialog, and SetMergeCells merges without a data-loss prompt.
            objExcel.DisplayAlerts = False
            OpenBook = True
        Catch exp As Exception
            ErrMsg = exp.Message
        End Try
    End Function

    'Excelを可視化
    Public Property ExcelVisible() As Boolean
        Get
            ' Has no Try, so it throws if StartExcel has not succeeded.
            Return objExcel.Visible
        End Get
        Set(ByVal Value As Boolean)
            objExcel.Visible = Value
        End Set
    End Property

    'ブックを保存
    Public Function SaveBook() As Boolean

        SaveBook = False
        Try
            objWorkBook.Save()
            SaveBook = True
        Catch exp As Exception
            ErrMsg = exp.Message
        End Try
    End Function

    'シート選択
    Public Sub SelectSheet(ByVal strSheetName As String)

        Try
            ' If the name is not found, objActSheet keeps pointing at the previously selected
            ' sheet. Later writes then land on that old sheet, with only ErrMsg showing the miss.
            objActSheet = objWorkBook.Sheets(strSheetName)
            objActSheet.Activate()
        Catch exp As Exception
            ErrMsg = exp.Message
        End Try
    End Sub

    'アクションシートのセル選択
    Public Sub SelectCell(ByVal strCellName As String)

        Try
            ' A bad address leaves objActRange unchanged and does not set ErrMsg.
            objActRange = objActSheet.Range(strCellName)
        Catch exp As Exception

        End Try
    End Sub

    'アクションシートのセル選択
    Public Sub SelectCell(ByVal Row As Integer, ByVal Col As Integer)

        Try
            ' Row and column are 1-based, so (2, 3) selects cell C2.
            objActRange = objActSheet.Range(objActSheet.Cells(Row, Col))
        Catch ex As Exception

        End Try
    End Sub

    'セル書き込み
    Public Sub SetData(ByVal intRow As Integer, ByVal intCol As Integer, ByVal objVal As Object)

        Try
            ' Assigning to the late-bound Cells item sets its default Value property.
            objActSheet.Cells(intRow, intCol) = objVal
        Catch exp As Exception
            ErrMsg = exp.Message
        End Try
    End Sub

    'セル書き込み
    Public Sub SetData(ByVal strCellName As String, ByVal objVal As Object)

        ' Has no Try, so a bad address throws to the caller. It also moves objActRange, so a later
        ' SetData(objVal) or GetData works on this cell.
        objActRange = objActSheet.Range(strCellName)
        objActRange.Value = objVal
    End Sub

    'アクションセルへの書込み
    Public Sub SetData(ByVal objVal As Object)

        ' Throws if no cell has been selected since the last EndExcel.
        objActRange.Value = objVal
    End Sub

    'アクションセルへの数式書込み
    Public Sub SetFormula(ByVal objVal As Object)

        ' The value is expected in formula text form, for example "=SUM(A1:A3)".
        objActRange.Formula = objVal
    End Sub

    'セル読み込み
    Public Function GetData() As Object

        ' When objActRange spans several cells, Excel returns a 2-D array instead of a single
        ' value.
        GetData = objActRange.Value
    End Function

    'セルコピー
    Public Sub CopyCells(ByVal FromCellStart As String, ByVal FromCellEnd As String, ByVal ToCellStart As String, ByVal ToCellEnd As String)

        Try
            ' The two addresses are joined into one range, so "A1" and "C3" become "A1:C3".
            ' PasteSpecial with no arguments pastes everything.
            objActSheet.Range(FromCellStart & ":" & FromCellEnd).Copy()
            objActSheet.Range(ToCellStart & ":" & ToCellEnd).PasteSpecial()
        Catch ex As Exception

        End Try
    End Sub

    'セルコピー
    Public Sub CopyCells(ByVal FromSheetName As String, ByVal FromCellStart As String, ByVal FromCellEnd As String, _
                            ByVal ToSheetName As String, ByVal ToCellStart As String, ByVal ToCellEnd As String)
        Try
            ' SelectSheet swallows its own errors, so an unknown sheet name makes the copy run on
            ' whichever sheet was active. The destination sheet stays selected afterwards.
            SelectSheet(FromSheetName)
            objActSheet.Range(FromCellStart & ":" & FromCellEnd).Copy()
            SelectSheet(ToSheetName)
            objActSheet.Range(ToCellStart & ":" & ToCellEnd).PasteSpecial()
        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
    End Sub

    '列コピー
    Public Sub CopyCol(ByVal FromCol As Integer, ByVal ToCol As Integer)

        Try
            objActSheet.Columns(FromCol).Copy()
            objActSheet.Columns(ToCol).PasteSpecial()
        Catch ex As Exception

        End Try

    End Sub

    '列コピー
    Public Sub CopyCol(ByVal FromSheetName As String, ByVal FromColRange As String, _
                                ByVal ToSheetName As String, ByVal ToColRange As String)
        Try
            SelectSheet(FromSheetName)
            ' The range strings take column addresses such as "B:D".
            objActSheet.Range(FromColRange).Copy()
            SelectSheet(ToSheetName)
            objActSheet.Range(ToColRange).PasteSpecial()
        Catch ex As Exception

        End Try
    End Sub

    '行コピー 行を挿入してコピー
    Public Sub CopyRow(ByVal FromRow As Integer, ByVal ToRow As Integer)

        Try
            ' Concatenating the row number gives a whole-row address, so 5 becomes "5:5". The
            ' paste overwrites the destination row; call InsertRow first to shift the existing
            ' rows down.
            objActSheet.Range(FromRow & ":" & FromRow).Copy()
            objActSheet.Range(ToRow & ":" & ToRow).PasteSpecial()
        Catch ex As Exception

        End Try
    End Sub

    '行コピー 行を挿入してコピー
    Public Sub CopyRow(ByVal FromRowStart As Integer, ByVal FromRowEnd As Integer, ByVal ToRowStart As Integer, ByVal ToRowEnd As Integer)

        Try
            ' For example, (3, 5, 10, 12) copies rows "3:5" onto rows "10:12".
            objActSheet.Range(FromRowStart & ":" & FromRowEnd).Copy()
            objActSheet.Range(ToRowStart & ":" & ToRowEnd).PasteSpecial()
        Catch ex As Exception

        End Try
    End Sub

    '行コピー 行を挿入してコピー
    Public Sub CopyRow(ByVal FromSheetName As String, ByVal FromRowStart As Integer, ByVal FromRowEnd As Integer, _
                            ByVal ToSheetName As String, ByVal ToRowStart As Integer, ByVal ToRowEnd As Integer)

        Try

            SelectSheet(FromSheetName)
            objActSheet.Range(FromRowStart & ":" & FromRowEnd).Copy()
            SelectSheet(ToSheetName)
            objActSheet.Range(ToRowStart & ":" & ToRowEnd).PasteSpecial()

        Catch ex As Exception

        End Try
    End Sub

    '行コピー 行を挿入してコピー
    Public Sub CopyRow(ByVal FromSheetName As String, ByVal FromCell As String, _
                            ByVal ToSheetName As String, ByVal ToCell As String)

        Try

            SelectSheet(FromSheetName)
            objActSheet.Range(FromCell).Copy()
            SelectSheet(ToSheetName)
            objActSheet.Range(ToCell).PasteSpecial()

        Catch ex As Exception

        End Try
    End Sub
    '行挿入
    Public Sub InsertRow(ByVal intRow As Integer)

        Try
            ' Row intRow and every row below it move down by one.
            objActSheet.Rows(intRow).Insert
        Catch exp As Exception
            ErrMsg = exp.Message
        End Try
    End Sub

    'シート追加  追加シートがアクティブになる
    Public Function AddSheet(ByVal strNewSheetname As String) As Boolean

        AddSheet = False
        Try
            'オブジェクトの利用
            objWorkBook.Worksheets.Add
            objWorkBook.ActiveSheet.Name = strNewSheetname
            SelectSheet(strNewSheetname)
            AddSheet = True
        Catch exp As Exception
            ErrMsg = exp.Message
        End Try

    End Function

    'シートコピー コピー先がアクティブになる
    Public Function CopySheet(ByVal strFromSheetname As String, ByVal strToSheetname As String) As Boolean

        CopySheet = False
        Try
            'オブジェクトの利用中参照
            objActSheet = objWorkBook.Sheets(strFromSheetname)

            'オブジェクトの利用
            objActSheet.Copy(Before:=objWorkBook.Sheets(strFromSheetname))
            objWorkBook.ActiveSheet.Name = strToSheetname
            CopySheet = True
        Catch exp As Exception
            ErrMsg = exp.Message
        End Try
    End Function

    'シートコピー 範囲指定  （コピー元指定領域のみ  改ページプレビュー設定は不可）
    Public Function CopySheet(ByVal strFromSheetname As String, ByVal strToSheetname As String, ByVal RangeStart As String, ByVal RangeEnd As String) As Boolean

        CopySheet = False
        Try

            If Not AddSheet(strToSheetname) Then Exit Function
            ' CopyCells reports failure only through ErrMsg, so it is cleared first to let the
            ' next check detect a new error.
            ErrMsg = Nothing
            CopyCells(strFromSheetname, RangeStart, RangeEnd, strToSheetname, RangeStart, RangeEnd)
            If Not IsNothing(ErrMsg) Then Exit Function
            SelectSheet(strToSheetname)
            CopySheet = True

        Catch exp As Exception
            ErrMsg = exp.Message
        End Try
    End Function

    'シートコピー 範囲指定行指定 コピー先がアクティブ（改ページプレビュー設定可）
    Public Function CopySheet(ByVal strFromSheetname As String, ByVal strToSheetname As String, _
                                ByVal RowStart As Integer, ByVal RowEnd As Integer, ByVal ColStart As Integer, ByVal ColEnd As Integer) As Boolean

        CopySheet = False
        Dim intCol As Integer
        Dim dblColWidth As Double

        Try
            If Not AddSheet(strToSheetname) Then Exit Function
            CopyRow(strFromSheetname, RowStart, RowEnd, strToSheetname, RowStart, RowEnd)

            ' Row copies do not carry column widths, so each width is read from the source and
            ' applied to the destination. For ColStart 1 and ColEnd 3, this makes three read-write
            ' pairs and six sheet switches, ending on the destination sheet.
            For intCol = ColStart To ColEnd
                SelectSheet(strFromSheetname)
                dblColWidth = GetColWidth(intCol)
                SelectSheet(strToSheetname)
                SetColWidth(intCol, dblColWidth)
            Next

            CopySheet = True

        Catch exp As Exception
            ErrMsg = exp.Message
        End Try

    End Function

    'シート削除
    Public Sub DeleteSheet(ByVal strSheetName As String)

        Try
            objWorkBook.Worksheets(strSheetName).Delete()
        Catch exp As Exception
            ErrMsg = exp.Message
        End Try
    End Sub

    'アクションシート利用 'アクションシートが選択されていればアクティブシート設定の必要はない(2011/2/1)

    '列幅の設定
    Public Sub SetColWidth(ByVal intCol As Integer, ByVal dblVal As Double)

        Try
            ' ColumnWidth is measured in character widths of the Normal style, not in points.
            objActSheet.Columns(intCol).ColumnWidth = dblVal
        Catch exp As Exception
            ErrMsg = exp.Message
        End Try
    End Sub

    '列幅の取得
    Public Function GetColWidth(ByVal intCol As Integer) As Double

        Try
            ' On failure nothing is assigned, so the result is 0.
            GetColWidth = objActSheet.Columns(intCol).ColumnWidth
        Catch exp As Exception
            ErrMsg = exp.Message
        End Try
    End Function

    '行の高さ設定
    Public Sub SetRowHeight(ByVal intRow As Integer, ByVal dblVal As Double)

        Try
            ' RowHeight is measured in points.
            objActSheet.Rows(intRow).RowHeight = dblVal
        Catch exp As Exception
            ErrMsg = exp.Message
        End Try
    End Sub

    '指定セルの結合
    Public Sub SetMergeCells()
        ' Merges the range chosen by SelectCell, for example "A1:C1". With alerts off, only the
        ' upper-left cell's value is kept.
        objActRange.MergeCells = True
    End Sub

End Class
