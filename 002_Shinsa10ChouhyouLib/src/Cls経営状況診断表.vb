''' --------------------------------------------------------------------------------
'''　クラス名    ：Cls経営状況診断表
'''　クラス概要  ：帳票印刷クラス（経営状況診断表）
''' --------------------------------------------------------------------------------
Public Class Cls経営状況診断表
    Inherits ChouhyouStruct

    Public Const Int帳票の線の最大幅 As Integer = 160 ' mm
    Public Const Intコメント1行文字数 As Integer = 126 ' 文字

    ' 1行分のデータを保持（線幅と診断結果が可変のため）
    Function ClearKeieiJyoukyouShindanHyouRow() As StruKeieiJyoukyouShindanHyouRow
        ' Strings in a New structure start as Nothing, so the function sets each text field to an
        ' empty string and LineSize to 0, giving callers a blank row they can fill in.
        Dim rtn As New StruKeieiJyoukyouShindanHyouRow

        Try
            rtn.Jisuuti = "" ' 自己
            rtn.Heikinti = "" ' 平均
            rtn.Kiyodo = ""
            rtn.Hantei = ""
            rtn.Text = ""
            rtn.Min = ""
            rtn.Max = ""
            rtn.LineSize = 0
        Catch ex As Exception
            ' 何もしない
        End Try
        ' Because the row is a structure, the caller gets its own copy, and changes to it do not
        ' affect any other row.
        Return rtn
    End Function

    ''' <summary>
    ''' Min, Max and the values are text. Only LineSize is numeric.
    ''' </summary>
    Public Structure StruKeieiJyoukyouShindanHyouRow
        Dim Jisuuti As String ' 自己
        Dim Heikinti As String ' 平均
        Dim Kiyodo As String ' 基準
        Dim Hantei As String
        Dim Text As String
        Dim Min As String
        Dim Max As String
        ''' <summary>
        ''' LineSize is the only numeric field, so a width can be computed from it without parsing
        ''' text.
        ''' </summary>
        Dim LineSize As Integer
    End Structure

    ''' 帳票出力情報
    Public Structure StruPrintData
        Dim TextDate As String
        Dim TextAppName As String
        Dim Kigyoumei As String
        Dim KyokaBangou As String
        Dim Kessannki As String
        ''' <summary>
        ''' The nine indicator rows share one row type, and each field holds its own value copy, so
        ''' assigning one row to two fields does not link them.
        ''' </summary>
        Dim Hyouten As StruKeieiJyoukyouShindanHyouRow
        Dim JyunShiharaiRisokuHiritu As StruKeieiJyoukyouShindanHyouRow
        Dim FusaiKaitenKikan As StruKeieiJyoukyouShindanHyouRow
        Dim SouShihonUriageSouRiekiritu As StruKeieiJyoukyouShindanHyouRow
        Dim UriagedakaKeijyouriekiritu As StruKeieiJyoukyouShindanHyouRow
        Dim JikoShihonTaiKoteiShisanHiritu As StruKeieiJyoukyouShindanHyouRow
        Dim JikoShihonHiritu As StruKeieiJyoukyouShindanHyouRow
        Dim EigyouKyasshuFurou As StruKeieiJyoukyouShindanHyouRow
        Dim RiekiJyouyoKin As StruKeieiJyoukyouShindanHyouRow
    End Structure

End Class
