Imports Ionic.Zip
Imports System.IO

Public Class clsZipConvert

    ''' <summary>
    ''' Packs every file under the CSV data folder, subfolders included, into a zip named from
    ''' mdlDataBox._Melritia_UserName in the zip folder, using Shift_JIS for entry names. Errors are
    ''' logged and rethrown.
    ''' </summary>
    Public Sub ZipConvert()
        Dim strFile As String
        Dim strFileName As String
        Dim strZipFile As String
        Dim aryDir() As String
        Try

            'ZIPファイル名を作成
            strZipFile = mdlDataBox._ApplicationPath & "\melritia\zip\" & mdlDataBox._Melritia_UserName & ".zip"

            '既にZipファイルが存在していれば削除しておく
            If File.Exists(strZipFile) Then
                File.Delete(strZipFile)
            End If

            '対象フォルダをzip化(サブフォルダのファイルも対象)
            aryDir = Directory.GetFiles(mdlDataBox._ApplicationPath & "\melritia\MelritiaCsvData", "*", IO.SearchOption.AllDirectories)

            ' With no source files a warning box is shown and nothing is written, although any
            ' previous zip has already been deleted.
            If aryDir.Length = 0 Then
                '対象ファイルが1つも存在しなかったとき
                MsgBox("ファイルが存在しません！" & vbCrLf & "作成したCSVファイル、または画像ファイルが無い場合、出力は出来ません。", MsgBoxStyle.Exclamation, "ファイルが見つかりません")
                Exit Sub

            End If

            '圧縮ファイルを格納する場所がない場合は作成。場所がある場合はフォルダ内削除。
            If Directory.Exists(mdlDataBox._ApplicationPath & "\melritia\zip") Then
                ' The whole zip folder is removed and recreated, so only the new archive remains
                ' in it.
                clsFolderClass.DeleteDirectory(mdlDataBox._ApplicationPath & "\melritia\zip")
            End If

            Directory.CreateDirectory(mdlDataBox._ApplicationPath & "\melritia\zip")

            'Externalファイルの利用
            Using zip As New ZipFile(System.Text.Encoding.GetEncoding("Shift_JIS"))

                'Zip圧縮率を設定
                zip.CompressionLevel = Ionic.Zlib.CompressionLevel.BestCompression

                'ファイルの追加
                For Each strFile In aryDir
                    strFileName = IO.Path.GetFileName(strFile)
                    If strFileName <> "" Then
                        'ZIPファイルにファイルを追加(サブフォルダのファイルはそのフォルダに置く)
                        zip.AddFile(strFile, IO.Path.GetDirectoryName(strFile).Substring((mdlDataBox._ApplicationPath & "\melritia\MelritiaCsvData").Length))
                    End If
                Next

                '圧縮ファイルの作成
                zip.Save(strZipFile)

            End Using

        Catch ex As Exception
            clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod.Name, ex, Nothing, "", 0)
            Throw

        End Try
    End Sub

End Class
