' Writes timestamped entries to a daily log file and can add an exception report and an object
' dump to each one. DebugOut, InfoOut, WarnOut and ErrorOut all pass their arguments to Out. Out
' filters by level, picks a format template, and appends text built by GetErrorInformation, which
' walks the inner-exception chain, and by GetObjectInformation, which uses reflection through the
' recursive GetObjectDump. Every setting is a shared property, so one configuration applies to all
' callers in the process. PutLogWork is a separate mutex-guarded append that reports failure by
' returning the exception instead of throwing it.
Imports System
Imports System.Collections.Generic
Imports System.Runtime.CompilerServices
Imports System.Diagnostics
Imports System.Collections
Imports System.Reflection
Imports System.Text
Imports System.IO
Imports System.Net.Mail
Imports System.Net.Mime
Imports System.Threading


Public Class clsLogger

    ''' <summary>
    ''' Out compares levels by their numeric values, so a higher number means more severe and more
    ''' likely to pass the LogOutLevel filter; keep any new member in that order.
    ''' </summary>
    Public Enum LEVEL
        DEBUG = 0
        INFO = 1
        WARN = 2
        [ERROR] = 3
    End Enum

    ''' <summary>ログ出力レベル</summary>
    Public Shared Property LogOutLevel As LEVEL = LEVEL.DEBUG

    ''' <summary>True:ログ出力を行う</summary>
    Public Shared Property AllowLogOut As Boolean = True
    ''' <summary>True:コンソールログ出力を行う</summary>
    Public Shared Property AllowLogConsoleOut As Boolean = True

    ''' <summary>ログファイルパス</summary>
    Public Shared Property LogFilePath As String = String.Concat(Application.StartupPath, "\melritia\log\", DateTime.Now.ToString("yyyyMMdd"), ".log")

    ''' <summary>ログフォーマット：デバッグログ</summary>
    Public Shared Property Log_DEBUG_Template As String = My.Resources.Log_DEBUG_Template

    ''' <summary>ログフォーマット：情報ログ</summary>
    Public Shared Property Log_INFO_Template As String = My.Resources.Log_INFO_Template

    ''' <summary>ログフォーマット：警告ログ</summary>
    Public Shared Property Log_WARN_Template As String = My.Resources.Log_WARN_Template

    ''' <summary>ログフォーマット：エラーログ</summary>
    Public Shared Property Log_ERROR_Template As String = My.Resources.Log_ERROR_Template

    ''' <summary> True:エラーログをメール通知する </summary>
    Public Shared Property ErrorMailSend As Boolean = False

    ''' <summary> SMTPホスト名(IPアドレス) </summary>
    Public Shared Property ErrorMailsmtpHostName As String = String.Empty

    ''' <summary> 送信先 </summary>
    Public Shared Property ErrorMailtoAddressList As IList(Of String) = Nothing

    ''' <summary> 送信元 </summary>
    Public Shared Property ErrorMailfromAddress As String = String.Empty

    ''' <summary> 件名 </summary>
    Public Shared Property ErrorMailsubject As String = "障害通知"

    ''' <summary> NetworkCredentialsの使用 </summary>
    Public Shared Property ErrorMailuseDefaultCredentials As Boolean = False

    ''' <summary> SMTPユーザー名 </summary>
    Public Shared Property ErrorMailsmtpUserName As String = String.Empty

    ''' <summary> SMTPパスワード </summary>
    Public Shared Property ErrorMailsmtpPassword As String = String.Empty

    ''' <summary> メッセージ本文をHTML形式とする場合 </summary>
    Public Shared Property ErrorMailisBodyHtml As Boolean = False

    ''' <summary> 件名のエンコードタイプ </summary>
    Public Shared Property ErrorMailsubjectEncoding As String = "ISO-2022-JP"

    ''' <summary> 本文のエンコードタイプ </summary>
    Public Shared Property ErrorMailbodyEncoding As String = "ISO-2022-JP"

    ''' <summary> メール通知先の指定 </summary>
    Public Shared Property ErrorMaildeliveryNotificationOptions As DeliveryNotificationOptions = DeliveryNotificationOptions.None

    ''' <summary> メール優先度【高】</summary>
    Public Shared Property ErrorMailpriority As MailPriority = MailPriority.High

    ''' <summary> 送信先(CC) </summary>
    Public Shared Property ErrorMailccAddressList As IList(Of String) = Nothing

    ''' <summary> 送信先(BCC) </summary>
    Public Shared Property ErrorMailbccAddressList As IList(Of String) = Nothing

    ''' <summary> 添付ファイル </summary>
    Public Shared Property ErrorMailattachementFileNames As IList(Of String) = Nothing

    ''' <summary> SMTPポート番号 </summary>
    Public Shared Property ErrorMailsmtpPort As Integer = 25

    ''' <summary> デバッグ用ログ出力 </summary>
    ''' <param name="message">ログ</param>
    ''' <param name="ex">出力する例外情報</param>
    ''' <param name="obj">出力するオブジェクト</param>
    ''' <param name="name">オブジェクト表示名[省略可]</param>
    ''' <param name="nest">オブジェクト出力の潜り深さ[省略可] </param>
    Public Shared Sub DebugOut(ByVal message As String, Optional ByVal ex As Exception = Nothing, Optional ByVal obj As Object = Nothing, Optional ByVal name As String = "", Optional ByVal nest As Integer = 0)
        ' Out returns early for DEBUG before writing anything, so this call produces no output
        ' whatever LogOutLevel is set to.
        Out(LEVEL.DEBUG, message, ex, obj, name, nest)
    End Sub

    ''' <summary> 情報ログ出力 </summary>
    ''' <param name="message">ログ</param>
    ''' <param name="ex">出力する例外情報</param>
    ''' <param name="obj">出力するオブジェクト</param>
    ''' <param name="name">オブジェクト表示名[省略可]</param>
    ''' <param name="nest">オブジェクト出力の潜り深さ[省略可] </param>
    Public Shared Sub InfoOut(ByVal message As String, Optional ByVal ex As Exception = Nothing, Optional ByVal obj As Object = Nothing, Optional ByVal name As String = "", Optional ByVal nest As Integer = 0)
        Out(LEVEL.INFO, message, ex, obj, name, nest)
    End Sub

    ''' <summary> 警告ログ出力 </summary>
    ''' <param name="message">ログ</param>
    ''' <param name="ex">出力する例外情報</param>
    ''' <param name="obj">出力するオブジェクト</param>
    ''' <param name="name">オブジェクト表示名[省略可]</param>
    ''' <param name="nest">オブジェクト出力の潜り深さ[省略可] </param>
    Public Shared Sub WarnOut(ByVal message As String, Optional ByVal ex As Exception = Nothing, Optional ByVal obj As Object = Nothing, Optional ByVal name As String = "", Optional ByVal nest As Integer = 0)
        Out(LEVEL.WARN, message, ex, obj, name, nest)
    End Sub


    ''' <summary> エラーログ出力 </summary>
    ''' <param name="message">ログ</param>
    ''' <param name="ex">出力する例外情報</param>
    ''' <param name="obj">出力するオブジェクト</param>
    ''' <param name="name">オブジェクト表示名[省略可]</param>
    ''' <param name="nest">オブジェクト出力の潜り深さ[省略可] </param>
    Public Shared Sub ErrorOut(ByVal message As String, Optional ByVal ex As Exception = Nothing, Optional ByVal obj As Object = Nothing, Optional ByVal name As String = "", Optional ByVal nest As Integer = 0)
        ' ERROR is the only level for which Out goes on to the mail checks, and only when an
        ' exception is passed as well.
        Out(LEVEL.ERROR, message, ex, obj, name, nest)
    End Sub



    ''' <summary> ログ出力 </summary>
    ''' <param name="lv">出力レベル</param>
    ''' <param name="message">ログメッセージ</param>
    ''' <param name="ex">出力する例外情報</param>
    ''' <param name="obj">出力するオブジェクト</param>
    ''' <param name="nest">オブジェクト出力の潜り深さ[省略可] </param>
    Public Shared Sub Out(ByVal lv As LEVEL, ByVal message As String, Optional ByVal ex As Exception = Nothing, Optional ByVal obj As Object = Nothing, Optional ByVal name As String = "", Optional ByVal nest As Integer = 0)

        Dim errorinfo As String
        Dim objInfo As String

        ' When AllowLogOut is False the whole method does nothing: no filtering, no file access
        ' and no mail checks.
        If AllowLogOut Then

            Dim TemplateMsg As String = String.Empty
            errorinfo = String.Empty
            objInfo = String.Empty

            '出力するログ重要度がLogOutLevel未満であれば出力しない
            If LogOutLevel > lv Then Return

            ' アプリの初期起動が遅くなるため
            If lv = LEVEL.DEBUG Then Return

            ' Case Else runs only for integers cast to LEVEL that match none of its four members,
            ' and formats them with a plain two-placeholder template.
            Select Case lv
                Case LEVEL.DEBUG
                    TemplateMsg = Log_DEBUG_Template
                Case LEVEL.INFO
                    TemplateMsg = Log_INFO_Template
                Case LEVEL.WARN
                    TemplateMsg = Log_WARN_Template
                Case LEVEL.ERROR
                    TemplateMsg = Log_ERROR_Template
                Case Else
                    TemplateMsg = "{0},{1}"
            End Select

            ' Placeholder {0} gets the current time as yyyy/MM/dd HH:mm:ss in double quotes, and
            ' {1} gets the message with only an opening quote. The closing quote is added after
            ' any exception and object text, so the message and its details form one quoted field
            ' that may span several lines. A template that uses {2} or higher throws
            ' FormatException, because only two arguments are supplied.
            TemplateMsg = String.Format(TemplateMsg, """" & DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss") & """", """" & message)

            ' 例外オブジェクトがセットされていたら、例外情報を出力
            If ex IsNot Nothing Then
                ' The exception text goes on a new line inside the quoted field that is still
                ' open.
                errorinfo = GetErrorInformation(ex)
                TemplateMsg &= vbCrLf & errorinfo
            End If

            ' オブジェクトがセットされていたら、オブジェクト情報を出力
            If obj IsNot Nothing Then
                ' nest limits how many levels of properties and collection items are followed; 0
                ' writes only the object's own line.
                objInfo = GetObjectInformation(obj, name, nest)
                TemplateMsg &= vbCrLf & objInfo
            End If

            ' This closes the quote opened in front of the message, after all detail lines have
            ' been added.
            TemplateMsg &= """"

            'ログ出力
            Using sw As StreamWriter = New IO.StreamWriter(LogFilePath, True, System.Text.Encoding.Default)
                ' Append mode creates the file when it is missing but not its folder, so a missing
                ' melritia\log directory raises DirectoryNotFoundException out of Out, which has
                ' no handler around this write.
                sw.WriteLine(TemplateMsg)
                sw.Close()
            End Using

            'エラーログのみメール通信
            If ex IsNot Nothing Then
                ' Only ERROR entries that carry an exception, with ErrorMailSend set to True, get
                ' past these two checks.
                If LEVEL.ERROR <> lv Then Return
                If ErrorMailSend = False Then Return
                Try
                Catch exME As Exception

                End Try
            End If
        End If

    End Sub


    ''' <summary> ログ書込 </summary>
    ''' <param name="filePath">ログファイルパス</param>
    ''' <param name="msg">書込メッセージ</param>
    ''' <returns>例外情報(成功時:null)</returns>
    ''' <remarks>ログファイルを書き込む(他スレッドと共有可能)</remarks>
    Private Shared Function PutLogWork(ByVal filePath As String, ByVal msg As String) As Exception

        ' Stays Nothing on success; any exception from opening or writing the file is caught and
        ' returned instead of thrown. The shared mutex has no name, so it orders writers within
        ' this process only.
        Dim result As Exception = Nothing
        ' One mutex for every call, so writers on other threads wait for each other.
        Static mutex As New Mutex

        ' 作成モード(ファイルが存在しない場合は新規作成/ファイルが存在する場合は追記)
        Dim fm As FileMode = System.IO.FileMode.CreateNew
        If File.Exists(filePath) Then
            fm = FileMode.Append
        End If

        ' ミューテックスを要求
        mutex.WaitOne()

        ' The Finally releases the mutex even when the open or the write throws, so one failed
        ' write cannot leave later callers blocked in WaitOne.
        Try
            ' ログファイル作成
            Using ofs As FileStream = New FileStream(filePath, fm, FileAccess.Write, FileShare.ReadWrite)

                ' ライタ作成
                Dim sw As StreamWriter = New StreamWriter(ofs, Encoding.Unicode)

                ' マルチスレッド対応のライタに変換
                Dim tw As TextWriter = TextWriter.Synchronized(sw)

                ' ログメッセージ取得
                Dim sb As New StringBuilder
                sb.Length = 0

                ' ログメッセージ
                sb.Append(msg)

                ' ログ書込
                tw.WriteLine(sb.ToString)

                ' ログフラッシュ
                sw.Flush()

                ' リリース
                sb = Nothing
                tw = Nothing
                sw = Nothing

            End Using
        Catch e As Exception
            ' The returned exception is the only sign of failure; nothing is logged or rethrown
            ' here, so callers must check the result.
            result = e
        Finally
            ' ミューテックスを解放
            mutex.ReleaseMutex()
        End Try
        Return result
    End Function

    ''' <summary> 例外情報のフォーマット </summary>
    ''' <param name="ex">Exception</param>
    ''' <returns>フォーマット後の例外情報</returns>
    Public Shared Function GetErrorInformation(ByVal ex As Exception) As String

        ' cnt numbers each exception in the chain, starting at 1. For an exception with one inner
        ' exception the text is the No:1 block, a line of 50 equals signs, then the No:2 block.
        Dim cnt As Integer = 1
        Dim woSb As New IO.StringWriter()

        Dim ret As String
        Dim sb As IO.StringWriter
        Dim e As Exception
        Dim errdata As String
        Dim de As System.Collections.DictionaryEntry
        Dim exCatch As Exception

        Try
            sb = woSb
            ' A Nothing argument skips the loop and returns an empty string.
            If ex IsNot Nothing Then
                e = ex
                ' Follows InnerException until it is Nothing, outer exception first, so for an
                ' AggregateException only its first inner exception appears.
                Do While e IsNot Nothing
                    If cnt > 1 Then
                        sb.WriteLine(StrDup(50, "="))
                    End If

                    sb.WriteLine("No:" + cnt.ToString)
                    sb.WriteLine(e.GetType.Name)
                    sb.WriteLine("(呼び出しスタック)" + e.Source)
                    sb.WriteLine("(内部メッセージ  )" + e.Message)

                    If Not IsNothing(e.TargetSite) Then
                        sb.WriteLine("(発生メソッド　　)" + e.TargetSite.Name)
                    Else
                        sb.WriteLine("(発生メソッド　　)不明です。")
                    End If

                    sb.WriteLine("(スタックトレース)" + e.StackTrace)

                    '* Dataプロパティは空の場合、Nothingではない
                    If Not IsNothing(e.Data) Then
                        errdata = String.Empty
                        ' Pairs are joined with a CRLF between them and none before the first; an
                        ' empty Data collection leaves errdata empty, so only the label is
                        ' written.
                        For Each de In e.Data
                            errdata += IIf(errdata <> String.Empty, vbCrLf, "").ToString
                            errdata += String.Format("　 Key：{0} Value：{1}", de.Key, de.Value)
                        Next
                        sb.WriteLine("(追加情報　　　　)" + errdata)
                    Else
                        sb.WriteLine("(追加情報　　　　)追加情報はありません。")
                    End If

                    e = e.InnerException
                    cnt += 1
                Loop
            End If
            sb = Nothing

            ret = woSb.ToString
        Catch exCatch
            ' Any exception thrown while building the text replaces the partial report with a
            ' fixed message plus that exception's type name.
            ret = "例外情報の取得に失敗しました" + vbCrLf + exCatch.GetType.Name
        End Try

        Return ret
    End Function

    ''' <summary> オブジェクトの採掘情報を取得 </summary>
    ''' <param name="obj">オブジェクト</param>
    ''' <returns>オブジェクト情報</returns>
    Private Shared Function GetObjectInformation(ByVal obj As Object, ByVal name As String, ByVal nest As Integer) As String

        ' Every recursive call writes into this one StringWriter, so the result shows the object
        ' first and its members below it in depth-first order.
        Dim sb As New StringWriter
        GetObjectDump(sb, obj, name, nest)
        Return sb.ToString

    End Function


    ''' <summary> オブジェクトの採掘情報を取得【再帰呼び出し】 </summary>
    ''' <param name="obj">オブジェクト</param>
    ''' <param name="name">オブジェクト表示名</param>
    ''' <param name="nest">オブジェクト出力の潜り深さ</param>
    Private Shared Sub GetObjectDump(ByRef writer As StringWriter, ByVal obj As Object, ByVal name As String, ByVal nest As Integer)

        Dim sb As StringWriter = writer

        Dim prop As PropertyInfo
        If obj IsNot Nothing Then
            ' Each visited value writes one line with its remaining nest count, its name, its
            ' runtime type name and its ToString result; nest counts down, so deeper members show
            ' smaller numbers.
            sb.WriteLine(String.Format("(プロパティ[{0}]){1} As {2} = {3}", nest.ToString, name, obj.GetType.Name, obj))
            ' Value types and nest 0 stop the descent. With nest 1, a reference object gets its
            ' own line plus one line per public instance property, each at level 0. A String also
            ' descends: it lists Length, a note for the indexed Chars property, and one Char line
            ' per character.
            If nest > 0 AndAlso Not TypeOf obj Is ValueType Then
                ' An exception from a property getter or from the enumeration ends this object's
                ' dump silently; lines already written stay, and the caller continues with the
                ' next sibling.
                Try
                    For Each prop In obj.GetType.GetProperties(BindingFlags.Instance Or BindingFlags.Public)

                        ' Indexed properties such as Item need arguments that GetValue is not
                        ' given here, so they get a note line instead of a value.
                        If prop.GetIndexParameters.Length = 0 Then
                            GetObjectDump(writer, prop.GetValue(obj, Nothing), prop.Name, nest - 1)
                        Else
                            sb.WriteLine(String.Format("{0} はインデックス付きプロパティなので取得できません", prop.Name))
                        End If
                    Next


                    ' Collections get both treatments: their properties first, then each element
                    ' named name[index] with the same reduced nest.
                    If TypeOf obj Is IEnumerable Then
                        Dim cnt As Integer = 0
                        Dim objEnm As IEnumerator = DirectCast(obj, IEnumerable).GetEnumerator()
                        Try
                            Dim child As Object
                            Do While objEnm.MoveNext
                                child = objEnm.Current
                                ' Nothing elements are written here directly and labelled with
                                ' this collection's nest value, whereas non-Nothing elements
                                ' recurse with nest - 1.
                                If child Is Nothing Then
                                    sb.WriteLine(String.Format("(プロパティ[{0}]){1} = Nothing", nest.ToString(), String.Format("{0}[{1}]", name, cnt)))
                                Else
                                    GetObjectDump(writer, child, String.Format("{0}[{1}]", name, cnt), nest - 1)
                                End If
                                cnt += 1
                            Loop
                        Finally
                            ' An enumerator that implements IDisposable is disposed even when a
                            ' child dump throws, as For Each would do.
                            If TypeOf objEnm Is IDisposable Then
                                TryCast(objEnm, IDisposable).Dispose()
                            End If
                        End Try

                    End If
                Catch ex As Exception
                Finally

                End Try
            End If
        Else
            ' A Nothing value, including a property that returns Nothing, is reported with the
            ' type shown as Object, because there is no runtime type to read.
            sb.WriteLine(String.Format("(プロパティ[{0}]){1} As {2} = Nothing", nest.ToString(), name, "Object"))
        End If
        sb = Nothing

    End Sub

End Class
