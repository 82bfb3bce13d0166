''' <summary>
''' Declares the nested StruPrintData value type, a record of String fields with no methods or state
''' of its own; callers assign the fields and pass the record by value. No field is derived from
''' another here, so each value, including any total, must be set by the caller.
''' </summary>
Public Class Cls法人_貸借対照表4

    Public Structure StruPrintData

        'Aの部
        Dim Shihonkin As String
        Dim ShinkabuSyouko As String

        Dim ShihonJunbi As String
        Dim SonotaJouyo As String
        Dim ShihonJouyo As String

        Dim RiekiJunbi As String
        Dim JunbikinMei As String
        Dim Junbikin As String
        Dim TumitatekinMei As String
        Dim Tumitatekin As String
        Dim KurikoshiJouyo As String
        Dim RiekiJouyo As String

        Dim JikoKabushiki As String
        Dim JikoKabuSyouko As String
        Dim KabunushiShihon As String
        Dim SonotaSagaku As String
        Dim Hedge As String
        Dim TotiSagaku As String
        Dim HyoukaKansanSagaku As String
        Dim ShinkabuYoyaku As String

        'Bの部
        Dim JunShisan As String

        'Cの部
        Dim HusaiJunshisan As String

    End Structure

End Class
