''' <summary>
''' ファイルクラス
''' </summary>
Public Class BsFile
    ''' <summary>
    ''' Holds the message of the most recent caught exception; no method clears it after
    ''' construction, so a caller should read it only right after a method reports failure.
    ''' </summary>
    Public ErrMsg As String
    Sub New()
        ErrMsg = ""
    End Sub
    ''' <summary>
    ''' Failures never escape to the caller: each failing call stores the exception message in
    ''' ErrMsg and returns False.
    ''' </summary>
    Public Function FileExist(ByVal fileName As String) As Boolean
        Dim r As Boolean
        Try
            r = System.IO.File.Exists(fileName)
        Catch ex As Exception
            ErrMsg = ex.Message
            r = False
        End Try
        Return r
    End Function
    Public Function DirExist(ByVal dirName As String) As Boolean
        Dim r As Boolean
        Try
            r = System.IO.Directory.Exists(dirName)
        Catch ex As Exception
            ErrMsg = ex.Message
            r = False
        End Try
        Return r
    End Function
    ''' <summary>
    ''' Passing True deletes the directory together with all its files and subdirectories.
    ''' </summary>
    Public Function DirDelete(ByVal DirName As String) As Boolean
        Try
            System.IO.Directory.Delete(DirName, True)
            Return True
        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try
    End Function
    Public Function FileDelete(ByVal FileName As String) As Boolean
        Try
            System.IO.File.Delete(FileName)
            Return True
        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try
    End Function
    Public Function CreateDir(ByVal DirName As String) As Boolean
        Try
            System.IO.Directory.CreateDirectory(DirName)
            Return True
        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' The copy overwrites an existing strFile2 because the overwrite flag is True.
    ''' </summary>
    Public Function CopyFile(ByVal strFile1 As String, ByVal strFile2 As String) As Boolean
        Try
            System.IO.File.Copy(strFile1, strFile2, True)
            Return True
        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns the whole file read with the system default encoding, or "" when reading fails, so
    ''' an empty file and a failed read both give "" and only ErrMsg tells them apart.
    ''' </summary>
    Public Function GetFile(ByVal FileName As String) As String
        Dim buf As String = ""
        Try
            Dim reader As New System.IO.StreamReader(FileName, System.Text.Encoding.Default)
            buf = reader.ReadToEnd()
            reader.Close()
        Catch ex As Exception
            '例外が発生した時の処理
            ErrMsg = ex.Message
        End Try
        Return buf
    End Function
    ''' <summary>
    ''' Replaces any existing content, creating the parent folder first when needed; returns False
    ''' on failure with the reason in ErrMsg.
    ''' </summary>
    Public Function PutFile(ByVal strFileName As String, ByVal strText As String) As Boolean
        Dim writer As System.IO.StreamWriter = Nothing

        Try

            Dim DirName As String = GetFilePathName(strFileName)

            ' GetFilePathName returns its input unchanged when the name has no backslash, so this
            ' comparison skips folder creation for a bare file name such as "log.txt".
            If DirName <> strFileName AndAlso Not DirExist(DirName) Then
                If Not CreateDir(DirName) Then
                    Throw New Exception(DirName & "が作成できません。")
                End If
            End If

            writer = New System.IO.StreamWriter(strFileName, False, System.Text.Encoding.Default)
            ' WriteLine adds a line break after strText, so the file always ends with a newline.
            writer.WriteLine(strText)
            writer.Flush()
            writer.Close()
            Return True
        Catch ex As Exception
            ErrMsg = ex.Message
            If writer IsNot Nothing Then
                Try
                    writer.Close()
                Catch
                End Try
            End If
            Return False
        End Try
    End Function
    Public Function PutAddFile(ByVal strFileName As String, ByVal strText As String) As Boolean
        Dim writer As System.IO.StreamWriter = Nothing

        Try

            Dim DirName As String = GetFilePathName(strFileName)

            If DirName <> strFileName AndAlso Not DirExist(DirName) Then
                If Not CreateDir(DirName) Then
                    Throw New Exception(DirName & "が作成できません。")
                End If
            End If

            ' The True argument opens in append mode; the seek then places the write position at
            ' the current end of the file.
            writer = New System.IO.StreamWriter(strFileName, True, System.Text.Encoding.Default)
            writer.BaseStream.Seek(0, System.IO.SeekOrigin.End)
            writer.WriteLine(strText)
            writer.Flush()
            writer.Close()
            Return True
        Catch ex As Exception
            ErrMsg = ex.Message
            If writer IsNot Nothing Then
                Try
                    writer.Close()
                Catch
                End Try
            End If
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns the text after the last dot; "C:\a\b.txt" gives "txt", and a name with no dot gives
    ''' the whole input because -1 + 1 is 0.
    ''' </summary>
    Public Function GetFilePathExpName(ByVal strFullPathName As String) As String
        Dim bf As String = ""
        Try
            bf = strFullPathName
            bf = bf.Substring(bf.LastIndexOf(".") + 1)
        Catch ex As Exception
            ErrMsg = ex.Message
            bf = ""
        Finally
            GetFilePathExpName = bf
        End Try
    End Function
    ''' <summary>
    ''' Strips the folder and the extension: "C:\a\b.txt" becomes "b.txt", then "b"; a name whose
    ''' last part has no dot throws in the second Substring and returns "".
    ''' </summary>
    Public Function GetFilePathFileName(ByVal strFullPathName As String) As String
        Dim bf As String = ""
        Try
            bf = strFullPathName
            bf = bf.Substring(bf.LastIndexOf("\") + 1)
            bf = bf.Substring(0, bf.LastIndexOf("."))
        Catch ex As Exception
            ErrMsg = ex.Message
            bf = ""
        Finally
            GetFilePathFileName = bf
        End Try
    End Function
    Public Function GetFilePathName(ByVal strFullPathName As String) As String
        Dim bf As String = ""
        Try
            bf = strFullPathName
            ' With no backslash, LastIndexOf gives -1 and Substring throws; bf still holds the
            ' input, so the Finally block returns the input unchanged and ErrMsg is set.
            bf = bf.Substring(0, bf.LastIndexOf("\"))
        Catch ex As Exception
            ErrMsg = ex.Message
        Finally
            GetFilePathName = bf
        End Try
    End Function
    Public Function GetFileName(ByVal strFullPathName As String) As String
        Dim bf As String = ""
        Try
            ' Takes the part after the last backslash; "C:\a\b.txt" gives "b.txt".
            bf = strFullPathName.Substring(strFullPathName.LastIndexOf("\") + 1)
        Catch ex As Exception
            ErrMsg = ex.Message
        Finally
            GetFileName = bf
        End Try
    End Function
End Class
''' <summary>
''' ログクラス
''' </summary>
Public Class BsLog
    ''' <summary>
    ''' Set from the BsFile helper's ErrMsg or from caught exceptions; like BsFile.ErrMsg it is not
    ''' cleared between calls.
    ''' </summary>
    Public ErrMsg As String
    Private LOGFILENAME As String
    Private LOGDIR As String

    Dim hf As New BsFile
    Dim cc As New BsCommon

    Sub New()
        ErrMsg = ""
    End Sub

    Property FileName() As String
        Get
            Return cc.bsVal(LOGFILENAME, "")
        End Get
        Set(ByVal Value As String)
            Try
                LOGFILENAME = Value   ' 年月日
            Catch ex As Exception
                LOGFILENAME = ""     '  エラー時のデフォルト
            End Try
        End Set
    End Property

    Property DirName() As String
        Get
            Return cc.bsVal(LOGDIR, "")
        End Get
        Set(ByVal Value As String)
            Try
                LOGDIR = Value     ' 年月
            Catch ex As Exception
                LOGDIR = ""     '  エラー時のデフォルト
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Returns True when LOGDIR already exists or was created; on failure it copies the helper's
    ''' message into ErrMsg.
    ''' </summary>
    Public Function SetLogDir() As Boolean
        SetLogDir = False

        If Not hf.DirExist(LOGDIR) Then
            If Not hf.CreateDir(LOGDIR) Then
                ErrMsg = hf.ErrMsg
            Else
                SetLogDir = True
            End If
        Else
            SetLogDir = True
        End If

    End Function

    Public Sub SetFileName(ByVal strFileName As String)
        Try
            LOGFILENAME = cc.bsVal(strFileName, "")  ' yyyy年mm月dd日
        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Overload of the Boolean SetLogDir(): this one only stores the folder name, and the
    ''' parameterless one creates that folder.
    ''' </summary>
    Public Sub SetLogDir(ByVal strName As String)
        Try
            LOGDIR = cc.bsVal(strName, "")  ' yyyy年mm月
        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
    End Sub


    ''' <summary>
    ''' CreateDirectory also succeeds when the folder already exists, so this returns True in both
    ''' cases and False only when creation fails.
    ''' </summary>
    Public Function OpenLog() As Boolean
        OpenLog = False
        Try
            ' ログフォルダの生成  （すでに存在しても生成した見なし）
            OpenLog = hf.CreateDir(LOGDIR)
        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
    End Function

    '********************************************************************
    '*機能  ：ログファイルへの書き込み
    '********************************************************************
    Public Sub PutLog(ByVal strText As String)
        Dim bf As String
        Try
            ' Each entry is prefixed with the local time in square brackets in yyyy-MM-dd HH:mm:ss
            ' form, followed directly by the text with no space.
            bf = "[" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "]" & strText
            ' Appends to LOGDIR\LOGFILENAME, creating the folder if absent; the helper's own
            ' message is replaced by the fixed text "PutLog Error" on failure.
            If Not hf.PutAddFile(LOGDIR & "\" & LOGFILENAME, bf) Then
                ErrMsg = "PutLog Error"
            End If
        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
    End Sub

End Class
