' Drives the dialog that picks which application forms and attached statements to print for one
' ShinsaCode, keeps the applicant and contact text, and hands the choices to ChouhyouPrintOut. On
' load it enables the option checkboxes, reads stored print settings and review data into db, and
' then derives the dependent checkbox states from the group checkboxes. Each group handler re-runs
' its CheckBox… routine, then Ver201105 and SetPlusFormUserNon, so the options disabled for this
' form are unchecked last. Printing reloads all review data through GetData using the current
' choices, then copies each Checked value onto the printer object. Int法人個人連結 and Bool換算後の財務諸表 are
' set while loading and steer both which boxes can be checked and which financial-statement pages
' are requested.
Imports Shinsa10CalcLib

Public Class PrintOutShinseiForm

    ''' <summary>
    ''' Shared by GetDataInit, GetData and Exec引用: the DataShinsa10 read after the GetData… calls on
    ''' this instance fills the text boxes, feeds Exec引用 and is passed to the printer as ShinsaData.
    ''' </summary>
    Dim db As New DbTableShinsa10
    Dim cc As New BsCommon

    Private _ShinsaCode As Integer
    Private _UsedFormOption As Boolean
    ''' <summary>
    ''' Used as the caption of every message box here and passed to the printer object.
    ''' </summary>
    Public AppName As String = "経審博士10 Ver.10.000"
    ''' <summary>
    ''' Read from ShinsaTouroku.HoujinKojin in GetDataInit. The value 1 selects the 個人 balance-sheet
    ''' and income-statement pages and keeps 完成工事原価報告書, 株主資本等変動計算書 and 注記表 off; any other value
    ''' selects the 法人 pages. It is copied to db.HoujinKojin before each print load.
    ''' </summary>
    Dim Int法人個人連結 As Integer = 0
    ''' <summary>
    ''' Becomes True in GetDataInit only when KansanZaimuFlag is 1 and SyoriKubun1 is 1 or 2; e.g.
    ''' flag 1 with SyoriKubun1 = 3 leaves it False. While False, CB換算後の財務諸表 stays disabled and
    ''' unchecked.
    ''' </summary>
    Dim Bool換算後の財務諸表 As Boolean = False

#Region "プロパティ"
    ''' <summary>
    ''' Must be set before the form loads: Load shows a message and closes the form unless this is
    ''' above 0.
    ''' </summary>
    Public Property ShinsaCode() As Integer
        Get
            Return cc.bsVal(_ShinsaCode, 0)
        End Get
        Set(ByVal value As Integer)
            _ShinsaCode = cc.bsVal(value, 0)
        End Set
    End Property

    ''' <summary>
    ''' Must be set before the form loads. SetPlusFormUserNon reads it at load and after every group
    ''' change; when False, a fixed set of checkboxes stays disabled and unchecked.
    ''' </summary>
    Public Property UsedFormOption() As Boolean
        Get
            Return cc.bsVal(_UsedFormOption, False)
        End Get
        Set(ByVal value As Boolean)
            _UsedFormOption = cc.bsVal(value, False)
        End Set
    End Property
#End Region
    Private Sub PrintOutShinseiForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    ''' <summary>
    ''' Order matters: CheckBoxAllEnabledOn runs while the two loaded fields still hold their
    ''' initial values. GetDataInit then sets them, and CheckBoxInit recomputes the dependent boxes
    ''' from them. Ver201105 and SetPlusFormUserNon run last, so the earlier enables cannot undo
    ''' their disabling.
    ''' </summary>
    Private Sub ShinseiFormPrint_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If ShinsaCode > 0 Then
                CheckBoxAllEnabledOn()
                ' GetDataInit reports its own errors and does not rethrow, so the remaining setup
                ' still runs after a failed load.
                GetDataInit()                           ''前回設定の取り込み
                CheckBoxInit()                          ''チェックボックスの状態初期設定
                Ver201105()
                SetPlusFormUserNon()
                ' Hidden on every load even though CheckBoxAllEnabledOn enabled them.
                CB滋賀県仕様.Visible = False
                CB年号ローマ字表記.Visible = False


            Else
                ' A ShinsaCode of 0 or below ends here; the catch shows this text and closes the
                ' form.
                Throw New Exception("申請情報を指定して下さい。")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, Me.AppName)
            Me.Close()
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub cbGenka_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbGenka.CheckedChanged
        ' Unchecking also clears the amount. SetData reads tbGenka only while cbGenka is checked.
        tbGenka.Enabled = cbGenka.Checked()
        If tbGenka.Enabled = False Then
            tbGenka.Text = ""
        End If
    End Sub
    '**********************************************************************
    '*　機能：経営状況分析申請書枠CheckBoxチェック状態制御
    '*　引数：なし
    '*　戻値：なし
    '**********************************************************************
    Private Sub CB経営状況分析申請書枠_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB経営状況分析申請書枠.CheckedChanged
        ' Setting the children's Checked here raises their own CheckedChanged handlers. Ver201105
        ' and SetPlusFormUserNon then run again, so options disabled for this form end up
        ' unchecked after that cascade.
        CheckBox経営状況分析申請書枠()
        Ver201105()
        SetPlusFormUserNon()

    End Sub
    '**********************************************************************
    '*　機能：経営規模等評価申請書枠CheckBoxチェック状態制御
    '*　引数：なし
    '*　戻値：なし
    '**********************************************************************
    Private Sub CB経営規模等評価申請書枠_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB経営規模等評価申請書枠.CheckedChanged
        ' The same three-step chain as the other group handlers; this group also refreshes the
        ' 工事経歴書, 技術者名簿 and 継続雇用 sub-options.
        CheckBox経営規模等評価申請書枠()
        Ver201105()
        SetPlusFormUserNon()
    End Sub
    '**********************************************************************
    '*　機能：変更届出書枠CheckBoxチェック状態制御
    '*　引数：なし
    '*　戻値：なし
    '**********************************************************************
    Private Sub CB変更届出書枠_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB変更届出書枠.CheckedChanged
        CheckBox変更届出書枠()
        Ver201105()
        SetPlusFormUserNon()
    End Sub
    '**********************************************************************
    '*　機能：工事経歴書CheckBoxチェック状態制御
    '*　引数：なし
    '*　戻値：なし
    '**********************************************************************
    Private Sub CB工事経歴書_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB工事経歴書.CheckedChanged

        ' Also fires when CheckBox経営規模等評価申請書枠 or SetPlusFormUserNon changes CB工事経歴書 in code, so
        ' the sub-options follow every change of it.
        CheckBox工事経歴書()
        Ver201105()
        SetPlusFormUserNon()
    End Sub
    '**********************************************************************
    '*　機能：継続雇用制度の適用を受けている技術職員名簿CheckBoxチェック状態制御
    '*　引数：なし
    '*　戻値：なし
    '**********************************************************************
    Private Sub CB継続雇用制度の適用を受けている技術職員名簿_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB継続雇用制度の適用を受けている技術職員名簿.CheckedChanged
        ' Keeps CB通番にページ挿入 in step with this list whether it is changed by the user or by the
        ' group routine.
        CheckBox継続雇用制度の適用を受けている技術職員名簿()
        Ver201105()
        SetPlusFormUserNon()

    End Sub
    '**********************************************************************
    '*　機能：国土交通省版CheckBoxの制御
    '*　引数：なし
    '*　戻値：なし
    '**********************************************************************
    Private Sub Ver201105()
        ' Runs at load and after every group change. CB国土交通省版 therefore ends disabled and
        ' unchecked, even though CheckBoxAllEnabledOn enables it.
        CB国土交通省版.Enabled = False
        CB国土交通省版.Checked = False

    End Sub
    '**********************************************************************
    '*　機能：CheckBoxコントロールの使用可能状態設定
    '*　引数：なし
    '*　戻値：なし
    '**********************************************************************
    Private Sub CheckBoxAllEnabledOn()

        ' Enables the options before the stored settings are read; the later routines narrow this
        ' down.
        CB経営状況分析申請書枠.Enabled = True
        CB経営状況分析申請書.Enabled = True

        CB国土交通省版.Enabled = True

        CB貸借対照表.Enabled = True
        CB損益計算書.Enabled = True
        CB完成工事原価報告書.Enabled = True
        CB株主資本等変動計算書.Enabled = True
        CB注記表.Enabled = True
        CB兼業事業売上原価報告.Enabled = True
        ' At load time Bool換算後の財務諸表 is still False here, so this takes the Else path.
        ' CheckBox経営状況分析申請書枠 re-evaluates the box after GetDataInit.
        If Bool換算後の財務諸表 Then
            CB換算後の財務諸表.Enabled = True
        Else
            CB換算後の財務諸表.Enabled = False
            CB換算後の財務諸表.Checked = False
        End If


        CB委任状.Enabled = True

        CB経営規模等評価申請書枠.Enabled = True
        CB経営規模等評価申請書.Enabled = True

        CB工事種類別完成工事高.Enabled = True

        CB技術者名簿.Enabled = True
        CB関東地整仕様.Enabled = True
        CB滋賀県仕様.Enabled = True

        CB技術職員名簿詳細.Enabled = True

        CB年号ローマ字表記.Enabled = True

        CBその他の審査項目.Enabled = True

        CB工事経歴書.Enabled = True
        CB工事経歴書EXCEL.Enabled = True
        CB内訳チェック.Enabled = True
        CB内訳ゼロ.Enabled = True
        CB経審申請無しの時.Enabled = True

        CB総合評定値通知書.Enabled = True

        CB変更届出書枠.Enabled = True
        CB変更届出書.Enabled = True
        CB工事施工金額.Enabled = True

        CB経理処理の適正.Enabled = True

        CB継続雇用制度の適用を受けている技術職員名簿.Enabled = True

        CB通番にページ挿入.Enabled = True
        CBCPD単位を取得した取得技術者名簿.Enabled = True
        CB技能者名簿.Enabled = True

    End Sub
    '**********************************************************************
    '*　機能：CheckBoxコントロールの初期値設定
    '*　引数：なし
    '*　戻値：なし
    '**********************************************************************
    Private Sub CheckBoxInit()
        ' Applies each group checkbox's state to its children, as the group handlers do on a user
        ' change.
        CheckBox経営状況分析申請書枠()
        CheckBox経営規模等評価申請書枠()
        CheckBox変更届出書枠()
    End Sub
    '**********************************************************************
    '*　機能：経営状況分析申請書枠の状態によるコントロール制御
    '*　引数：なし
    '*　戻値：なし
    '**********************************************************************
    Private Sub CheckBox経営状況分析申請書枠()
        ' Copies the group state to every statement box and then overrides two cases. 換算後 follows
        ' the group only when Bool換算後の財務諸表 is True, and for Int法人個人連結 = 1 the three 法人-only
        ' statements are forced off. Example: group checked with 個人 gives 貸借対照表 and 損益計算書 checked
        ' and 注記表 unchecked.
        Dim Boolflag As Boolean = CB経営状況分析申請書枠.Checked
        CB経営状況分析申請書.Checked = Boolflag
        CB貸借対照表.Checked = Boolflag
        CB損益計算書.Checked = Boolflag
        CB完成工事原価報告書.Checked = Boolflag
        CB株主資本等変動計算書.Checked = Boolflag
        CB注記表.Checked = Boolflag
        CB兼業事業売上原価報告.Checked = Boolflag
        If Bool換算後の財務諸表 Then
            CB換算後の財務諸表.Checked = Boolflag
        Else
            CB換算後の財務諸表.Checked = False
        End If
        CB換算後の財務諸表.Enabled = Bool換算後の財務諸表
        CB委任状.Checked = Boolflag
        If Int法人個人連結 = 1 Then
            CB完成工事原価報告書.Checked = False
            CB株主資本等変動計算書.Checked = False
            CB注記表.Checked = False
        End If
    End Sub
    '**********************************************************************
    '*　機能：経営規模等評価申請書枠の状態によるコントロール制御
    '*　引数：なし
    '*　戻値：なし
    '**********************************************************************
    Private Sub CheckBox経営規模等評価申請書枠()

        ' WinForms raises CheckedChanged only when the value actually changes. The dependent
        ' routines are therefore called explicitly below, so sub-options are corrected even when a
        ' child already had this state.
        Dim Boolflag As Boolean = CB経営規模等評価申請書枠.Checked
        CB経営規模等評価申請書.Checked = Boolflag
        CB工事種類別完成工事高.Checked = Boolflag
        CB技術者名簿.Checked = Boolflag
        CBその他の審査項目.Checked = Boolflag
        CB工事経歴書.Checked = Boolflag
        CB経理処理の適正.Checked = Boolflag

        CB継続雇用制度の適用を受けている技術職員名簿.Checked = Boolflag

        CheckBox技術職員名簿()
        CheckBox工事経歴書()
        CheckBox継続雇用制度の適用を受けている技術職員名簿()

        CB技術職員名簿詳細.Checked = Boolflag

        CBCPD単位を取得した取得技術者名簿.Checked = Boolflag

        CB技能者名簿.Checked = Boolflag

    End Sub
    '**********************************************************************
    '*　機能：変更届出書枠の状態によるコントロール制御
    '*　引数：なし
    '*　戻値：なし
    '**********************************************************************
    Private Sub CheckBox変更届出書枠()
        Dim Boolflag As Boolean = CB変更届出書枠.Checked
        CB変更届出書.Checked = Boolflag
        CB工事施工金額.Checked = Boolflag

    End Sub
    '**********************************************************************
    '*　機能：工事経歴書CheckBoxチェック状態制御
    '*　引数：なし
    '*　戻値：なし
    '**********************************************************************
    Private Sub CheckBox工事経歴書()
        ' Unchecking 工事経歴書 disables and clears all its sub-options. Checking it re-enables them
        ' without checking any, so each must be chosen again.
        If Not CB工事経歴書.Checked Then
            CB内訳チェック.Enabled = False
            CB内訳チェック.Checked = False
            CB内訳ゼロ.Enabled = False
            CB内訳ゼロ.Checked = False
            CB経審申請無しの時.Enabled = False
            CB経審申請無しの時.Checked = False
            CB工事経歴書EXCEL.Enabled = False
            CB工事経歴書EXCEL.Checked = False
        Else
            CB内訳チェック.Enabled = True
            CB内訳ゼロ.Enabled = True
            CB経審申請無しの時.Enabled = True
            CB工事経歴書EXCEL.Enabled = True
        End If
    End Sub
    '**********************************************************************
    '*　機能：継続雇用制度の適用を受けている技術職員名簿CheckBoxチェック状態制御
    '*　引数：なし
    '*　戻値：なし
    '**********************************************************************
    Private Sub CheckBox継続雇用制度の適用を受けている技術職員名簿()
        ' CB通番にページ挿入 is usable only while the 継続雇用 list is checked, and it is cleared when the
        ' list goes off.
        If Not CB継続雇用制度の適用を受けている技術職員名簿.Checked Then
            CB通番にページ挿入.Enabled = False
            CB通番にページ挿入.Checked = False
        Else
            CB通番にページ挿入.Enabled = True
        End If
    End Sub
    '**********************************************************************
    '*　機能：技術職員名簿CheckBoxチェック状態制御
    '*　引数：なし
    '*　戻値：なし
    '**********************************************************************
    Private Sub CheckBox技術職員名簿()
        ' Unchecked 技術者名簿 disables and clears every variant option. The checked branch re-enables
        ' only 関東地整仕様; there the expression for CB申請者技術職員名簿 evaluates to True, because the branch
        ' requires CB技術者名簿.Checked.
        If Not CB技術者名簿.Checked Then
            CB関東地整仕様.Enabled = False
            CB関東地整仕様.Checked = False
            CB滋賀県仕様.Enabled = False
            CB滋賀県仕様.Checked = False
            CB申請者技術職員名簿.Enabled = False
            CB申請者技術職員名簿.Checked = False

            CB年号ローマ字表記.Enabled = False
            CB年号ローマ字表記.Checked = False
        Else
            CB関東地整仕様.Enabled = True
            CB申請者技術職員名簿.Enabled = CB関東地整仕様.Checked Or CB滋賀県仕様.Checked Or CB技術者名簿.Checked
        End If
    End Sub
    '**********************************************************************
    '*　機能：機能－プラス以外はFalse
    '*　引数：なし
    '*　戻値：なし
    '**********************************************************************
    Private Sub SetPlusFormUserNon()
        ' Acts only when UsedFormOption is False and never re-enables anything; enabling is left
        ' to CheckBoxAllEnabledOn and the CheckBox… routines. Clearing Checked here fires those
        ' boxes' own handlers, which also disable their dependent options.
        If Not UsedFormOption Then
            GroupBox1.Enabled = False

            CB経営状況分析申請書.Enabled = False
            CB経営状況分析申請書.Checked = False

            CBその他の審査項目.Enabled = False
            CBその他の審査項目.Checked = False
            CB委任状.Enabled = False
            CB委任状.Checked = False

            CB経営規模等評価申請書.Enabled = False
            CB経営規模等評価申請書.Checked = False
            CB工事種類別完成工事高.Enabled = False
            CB工事種類別完成工事高.Checked = False

            CB工事経歴書.Enabled = False
            CB工事経歴書.Checked = False
            CB工事経歴書EXCEL.Enabled = False
            CB工事経歴書EXCEL.Checked = False
            CB内訳チェック.Enabled = False
            CB内訳チェック.Checked = False
            CB内訳ゼロ.Enabled = False
            CB内訳ゼロ.Checked = False
            CB経審申請無しの時.Enabled = False
            CB経審申請無しの時.Checked = False

            CB変更届出書枠.Enabled = False
            CB変更届出書枠.Checked = False
            CB変更届出書.Enabled = False
            CB変更届出書.Checked = False
            CB工事施工金額.Enabled = False
            CB工事施工金額.Checked = False

            CB経理処理の適正.Enabled = False
            CB経理処理の適正.Checked = False

            CB継続雇用制度の適用を受けている技術職員名簿.Enabled = False
            CB継続雇用制度の適用を受けている技術職員名簿.Checked = False
            CB通番にページ挿入.Enabled = False
            CB通番にページ挿入.Checked = False
        End If

    End Sub


    Private Sub CB工事種類別完成工事高_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB工事種類別完成工事高.CheckedChanged
        ' CB申請者工事種類別完工高 depends on this box and is cleared whenever this box goes off.
        CB申請者工事種類別完工高.Enabled = CB工事種類別完成工事高.Checked
        If CB申請者工事種類別完工高.Enabled = False Then
            CB申請者工事種類別完工高.Checked = False
        End If
    End Sub

    Private Sub CB技術者名簿_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB技術者名簿.CheckedChanged
        ' 技術者名簿, 滋賀県仕様 and 関東地整仕様 all feed the state computed by CheckBox技術職員名簿, so each of the
        ' three handlers recomputes it.
        CheckBox技術職員名簿()
    End Sub

    Private Sub CB滋賀県仕様_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB滋賀県仕様.CheckedChanged
        CheckBox技術職員名簿()
    End Sub

    Private Sub CB関東地整仕様_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB関東地整仕様.CheckedChanged
        CheckBox技術職員名簿()
    End Sub

    Private Sub CBその他の審査項目_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBその他の審査項目.CheckedChanged
        ' CB申請者その他の審査項目 is usable only while this box is checked and is cleared when it goes off.
        CB申請者その他の審査項目.Enabled = CBその他の審査項目.Checked
        If CB申請者その他の審査項目.Enabled = False Then
            CB申請者その他の審査項目.Checked = False
        End If

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SetData()
    End Sub

    Private Sub ButtonShinseisha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonShinseisha.Click
        ' Rebuilds the applicant and agent text from data loaded at startup, replacing whatever
        ' the user typed.
        Exec引用()
    End Sub
    '**********************************************************************
    '*　機能：印刷を実行する
    '*　引数：(In)e イベント呼び出し情報
    '*　戻値：なし
    '*　備考：申請書印刷
    '**********************************************************************
    Private Sub btmPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmPrint.Click
        ' There are two try levels. The inner one drops the printer reference in Finally and
        ' rethrows; the outer one shows the message and closes the form, so any data or print
        ' error ends the dialog.
        Try
            Dim o帳票作成 As New ChouhyouPrintOut()

            Try

                ' Reloads every table with the current choices, because 関東地整仕様 and 経審申請無しの時 change
                ' how technician and work-history rows are fetched.
                GetData()

                o帳票作成.ShinsaCode = ShinsaCode
                o帳票作成.ShinsaData = db.DataShinsa10
                ' With CBDateNon checked, Nothing is passed as the output date; otherwise the
                ' picker's value is used.
                If CBDateNon.Checked = True Then
                    o帳票作成.PrintOutDate = Nothing
                Else
                    o帳票作成.PrintOutDate = DateTimePickerSuturyokuYmd.Value
                End If
                o帳票作成.AppName = AppName
                '出力対象の設定
                o帳票作成.Bool経営状況分析申請書 = CB経営状況分析申請書.Checked
                o帳票作成.Bool経営規模等評価申請書 = CB経営規模等評価申請書.Checked
                o帳票作成.Bool工事種類別完成工事高 = CB工事種類別完成工事高.Checked

                ' Each click uses a fresh ChouhyouPrintOut, and these page flags are only ever set
                ' to True. Int法人個人連結 = 1 requests two 個人 pages, any other value four 法人 pages; the
                ' income statement below splits the same way into two pages.
                If CB貸借対照表.Checked Then
                    If Int法人個人連結 = 1 Then
                        o帳票作成.Bool個人_貸借対照表1 = True
                        o帳票作成.Bool個人_貸借対照表2 = True
                    Else
                        o帳票作成.Bool法人_貸借対照表1 = True
                        o帳票作成.Bool法人_貸借対照表2 = True
                        o帳票作成.Bool法人_貸借対照表3 = True
                        o帳票作成.Bool法人_貸借対照表4 = True
                    End If
                End If

                If CB損益計算書.Checked Then
                    If Int法人個人連結 = 1 Then
                        o帳票作成.Bool個人_損益計算書1 = True
                        o帳票作成.Bool個人_損益計算書2 = True
                    Else
                        o帳票作成.Bool法人_損益計算書1 = True
                        o帳票作成.Bool法人_損益計算書2 = True
                    End If
                End If
                o帳票作成.Bool完成工事原価報告書 = CB完成工事原価報告書.Checked
                o帳票作成.Bool株主資本等変動計算書 = CB株主資本等変動計算書.Checked
                o帳票作成.Bool注記表 = CB注記表.Checked
                o帳票作成.Bool兼業事業売上原価報告書 = CB兼業事業売上原価報告.Checked

                ' Requests two pages together. This box can only be checked when Bool換算後の財務諸表 is
                ' True.
                If CB換算後の財務諸表.Checked Then
                    o帳票作成.Bool換算後の財務諸表1 = True
                    o帳票作成.Bool換算後の財務諸表2 = True
                End If
                o帳票作成.Bool委任状 = CB委任状.Checked
                o帳票作成.Bool経営規模等評価申請書 = CB経営規模等評価申請書.Checked
                o帳票作成.Bool工事種類別完成工事高 = CB工事種類別完成工事高.Checked
                o帳票作成.Bool技術職員名簿 = CB技術者名簿.Checked
                o帳票作成.Bool滋賀県版_技術職員名簿 = CB滋賀県仕様.Checked
                o帳票作成.Bool関東整備局版_技術職員名簿 = CB関東地整仕様.Checked
                o帳票作成.Boolその他の審査項目 = CBその他の審査項目.Checked
                o帳票作成.Bool総合評定値通知書 = CB総合評定値通知書.Checked
                o帳票作成.Bool変更届出書 = CB変更届出書.Checked
                o帳票作成.Bool工事施工金額 = CB工事施工金額.Checked

                ' The sub-options are copied only with 工事経歴書 checked; CheckBox工事経歴書 already keeps
                ' them unchecked otherwise.
                If CB工事経歴書.Checked Then
                    o帳票作成.Bool工事経歴書 = True
                    o帳票作成.Bool工事経歴書EXCEL = CB工事経歴書EXCEL.Checked
                    o帳票作成.Bool工事経歴書内訳チェック = CB内訳チェック.Checked
                    o帳票作成.Bool工事経歴書内訳ゼロ = CB内訳ゼロ.Checked
                    o帳票作成.Bool工事経歴書経審申請無 = CB経審申請無しの時.Checked
                End If
                o帳票作成.Bool経理処理の適正を確認した旨の書類 = CB経理処理の適正.Checked
                o帳票作成.Bool継続雇用制度の適用を受けている技術職員名簿 = CB継続雇用制度の適用を受けている技術職員名簿.Checked

                o帳票作成.Bool通番にページ挿入_継続雇用制度の適用を受けている技術職員名簿 = CB通番にページ挿入.Checked
                o帳票作成.Bool代理人は下 = CB代理人は下.Checked
                o帳票作成.Bool申請者工事種類別完工高 = CB申請者工事種類別完工高.Checked
                o帳票作成.Bool申請者技術職員名簿 = CB申請者技術職員名簿.Checked

                o帳票作成.Bool申請者その他の審査項目 = CB申請者その他の審査項目.Checked
                o帳票作成.Bool技術職員名簿詳細 = CB技術職員名簿詳細.Checked
                o帳票作成.Bool年号ローマ字表記_技術職員名簿 = CB年号ローマ字表記.Checked
                o帳票作成.BoolCPD単位を取得した取得技術者名簿 = CBCPD単位を取得した取得技術者名簿.Checked
                o帳票作成.Bool技能者名簿 = CB技能者名簿.Checked

                '帳票出力実行
                o帳票作成.PrintOut()
            Catch ex As Exception
                Throw ex
            Finally
                o帳票作成 = Nothing  ''終了処理
            End Try
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, Me.AppName)
            Me.Close()
        End Try


    End Sub
    '**********************************************************************
    '*　機能：データを取得する
    '*　引数：(In)ShinsaCode 
    '*　戻値：なし
    '**********************************************************************
    Private Sub GetDataInit()
        Try
            ' The progress bar runs from 0 to 4 across the four startup loads.
            With Me.ProgressBar1
                .Minimum = 0
                .Maximum = 4
                .Visible = True
                .Value = 0
            End With

            ' Loads only what startup needs. The stored print settings fill the text boxes, and
            ' KeieiKiboJoukyou and Ininjou are read later by Exec引用 without another load.
            db.GetDataShinsaTouroku(ShinsaCode) : ProgressBar1.Value = 1        ''審査データ取得（基本）
            db.GetDataFormPrintInfo(ShinsaCode) : ProgressBar1.Value = 2        ''申請、代理人情報
            db.GetDataIninjouData(ShinsaCode) : ProgressBar1.Value = 3          ''委任状データ
            ProgressBar1.Visible = False
            db.GetDataKeieiKiboJoukyou(ShinsaCode) : ProgressBar1.Value = 4     ''営業所データ（新様式）
            With db
                tbShinseisya.Text = .DataShinsa10.FormPrintInfo.Shinseisya
                tbSyozoku.Text = .DataShinsa10.FormPrintInfo.RenrakuSyozoku
                tbShimei.Text = .DataShinsa10.FormPrintInfo.RenrakuShimei
                tbTel.Text = .DataShinsa10.FormPrintInfo.RenrakuTel
                tbFax.Text = .DataShinsa10.FormPrintInfo.RenrakuFax
                tbSyoshi.Text = .DataShinsa10.FormPrintInfo.Syoshi
                TextBoxKeiriSyozoku.Text = .DataShinsa10.FormPrintInfo.KeiriSyozoku
                TextBoxKeiriShimei.Text = .DataShinsa10.FormPrintInfo.KeiriShimei

                ' GenkaFlag 1 restores the amount with thousands separators, e.g. 1234567 shows as
                ' 1,234,567. Setting cbGenka raises its handler, which also enables tbGenka.
                If .DataShinsa10.FormPrintInfo.GenkaFlag = 1 Then
                    cbGenka.Checked = True
                    tbGenka.Enabled = True
                    tbGenka.Text = Format(.DataShinsa10.FormPrintInfo.GenkaGaku, "#,##0")
                End If

                ' Must be set before CheckBoxInit runs, because CheckBox経営状況分析申請書枠 reads it.
                Int法人個人連結 = db.DataShinsa10.ShinsaTouroku.HoujinKojin

                With db
                    If .DataShinsa10.KeieiKiboJoukyou.KansanZaimuFlag = 1 AndAlso _
                        (.DataShinsa10.KeieiKiboJoukyou.SyoriKubun1 = 1 Or .DataShinsa10.KeieiKiboJoukyou.SyoriKubun1 = 2) Then
                        Bool換算後の財務諸表 = True
                    End If
                End With

                ' Only disables these three; their Checked state is cleared by CheckBox経営状況分析申請書枠
                ' during CheckBoxInit.
                If Int法人個人連結 = 1 Then
                    CB完成工事原価報告書.Enabled = False
                    CB株主資本等変動計算書.Enabled = False
                    CB注記表.Enabled = False

                End If
            End With
        Catch ex As Exception
            ' Reports and carries on, so the form still opens with whatever did load.
            MsgBox(ex.Message, MsgBoxStyle.Information, Me.AppName)
        End Try

    End Sub
    Private Sub GetData()
        Try
            With Me.ProgressBar1
                .Minimum = 0
                ' There are 22 progress steps; the work-history loads near the end share the value
                ' 19.
                .Maximum = 22
                .Visible = True
                .Value = 0
            End With

            ' Set before the loads run, so they work with the 法人/個人 value read at startup.
            db.HoujinKojin = Int法人個人連結

            db.GetDataShinsaTouroku(ShinsaCode) : ProgressBar1.Value = 1        ''審査データ取得（基本）
            db.GetDataShinseiSettei(ShinsaCode) : ProgressBar1.Value = 2        ''申請設定
            db.GetDataFormPrintInfo(ShinsaCode) : ProgressBar1.Value = 3        ''申請、代理人情報
            db.GetDataGijutusyaLiteData(ShinsaCode) : ProgressBar1.Value = 4    ''技術者人数
            ' With 関東地整仕様 checked, technicians are requested ordered by Birthday descending;
            ' otherwise an empty sort string is passed.
            If CB関東地整仕様.Checked = True Then
                db.GetDataGijutusyaData(ShinsaCode, "Birthday desc") : ProgressBar1.Value = 5  ''年齢順に
            Else
                db.GetDataGijutusyaData(ShinsaCode, "") : ProgressBar1.Value = 5        ''技術者(社会保険)データ取得
            End If
            db.GetDataIninjouData(ShinsaCode) : ProgressBar1.Value = 6          ''委任状データ
            db.GetDataKanseiKoujidaka(ShinsaCode) : ProgressBar1.Value = 7      ''国土交通省版　完成工事高データ
            db.GetDataMotoukeKanseiKoujidaka(ShinsaCode) : ProgressBar1.Value = 8       ''下請完成工事高
            db.GetDataKanseiKoujiGenka(ShinsaCode) : ProgressBar1.Value = 9     ''国土交通省版　完成工事原価
            db.GetData株主資本変更計画書(ShinsaCode) : ProgressBar1.Value = 10    ''株主資本計画書
            db.GetData注記表(ShinsaCode) : ProgressBar1.Value = 11              ''注記表
            db.GetDataKeieiKiboIchiran(ShinsaCode) : ProgressBar1.Value = 12    ''営業所(一覧)データ
            db.GetDataKeieiKiboJoukyouLite(ShinsaCode) : ProgressBar1.Value = 13 ''営業所(旧様式)
            db.GetDataKeieiKiboJoukyou(ShinsaCode) : ProgressBar1.Value = 14    ''営業所データ（新様式）
            db.GetData法人財務(ShinsaCode) : ProgressBar1.Value = 15            ''法人財務データ
            db.GetData個人財務(ShinsaCode) : ProgressBar1.Value = 16            ''個人財務データ
            db.GetDataKengyouUriageGenkaData(ShinsaCode) : ProgressBar1.Value = 17 ''兼業事業売上原価データ
            db.GetDataKojiseko(ShinsaCode) : ProgressBar1.Value = 18            ''工事施工金額
            db.GetDataKojisekoMeisai(ShinsaCode)                                ''工事施工金額明細

            ' Work-history rows come from GetDataKoujiKeirekiNon when 経審申請無しの時 is checked and from
            ' GetDataKoujiKeireki otherwise. The totals and other-work loads follow in either
            ' case.
            If CB経審申請無しの時.Checked Then
                db.GetDataKoujiKeirekiNon(ShinsaCode)
            Else
                db.GetDataKoujiKeireki(ShinsaCode)
            End If

            db.GetDataKoujiKeirekiGoukei(ShinsaCode)                            ''工事経歴書負担額合計
            db.GetDataKoujiKeirekiSonota(ShinsaCode)                            ''工事経歴書その他工事

            ProgressBar1.Value = 19

            ' Loaded only when the box is checked and the loaded registration has a ShinsaCode
            ' above 0. The argument is ShinsaTouroku.Choku2, not this form's ShinsaCode.
            If CB換算後の財務諸表.Checked AndAlso db.DataShinsa10.ShinsaTouroku.ShinsaCode > 0 Then
                db.GetData換算後の財務諸表用前期データ(db.DataShinsa10.ShinsaTouroku.Choku2)
            End If
            ProgressBar1.Value = 20

            db.GetDataHenkotodokeData(ShinsaCode) : ProgressBar1.Value = 21     '変更届出書データ

            db.GetDataSonotaShinsaKoumoku(ShinsaCode) : ProgressBar1.Value = 22 ''その他審査項目データ

            ProgressBar1.Visible = False

        Catch ex As Exception
            ' Rethrown to btmPrint_Click, whose outer catch reports the error and closes the form.
            Throw
        End Try
    End Sub

    Private Sub Exec引用()
        Dim o地域 As New DbTableChiikiMaster
        Try

            Dim Str申請者 As String = ""
            Dim Str代理人 As String = ""
            Dim Str住所 As String = ""
            Dim Str都道府県 As String = ""
            Dim strTelfax As String

            With db
                Str申請者 = ""
                Str住所 = ""
                ' Resolves the prefecture name from KeieiKiboJoukyou.CityCode and prefixes it to
                ' the street address.
                Str都道府県 = o地域.Get名称In都道府県(.DataShinsa10.KeieiKiboJoukyou.CityCode)

                Str住所 = Str都道府県 & .DataShinsa10.KeieiKiboJoukyou.Address

                ' The applicant block has three lines. The first is the postcode, a space and the
                ' prefecture plus address; the second is a full-width space and the trade name;
                ' the third is a full-width space and surname and given name joined by another
                ' full-width space.
                Str申請者 = Str申請者 & .DataShinsa10.KeieiKiboJoukyou.PostCode & " " & Str住所 & vbCrLf
                Str申請者 = Str申請者 & "　" & .DataShinsa10.KeieiKiboJoukyou.Syougou & vbCrLf
                Str申請者 = Str申請者 & "　" & .DataShinsa10.KeieiKiboJoukyou.DaihyouSei & "　" & .DataShinsa10.KeieiKiboJoukyou.DaihyouMei

                ' Mid keeps at most the first 160 characters; shorter text is kept whole.
                Me.tbShinseisya.Text = Mid(Str申請者, 1, 160)

                Str代理人 = ""
                With .DataShinsa10.Ininjou
                    If .Jimusyo.Length > 0 Then
                        Str代理人 = Str代理人 & .Jimusyo & vbCrLf
                    End If
                    If .Shimei.Length > 0 Then
                        Str代理人 = Str代理人 & "　" & .Shimei & vbCrLf
                    End If

                    strTelfax = ""
                    If .Tel.Length > 0 Then
                        strTelfax = strTelfax & "　Tel：" & .Tel
                    End If
                    If .Fax.Length > 0 Then
                        strTelfax = strTelfax & "　Fax：" & .Fax
                    End If
                    If strTelfax.Length > 0 Then
                        Str代理人 = Str代理人 & strTelfax
                    End If


                    Me.tbSyoshi.Text = Mid(Str代理人, 1, 160)
                End With

            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, Me.AppName)
        Finally
            o地域 = Nothing
        End Try
    End Sub
    Private Sub SetData()
        ' This local db shadows the form's field: saving goes through a DbTableFormPrintInfo,
        ' while loading uses the form's DbTableShinsa10.
        Dim db As New DbTableFormPrintInfo
        Try
            With db
                .DataFormPrintInfoData.ShinsaCode = ShinsaCode
                .DataFormPrintInfoData.Shinseisya = Me.tbShinseisya.Text
                .DataFormPrintInfoData.RenrakuSyozoku = Me.tbSyozoku.Text
                .DataFormPrintInfoData.RenrakuShimei = Me.tbShimei.Text
                .DataFormPrintInfoData.RenrakuTel = Me.tbTel.Text
                .DataFormPrintInfoData.RenrakuFax = Me.tbFax.Text
                .DataFormPrintInfoData.Syoshi = Me.tbSyoshi.Text
                .DataFormPrintInfoData.KeiriSyozoku = TextBoxKeiriSyozoku.Text
                .DataFormPrintInfoData.KeiriShimei = TextBoxKeiriShimei.Text
                If Me.cbGenka.Checked() Then
                    .DataFormPrintInfoData.GenkaFlag = 1
                    ' Commas are stripped before parsing, e.g. "12,345" becomes 12345. Empty or
                    ' non-numeric text makes Long.Parse throw, and a value beyond Integer range
                    ' fails in CInt; in both cases the catch shows the message and nothing is
                    ' saved.
                    .DataFormPrintInfoData.GenkaGaku = CInt(Long.Parse(Me.tbGenka.Text.Replace(",", "")))
                Else
                    .DataFormPrintInfoData.GenkaFlag = 0
                    .DataFormPrintInfoData.GenkaGaku = 0
                End If
                ' A False result from PutData becomes an exception, so ErrMsg appears in the same
                ' message box as other errors.
                If db.PutData() Then
                    MsgBox("保存しました。", MsgBoxStyle.Information, Me.AppName)
                Else
                    Throw New Exception(db.ErrMsg)
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, Me.AppName)
        Finally
            db = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Reformats the amount on leaving through CommonUtil.ToCommaFormatedString. GotFocus removes
    ''' the commas, so the user edits plain digits.
    ''' </summary>
    Private Sub tbGenka_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbGenka.Leave
        Dim cu As New CommonUtil()
        tbGenka.Text = cu.ToCommaFormatedString(tbGenka.Text())
    End Sub

    Private Sub tbGenka_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbGenka.GotFocus
        Dim cu As New CommonUtil()
        tbGenka.Text = tbGenka.Text.Replace(",", "")
    End Sub

    Private Sub CB経営規模等評価申請書_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles CB経営規模等評価申請書.CheckedChanged

        ' Sender is CB経営規模等評価申請書. CB代理人は下 is usable only while that box is checked and is cleared
        ' when it goes off, so it never reaches the printer as checked without that form.
        With CB代理人は下
            .Enabled = CType(sender, CheckBox).Checked
            If .Enabled = False Then
                .Checked = False
            End If

        End With
    End Sub

End Class
