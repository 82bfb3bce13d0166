' Fills a list view with check results, one row per record holding the report name, check item,
' input data, calculated data and result, and marks failed rows in red. The caller hands over the
' records with SetJudeList before the form loads. The caller then reads FormOpenMode to see
' whether any rows were shown.
Imports Shinsa16CalcLib

Public Class CiicExcelOutCheckForm
    Dim strctJudge As CiicExcelOutCheck.Judge
    Dim JudgeList As List(Of CiicExcelOutCheck.Judge)
    Dim ShinsaCode As Integer
    Dim OpenMode As Boolean = False

    ''' <summary>
    ''' Must be called before the form loads, because Load walks this list.
    ''' </summary>
    Public Sub SetJudeList(ByVal Jlist As List(Of CiicExcelOutCheck.Judge))
        JudgeList = Jlist
    End Sub

    Public Sub SetShinsaCode(ByVal shisacode As Integer)
        ShinsaCode = shisacode
    End Sub

    Public ReadOnly Property FormOpenMode() As Boolean
        Get
            Return OpenMode
        End Get
    End Property

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        OpenMode = False
        Me.Close()
    End Sub

    Private Sub ButtonEditGamen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub CiicExcelOutCheckForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ListViewItem As ListViewItem


        For idx As Integer = 0 To JudgeList.Count - 1
            strctJudge = JudgeList.Item(idx)
            '取得したレコード数分追加する
            '項目名            
            ListViewItem = ListViewResult.Items.Add(strctJudge.ReportName)
            ListViewItem.SubItems.Add(strctJudge.CheckItem)
            ListViewItem.SubItems.Add(strctJudge.InputData)
            ListViewItem.SubItems.Add(strctJudge.CalicData)
            ListViewItem.SubItems.Add(strctJudge.Result)
            ' Only a result of exactly "NG" turns the row red.
            If strctJudge.Result = "NG" Then ListViewItem.BackColor = Color.Red
            ' Set inside the loop, so an empty list leaves FormOpenMode False.
            OpenMode = True
        Next idx
    End Sub
End Class
