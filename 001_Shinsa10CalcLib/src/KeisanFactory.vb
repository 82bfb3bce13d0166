''' <summary>
''' 審査コードから、登録されている法人・個人・連結の区分に合う計算クラスを作る。
''' 区分は ShinsaTouroku.HoujinKojin（0:法人 1:個人 2:連結、002 の enum法人個人連結 と同じ値）。
''' </summary>
Public Class KeisanFactory
    Public Function GetKeisanClass(ByVal shinsaCode As Integer) As KeisanHoujin
        Dim dt As DataTable = New DbControl().SelectSQLTable( _
            "SELECT HoujinKojin FROM ShinsaTouroku WHERE ShinsaCode = @ShinsaCode", "@ShinsaCode", shinsaCode)
        Dim kubun As Int64 = 0
        If dt.Rows.Count > 0 Then kubun = DbTools.ToInt64(dt.Rows(0)("HoujinKojin"), 0)
        Select Case kubun
            Case 1
                Return New KeisanKojin(shinsaCode)
            Case 2
                Return New KeisanRenketsu(shinsaCode)
            Case Else
                Return New KeisanHoujin(shinsaCode)
        End Select
    End Function
End Class

''' <summary>
''' 激変緩和の選択。Gekihen_Kankodaka が MaekiKijunOr なら完成工事高は3年平均（それ以外は2年平均）、
''' Gekihen_Shihon が CapitalOr なら自己資本額は2年平均（それ以外は基準決算の額）。
''' </summary>
Public Enum GekihenHanteiType
    MaekiKijunOr = 2
    CapitalOr = 2
End Enum
