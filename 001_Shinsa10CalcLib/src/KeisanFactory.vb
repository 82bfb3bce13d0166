Public Class KeisanFactory
    Public Shared Function GetKeisanClass(ByVal shinsaCode As Integer) As KeisanHoujin
        Return Nothing
    End Function
End Class

Public Enum GekihenHanteiType
    MaekiKijunOr = 2
    CapitalOr = 2
End Enum

Public Class DbControl
    Public Function SelectSQLRows(ByVal sql As String) As DataRowCollection
        Return Nothing
    End Function
    Public Function SelectSQLtoPositioning(ByVal sql As String) As DataSet
        Return Nothing
    End Function
End Class
