' Stand-in for Excel.Application (reached through CreateObject), which can't be had here: a class
' with that ProgId whose workbooks are read and written with NPOI. (Filled in by the Excel issue.)
<Runtime.InteropServices.ProgId("Excel.Application")>
Public Class ExcelApplication
End Class
