Public Class Cls経理処理の適正を確認した旨の書類
    Public Namae As String = ""
    ''' <summary>
    ''' The From and To dates are kept as separate year, month and day strings.
    ''' </summary>
    Public FromY As String = ""
    Public FromM As String = ""
    Public FromD As String = ""
    Public ToY As String = ""
    Public ToM As String = ""
    Public ToD As String = ""
    Public Nendo As String = ""
    Public Yakushoku As String = ""
    Public Shougou As String = ""
    Public ToDono As Integer = 0
    Public Todofuken As String = ""
    Public KyokuchoName As String = ""
    Public DaihyoshaShimei As String = "" '代表者名
    ''' <summary>
    ''' For a DateTime, Nothing means DateTime.MinValue, not null, so test against that value.
    ''' </summary>
    Public Hiduke As DateTime = Nothing
End Class
