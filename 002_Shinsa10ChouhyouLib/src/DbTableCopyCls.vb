' Copies all the records stored under one ShinsaCode to a new ShinsaCode. Each table's rows are
' read through that table's DbTable class, the ShinsaCode on the loaded data is replaced, and the
' class is asked for its INSERT statement. ExecTableDataCopy queues those statements on one
' DbTrunsactionExec, after the optional SqlShinsaTouroku statement, and runs them with a single
' ExecSqls call; ExecTableDataSave runs only SqlShinsaTouroku. Callers must set ShinsaCodeOld and
' ShinsaCodeNew to positive values, either directly or through the string setters, and may set
' UpdateOn so three tables are rolled one period forward instead of copied as stored. A failure
' comes back as False, with the message in ErrMsg.
Option Strict Off
Option Explicit On 
Imports Shinsa10CalcLib.umcalc

Public Class DbTableCopyCls
    Inherits ShinsaDataCls

    ''' <summary>
    ''' When True, ExecTableDataCopy uses the GetUpdateCopy builders for the KeieiKiboJoukyou,
    ''' KanseiKoujidaka and SonotaShinsa tables, which shift period values forward before building
    ''' the INSERT. Every other table is copied unchanged whatever this flag holds.
    ''' </summary>
    Public UpdateOn As Boolean = False
    ''' <summary>
    ''' Source ShinsaCode that every builder reads from. ExecTableDataCopy refuses to run unless it
    ''' is positive.
    ''' </summary>
    Private OldCode As Integer
    ''' <summary>
    ''' Target ShinsaCode written into every copied row. It must also be positive for the copy to
    ''' run.
    ''' </summary>
    Private NewCode As Integer

    Private strSqlShinsaTouroku As String = ""     '申請代表者テーブルの作成SQL文

    ''' <summary>
    ''' Both getter and setter pass the value through cc.bsVal with 0 as the second argument.
    ''' ExecTableDataCopy and every builder read the source code through this property rather than
    ''' the field.
    ''' </summary>
    Public Property ShinsaCodeOld() As Integer
        Get
            ShinsaCodeOld = cc.bsVal(OldCode, 0)
        End Get
        Set(ByVal Value As Integer)
            OldCode = cc.bsVal(Value, 0)
        End Set
    End Property

    ''' <summary>
    ''' Lets a caller supply the source code as text. The result of cc.bsVal is assigned through the
    ''' Integer ShinsaCodeOld property, which relies on Option Strict Off for the implicit
    ''' conversion.
    ''' </summary>
    Public WriteOnly Property strShinsaCodeOld() As String
        Set(ByVal Value As String)
            ShinsaCodeOld = cc.bsVal(Value, 0)
        End Set
    End Property

    ''' <summary>
    ''' Mirrors ShinsaCodeOld for the target code. Each builder stamps this value onto the row it
    ''' has loaded before it asks for an INSERT.
    ''' </summary>
    Public Property ShinsaCodeNew() As Integer
        Get
            ShinsaCodeNew = cc.bsVal(NewCode, 0)
        End Get
        Set(ByVal Value As Integer)
            NewCode = cc.bsVal(Value, 0)
        End Set
    End Property

    ''' <summary>
    ''' Text entry point for the target code; it goes through the Integer ShinsaCodeNew setter in
    ''' the same way as strShinsaCodeOld.
    ''' </summary>
    Public WriteOnly Property strShinsaCodeNew() As String
        Set(ByVal Value As String)
            ShinsaCodeNew = cc.bsVal(Value, 0)
        End Set
    End Property

    ''' <summary>
    ''' Runs only the SqlShinsaTouroku statement in its own ExecSqls call. If that statement is
    ''' empty, nothing is executed and the result is False with ErrMsg left untouched. True comes
    ''' back only when ExecSqls succeeds.
    ''' </summary>
    Public Function ExecTableDataSave() As Boolean

        Dim OK As Boolean = False
        Dim TranCls As DbTrunsactionExec
        TranCls = New DbTrunsactionExec

        Try

            '申請者
            If Me.SqlShinsaTouroku.Length > 0 Then
                TranCls.AddSql = Me.SqlShinsaTouroku
                If TranCls.ExecSqls() Then
                    OK = True
                Else
                    ' Rethrowing the database message lets the Catch below move it into ErrMsg, so
                    ' a failure surfaces as False plus a readable message.
                    Throw New Exception(TranCls.db.ErrMsg)
                End If
            End If


        Catch ex As Exception
            ErrMsg = ex.Message

        Finally
            TranCls = Nothing

        End Try

        Return OK

    End Function

    ''' <summary>
    ''' Builds the whole copy as one ordered queue and executes it once, so the outcome is reported
    ''' for the whole batch rather than per table. Each builder reads ShinsaCodeOld on its own and
    ''' returns empty output when its table has no row for that code.
    ''' </summary>
    Public Function ExecTableDataCopy() As Boolean

        Dim OK As Boolean = False
        Dim SQL() As String

        ' Both codes must be positive; otherwise the method returns False at once. No
        ' DbTrunsactionExec is created and ErrMsg keeps whatever it held before.
        If Not ((Me.ShinsaCodeOld > 0) And (Me.ShinsaCodeNew > 0)) Then
            Return False
        End If

        Dim TranCls As DbTrunsactionExec
        TranCls = New DbTrunsactionExec
        Try

            Dim i As Integer
            Dim j As Integer
            Dim k As Integer
            Dim l As Integer
            Dim m As Integer
            Dim n As Integer
            Dim o As Integer
            Dim p As Integer

            SQL = New String(-1) {}

            '申請時基本データコピーは下記③・④・⑥・⑦・⑧・⑪・⑫に記述

            '軽微な修正
            '①様式第一号　経営状況　Copy

            If Me.SqlShinsaTouroku.Length > 0 Then
                ' The registration statement is queued first, so it precedes every copied row in
                ' the batch.
                TranCls.AddSql = Me.SqlShinsaTouroku
            End If

            ' UpdateOn picks the variant that moves every stored period date one year ahead; the
            ' plain variant copies the row as stored.
            If Me.UpdateOn = True Then
                TranCls.AddSql = GetUpdateCopyKeieiKiboJoukyou() '経営事項審査差替にて更新
            Else
                TranCls.AddSql = GetCopyKeieiKiboJoukyou()
            End If

            '②様式第二号イ　完成工事高等 Copy
            '③様式第二号ロ　工事経歴　Copy
            '④様式第二号ヘ　工事経歴その他の工事　Copy
            '⑤Ｖ　工事種類別施工高（元請完成工事高）Copy
            '⑥様式第三号　審査項目等　Copy
            'ロの数値は前期データを変更してコピーコピー）
            If Me.UpdateOn = True Then
                ' The list for MotoukeFlag 0 and the list for MotoukeFlag 1 are joined with LINQ
                ' Concat into one array. Under UpdateOn, each row's yearly columns are shifted one
                ' slot older before its INSERT is built.
                SQL = GetUpdateCopyKanseiKoujidaka(0).Concat(GetUpdateCopyKanseiKoujidaka(1)).ToArray() '経営事項審査差替にて更新
            Else
                SQL = GetCopyKanseiKoujidaka(0).Concat(GetCopyKanseiKoujidaka(1)).ToArray() '0：全体、1：元請
            End If
            ' Every list builder leaves its last slot unset, and after Concat one such slot
            ' appears per joined list. Each element therefore goes through the length check before
            ' it is queued, and the same filtered loop is repeated for every list builder below.
            For i = 0 To UBound(SQL)
                If cc.bsVal(SQL(i), "").Length > 0 Then
                    TranCls.AddSql = SQL(i)
                End If
            Next

            '⑦様式第二号ハ　工事経歴　Copy
            SQL = GetCopyKoujiKeireki()
            For j = 0 To UBound(SQL)
                If cc.bsVal(SQL(j), "").Length > 0 Then
                    TranCls.AddSql = SQL(j)
                End If
            Next

            '⑧様式第二号ハ2　工事経歴　Copy
            SQL = GetCopyKoujiKeirekiSonota()
            For k = 0 To UBound(SQL)
                If cc.bsVal(SQL(k), "").Length > 0 Then
                    TranCls.AddSql = SQL(k)
                End If
            Next

            '⑨・⑩複写してもなんの意味もないのでコピーしない
            '⑪様式第四号イ1　経表１　Copy          '登録後税額も複写をやめる
            '⑫様式第四号イ2　複表２　Copy
            SQL = GetCopyKoujiKeirekiGoukei()
            For l = 0 To UBound(SQL)
                If cc.bsVal(SQL(l), "").Length > 0 Then
                    TranCls.AddSql = SQL(l)
                End If
            Next

            '⑬様式第四号イ3　負債資産　Copy
            TranCls.AddSql = GetCopyTaisyakuShisan()

            '⑭様式第四号別紙　その他　Copy
            TranCls.AddSql = GetCopyTaisyakuHusaiJunshisan()

            '⑮様式第五号の２　損益計算 Copy
            TranCls.AddSql = GetCopySonekiKeisanSyo()

            '軽微な　前々項までコピー
            '⑯様式第六号（1ページ目）
            TranCls.AddSql = GetCopyKanseiKoujiGenka()


            '様式第六号別表の２（１ページ目）
            TranCls.AddSql = GetCopyKanseiKoujiGenkaUtiwake()


            '⑯様式第六号（2ページ目）
            TranCls.AddSql = GetCopyKengyouUriageGenka()


            '⑰様式第六号－２ 株主資本等変動計算書
            TranCls.AddSql = GetCopyShihonHendouKanjou()

            ' The SHihonHendouTate and ShihonHendou lists are queued after the single
            ' GetCopyShihonHendouKanjou statement, keeping the order in which this method calls
            ' them.
            SQL = GetCopyShihonHendouTate()
            For m = 0 To UBound(SQL)
                If cc.bsVal(SQL(m), "").Length > 0 Then
                    TranCls.AddSql = SQL(m)
                End If
            Next

            SQL = GetCopyShihonHendou()
            For n = 0 To UBound(SQL)
                If cc.bsVal(SQL(n), "").Length > 0 Then
                    TranCls.AddSql = SQL(n)
                End If
            Next

            '⑱様式第九号の２技術職員名簿表
            SQL = GetCopyGijutusya()
            For o = 0 To UBound(SQL)
                If cc.bsVal(SQL(o), "").Length > 0 Then
                    TranCls.AddSql = SQL(o)
                End If
            Next

            '⑲様式第一号　その他と審査所要期間　Copy
            If Me.UpdateOn = True Then
                ' Under UpdateOn the EigyouNensuu count is raised by one; otherwise the row is
                ' copied as stored.
                TranCls.AddSql = GetUpdateCopySonotaShinsa() '経営事項審査差替にて更新
            Else
                TranCls.AddSql = GetCopySonotaShinsa()
            End If

            '事前調査・受付け Copy
            TranCls.AddSql = GetCopyIninjou()

            '建設業法施行規則第十条に定める書類（中期計画表１）
            TranCls.AddSql = GetCopyTyukihyo1()

            '建設業法施行規則第十条に定める書類（中期計画表２）
            TranCls.AddSql = GetCopyTyukihyo2()

            '建設業法施行規則第十条に定める書類
            'Ⅰ 中期計画　組織図／２　役員略歴書 Copy
            SQL = GetCopyTyukiTorihiki()
            For p = 0 To UBound(SQL)
                If cc.bsVal(SQL(p), "").Length > 0 Then
                    TranCls.AddSql = SQL(p)
                End If
            Next

            ' Nothing reaches the database before this call; every statement queued above runs
            ' here in queue order.
            If TranCls.ExecSqls() Then
                OK = True
            Else
                Throw New Exception(TranCls.db.ErrMsg)
            End If

        Catch ex As Exception
            ' Builder errors are swallowed inside the builders and never arrive here. Only errors
            ' raised in this method itself, such as the ExecSqls failure above, set ErrMsg.
            ErrMsg = ex.Message

        Finally
            TranCls = Nothing

        End Try

        Return OK

    End Function


    ''' <summary>
    ''' Reads the single KeieiKiboJoukyou row for ShinsaCodeOld, replaces its ShinsaCode with
    ''' ShinsaCodeNew and returns the INSERT built from the modified data. It returns an empty
    ''' string when GetData is not True, or when any exception is raised, because the Catch is
    ''' empty.
    ''' </summary>
    Private Function GetCopyKeieiKiboJoukyou() As String
        Dim ret As String = ""
        Dim kc As DbTableKeieiKiboJoukyou
        kc = New DbTableKeieiKiboJoukyou
        Try
            If kc.GetData(Me.ShinsaCodeOld) = True Then
                kc.DataKeieiKiboJoukyouData.ShinsaCode = Me.ShinsaCodeNew
                ret = kc.GetSqlInsert()
            End If

        Catch ex As Exception

        Finally
            kc = Nothing
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Loads the rows for ShinsaCodeOld filtered by MotoukeFlag. Each row is in turn made the
    ''' current DataKanseiKoujidakaData, given the new ShinsaCode and turned into an INSERT;
    ''' GetSqlInsert is called with no arguments, so the row must be placed in that slot first.
    ''' </summary>
    Private Function GetCopyKanseiKoujidaka(ByVal MotoukeFlag As Integer) As String()
        Dim ret() As String = New String(-1) {}
        Dim kc As DbTableKanseiKoujidaka
        kc = New DbTableKanseiKoujidaka
        Try
            If kc.GetDataList(Me.ShinsaCodeOld, MotoukeFlag) = True Then
                If kc.RecCount > 0 Then
                    ' ReDim ret(RecCount) allocates RecCount + 1 slots, while the loop fills only
                    ' indexes 0 to RecCount - 1. With RecCount = 3, slots 0 to 2 get statements
                    ' and slot 3 stays Nothing.
                    ReDim ret(kc.RecCount)
                    For i As Integer = 0 To kc.RecCount - 1
                        kc.DataKanseiKoujidakaData = kc.DataKanseiKoujidakaDataList(i)
                        kc.DataKanseiKoujidakaData.ShinsaCode = Me.ShinsaCodeNew

                        ret(i) = kc.GetSqlInsert()
                    Next
                End If

            End If

        Catch ex As Exception

        Finally
            kc = Nothing
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Same list pattern as GetCopyKanseiKoujidaka, with False as the second GetDataList argument.
    ''' A failed read or zero rows gives a zero-length array, which the caller's loop skips.
    ''' </summary>
    Private Function GetCopyKoujiKeireki() As String()
        Dim ret() As String = New String(-1) {}
        Dim kc As DbTableKoujiKeireki
        kc = New DbTableKoujiKeireki
        Try
            If kc.GetDataList(Me.ShinsaCodeOld, False) = True Then
                If kc.RecCount > 0 Then
                    ReDim ret(kc.RecCount)
                    For i As Integer = 0 To kc.RecCount - 1
                        kc.DataKoujiKeirekiData = kc.DataKoujiKeirekiDataList(i)
                        kc.DataKoujiKeirekiData.ShinsaCode = Me.ShinsaCodeNew
                        ret(i) = kc.GetSqlInsert()
                    Next
                End If
            End If

        Catch ex As Exception

        Finally
            kc = Nothing
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Same list pattern, with ShinsaCodeOld as the only filter on GetDataList.
    ''' </summary>
    Private Function GetCopyKoujiKeirekiSonota() As String()
        Dim ret() As String = New String(-1) {}
        Dim kc As DbTableKoujiKeirekiSonota
        kc = New DbTableKoujiKeirekiSonota
        Try
            If kc.GetDataList(Me.ShinsaCodeOld) = True Then
                If kc.RecCount > 0 Then
                    ReDim ret(kc.RecCount)
                    For i As Integer = 0 To kc.RecCount - 1
                        kc.DataKoujiKeirekiSonotaData = kc.DataKoujiKeirekiSonotaDataList(i)
                        kc.DataKoujiKeirekiSonotaData.ShinsaCode = Me.ShinsaCodeNew

                        ret(i) = kc.GetSqlInsert()
                    Next
                End If
            End If

        Catch ex As Exception

        Finally
            kc = Nothing
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Same list pattern for DbTableKoujiKeirekiGoukei, including the one unset trailing slot.
    ''' </summary>
    Private Function GetCopyKoujiKeirekiGoukei() As String()
        Dim ret() As String = New String(-1) {}
        Dim kc As DbTableKoujiKeirekiGoukei
        kc = New DbTableKoujiKeirekiGoukei
        Try
            If kc.GetDataList(Me.ShinsaCodeOld) = True Then
                If kc.RecCount > 0 Then
                    ReDim ret(kc.RecCount)
                    For i As Integer = 0 To kc.RecCount - 1
                        kc.DataKoujiKeirekiGoukeiData = kc.DataKoujiKeirekiGoukeiDataList(i)
                        kc.DataKoujiKeirekiGoukeiData.ShinsaCode = Me.ShinsaCodeNew

                        ret(i) = kc.GetSqlInsert()
                    Next
                End If
            End If

        Catch ex As Exception

        Finally
            kc = Nothing
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Single-row pattern as in GetCopyKeieiKiboJoukyou: the loaded row gets the new ShinsaCode,
    ''' and the result is empty when nothing is read.
    ''' </summary>
    Private Function GetCopyTaisyakuShisan() As String
        Dim ret As String = ""
        Dim kc As DbTableTaisyakuShisan
        kc = New DbTableTaisyakuShisan
        Try
            If kc.GetData(Me.ShinsaCodeOld) = True Then
                kc.DataTaisyakuShisanData.ShinsaCode = Me.ShinsaCodeNew
                ret = kc.GetSqlInsert()
            End If

        Catch ex As Exception

        Finally
            kc = Nothing
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Single-row copy of the DbTableTaisyakuHusaiJunshisan data for ShinsaCodeOld.
    ''' </summary>
    Private Function GetCopyTaisyakuHusaiJunshisan() As String
        Dim ret As String = ""
        Dim kc As DbTableTaisyakuHusaiJunshisan
        kc = New DbTableTaisyakuHusaiJunshisan
        Try
            If kc.GetData(Me.ShinsaCodeOld) = True Then
                kc.DataTaisyakuHusaiJunshisanData.ShinsaCode = Me.ShinsaCodeNew
                ret = kc.GetSqlInsert()
            End If

        Catch ex As Exception

        Finally
            kc = Nothing
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Single-row copy of the DbTableSonekiKeisanSyo data, built in the same way.
    ''' </summary>
    Private Function GetCopySonekiKeisanSyo() As String
        Dim ret As String = ""
        Dim kc As DbTableSonekiKeisanSyo
        kc = New DbTableSonekiKeisanSyo
        Try
            If kc.GetData(Me.ShinsaCodeOld) = True Then
                kc.DataSonekiKeisanSyoData.ShinsaCode = Me.ShinsaCodeNew
                ret = kc.GetSqlInsert()
            End If

        Catch ex As Exception

        Finally
            kc = Nothing
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Single-row copy of the DbTableKanseiKoujiGenka data for ShinsaCodeOld.
    ''' </summary>
    Private Function GetCopyKanseiKoujiGenka() As String
        Dim ret As String = ""
        Dim kc As DbTableKanseiKoujiGenka
        kc = New DbTableKanseiKoujiGenka
        Try
            If kc.GetData(Me.ShinsaCodeOld) = True Then
                kc.DataKanseiKoujiGenkaData.ShinsaCode = Me.ShinsaCodeNew
                ret = kc.GetSqlInsert()
            End If

        Catch ex As Exception

        Finally
            kc = Nothing
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Unlike most single-row builders, this one sets the source code on kc.ShinsaCode and calls
    ''' GetData without an argument. The property must therefore be assigned before the read.
    ''' </summary>
    Private Function GetCopyKanseiKoujiGenkaUtiwake() As String
        Dim ret As String = ""
        Dim kc As DbTableHkdKanseiKoujiGenkaUtiwake
        kc = New DbTableHkdKanseiKoujiGenkaUtiwake
        Try
            kc.ShinsaCode = Me.ShinsaCodeOld
            If kc.GetData() = True Then
                kc.DataHkdKanseiKoujiGenkaUtiwakeData.ShinsaCode = Me.ShinsaCodeNew
                ret = kc.GetSqlInsert()
            End If

        Catch ex As Exception

        Finally
            kc = Nothing
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Single-row copy of the DbTableKengyouUriageGenka data.
    ''' </summary>
    Private Function GetCopyKengyouUriageGenka() As String
        Dim ret As String = ""
        Dim kc As DbTableKengyouUriageGenka
        kc = New DbTableKengyouUriageGenka
        Try
            If kc.GetData(Me.ShinsaCodeOld) = True Then
                kc.DataKengyouUriageGenkaData.ShinsaCode = Me.ShinsaCodeNew
                ret = kc.GetSqlInsert()
            End If

        Catch ex As Exception

        Finally
            kc = Nothing
        End Try
        Return ret
    End Function
    ''' <summary>
    ''' Single-row copy of the DbTableShihonHendouKanjou data, queued ahead of the two ShihonHendou
    ''' lists.
    ''' </summary>
    Private Function GetCopyShihonHendouKanjou() As String
        Dim ret As String = ""
        Dim kc As DbTableShihonHendouKanjou
        kc = New DbTableShihonHendouKanjou
        Try
            If kc.GetData(Me.ShinsaCodeOld) = True Then
                kc.DataShihonHendouKanjouData.ShinsaCode = Me.ShinsaCodeNew
                ret = kc.GetSqlInsert()
            End If

        Catch ex As Exception

        Finally
            kc = Nothing
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' List copy of DbTableShihonHendouTate rows, using the same RecCount + 1 allocation.
    ''' </summary>
    Private Function GetCopyShihonHendouTate() As String()
        Dim ret() As String = New String(-1) {}
        Dim kc As DbTableShihonHendouTate
        kc = New DbTableShihonHendouTate
        Try
            If kc.GetDataList(Me.ShinsaCodeOld) = True Then
                If kc.RecCount > 0 Then
                    ReDim ret(kc.RecCount)
                    For i As Integer = 0 To kc.RecCount - 1
                        kc.DataShihonHendouTateData = kc.DataShihonHendouTateDataList(i)
                        kc.DataShihonHendouTateData.ShinsaCode = Me.ShinsaCodeNew
                        ret(i) = kc.GetSqlInsert()
                    Next
                End If
            End If

        Catch ex As Exception

        Finally
            kc = Nothing
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' List copy of DbTableShihonHendou rows, using the same pattern.
    ''' </summary>
    Private Function GetCopyShihonHendou() As String()
        Dim ret() As String = New String(-1) {}
        Dim kc As DbTableShihonHendou
        kc = New DbTableShihonHendou
        Try
            If kc.GetDataList(Me.ShinsaCodeOld) = True Then
                If kc.RecCount > 0 Then
                    ReDim ret(kc.RecCount)
                    For i As Integer = 0 To kc.RecCount - 1
                        kc.DataShihonHendouData = kc.DataShihonHendouDataList(i)
                        kc.DataShihonHendouData.ShinsaCode = Me.ShinsaCodeNew
                        ret(i) = kc.GetSqlInsert()
                    Next
                End If
            End If

        Catch ex As Exception

        Finally
            kc = Nothing
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' List copy where GetDataList takes an empty string as its second argument. The rows come from
    ''' DataGijutusyaList rather than a member ending in DataList.
    ''' </summary>
    Private Function GetCopyGijutusya() As String()
        Dim ret() As String = New String(-1) {}
        Dim kc As DbTableGijutusya
        kc = New DbTableGijutusya
        Try
            If kc.GetDataList(Me.ShinsaCodeOld, "") = True Then
                If kc.RecCount > 0 Then
                    ReDim ret(kc.RecCount)
                    For i As Integer = 0 To kc.RecCount - 1
                        kc.DataGijutusyaData = kc.DataGijutusyaList(i)
                        kc.DataGijutusyaData.ShinsaCode = Me.ShinsaCodeNew
                        ret(i) = kc.GetSqlInsert()
                    Next
                End If
            End If

        Catch ex As Exception

        Finally
            kc = Nothing
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Plain single-row copy used when UpdateOn is False; GetUpdateCopySonotaShinsa is the variant
    ''' used otherwise.
    ''' </summary>
    Private Function GetCopySonotaShinsa() As String
        Dim ret As String = ""
        Dim kc As DbTableSonotaShinsa
        kc = New DbTableSonotaShinsa
        Try
            If kc.GetData(Me.ShinsaCodeOld) = True Then
                kc.DataSonotaShinsaData.ShinsaCode = Me.ShinsaCodeNew
                ret = kc.GetSqlInsert()
            End If

        Catch ex As Exception

        Finally
            kc = Nothing
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Single-row copy of the DbTableIninjou data.
    ''' </summary>
    Private Function GetCopyIninjou() As String
        Dim ret As String = ""
        Dim kc As DbTableIninjou
        kc = New DbTableIninjou
        Try
            If kc.GetData(Me.ShinsaCodeOld) = True Then
                kc.DataIninjouData.ShinsaCode = Me.ShinsaCodeNew
                ret = kc.GetSqlInsert()
            End If

        Catch ex As Exception

        Finally
            kc = Nothing
        End Try
        Return ret
    End Function

    Private Function GetCopyTyukihyo1() As String
        Dim ret As String = ""
        Dim kc As DbTableTyukihyo1
        kc = New DbTableTyukihyo1
        Try
            ' The source code is both set on kc.ShinsaCode and passed to GetData.
            kc.ShinsaCode = Me.ShinsaCodeOld
            If kc.GetData(Me.ShinsaCodeOld) = True Then
                kc.DataTyukihyo1Data.ShinsaCode = Me.ShinsaCodeNew
                ret = kc.GetSqlInsert()
            End If

        Catch ex As Exception

        Finally
            kc = Nothing
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Single-row copy of the DbTableTyukihyo2 data.
    ''' </summary>
    Private Function GetCopyTyukihyo2() As String
        Dim ret As String = ""
        Dim kc As DbTableTyukihyo2
        kc = New DbTableTyukihyo2
        Try
            If kc.GetData(Me.ShinsaCodeOld) = True Then
                kc.DataTyukihyo2Data.ShinsaCode = Me.ShinsaCodeNew
                ret = kc.GetSqlInsert()
            End If

        Catch ex As Exception

        Finally
            kc = Nothing
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' List copy of DbTableTyukiTorihiki rows; it is the last group queued before ExecSqls.
    ''' </summary>
    Private Function GetCopyTyukiTorihiki() As String()
        Dim ret() As String = New String(-1) {}
        Dim kc As DbTableTyukiTorihiki
        kc = New DbTableTyukiTorihiki
        Try
            If kc.GetDataList(Me.ShinsaCodeOld) = True Then
                If kc.RecCount > 0 Then
                    ReDim ret(kc.RecCount)
                    For i As Integer = 0 To kc.RecCount - 1
                        kc.DataTyukiTorihikiData = kc.DataTyukiTorihikiDataList(i)
                        kc.DataTyukiTorihikiData.ShinsaCode = Me.ShinsaCodeNew

                        ret(i) = kc.GetSqlInsert()
                    Next
                End If

            End If

        Catch ex As Exception

        Finally
            kc = Nothing
        End Try
        Return ret
    End Function
    '経表コピー　経営事項審査時

    Private Function GetUpdateCopyKanseiKoujidaka(ByVal MotoukeFlag As Integer) As String()
        ' Like GetCopyKanseiKoujidaka, except that each row is rolled one period forward before
        ' its INSERT is built.
        Dim ret() As String = New String(-1) {}
        Dim kc As DbTableKanseiKoujidaka
        kc = New DbTableKanseiKoujidaka
        Try
            If kc.GetDataList(Me.ShinsaCodeOld, MotoukeFlag) = True Then
                If kc.RecCount > 0 Then
                    ReDim ret(kc.RecCount)
                    For i As Integer = 0 To kc.RecCount - 1
                        kc.DataKanseiKoujidakaData = kc.DataKanseiKoujidakaDataList(i)
                        With kc
                            .DataKanseiKoujidakaData.ShinsaCode = Me.ShinsaCodeNew

                            ' The shift runs from the oldest column to the newest, so each value
                            ' is read before it is overwritten. Kijun 500, KijunMae 400, Tyokuzen3
                            ' 300 and Tyokuzen4 200 become Kijun 0, KijunMae 500, Tyokuzen3 400
                            ' and Tyokuzen4 300, and the old Tyokuzen4 value is dropped. Running
                            ' the assignments in reverse order would spread a single value across
                            ' every column.
                            .DataKanseiKoujidakaData.Tyokuzen4 = .DataKanseiKoujidakaData.Tyokuzen3
                            .DataKanseiKoujidakaData.Tyokuzen3 = .DataKanseiKoujidakaData.KijunMae
                            .DataKanseiKoujidakaData.KijunMae = .DataKanseiKoujidakaData.Kijun
                            .DataKanseiKoujidakaData.Kijun = 0

                            ret(i) = kc.GetSqlInsert()
                        End With
                    Next
                End If

            End If

        Catch ex As Exception

        Finally
            kc = Nothing
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Copies the KeieiKiboJoukyou row as GetCopyKeieiKiboJoukyou does, but moves each of the seven
    ''' stored period dates one year ahead before the INSERT is built.
    ''' </summary>
    Private Function GetUpdateCopyKeieiKiboJoukyou() As String 'key の更新追加無
        Dim ret As String = ""
        Dim kc As DbTableKeieiKiboJoukyou
        kc = New DbTableKeieiKiboJoukyou
        Try
            If kc.GetData(Me.ShinsaCodeOld) = True Then

                With kc
                    .DataKeieiKiboJoukyouData.ShinsaCode = Me.ShinsaCodeNew

                    ' DateAdd with DateInterval.Year keeps month and day, except a leap day, which
                    ' falls back to the last day of February. Every date moves by the same year,
                    ' so the spacing between periods is kept.
                    .DataKeieiKiboJoukyouData.KaishiDate = _
                    DateAdd(DateInterval.Year, 1, .DataKeieiKiboJoukyouData.KaishiDate)
                    .DataKeieiKiboJoukyouData.SyuuryouDate = _
                    DateAdd(DateInterval.Year, 1, .DataKeieiKiboJoukyouData.SyuuryouDate)

                    .DataKeieiKiboJoukyouData.ZenKaishiDate = _
                    DateAdd(DateInterval.Year, 1, .DataKeieiKiboJoukyouData.ZenKaishiDate)
                    .DataKeieiKiboJoukyouData.ZenSyuuryouDate = _
                    DateAdd(DateInterval.Year, 1, .DataKeieiKiboJoukyouData.ZenSyuuryouDate)
                    .DataKeieiKiboJoukyouData.ZenzenKaishiDate = _
                    DateAdd(DateInterval.Year, 1, .DataKeieiKiboJoukyouData.ZenzenKaishiDate)
                    .DataKeieiKiboJoukyouData.ShinseiKijunDate = _
                    DateAdd(DateInterval.Year, 1, .DataKeieiKiboJoukyouData.ShinseiKijunDate)

                    ' The order of these assignments does not matter, because each new date is
                    ' computed only from its own old value.
                    .DataKeieiKiboJoukyouData.ZenzenSyuuryouDate = _
                    DateAdd(DateInterval.Year, 1, .DataKeieiKiboJoukyouData.ZenzenSyuuryouDate)

                    ret = kc.GetSqlInsert()
                End With
            End If

        Catch ex As Exception

        Finally
            kc = Nothing
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Copies the SonotaShinsa row with EigyouNensuu raised by one, so 12 becomes 13. Every other
    ''' field keeps its stored value.
    ''' </summary>
    Private Function GetUpdateCopySonotaShinsa() As String 'key の更新追加無 経営事項審査時
        Dim ret As String = ""
        Dim kc As DbTableSonotaShinsa
        kc = New DbTableSonotaShinsa
        Try
            If kc.GetData(Me.ShinsaCodeOld) = True Then

                With kc
                    .DataSonotaShinsaData.ShinsaCode = Me.ShinsaCodeNew
                    .DataSonotaShinsaData.EigyouNensuu += 1
                    ret = kc.GetSqlInsert()
                End With
            End If

        Catch ex As Exception

        Finally
            kc = Nothing
        End Try
        Return ret
    End Function

#Region "Public Property"
    ''' <summary>
    ''' Holds the statement that both Exec methods queue first. Getter and setter pass it through
    ''' cc.bsVal with an empty-string second argument, and a zero Length makes both methods skip it.
    ''' </summary>
    Public Property SqlShinsaTouroku() As String
        Get
            SqlShinsaTouroku = cc.bsVal(strSqlShinsaTouroku, "")
        End Get
        Set(ByVal Value As String)
            strSqlShinsaTouroku = cc.bsVal(Value, "")
        End Set
    End Property

#End Region
End Class
