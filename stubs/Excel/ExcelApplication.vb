' Stand-in for Microsoft Excel's Excel.Application (COM, reached through CreateObject("Excel.Application")),
' which can't be had here. It carries only the members that 003 (ShinsaFormExcelSetupReports) and 002
' (ExecLib) call late-bound, and hands the workbook to NPOI: open the .xls, write cells, copy sheets, save.
' Excel's window is not rebuilt: Visible, WindowState, Width, Height, Top and Left are plain values.
Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util

<Runtime.InteropServices.ProgId("Excel.Application")>
Public Class ExcelApplication
    Public Property Visible As Boolean
    ''' <summary>
    ''' DisplayAlerts is stored but never read in this stub, so setting it changes nothing, unlike
    ''' Excel, where False suppresses prompts.
    ''' </summary>
    Public Property DisplayAlerts As Boolean = True
    Public Property WindowState As Integer
    Public Property Width As Double
    Public Property Height As Double
    Public Property Top As Double
    Public Property Left As Double
    Public ReadOnly Property Workbooks As New Workbooks

    Public ReadOnly Property Application As ExcelApplication
        Get
            Return Me
        End Get
    End Property

    ' 終了するプロセスはない（ブックは Close で閉じる）
    Public Sub Quit()
    End Sub
End Class

Public Class Workbooks
    Public Function Open(ByVal fileName As String) As Workbook
        Return New Workbook(fileName)
    End Function
End Class

Public Class Workbook
    Private ReadOnly path As String
    Friend ReadOnly Book As HSSFWorkbook

    Friend Sub New(ByVal fileName As String)
        path = fileName
        Using fs As FileStream = File.OpenRead(fileName)
            Book = New HSSFWorkbook(fs)
        End Using
    End Sub

    Public ReadOnly Property Worksheets As Sheets
        Get
            Return New Sheets(Me)
        End Get
    End Property

    Public ReadOnly Property Sheets As Sheets
        Get
            Return New Sheets(Me)
        End Get
    End Property

    Public ReadOnly Property ActiveSheet As Worksheet
        Get
            Return New Worksheet(Me, Book.GetSheetAt(Book.ActiveSheetIndex))
        End Get
    End Property

    ' 開いたファイルに上書き保存
    Public Sub Save()
        Using fs As FileStream = File.Create(path)
            Book.Write(fs)
        End Using
    End Sub

    ' 保存していない変更は捨てる（Excel なら確認が出るところ）
    Public Sub Close(Optional ByVal SaveChanges As Boolean = False)
        If SaveChanges Then Save()
        Book.Close()
    End Sub
End Class

Public Class Sheets
    Private ReadOnly owner As Workbook

    Friend Sub New(ByVal book As Workbook)
        owner = book
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return owner.Book.NumberOfSheets
        End Get
    End Property

    ' 名前（大文字小文字は区別しない）または 1 から始まる番号
    Default Public ReadOnly Property Item(ByVal index As Object) As Worksheet
        Get
            Dim sheet As ISheet
            If TypeOf index Is String Then
                sheet = owner.Book.GetSheet(CStr(index))
                If sheet Is Nothing Then Throw New ArgumentException("シートがありません: " & CStr(index))
            Else
                sheet = owner.Book.GetSheetAt(CInt(index) - 1)
            End If
            Return New Worksheet(owner, sheet)
        End Get
    End Property
End Class

Public Class Worksheet
    Private ReadOnly owner As Workbook
    Friend ReadOnly Sheet As ISheet

    Friend Sub New(ByVal book As Workbook, ByVal s As ISheet)
        owner = book
        Sheet = s
    End Sub

    Private ReadOnly Property Index As Integer
        Get
            Return owner.Book.GetSheetIndex(Sheet)
        End Get
    End Property

    Public Property Name As String
        Get
            Return Sheet.SheetName
        End Get
        Set(ByVal value As String)
            owner.Book.SetSheetName(Index, value)
        End Set
    End Property

    ' "H4" や "A1:H40" の形のアドレス
    Public Function Range(ByVal address As String) As Range
        Return New Range(Sheet, CellRangeAddress.ValueOf(address))
    End Function

    Public Sub Activate()
        owner.Book.SetActiveSheet(Index)
        owner.Book.SetSelectedTab(Index)
    End Sub

    ' コピーは Before のシートの前に入り、アクティブになる
    Public Sub Copy(ByVal Before As Worksheet)
        Dim copied As ISheet = owner.Book.CloneSheet(Index)
        owner.Book.SetSheetOrder(copied.SheetName, Before.Index)
        Dim w As New Worksheet(owner, copied)
        w.Activate()
    End Sub
End Class

Public Class Range
    Private ReadOnly sheet As ISheet
    Private ReadOnly area As CellRangeAddress

    Friend Sub New(ByVal s As ISheet, ByVal a As CellRangeAddress)
        sheet = s
        area = a
    End Sub

    ' 範囲のどのセルにも同じ値を書く
    Public WriteOnly Property Value As Object
        Set(ByVal v As Object)
            For Each c As ICell In Cells()
                ' Every value is written as text through CStr, so numbers become string cells,
                ' unlike Excel, where a numeric Value stays a number.
                c.SetCellValue(CStr(v))
            Next
        End Set
    End Property

    ' 値も書式も消す
    Public Sub Clear()
        For Each c As ICell In Cells().ToList()
            c.Row.RemoveCell(c)
        Next
    End Sub

    Private Iterator Function Cells() As IEnumerable(Of ICell)
        For r As Integer = area.FirstRow To area.LastRow
            Dim row As IRow = If(sheet.GetRow(r), sheet.CreateRow(r))
            For c As Integer = area.FirstColumn To area.LastColumn
                Yield If(row.GetCell(c), row.CreateCell(c))
            Next
        Next
    End Function
End Class
