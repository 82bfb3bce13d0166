''' <summary>
''' Holds header fields and three string lists with a number, name and birth date for each listed
''' person.
''' </summary>
Public Class Cls継続雇用制度の適用を受けている技術職員の名簿
    Public Const IntHyouRows As Integer = 17

    Public Todofuken As String = ""
    Public Jusho As String = ""
    Public Shougou As String = ""
    Public ToDono As Integer = 0
    Public KyokuchoName As String = ""
    Public DaihyoshaShimei As String = ""
    ''' <summary>
    ''' The lists start empty, not Nothing.
    ''' </summary>
    Public lstTsuuban As New List(Of String)
    Public lstShimei As New List(Of String)
    Public lstSeinengappi As New List(Of String)
    Public Hiduke As DateTime = Nothing
End Class
