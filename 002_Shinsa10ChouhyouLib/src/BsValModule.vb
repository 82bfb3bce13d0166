''' <summary>
''' BsCommon.bsVal をクラスの外からそのまま呼ぶためのモジュール（DbTable* の読み込みで使う）。
''' </summary>
Public Module BsValModule
    ''' <summary>
    ''' One BsCommon instance, created once with the module, serves every overload below.
    ''' </summary>
    Private ReadOnly cc As New BsCommon

    ''' <summary>
    ''' Each overload forwards to the BsCommon bsVal of the same default type. The static type of
    ''' vDefault picks the overload, so passing a Long default returns a Long.
    ''' </summary>
    Public Function bsVal(ByVal vVal As Object, ByVal vDefault As String) As String
        Return cc.bsVal(vVal, vDefault)
    End Function

    Public Function bsVal(ByVal vVal As Object, ByVal vDefault As Long) As Long
        Return cc.bsVal(vVal, vDefault)
    End Function

    Public Function bsVal(ByVal vVal As Object, ByVal vDefault As Integer) As Integer
        Return cc.bsVal(vVal, vDefault)
    End Function

    Public Function bsVal(ByVal vVal As Object, ByVal vDefault As Double) As Double
        Return cc.bsVal(vVal, vDefault)
    End Function

    Public Function bsVal(ByVal vVal As Object, ByVal vDefault As DateTime) As DateTime
        Return cc.bsVal(vVal, vDefault)
    End Function
End Module
