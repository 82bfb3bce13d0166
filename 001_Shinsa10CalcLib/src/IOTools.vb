' Reads and writes string values under HKEY_CURRENT_USER, reads and writes text files whole or
' line by line, sets a file's last-write time, and copies directory trees recursively. The
' registry, text and timestamp helpers catch every exception, so a failure shows only as an empty
' result or a write that did not happen. CopyDirectory has no handler, and IO errors from it reach
' the caller.
Imports System.IO
Imports System.Text
Imports Microsoft.Win32

Public Module IOTools
    ''' <summary>
    ''' レジストリに書き込みを行うサブルーチン。
    ''' キーが無い場合は新規作成。</summary>
    ''' <param name="path">書き込み先のパス。例："Software\HOGEHOGE"
    '''  ※HKEY_CURRENT_USER配下の値になります。
    ''' </param>
    ''' <param name="key">書き込み先の値</param>
    ''' <param name="value">書き込む値</param>
    ''' <remarks>
    ''' 下記の通りにデータを書き込みます。
    ''' HKEY_CURRENT_USER\Softwareの下
    ''' </remarks>
    Public Sub WriteToRegistry(ByVal path As String, ByVal key As String, ByVal value As String)
        Try
            ' CreateSubKey opens the key for writing when it exists and otherwise creates every
            ' missing level of the path.
            Dim regKey As RegistryKey = Registry.CurrentUser.CreateSubKey(path)

            regKey.SetValue(key, value)

            regKey.Close()
        Catch ex As Exception
            ' NOP
        End Try
    End Sub

    ''' <summary>
    ''' レジストリの読み込みを行う関数。
    ''' キーが無い場合は空文字を返却</summary>
    ''' <param name="path">読み込み先のパス。例："Software\HOGEHOGE"
    ''' ※HKEY_CURRENT_USER配下の値になります。
    ''' </param>
    ''' <param name="key">読み込み先の値</param>
    ''' <returns>読み込んだ値
    ''' </returns>
    ''' <remarks>
    ''' 下記の通りにデータを読み込みます。
    ''' HKEY_CURRENT_USER\Softwareの下
    ''' </remarks>
    Public Function ReadFromRegistry(ByVal path As String, ByVal key As String) As String
        Dim value As String = ""
        Try
            ' The key is opened read-only; OpenSubKey returns Nothing when the path does not
            ' exist, which leaves "".
            Using regKey As RegistryKey = Registry.CurrentUser.OpenSubKey(path, False)

            If regKey IsNot Nothing Then
                ' A missing value name yields the "" default; a stored value that cannot convert
                ' to String throws, and the catch leaves "".
                value = regKey.GetValue(key, "")
            End If
            End Using
        Catch ex As Exception
            ' NOP
        End Try

        Return value
    End Function

    ''' <summary>
    ''' テキストに書き込みを行うサブルーチン。
    ''' ファイルが無い場合は新規作成。</summary>
    ''' <param name="path">書き込み先のパス。例："c:\test.txt"
    ''' </param>
    ''' <param name="value">書き込む値</param>
    ''' <param name="encode">書き込み時のエンコード</param>
    Public Sub WriteToText(ByVal path As String, ByVal value As String, ByVal encode As Encoding, Optional ByVal append As Boolean = False)
        Try
            ' With append False an existing file is overwritten, and a missing file is created.
            Using sw As New StreamWriter(path, append, encode)
            sw.Write(value)

            End Using
        Catch ex As Exception
            ' NOP
        End Try
    End Sub

    ''' <summary>
    ''' テキストファイルを読み込む関数。
    ''' </summary>
    ''' <param name="path">読み込み先のパス。例："c:\autoexec.txt"
    ''' </param>
    ''' <param name="encode">読み込み時のエンコード</param>
    ''' <returns>読み込んだ値
    ''' </returns>
    Public Function ReadFromText(ByVal path As String, ByVal encode As Encoding) As String
        Dim value As String = ""
        Try
            ' This StreamReader constructor checks for a byte order mark, so a BOM in the file
            ' takes precedence over encode.
            Using sr As New StreamReader(path, encode)

            value = sr.ReadToEnd()

            End Using
        Catch ex As Exception
            ' NOP
        End Try

        Return value
    End Function
    ''' <summary>
    ''' テキストファイルを行ごとに読み込む関数。
    ''' </summary>
    ''' <param name="path">読み込み先のパス。例："c:\autoexec.txt"
    ''' </param>
    ''' <param name="encode">読み込み時のエンコード</param>
    ''' <returns>読み込んだ行のリスト
    ''' </returns>
    Public Function ReadFromTextLine(ByVal path As String, ByVal encode As Encoding) As List(Of String)
        Dim list As New List(Of String)
        Try
            ' Line terminators are removed; if reading fails partway, the lines already added are
            ' still returned.
            Dim sr As New StreamReader(path, encode)
            While Not sr.EndOfStream
                list.Add(sr.ReadLine)
            End While
            sr.Close()
            sr.Dispose()
        Catch ex As Exception
            ' NOP
        End Try

        Return list
    End Function

    ''' <summary>
    ''' ファイルの最終更新日時を書き込む関数。
    ''' </summary>
    ''' <param name="path">対象ファイルのパス。例："c:\autoexec.txt"
    ''' </param>
    ''' <param name="value">値
    ''' </param>
    Public Sub WriteLastWriteTimeToText(ByVal path As String, ByVal value As DateTime)
        Try
            Dim f As New System.IO.FileInfo(path)
            ' Setting LastWriteTime on a missing file throws, and the catch swallows it.
            f.LastWriteTime = value
            f = Nothing

        Catch ex As Exception
            '何もしない
        End Try

    End Sub

    '時間の掛かる場所
    ''' <summary>
    ''' ディレクトリをコピーする（既存のコピー先は上書きしない）
    ''' </summary>
    ''' <param name="stSourcePath">コピー元フォルダのパス</param>
    ''' <param name="stDestPath">コピー先フォルダのパス</param>
    Public Sub CopyDirectory(ByVal stSourcePath As String, ByVal stDestPath As String)
        ' This overload never overwrites files that already exist at the destination.
        CopyDirectory(stSourcePath, stDestPath, False)
    End Sub
    ''' <summary>
    ''' ディレクトリをコピーする
    ''' </summary>
    ''' <param name="stSourcePath">コピー元フォルダのパス</param>
    ''' <param name="stDestPath">コピー先フォルダのパス</param>
    ''' <param name="bOverwrite">コピー先フォルダが既に存在している時に上書きするか</param>
    ''' <remarks>stSourcePathをstDestPathにコピーする。
    ''' 下位フォルダも全てコピーする。</remarks>
    Public Sub CopyDirectory(ByVal stSourcePath As String, ByVal stDestPath As String,
                               ByVal bOverwrite As Boolean)
        ' A newly created destination gets the source folder's attributes; overwrite is then
        ' forced on, since the new folder holds nothing to protect, and the flag passes down to
        ' every subfolder.
        If Not System.IO.Directory.Exists(stDestPath) Then
            'コピー先のディレクトリがないときは作る
            System.IO.Directory.CreateDirectory(stDestPath)
            System.IO.File.SetAttributes(stDestPath,
                System.IO.File.GetAttributes(stSourcePath))
            bOverwrite = True
        End If

        If bOverwrite Then
            'コピー先にファイルがあるとき、常に上書き
            For Each stCopyFrom As String In System.IO.Directory.GetFiles(stSourcePath)
                Dim stCopyTo As String = System.IO.Path.Combine(stDestPath,
                    System.IO.Path.GetFileName(stCopyFrom))
                System.IO.File.Copy(stCopyFrom, stCopyTo, True)
            Next
        Else
            'コピー先にファイルがあるとき、絶対に上書きしない
            For Each stCopyFrom As String In
                    System.IO.Directory.GetFiles(stSourcePath)
                Dim stCopyTo As String = System.IO.Path.Combine(stDestPath,
                    System.IO.Path.GetFileName(stCopyFrom))
                ' Existing destination files are skipped, so running again only fills in the files
                ' that are missing.
                If Not System.IO.File.Exists(stCopyTo) Then

                    System.IO.File.Copy(stCopyFrom, stCopyTo, False)
                End If
            Next
        End If

        '再帰的に下位フォルダもコピーする
        For Each stCopyFromDir As String In
                System.IO.Directory.GetDirectories(stSourcePath)
            ' Each subfolder is copied to a folder of the same name under the destination, with
            ' the same overwrite flag; recursion goes as deep as the source tree.
            Dim stCopyToDir As String = System.IO.Path.Combine(stDestPath,
                System.IO.Path.GetFileName(stCopyFromDir))
            CopyDirectory(stCopyFromDir, stCopyToDir, bOverwrite)
        Next
    End Sub


End Module
