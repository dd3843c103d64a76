Imports System
Imports System.IO
Imports System.Text
Imports System.Net
Imports System.Threading
Imports Microsoft.VisualBasic
Imports System.Drawing.Bitmap
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Net.Mail
Public Class clsFTPClass

    ''' <summary>
    ''' Carries one upload job: ftpName and ftpPassWord build the NetworkCredential used for every
    ''' request, filePath is the local zip from which the end-file path is derived, and ftpHost is
    ''' the prefix that server file names are appended to.
    ''' </summary>
    Public Structure FtpInfo
        Public Property ftpName() As String
        Public Property ftpPassWord() As String
        Public Property filePath() As String
        Public Property soft() As Integer
        Public Property ftpHost() As String
    End Structure
    '発生イベント
    Public Event ProgressTransferInfo(ByVal sender As Object, ByVal e As EventArgs, ByVal transfer As String)
    ''' <summary>
    ''' Raised once at the start of FtpUploadEx with the counters left from before, and once after
    ''' each finished, non-canceled transfer with a whole-number percentage of _CompleteCount over
    ''' _TotalCount.
    ''' </summary>
    Public Event ProgressForwarding(ByVal sender As Object, ByVal e As EventArgs,
        ByVal percentage As Integer, ByVal totalCount As Long, ByVal count As Long)
    Public Event ProgressCanceled(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)


    ''' <summary>
    ''' Passive mode is applied only to the STOR requests of the main transfer loop; the SIZE, DELE,
    ''' PWD and recovery STOR requests keep the FtpWebRequest default.
    ''' </summary>
    Private _UsePassive As Boolean = True
    Private _FilePath As String = String.Empty
    ''' <summary>
    ''' Single-element slot holding an FtpStatus value; FtpUploadEx hands this very array back to
    ''' its caller, so the caller sees every later write to it.
    ''' </summary>
    Private _FtpSuccess(0) As Integer
    Private _FtpErr As Integer
    ''' <summary>
    ''' Per-call counters reset by FtpUploadEx; with one file per call they end at 1 of 1, or stay 1
    ''' of 0 when the transfer was canceled, because the completed count is only raised when not
    ''' canceled.
    ''' </summary>
    Private _TotalCount As Integer = 0
    Private _CompleteCount As Long = 0
    Private totalTimer As New Stopwatch()

    ''' <summary>
    ''' キャンセルフラグ
    ''' </summary>
    Protected _canceled As Boolean = False

    ' 小数点以下 を、指定桁数とする切り捨て
    Public Shared Function ToRoundDown(ByVal value As Double, ByVal digits As UShort) As Double
        ' Truncates toward zero at the given decimal place: with digits 2, i is 100, so 12.345
        ' gives Floor(1234.5)/100 = 12.34 and -12.345 gives Ceiling(-1234.5)/100 = -12.34; zero
        ' takes the Ceiling branch and stays 0.
        Dim i As Double = 10 ^ digits
        If (value > 0D) Then
            Return System.Math.Floor(value * i) / i
        End If
        Return System.Math.Ceiling(value * i) / i
    End Function

    ''' <summary>
    ''' 処理をキャンセルされたかどうかを取得する
    ''' </summary>
    Public ReadOnly Property Canceled() As Boolean
        Get
            Return Me._canceled
        End Get
    End Property

    ''' <summary>
    ''' 処理を取り消す
    ''' </summary>
    Public Sub Cancel()
        ' Only sets the flag; the upload code reads it before starting, before each 1024-byte
        ' chunk and before writing OK, so it takes effect at the next such check rather than
        ' during a blocking call.
        Me._canceled = True
    End Sub

    '転送１ファイル　メインファンクション
    Enum FtpStatus
        NOSEND = -1 '転送前
        CANCEL = -2 '転送中止
        NG = -3  '転送エラー
        OK = 0  '通常終了
        NO_CONNECT = 99 'FTP未接続
    End Enum
    'FtpSuccess -3：エラー  -2：処理中断 -1：未送信　0：OK　99：FTP未接続
    Public Overridable Function FtpUploadEx(ByRef FtpSuccess As Integer(), ByVal ftpinfo As FtpInfo) As Boolean
        ' キャンセルチェック
        _FtpSuccess(0) = FtpStatus.NOSEND
        ' The caller's array must have at least one element, because its first slot is written
        ' before the ByRef reference is replaced by the class's own array.
        If _canceled = True Then
            _FtpSuccess(0) = FtpStatus.CANCEL
            FtpSuccess(0) = _FtpSuccess(0)
            FtpSuccess = _FtpSuccess
            Return False
        End If

        ' 転送件数の送信
        RaiseEvent ProgressForwarding(Me, New System.EventArgs(), 0, _TotalCount, _CompleteCount)
        _CompleteCount = 0
        _TotalCount = 0

        ' An empty filePath skips the transfer: _FtpSuccess(0) stays NOSEND and the function still
        ' returns True; False comes only from a cancel seen before starting.
        If ftpinfo.filePath <> String.Empty Then
            _TotalCount += 1
            TransTaskEx(ftpinfo)
        End If

        ' Hands back the class's array itself, so the status TransTaskEx wrote (OK, NG, CANCEL or
        ' NO_CONNECT) is what the caller reads.
        FtpSuccess = _FtpSuccess
        Return True
    End Function

    ''' <summary>
    ''' Uploads the zip and then its end file; any unexpected exception drops into a recovery path
    ''' that probes the server with SIZE and forces the end file across. The outcome is written only
    ''' to _FtpSuccess(0), and the Finally block disconnects, reports progress when not canceled,
    ''' and closes handles.
    ''' </summary>
    Private Sub TransTaskEx(ByVal ftpInfoObject As Object)
        Dim FilePaths(1) As String
        Dim i As Integer
        Dim flag As Boolean
        Dim ftpCredential As NetworkCredential = Nothing
        Dim stream As Stream
        Dim fstream As FileStream
        Dim response As FtpWebResponse = Nothing
        Dim serverUri As Uri
        Dim request As FtpWebRequest = Nothing
        Dim buff(1023) As Byte
        Dim buffsize As Integer
        Dim transfer As String = String.Empty
        Dim suffix As String = String.Empty
        Dim ftpWorker As FtpInfo = New FtpInfo()
        Dim retStr As String
        Dim reTry As Integer

        ' flag marks a connection-level failure, either the end-file delete failing or the upload
        ' stream not opening; the Finally block turns it into NO_CONNECT and skips DisconnectFtp.
        flag = False
        Try
            ftpWorker = CType(ftpInfoObject, FtpInfo)
            '●ファイルパスの設定●'
            FilePaths(0) = ftpWorker.filePath
            Dim fileName As String = System.IO.Path.GetFileName(ftpWorker.filePath)
            ' The end file sits beside the zip with its name lower-cased and "zip" replaced by
            ' "end": C:\out\Data.ZIP gives fileName Data.ZIP, then data.end, so FilePaths(1) is
            ' C:\out\data.end.
            FilePaths(1) = ftpWorker.filePath.Replace(fileName, fileName.ToLower.Replace("zip", "end"))

            'Endファイルがなかったら作成
            If IO.File.Exists(FilePaths(1)) = False Then
                ' A missing end file is filled with the zip's base name, a colon and the current
                ' local time; an end file that already exists is sent unchanged.
                IO.File.Create(FilePaths(1)).Close()
                Dim writer As New IO.StreamWriter(FilePaths(1), False, System.Text.Encoding.GetEncoding("utf-8"))
                writer.Write(System.IO.Path.GetFileNameWithoutExtension(fileName) + ":" + CStr(DateTime.Now))
                writer.Close()
            End If

            fileName = String.Empty

            '------- ftp 通信 -------'
            ftpCredential = New NetworkCredential(ftpWorker.ftpName, ftpWorker.ftpPassWord)
            ' DelEndFile returns True only for a failure other than reply 550, so a server that
            ' simply has no end file yet lets the upload go on.
            flag = DelEndFile(FilePaths(1), ftpCredential, ftpWorker.ftpHost) '重複転送防止のため絶対にEndファイルを削除する
            If flag = True Then 'flag = True -> Endファイル削除中にエラー発生 送信処理終了
                Exit Try
            End If

            ' Pass 0 sends the zip and pass 1 the end file, so the end file reaches the server
            ' only after the zip's upload reply has been read.
            For i = 0 To UBound(FilePaths)
                If i = 0 Then
                    clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod().Name + "_ZIPファイル転送開始", Nothing, Nothing, "", 0)
                Else
                    clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod().Name + "_ENDファイル転送開始", Nothing, Nothing, "", 0)
                End If
                ' Lets the message loop run between files, so a Cancel call coming through the UI
                ' can set _canceled before the next upload starts.
                System.Windows.Forms.Application.DoEvents()

                fileName = FilePaths(i)
                transfer = String.Empty
                suffix = System.IO.Path.GetExtension(fileName)

                '● URIの設定●'
                transfer = ftpWorker.ftpHost + System.IO.Path.GetFileName(fileName)
                serverUri = New Uri(transfer)

                '● FTP リクエスト作成
                request = CType(WebRequest.Create(serverUri), FtpWebRequest)
                ' Each file gets a fresh request with KeepAlive off, so every STOR opens and
                ' closes its own control connection.
                With request
                    'ユーザー名とパスワードを設定
                    .Credentials = ftpCredential
                    'アップロード
                    .Method = "STOR"
                    '転送した後で接続を閉じる
                    .KeepAlive = False
                    'バイナリファイルを転送
                    .UseBinary = True
                    'PASVモードを設定
                    .UsePassive = _UsePassive
                    'コマンド実行のタイムアウト
                    .Timeout = 300000
                    '既定値は不要
                    .Proxy = Nothing
                End With

                'アップロード開始
                transfer = String.Empty
                Dim volume As Long = 0
                ' Failing to open the upload stream counts as no connection: flag is set, and Exit
                ' Sub still runs the Finally block, which records NO_CONNECT.
                Try
                    'ファイルを開く
                    stream = request.GetRequestStream()
                Catch ex As Exception
                    clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod().Name + ":FTPサーバー接続エラー", ex, Nothing, "", 0)
                    flag = True
                    Exit Sub
                End Try

                'ファイルを開く
                fstream = New FileStream(fileName, FileMode.Open, FileAccess.Read)

                'すべて逐次読みで転送
                While (True)
                    'キャンセルチェック
                    If _canceled = True Then
                        ' Canceling mid-file leaves both streams open here; the Finally block
                        ' closes them and, because _canceled is set, raises no progress event.
                        _FtpSuccess(0) = FtpStatus.CANCEL
                        Exit Sub
                    End If

                    ' The local file is sent in 1024-byte chunks; a read returning 0 bytes marks
                    ' end of file.
                    buffsize = fstream.Read(buff, 0, buff.Length)
                    If buffsize = 0 Then
                        Exit While
                    End If

                    'バイナリ送信
                    stream.Write(buff, 0, buffsize)

                    'カウントアップ
                    volume = volume + buffsize
                    ' Progress text example: after two full chunks of a 5000-byte zip it reads
                    ' "data.zip     2048/5000 Byte".
                    transfer = System.IO.Path.GetFileName(fileName) + "     " + CStr(volume) + "/" + CStr(fstream.Length) + " Byte"
                    'イベント発行
                    RaiseEvent ProgressTransferInfo(Me, New System.EventArgs(), transfer)
                End While
                'ファイル閉じる
                fstream.Close()
                'FTPストリームクローズ
                stream.Close()
                'FTPアップロードステータス取得
                Thread.Sleep(500)
                ' Closes the zip's reply before the end file's reply replaces it; GetResponse
                ' completes the STOR and throws on an FTP error reply, which sends control to the
                ' recovery Catch.
                If response IsNot Nothing Then response.Close()
                response = CType(request.GetResponse(), FtpWebResponse)
                clsLogger.WarnOut("FTPステータス:" + CStr(response.StatusCode) + " " + response.StatusDescription, Nothing, Nothing, "", 0)
                If i = 0 Then
                    clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod().Name + "_ZIPファイル転送終了", Nothing, Nothing, "", 0)
                Else
                    clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod().Name + "_ENDファイル転送終了", Nothing, Nothing, "", 0)
                End If

                '解放
                If request Is Nothing = False Then
                    request = Nothing
                End If
            Next i


            ' キャンセルチェック
            If _canceled = False Then
                ' OK is set only after both files went through; a cancel between chunks leaves
                ' earlier with CANCEL.
                _FtpSuccess(0) = FtpStatus.OK
            End If

        Catch ex As Exception
            ' Recovery for any exception in the main sequence: the status starts at NG and is
            ' raised to OK only if one of the server checks below succeeds.
            _FtpSuccess(0) = FtpStatus.NG
            clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod().Name, ex, Nothing, "", 0)

            Dim retryCredential As NetworkCredential = Nothing
            Dim retryRequest As FtpWebRequest = Nothing
            Dim retryResponse As FtpWebResponse = Nothing

            '------- ftp 通信 -------'
            reTry = 0
            Try
                retryCredential = New NetworkCredential(ftpWorker.ftpName, ftpWorker.ftpPassWord)
                ' Pass 0 asks for the zip's SIZE; if that succeeds, pass 1 forcibly sends the
                ' local end file with STOR and marks OK. Any failure on either pass is handled in
                ' the inner Catch, which always ends the loop.
                For reTry = 0 To 1
                    'zip送り、日付指定Endファイルを送る
                    serverUri = New Uri(ftpWorker.ftpHost + System.IO.Path.GetFileName(If(reTry = 0, FilePaths(0), FilePaths(1))))
                    retryRequest = CType(WebRequest.Create(serverUri), FtpWebRequest)
                    If reTry = 0 Then
                        With retryRequest
                            '********************************************'
                            'zipファイルがある場合はサイズで更新チェック'
                            '********************************************'
                            'ユーザー名とパスワードを設定
                            .Credentials = retryCredential
                            'サイズ取得
                            .Method = "SIZE"
                            '転送した後で接続を閉じる
                            .KeepAlive = False
                            '既定値は不要
                            .Proxy = Nothing
                        End With
                    Else
                        clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod().Name + " CompulsionMode:1", Nothing, Nothing, "", 0)

                        With retryRequest
                            'Endファイル転送
                            'ユーザー名とパスワードを設定
                            .Credentials = retryCredential
                            .Method = "STOR"
                            '転送した後で接続を閉じる
                            .KeepAlive = False
                            '既定値は不要
                            .Proxy = Nothing
                        End With
                    End If

                    Try
                        ' Only pass 1 sends data; on pass 0 the GetResponse call below alone
                        ' executes the SIZE command.
                        If reTry = 1 Then
                            transfer = String.Empty
                            Dim retryVolume As Integer = 0
                            'ファイルを開く
                            stream = retryRequest.GetRequestStream() 'Endファイルを強制的に発信
                            fstream = New FileStream(FilePaths(1), FileMode.Open, FileAccess.Read)
                            'すべて逐次読みで転送
                            Dim retryBuff(1023) As Byte
                            Dim retryBufferSize As Integer = 0
                            While (True)
                                'キャンセルチェック
                                If _canceled = True Then
                                    _FtpSuccess(0) = FtpStatus.CANCEL
                                    Exit Sub
                                End If

                                ' Same 1024-byte chunk loop as the main upload, with progress
                                ' reported for the end file.
                                retryBufferSize = fstream.Read(retryBuff, 0, retryBuff.Length)
                                If retryBufferSize = 0 Then
                                    Exit While
                                End If

                                'バイナリ送信
                                stream.Write(retryBuff, 0, retryBufferSize)

                                'カウントアップ
                                retryVolume = retryVolume + retryBufferSize
                                transfer = System.IO.Path.GetFileName(FilePaths(1)) + "     " + CStr(retryVolume) + "/" + CStr(fstream.Length) + " Byte"
                                'イベント発行
                                RaiseEvent ProgressTransferInfo(Me, New System.EventArgs(), transfer)
                            End While
                            'ファイル閉じる
                            fstream.Close()
                            'FTPストリームクローズ
                            stream.Close()
                        End If

                        If retryResponse IsNot Nothing Then retryResponse.Close()
                        retryResponse = CType(retryRequest.GetResponse(), FtpWebResponse)
                        clsLogger.WarnOut("CompulsionMode > FTPステータス:" + CStr(retryResponse.StatusCode) + " " + retryResponse.StatusDescription, Nothing, Nothing, "", 0)

                        ' A successful SIZE on pass 0 just moves on; OK is written only after the
                        ' end file's STOR reply on pass 1.
                        If reTry > 0 Then
                            ' キャンセルチェック
                            If _canceled = False Then
                                _FtpSuccess(0) = FtpStatus.OK
                            End If

                            clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod().Name + " CompulsionMode:ENDファイル転送終了", Nothing, Nothing, "", 0)
                        End If
                    Catch ex2 As Exception
                        retStr = ex2.Message
                        ' Reply 550 on the zip's SIZE means the zip is not on the server; nothing
                        ' further is tried and the status below becomes NG.
                        If retStr.IndexOf("550") >= 0 Then 'zipなし
                            clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod().Name + " CompulsionMode:zipファイルなし", Nothing, Nothing, "", 0)
                        Else
                            clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod().Name + " CompulsionMode:エラー " + retStr, Nothing, Nothing, "", 0)

                            ' For any other error, the end file's SIZE decides: if the server has
                            ' it, the status becomes OK and the loop ends at once; if the reply is
                            ' 550, the status is NG.
                            Dim retryCredential2 As NetworkCredential = Nothing
                            Dim retryRequest2 As FtpWebRequest = Nothing
                            Dim retryResponse2 As FtpWebResponse = Nothing
                            retryCredential2 = New NetworkCredential(ftpWorker.ftpName, ftpWorker.ftpPassWord)
                            '2. Endファイルがある場合はEndファイルがあるならSizeコマンド成功、エラー起きたら削除
                            serverUri = New Uri(ftpWorker.ftpHost + System.IO.Path.GetFileName(FilePaths(1)))
                            retryRequest2 = CType(WebRequest.Create(serverUri), FtpWebRequest)
                            With retryRequest2
                                'Endファイル転送
                                'ユーザー名とパスワードを設定
                                .Credentials = retryCredential
                                .Method = "SIZE"
                                '転送した後で接続を閉じる
                                .KeepAlive = False
                                '既定値は不要
                                .Proxy = Nothing
                            End With
                            Try
                                retryResponse2 = CType(retryRequest2.GetResponse(), FtpWebResponse)
                                If retryRequest2 Is Nothing = False Then
                                    retryRequest2 = Nothing
                                End If
                                If retryResponse2 Is Nothing = False Then
                                    retryResponse2.Close()
                                End If

                                If _canceled = False Then
                                    _FtpSuccess(0) = FtpStatus.OK
                                End If
                                ' Leaving the For here skips the NG assignment that follows, so
                                ' the OK just written survives.
                                Exit For

                            Catch ex3 As Exception
                                retStr = ex3.Message
                                If retStr.IndexOf("550") >= 0 Then 'Endファイルなし
                                    clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod().Name + " CompulsionMode:エラー:Endファイルなし", Nothing, Nothing, "", 0)
                                    If _canceled = False Then
                                        _FtpSuccess(0) = FtpStatus.NG
                                    End If
                                End If
                                If retryRequest2 Is Nothing = False Then
                                    retryRequest2 = Nothing
                                End If
                                If retryResponse2 Is Nothing = False Then
                                    retryResponse2.Close()
                                End If
                            End Try


                        End If

                        ' キャンセルチェック
                        If _canceled = False Then
                            ' Reached for every failure not settled by the end-file check above,
                            ' including a 550 on the zip, so the recovery result is NG unless
                            ' canceled.
                            _FtpSuccess(0) = FtpStatus.NG
                        End If

                        Exit For
                    End Try

                    If retryRequest Is Nothing = False Then
                        retryRequest = Nothing
                    End If
                Next reTry

            Catch e As Exception
                ' Errors while building the recovery requests are only logged; the status keeps
                ' whatever value was last written to it.
                clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod().Name + " CompulsionMode:エラー ", e, Nothing, "", 0)
            Finally
                If retryRequest Is Nothing = False Then
                    retryRequest = Nothing
                End If
                If retryResponse Is Nothing = False Then
                    retryResponse.Close()
                End If
            End Try
        Finally
            ' DisconnectFtp runs only when no connection failure was flagged; a flagged failure
            ' overwrites any status other than OK with NO_CONNECT, including CANCEL and NG.
            If flag = False Then
                Try
                    DisconnectFtp(ftpWorker.ftpHost, ftpCredential)
                Catch ex As Exception
                    clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod().Name + " > FTP切断エラー", ex, Nothing, "", 0)
                End Try
            Else
                If _FtpSuccess(0) <> FtpStatus.OK Then
                    _FtpSuccess(0) = FtpStatus.NO_CONNECT
                End If
            End If
            'フラグチェック
            If _canceled = False Then
                Dim percentage As Integer = 0
                ' The file counts as complete even when it ended NG or NO_CONNECT; with one file
                ' per call the event reports 1 of 1, and ToRoundDown(1 / 1 * 100, 2) gives 100.
                _CompleteCount += 1
                percentage = 0
                If _CompleteCount <> 0 Then
                    percentage = ToRoundDown((_CompleteCount / _TotalCount) * 100, 2)
                End If
                RaiseEvent ProgressForwarding(Me, New System.EventArgs(), percentage, _TotalCount, _CompleteCount)
            End If

            ' Closes streams that the loops may have left open through Exit Sub or an exception;
            ' both are still Nothing if no stream was ever opened.
            If Not fstream Is Nothing Then
                fstream.Close()
            End If
            If Not stream Is Nothing Then
                stream.Close()
            End If
            ftpWorker = Nothing
            If request Is Nothing = False Then
                request = Nothing
            End If
            If response Is Nothing = False Then
                response.Close()
            End If
            clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod().Name + " > 接続フラグ:" + CStr(flag), Nothing, Nothing, "", 0)
            clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod().Name + " > FTPステータス:" + CStr(_FtpSuccess(0)), Nothing, Nothing, "", 0)
        End Try
    End Sub

    'ftp切断
    Private Sub DisconnectFtp(ByVal uri As String, ByVal ftpCredential As NetworkCredential)
        '------- ftp 通信 -------'
        Dim listRequest As FtpWebRequest = CType(WebRequest.Create(uri), FtpWebRequest)

        ' Sends a PWD to the host URI with KeepAlive off and disposes the reply unread, so the
        ' control connection is closed after it; errors propagate to the caller, which logs them.
        listRequest.Proxy = Nothing
        If ftpCredential Is Nothing = False Then listRequest.Credentials = ftpCredential
        listRequest.Method = "PWD"
        listRequest.KeepAlive = False

        Using listResponse As FtpWebResponse = CType(listRequest.GetResponse(), FtpWebResponse)
        End Using
    End Sub


    '前回のEndファイルを必ず削除する   'Returnがtrueならエラー発生
    Private Function DelEndFile(ByVal fileName As String, ByVal objCredential As NetworkCredential, ByVal ftpHost As String) As Boolean
        ' result stays False on success and on reply 550 (no end file on the server); only other
        ' failures return True, which the caller treats as no connection.
        Dim result As Boolean
        Dim request As FtpWebRequest = Nothing
        Dim response As FtpWebResponse = Nothing
        Dim serverUri As Uri
        Dim retStr As String = String.Empty
        Try
            ' ★削除パーミッションをコメント化するとエラーになります。
            serverUri = New Uri(ftpHost + System.IO.Path.GetFileName(fileName))
            request = CType(WebRequest.Create(serverUri), FtpWebRequest)
            With request
                .Credentials = objCredential
                ' Deletes the server copy of the end file first, so a stale end file never sits
                ' beside a zip that is still being uploaded.
                .Method = "DELE"
                .KeepAlive = False
                .Proxy = Nothing
            End With
            response = CType(request.GetResponse(), FtpWebResponse)
            clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod().Name + "_Endファイル削除。", Nothing, Nothing, "", 0)
            Console.WriteLine("{0}: {1}", response.StatusCode, response.StatusDescription)

        Catch ex As Exception
            retStr = ex.Message
            ' The 550 test is a substring search of the exception message, the same check used by
            ' the other SIZE and DELE handlers.
            If retStr.IndexOf("550") >= 0 Then
                clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod().Name + "_Endファイルなし", ex, Nothing, "", 0)
                result = False
            Else
                clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod().Name + "_他のエラー", ex, Nothing, "", 0)
                result = True
            End If
        Finally
            If Not response Is Nothing Then
                response.Close()
            End If
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Returns True only when a GET with these credentials answers 200; HttpWebRequest throws for
    ''' error status codes, so those and network failures land in the Catch, are logged and give
    ''' False.
    ''' </summary>
    Public Overridable Function chkAuthenticate(ByVal UserName As String, ByVal Password As String) As Boolean
        '認証
        Dim request As HttpWebRequest = Nothing
        Dim response As HttpWebResponse = Nothing
        Try
            request = CType(WebRequest.Create("http://portal-service.example/manage/"), HttpWebRequest)
            request.Credentials = New NetworkCredential(UserName, Password)
            response = CType(request.GetResponse(), HttpWebResponse)
            If response.StatusCode = HttpStatusCode.OK Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            clsLogger.WarnOut("認証エラー：" + ex.Message, Nothing, Nothing, "", 0)
            Return False
        Finally
            If Not response Is Nothing Then
                response.Close()
            End If
        End Try
    End Function

    Public Overridable Function chkServiceAuthenticate(ByVal UserName As String, ByVal Password As String, ByVal type As Integer) As Boolean
        '認証
        Dim request As HttpWebRequest = Nothing
        Dim response As HttpWebResponse = Nothing
        Try
            Dim typeStr As String
            ' SoftMode.chintai selects the /rent path; every other type value selects /sale.
            If type = SoftMode.chintai Then
                typeStr = "/rent"
            Else
                typeStr = "/sale"
            End If
            ' The user name and password are escaped into the request path and also sent as
            ' credentials; the check passes only on a 200 reply.
            request = CType(WebRequest.Create("http://portal-service.example/manage/chkAccount/" + Uri.EscapeDataString(UserName) + "/" + Uri.EscapeDataString(Password) + typeStr), HttpWebRequest)
            request.Credentials = New NetworkCredential(UserName, Password)
            response = CType(request.GetResponse(), HttpWebResponse)
            If response.StatusCode = HttpStatusCode.OK Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            clsLogger.WarnOut("認証エラー：" + ex.Message, Nothing, Nothing, "", 0)
            Return False
        Finally
            If Not response Is Nothing Then
                response.Close()
            End If
        End Try
    End Function

    Public Overridable Function chkServiceWithDream(ByVal UserName As String, ByVal type As Integer) As Boolean
        Dim wc As System.Net.WebClient = New System.Net.WebClient()
        Dim Data As System.Collections.Specialized.NameValueCollection = New System.Collections.Specialized.NameValueCollection()
        Try
            Dim typeStr As String
            ' Mode R for SoftMode.chintai, S for any other type.
            If type = SoftMode.chintai Then
                typeStr = "R"
            Else
                typeStr = "S"
            End If

            ' Posts an empty form with the user name and mode in the query string; the reply body
            ' is decoded as UTF-8, and only the exact text 1 counts as permission, while anything
            ' else or an exception gives False.
            Dim retB() As Byte = wc.UploadValues("http://portal-service.example/module/getPortalExportPerm.php?id=" + UserName + "&mode=" + typeStr, Data)
            Dim ret As String = System.Text.Encoding.UTF8.GetString(retB)

            If ret = "1" Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            clsLogger.WarnOut("連携確認エラー：" + ex.Message, Nothing, Nothing, "", 0)
            Return False
        Finally
            If wc Is Nothing = False Then
                wc = Nothing
            End If
            If Data Is Nothing = False Then
                Data = Nothing
            End If
        End Try
    End Function

    ''' <summary>
    ''' Checks with SIZE whether the zip, or failing that its end file, exists on the server. The
    ''' first one found sets mdlDataBox._Melritia_Picture to False, and if neither is found the flag
    ''' is left unchanged. Nothing is uploaded, and errors are only logged.
    ''' </summary>
    Public Overridable Sub chkUpdFileExist(ByVal ftpinfo As FtpInfo)
        '****************************
        '変数の定義'
        '****************************
        Dim FilePaths(1) As String
        Dim i As Integer
        Dim flag As Boolean = False
        Dim reTry As Integer = 0
        Dim ftpCredential As NetworkCredential = Nothing
        Dim ftpWorker As FtpInfo = New FtpInfo()
        Dim request As FtpWebRequest = Nothing
        Dim response As FtpWebResponse = Nothing

        Dim transfer As String = String.Empty
        Dim suffix As String = String.Empty
        Dim serverUri As Uri
        Dim retStr As String

        flag = False
        Try
            '●ファイルパスの設定●'
            ftpWorker = ftpinfo
            FilePaths(0) = ftpinfo.filePath
            Dim fileName As String = System.IO.Path.GetFileName(ftpWorker.filePath)
            FilePaths(1) = ftpWorker.filePath.Replace(fileName, fileName.ToLower.Replace("zip", "end"))
            'Endがなかったら作成
            If IO.File.Exists(FilePaths(1)) = False Then
                ' Unlike TransTaskEx, a missing end file is created empty here.
                IO.File.Create(FilePaths(1)).Close()
            End If
            fileName = String.Empty

            ftpCredential = New NetworkCredential(ftpWorker.ftpName, ftpWorker.ftpPassWord)
            reTry = 0
            ' Pass 0 checks the zip and pass 1 the end file; a SIZE failure just moves on to the
            ' next pass.
            For reTry = 0 To 1
                'zip送り、日付指定Endファイルを送る
                serverUri = New Uri(ftpWorker.ftpHost + System.IO.Path.GetFileName(If(reTry = 0, FilePaths(0), FilePaths(1))))
                request = CType(WebRequest.Create(serverUri), FtpWebRequest)
                With request
                    'ユーザー名とパスワードを設定
                    .Credentials = ftpCredential
                    'サイズ取得
                    .Method = "SIZE"
                    '転送した後で接続を閉じる
                    .KeepAlive = False
                    '既定値は不要
                    .Proxy = Nothing
                End With
                Try
                    response = CType(request.GetResponse(), FtpWebResponse)
                    mdlDataBox._Melritia_Picture = False
                    Exit For
                Catch ex As Exception
                    retStr = ex.Message
                    If retStr.IndexOf("550") >= 0 Then 'zipなし そのまま抜けて強制転送プロセスに移る
                    End If
                End Try
            Next reTry
        Catch ex As Exception
            clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod().Name + "CompulsionMode:エラー", Nothing, Nothing, "", 0)
        Finally
            ' Disconnect runs whenever ftpHost was set, whatever the outcome of the checks.
            If ftpWorker.ftpHost Is Nothing = False Then
                Try
                    DisconnectFtp(ftpWorker.ftpHost, ftpCredential)
                Catch ex As Exception
                    clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod().Name + " > FTP切断エラー", ex, Nothing, "", 0)
                End Try
            End If

            If request Is Nothing = False Then
                request = Nothing
            End If
            ftpWorker = Nothing
            If response Is Nothing = False Then
                response.Close()
            End If
        End Try
    End Sub


End Class
