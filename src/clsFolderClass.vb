Imports System
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Public Class clsFolderClass

    ''' <summary>
    ''' Clears read-only attributes through the whole tree first, because DirectoryInfo.Delete(True)
    ''' fails on read-only files.
    ''' </summary>
    Public Shared Sub DeleteDirectory(ByVal dir As String)
        Dim di As New DirectoryInfo(dir)
        RemoveReadonlyAttribute(di)
        'サブフォルダ、ファイルも同時に消去
        di.Delete(True)
    End Sub

    '読み取り専用属性を削除する
    Public Shared Sub RemoveReadonlyAttribute(ByVal dirInfo As DirectoryInfo)
        '基のフォルダの属性を変更
        If (dirInfo.Attributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
            ' Setting Normal clears every other attribute as well, such as Hidden, not only
            ' ReadOnly.
            dirInfo.Attributes = FileAttributes.Normal
        End If
        'フォルダ内のすべてのファイルの属性を変更
        Dim f As FileInfo
        For Each f In dirInfo.GetFiles()
            If (f.Attributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                f.Attributes = FileAttributes.Normal
            End If
        Next f
        'サブフォルダの属性を再帰的に変更
        Dim d As DirectoryInfo
        ' Recursion reaches every subfolder, so files at any depth are cleared.
        For Each d In dirInfo.GetDirectories()
            RemoveReadonlyAttribute(d)
        Next d
    End Sub


    ''' <summary>
    ''' 指定されたファイル内に指定された文字列が含まれるか調べる
    ''' </summary>
    ''' <param name="filePath">調べるファイルパス</param>
    ''' <param name="reg">探す文字列を表す正規表現オブジェクト</param>
    ''' <returns>見つかった時はTrue</returns>
    Public Shared Function ContainTextInFile( _
        ByVal filePath As String, ByVal reg As System.Text.RegularExpressions.Regex) As Boolean
        Dim sr As System.IO.StreamReader = Nothing
        Dim tmpStr As String = ""
        ' A missing or unreadable file throws out of this function, since the Try has only a
        ' Finally. The text is read with Encoding.Default unless a byte order mark names another
        ' encoding, and the regex is matched against the whole content at once.
        Try
            '読み込むファイルが存在しない時は、FileNotFoundExceptionが発生
            'ファイルを開く
            sr = New System.IO.StreamReader(filePath, System.Text.Encoding.Default, True)
            '内容をすべて読み込む
            tmpStr = sr.ReadToEnd()
        Finally
            'ファイルを閉じる
            If Not sr Is Nothing Then
                sr.Close()
            End If
        End Try

        '正規表現で検索する
        Return reg.IsMatch(tmpStr)
    End Function

End Class
