''' <summary>
''' Declares the nested StruPrintData value type, a record of String fields with no methods or state
''' of its own. It holds a three-slot Mukei run and a seven-slot Sonota run, each as parallel Kamoku
''' and Gaku fields followed by a Sonota field. Callers fill the fields and pass the structure by
''' value.
''' </summary>
Public Class Cls法人_貸借対照表2

    Public Structure StruPrintData

        'Ｂの部
        Dim Tokkyo As String
        Dim Syakuti As String
        Dim Noren As String
        ''' <summary>
        ''' LeaseShisan has the same name as a field in Cls法人_貸借対照表1.StruPrintData. The two are
        ''' separate members of separate types and hold independent values.
        ''' </summary>
        Dim LeaseShisan As String
        Dim Mukei_Kamoku1 As String
        Dim Mukei_Kamoku2 As String
        Dim Mukei_Kamoku3 As String
        Dim Mukei_Gaku1 As String
        Dim Mukei_Gaku2 As String
        Dim Mukei_Gaku3 As String
        Dim Mukei_Sonota As String
        Dim MukeiKoteiShisan As String
        Dim ToushiYuukasyouken As String
        Dim KankeiKaisya As String
        Dim Kashitukekin As String
        Dim Saiken As String
        Dim TyoukiMaebarai As String
        Dim Sonota_Kurinobe As String
        Dim Sonota_Kamoku1 As String
        Dim Sonota_Kamoku2 As String
        Dim Sonota_Kamoku3 As String
        Dim Sonota_Kamoku4 As String
        Dim Sonota_Kamoku5 As String
        Dim Sonota_Kamoku6 As String
        Dim Sonota_Kamoku7 As String
        Dim Sonota_Gaku1 As String
        Dim Sonota_Gaku2 As String
        Dim Sonota_Gaku3 As String
        Dim Sonota_Gaku4 As String
        Dim Sonota_Gaku5 As String
        Dim Sonota_Gaku6 As String
        Dim Sonota_Gaku7 As String
        Dim Sonota_Sonota As String
        Dim Sonota_Kashidaore As String
        Dim SonotaShisan As String
        Dim KoteiShisan As String

        'Ｃの部
        Dim Sourituhi As String
        Dim Kaigyouhi As String
        Dim KabushikiKouhu As String
        Dim SyasaiHakkou As String
        Dim Kaihatuhi As String
        Dim KurinobeShisan As String
        Dim Shisan As String

    End Structure

End Class
