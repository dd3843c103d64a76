Imports System.IO
Imports System.Globalization

Public Class MainForm
    ''' <summary>
    ''' Path of the last CSV confirmed in the open dialog. DataOpenProc starts the next dialog in
    ''' this file's folder and pre-fills its file name.
    ''' </summary>
    Private _filepath As String
    ''' <summary>
    ''' Exists only while OutputPortal runs: it is created just before CSV conversion and set to
    ''' Nothing in its Finally block. The progress handlers check it for Nothing before writing to
    ''' it.
    ''' </summary>
    Private _clsProgressBox As ProgressDialog = Nothing
    ''' <summary>
    ''' Created at the start of OutputPortal and cleared in its Finally block. EventDelegate
    ''' attaches the transfer events of this instance, and ProgressCanceled calls Cancel on it while
    ''' it is set.
    ''' </summary>
    Private _clsFtp As clsFTPClass
    ''' <summary>
    ''' Lives for one OutputPortal run, like _clsFtp. Its ProgressConverting event feeds the dialog
    ''' during conversion, and ProgressCanceled calls Cancel on it.
    ''' </summary>
    Private _clsCsvOutPut As clsCsvOutPut
    ''' <summary>
    ''' Disposed and set to Nothing in MainForm_FormClosed before the window layout is saved.
    ''' </summary>
    Private Property info As clsAccountMast

    ''' <summary>
    ''' 予測終了時間を取得する
    ''' </summary>
    ''' <param name="totalCount"></param>
    ''' <param name="count"></param>
    ''' <param name="totalTime"></param>
    Private Function GetProjectionCompleteTime(ByVal totalCount As Long, count As Long, totalTime As Long) As Double

        ''基本時間
        Dim elapsed As Double = totalTime / count

        ' Multiplies the average time per finished item by the number of items left. Example:
        ' totalTime 30000 ms after count 3 of totalCount 10 gives 10000 ms each, times 7, so 70000
        ' ms remain. Callers need count above zero: with zero, the Double division yields Infinity
        ' or NaN, and the CLng in ProgressConverting cannot convert that.
        Return elapsed * (totalCount - count)

    End Function

    ''' <summary>
    ''' Turns milliseconds into one of three forms: seconds, minutes with optional seconds, or hours
    ''' with optional minutes. ProgressConverting uses it for both the elapsed time and the
    ''' projected remaining time.
    ''' </summary>
    Public Shared Function ToUnitTime(ByVal millisecond As Long) As String

        Dim elapsedtime As Double = millisecond / 1000

        ' Anything up to and including 60 seconds stays in seconds. The conversion to Long rounds
        ' rather than truncates, so 59.6 s shows as 60 秒.
        If elapsedtime <= 60 Then
            Return String.Format("{0} 秒", CType(elapsedtime, Long).ToString("#0"))
        End If

        ' Whole seconds are split into minutes and leftover seconds. For 125000 ms, 125 s gives 2
        ' minutes and 5 seconds, shown as "2 分 5 秒". A value just over 60 s, such as 60.4, rounds
        ' to 60 and shows as "1 分".
        Dim elapsedminutes As Long = CType(elapsedtime, Long) \ 60
        Dim elapsedseconds As Long = CType(elapsedtime, Long) Mod 60
        ' Up to 60 minutes the minute form is kept, so exactly 3600000 ms reads "60 分" rather than
        ' one hour. Zero leftover seconds are dropped from the text.
        If elapsedminutes <= 60 Then
            If elapsedseconds > 0 Then
                Return String.Format("{0} 分 {1} 秒", elapsedminutes.ToString("#0"), elapsedseconds.ToString("#0"))
            Else
                Return String.Format("{0} 分", elapsedminutes.ToString("#0"))
            End If
        End If
        ' Past 60 minutes the seconds are discarded. For 3725000 ms, 3725 s gives 62 minutes,
        ' which becomes 1 hour and 2 minutes: "1 時間 2 分".
        Dim elapsedhours As Long = elapsedminutes \ 60
        elapsedminutes = elapsedminutes Mod 60
        If elapsedminutes > 0 Then
            Return String.Format("{0} 時間 {1} 分", elapsedhours.ToString("#0"), elapsedminutes.ToString("#0"))
        End If

        Return String.Format("{0} 時間", elapsedhours.ToString("#0"))

    End Function

    ''' <summary>
    ''' PDF変換の進捗イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <param name="percentage"></param>
    ''' <param name="totalCount"></param>
    ''' <param name="count"></param>
    ''' <remarks></remarks>
    Private Sub ProgressConverting(ByVal sender As Object, ByVal e As EventArgs, percentage As Integer, totalCount As Long, count As Long, totalTime As Long)

        ' Receives _clsCsvOutPut.ProgressConverting, which EventDelegate attaches. When no dialog
        ' exists the event is ignored.
        If _clsProgressBox IsNot Nothing Then

            ' 進捗更新
            _clsProgressBox.Value = percentage
            Dim elapsedtime As String = ToUnitTime(totalTime)
            ' The projection is remaining duration, not a clock time. GetProjectionCompleteTime
            ' returns a Double that is cast to whole milliseconds before formatting.
            Dim projectionfinished As String = ToUnitTime(CLng(GetProjectionCompleteTime(totalCount, count, totalTime)))
            _clsProgressBox.Message = String.Format("データを変換中です...  経過時間 {0}　予測終了時間 {1}", elapsedtime, projectionfinished)

        End If

    End Sub
    ''' <summary>
    ''' 共通の転送処理進捗表示
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="transfer"></param>
    ''' <remarks></remarks>
    Private Sub ProgressTransferInfo(ByVal sender As Object, ByVal e As EventArgs, transfer As String)

        If _clsProgressBox IsNot Nothing Then
            ' Per-file detail raised by the FTP worker. ProgressCommon clears it again whenever an
            ' overall percentage arrives.
            _clsProgressBox.Transfer = transfer
        End If

    End Sub
    ''' <summary>
    ''' 共通の中止ボタン処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ProgressCanceled(sender As Object, e As System.ComponentModel.CancelEventArgs)

        ' 中止表示
        _clsProgressBox.Message = "転送処理を中止しています。しばらくお待ちください。"

        ' 中止ボタン押下なのでキャンセル
        If _clsCsvOutPut IsNot Nothing Then
            ' Serves two sources: the dialog's own cancel event, attached in OutputPortal, and the
            ' FTP worker's ProgressCanceled event. It writes the message to _clsProgressBox
            ' without a Nothing check, so it relies on being raised while the dialog exists. Both
            ' workers get Cancel because stopping can happen during CSV conversion or during the
            ' upload.
            _clsCsvOutPut.Cancel()
        End If

        If _clsFtp IsNot Nothing Then
            _clsFtp.Cancel()
        End If

    End Sub

    ''' <summary>
    ''' 共通の転送処理進捗表示
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <param name="percentage"></param>
    ''' <param name="totalCount"></param>
    ''' <param name="count"></param>
    ''' <remarks></remarks>
    Private Sub ProgressCommon(ByVal sender As Object, ByVal e As EventArgs, percentage As Integer, totalCount As Long, count As Long)

        Dim msgline As String = String.Empty


        ' Placeholders are the percentage, the total file count and the finished count. For
        ' example, 40, 5 and 2 give "データを転送中... 40 % ( 5 ファイル中 2 ファイル 完了しました )".
        msgline = "データを転送中... {0} % ( {1} ファイル中 {2} ファイル 完了しました )"

        If _clsProgressBox IsNot Nothing Then

            _clsProgressBox.Message = String.Format(msgline, percentage, totalCount, count)
            _clsProgressBox.Value = percentage
            ' Clearing Transfer removes the per-file line that ProgressTransferInfo set, so it
            ' does not linger under the overall figure.
            _clsProgressBox.Transfer = String.Empty

        End If

    End Sub

    Private Sub MainForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '-------------------------------------------------------------------------------
        '   機能:   フォームのクローズイベント
        '
        '   引数:   sender  - イベントソース
        '           e       - イベント引数
        '
        '   戻値:   なし
        '-------------------------------------------------------------------------------
        Dim clsxml As New clsxml
        ' WriteWindow stores the window's size and position so that ReadWindow in MainForm_Load
        ' can restore them on the next start. Failures here are only logged, so closing goes ahead
        ' regardless.
        Try
            If info IsNot Nothing Then
                info.Dispose()
                info = Nothing
            End If
            clsxml.WriteWindow(Me, Nothing)
        Catch ex As Exception
            clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod.Name, ex, Nothing, "", 0)
        Finally
            clsxml = Nothing
        End Try
    End Sub

    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-------------------------------------------------------------------------------
        '   機能:   フォームのロードイベント
        '
        '   引数:   sender  - イベントソース
        '           e       - イベント引数
        '
        '   戻値:   なし
        '-------------------------------------------------------------------------------

        Dim Result As DialogResult
        Dim clsxml As New clsxml


        Try
            ' A False _blnIndividualStart means an unattended run. The form is made invisible
            ' through Opacity 0 unless _OptionSetMode is set, and the Finally block later ends the
            ' process.
            If Not _blnIndividualStart Then
                If _OptionSetMode Then
                    Me.Opacity = 1
                Else
                    Me.Opacity = 0
                End If


            End If


            ' The left panel of the split container is collapsed, so only the grid side shows.
            Me.SplitContainer1.Panel1Collapsed = True


            Me.Text = "＠dream-WelleNor"

            ' Ends with exit code 1 when InitLoginAccount returns False. That happens when the
            ' user does not confirm account registration or when an error occurred while reading
            ' the account.
            If Not Me.InitLoginAccount Then
                'アプリケーションを終了させ、戻る
                Environment.Exit(1)
            End If

            ' Option-setting mode shows BukkenOption for the current soft type and then leaves.
            ' Exit Sub still runs the Finally block, so an unattended start ends the process once
            ' the dialog closes, while an individual start makes the form visible.
            If _OptionSetMode Then
                Using FrmOption As New BukkenOption
                    If _intSoftType = SoftMode.chintai Then
                        FrmOption.ServiceType = SoftMode.chintai

                    Else
                        FrmOption.ServiceType = SoftMode.baibai

                    End If

                    Result = FrmOption.ShowDialog()

                    If Result = DialogResult.Cancel Then

                    End If
                    Exit Sub
                End Using
            End If


            'ウィンドウ
            With clsxml
                '幅&サイズ
                'フォーム情報を最後に終了したときの大きさに
                .ReadWindow(Me, Nothing)
                ' Unattended path: it loads the file named by _strFilePath, enables the controls,
                ' and calls DoEvents so the grid paints before the long OutputPortal run begins.
                ' If the file is missing, the run switches to individual start, so the form is
                ' shown instead of the process exiting.
                If Not _blnIndividualStart Then
                    If _strFilePath <> String.Empty AndAlso File.Exists(_strFilePath) Then
                        ReadFile(_strFilePath)
                        ' The button is labelled "リセット" when rows were loaded, matching what
                        ' ReadFile does on a successful read.
                        If DataGridView2.RowCount <> 0 Then
                            SelectToolButton2.Text = "リセット"
                        End If
                        EnableControls(True)
                        Application.DoEvents()
                        OutputPortal()
                    Else
                        _blnIndividualStart = True
                    End If
                End If
            End With

        Catch ex As Exception

            clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod.Name, ex, Nothing, "", 0)
        Finally
            clsxml = Nothing
            ' The process exits with code 0 unless something switched the run to individual start.
            ' Two things can: a missing input file above, or the user declining the confirmation
            ' inside OutputPortal. Exceptions caught above also end here.
            If _blnIndividualStart = False Then
                Environment.Exit(0)
            Else
                Me.Opacity = 1
            End If
        End Try
    End Sub

    ''' <summary>
    ''' ログインアカウント情報の初期化処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function InitLoginAccount() As Boolean
        ' Makes sure a login account exists before the form is used. It either creates the account
        ' table and stores the current global credentials, or copies the stored credentials into
        ' the globals.
        Dim db As DBAccountMast = New DBAccountMast(Nothing, Nothing)
        Dim loginaccount As clsAccountMast = Nothing
        Try
            ' When CheckMSTLoginAccount reports false, the connection is closed and disposed and
            ' DBWrapper.SetMDBPassword is called. A new DBAccountMast is built before the table is
            ' created and the account is added from _Melritia_UserName and _Melritia_Password.
            If Not db.CheckMSTLoginAccount() Then
                'アカウント情報が存在しない場合
                db.DBClose()
                db.Dispose()
                db = Nothing
                '非正常終了時処理
                DBWrapper.SetMDBPassword()
                db = New DBAccountMast(Nothing, Nothing)
                db.CreateMSTLoginAccount()
                'ログインアカウントの新規登録
                loginaccount = New clsAccountMast
                loginaccount.USER_NAME = _Melritia_UserName
                loginaccount.USER_PASSWORD = _Melritia_Password
                db.AddLoginAccount(loginaccount)
                db.DBClose()
            Else
                'ログインアカウントの取得
                loginaccount = db.GetLoginAccount()
                db.DBClose()
                ' A stored account lacking a name or password opens AccountSetForm in registration
                ' form. The end button is hidden and the save button moves into its place with the
                ' label "登録". Any result other than OK returns False, and MainForm_Load then
                ' exits.
                If loginaccount.USER_NAME Is Nothing OrElse loginaccount.USER_PASSWORD Is Nothing Then
                    'アカウント登録がされていない場合
                    Using frm = New AccountSetForm()
                        Dim p As New Point

                        frm.btnEnd.Visible = False

                        p.X = frm.btnEnd.Location.X
                        p.Y = frm.btnEnd.Location.Y

                        frm.btnSave.Location = p
                        frm.btnSave.Text = "登録"
                        Dim Result As DialogResult = frm.ShowDialog()

                        If Result <> Windows.Forms.DialogResult.OK Then
                            Return False
                        End If
                    End Using
                Else
                    ' Otherwise the stored name and password become the globals that OutputPortal
                    ' and Login use.
                    _Melritia_UserName = loginaccount.USER_NAME
                    _Melritia_Password = loginaccount.USER_PASSWORD
                End If
            End If
            Return True
        Catch ex As Exception
            ' Errors are shown and turn into False, so start-up ends with exit code 1. The Finally
            ' block disposes db on every path.
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            If db IsNot Nothing Then
                db.Dispose()
                db = Nothing
            End If
        End Try
    End Function

    ''' <summary>
    ''' DataGridView2の行によって色を変える
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ChangeGridStyle()

        ' Rows whose ステータス is 1 turn PaleGreen; CheckDB sets 1 when the item number already has a
        ' RECORD_TABLE entry. Rows with any other status are not touched here.
        For index As Integer = 0 To DataGridView2.RowCount - 1
            'ステータスが成功の掲載物件に色を付ける
            If CType(DataGridView2.Rows(index).Cells("ステータス").Value, Integer) = 1 Then
                DataGridView2.Rows(index).DefaultCellStyle.BackColor = Color.PaleGreen
            End If
        Next

    End Sub

    ''' <summary>
    ''' コントロールのクリア
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearControl()

        ToolStripLabel5.Text = "読込ファイル名:"

        ' Binds a fresh empty table instead of Nothing because SelectBukkenCount casts DataSource
        ' to DataTable. The label then reads 0 of 0.
        DataGridView2.DataSource = New DataTable
        toolstriplbOutPutCount.Text = Me.SelectBukkenCount

    End Sub

    Private Sub EnableControls(ByVal flag As Boolean)
        ' Called with False while a file is being read and with True afterwards, so menu and
        ' toolbar actions cannot start during a load.
        DataGridView2.Enabled = flag
        開くToolStripMenuItem.Enabled = flag
        openToolButton.Enabled = flag
        終了ToolStripMenuItem.Enabled = flag
        tsmiLoginAccount.Enabled = flag
        SelectToolButton1.Enabled = flag
        SelectToolButton2.Enabled = flag
    End Sub

    ''' <summary>
    ''' 全選択ボタンの処理
    ''' </summary>
    ''' <param name="grid">元データ</param>
    ''' <param name="blnMode">Trueの時は全選択</param>
    ''' <remarks></remarks>
    Private Sub SelectReset(ByVal grid As DataGridView, Optional ByVal blnMode As Boolean = False, Optional ByVal setStatus As Integer = 0)
        ' Three outcomes. blnMode False unchecks 選択 on every row. blnMode True with setStatus 0
        ' checks every row. blnMode True with any other setStatus checks only rows whose ステータス is
        ' not 1.
        Dim dt As DataTable = CType(grid.DataSource, DataTable)
        For i As Integer = 0 To dt.Rows.Count - 1
            If blnMode Then

                If setStatus = 0 Then
                    dt.Rows(i).Item("選択") = True
                ElseIf CType(dt.Rows(i).Item("ステータス"), Integer) <> 1 Then
                    dt.Rows(i).Item("選択") = True
                End If
            Else
                dt.Rows(i).Item("選択") = False
            End If
        Next
        ' AcceptChanges commits the edits, so the rows go back to Unchanged state.
        dt.AcceptChanges()
    End Sub

    Private Function SelectBukkenCount() As String
        Dim count As Long
        Dim dt As DataTable = CType(Me.DataGridView2.DataSource, DataTable)
        If dt.Rows.Count > 0 Then
            ' GetCount returns text, which is converted back to a number. With an empty table the
            ' call is skipped and count stays 0.
            count += CType(Me.GetCount(dt), Integer)
        End If


        Return "　　選択数 : " & count & " 件 / 全物件数 : " & dt.Rows.Count & "件"
    End Function

    ''' <summary>
    ''' データセットから選択レコード数を返す
    ''' </summary>
    ''' <param name="dt">データソース</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetCount(ByVal dt As DataTable) As String
        Dim dv As DataView
        ' A separate DataView filtered on 選択=True counts the checked rows without touching the
        ' grid's own view or sort. The count is returned as a string.
        dv = New DataView(dt)
        dv.RowFilter = "選択=True"
        GetCount = CStr(dv.Count)
        dv.Dispose()
        Return GetCount

    End Function


    'データオープン処理
    Private Function DataOpenProc() As String
        Dim dlgOpen As OpenFileDialog

        '初期設定
        dlgOpen = Me.OpenFileDialog1
        ' Returns the chosen CSV path, or String.Empty when the dialog is cancelled; only .csv
        ' files are offered.
        dlgOpen.Filter = "CSVファイル (*.csv)|*.csv"

        ' VB compares Nothing as equal to String.Empty, so on first use the default melritia
        ' folder under _ApplicationPath is taken. The same happens when the remembered folder no
        ' longer exists.
        If _filepath <> String.Empty AndAlso Directory.Exists(Path.GetDirectoryName(_filepath)) Then
            dlgOpen.InitialDirectory = Path.GetDirectoryName(_filepath)
        Else
            dlgOpen.InitialDirectory = _ApplicationPath & "\melritia"
        End If
        dlgOpen.FileName = Path.GetFileName(_filepath)

        'ファイルの選択
        If dlgOpen.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The path is remembered only when the user confirms the dialog.
            _filepath = dlgOpen.FileName
            Return _filepath

        End If

        Return String.Empty
    End Function

    ''' <summary>
    ''' CSVファイルの読み込み処理
    ''' </summary>
    ''' <param name="strPath">CSVファイルのパス</param>
    ''' <remarks></remarks>
    Private Sub ReadFile(strPath As String)
        Dim dt As DataTable = Nothing
        Try
            'ファイルパスの設定
            ToolStripLabel5.Text = "読込ファイル名:" & strPath
            ' Controls are disabled here but not re-enabled. The callers, openToolButton_Click and
            ' MainForm_Load, turn them back on after this returns.
            EnableControls(False)
            ' DataReadProc produces the table and DataConvert reshapes it before the extra columns
            ' are added.
            dt = DataReadProc(strPath)
            dt = DataConvert(dt)

            ' ステータス and 選択 must exist before binding. CheckDB writes ステータス, and the grid,
            ' SelectReset and GetCount all rely on 選択.
            AddSelectionColumn(dt, "ステータス")
            AddSelectionColumn(dt, "選択")

            ''データをコントロールに表示
            If _HpOutputMode Then
                With DataGridView2
                    .DataSource = dt
                    ' CheckDB runs after DataSource is assigned because it reads the table back
                    ' from DataGridView2 and then recolours the rows. The hidden columns stay in
                    ' the table for later steps.
                    CheckDB(_intSoftType)

                    .Columns("ステータス").Visible = False
                    .Columns("Version").Visible = False
                    .Columns("Soft").Visible = False
                    For Each clm As DataGridViewColumn In .Columns
                        clm.SortMode = DataGridViewColumnSortMode.Automatic
                    Next

                End With
                toolstriplbOutPutCount.Text = SelectBukkenCount()

            Else
                ' Outside _HpOutputMode only the first row's Soft value is checked, and it must be
                ' "C" or "B". An empty table makes Rows(0) throw, and the Catch below reports it
                ' as a read failure.
                If CStr(dt.Rows(0).Item("Soft")) = "C" OrElse CStr(dt.Rows(0).Item("Soft")) = "B" Then
                    With DataGridView2
                        .DataSource = dt
                        CheckDB(_intSoftType)

                        .Columns("ステータス").Visible = False
                        .Columns("Version").Visible = False
                        .Columns("Soft").Visible = False
                        For Each clm As DataGridViewColumn In .Columns
                            clm.SortMode = DataGridViewColumnSortMode.Automatic
                        Next

                    End With
                    toolstriplbOutPutCount.Text = SelectBukkenCount()
                    SelectToolButton2.Text = "リセット"
                    ToolStripStatusLabel1.Text = "読込が完了しました"

                Else
                    MessageBox.Show("＠dreamから出力されたCSVファイルではありません" & vbNewLine & _
                                     "指定のCSVファイルを指定して下さい。", _
                                     "読み込み失敗", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ToolStripStatusLabel1.Text = "読込に失敗しました。"
                End If
            End If

        Catch ex As Exception
            ' Errors are logged and shown, and the status bar reports failure. The grid is left as
            ' it was.
            clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod.Name, ex, Nothing, "", 0)
            MessageBox.Show(ex.Message, "読み込み失敗", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ToolStripStatusLabel1.Text = "読込に失敗しました。"

        Finally
            If dt IsNot Nothing Then
                dt.Dispose()
            End If

        End Try
    End Sub

    Private Sub openToolButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 開くToolStripMenuItem.Click, openToolButton.Click
        '-------------------------------------------------------------------------------
        '   機能:   データの選択
        '
        '   引数:   sender  - イベントソース
        '           e       - イベント引数
        '
        '   戻値:   なし
        '-------------------------------------------------------------------------------
        Dim strPath As String = String.Empty
        Try
            ' Disabling the menu item stops a second dialog from opening. The Finally block
            ' re-enables it on every exit, including each Exit Sub.
            Me.開くToolStripMenuItem.Enabled = False
            strPath = Me.DataOpenProc
            If strPath = String.Empty Then Exit Sub
            ' Finds the last '\' or '/'. With neither present, -1 + 1 = 0, so the whole string is
            ' kept as the name.
            Dim filesearchstr As Integer = strPath.LastIndexOfAny({"\"c, "/"c})
            Dim filename As String = strPath.Substring(filesearchstr + 1)
            ' The name comparison is exact and case-sensitive. SoftMode.chintai requires the fixed
            ' C_ file name, and any other soft type requires the B_ one.
            If _intSoftType = SoftMode.chintai Then
                If Not filename.Equals("C_WelleNor.csv") Then
                    MessageBox.Show("指定のCSVファイルではありません" & vbNewLine & _
                                        "指定のCSVファイルを指定して下さい。", _
                                        "読み込み失敗", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            Else
                If Not filename.Equals("B_WelleNor.csv") Then
                    MessageBox.Show("指定のCSVファイルではありません" & vbNewLine & _
                                        "指定のCSVファイルを指定して下さい。", _
                                        "読み込み失敗", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If

            ReadFile(strPath)
            ' ReadFile handles its own errors, so the controls are re-enabled here even if the
            ' read failed.
            EnableControls(True)

        Catch ex As Exception
            clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod.Name, ex, Nothing, "", 0)
            EnableControls(True)
            ' On an unexpected error the grid is reset to an empty table.
            ClearControl()
            MessageBox.Show(ex.Message, "ファイル選択エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Me.開くToolStripMenuItem.Enabled = True
        End Try
    End Sub

    Private Sub 終了ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了ToolStripMenuItem.Click
        '-------------------------------------------------------------------------------
        '   機能:   アプリの終了
        '
        '   引数:   sender  - イベントソース
        '           e       - イベント引数
        '
        '   戻値:   なし
        '-------------------------------------------------------------------------------
        Me.Close()
    End Sub

    Private Sub tsmiLoginAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiLoginAccount.Click
        '-------------------------------------------------------------------------------
        '   機能:   アカウント設定
        '
        '   引数:   sender  - イベントソース
        '           e       - イベント引数
        '
        '   戻値:   なし
        '-------------------------------------------------------------------------------
        Me.Opacity = 0
        ' The main form is hidden through Opacity while the account dialog is open and shown again
        ' afterwards.
        Using frm = New AccountSetForm()
            Dim Result As DialogResult = frm.ShowDialog()
        End Using
        Me.Opacity = 1
    End Sub

    Private Sub SelectToolButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectToolButton2.Click
        '-------------------------------------------------------------------------------
        '   機能:   全選択、またはリセット処理
        '
        '   引数:   sender  - イベントソース
        '           e       - イベント引数
        '
        '   戻値:   なし
        '-------------------------------------------------------------------------------
        Dim clickButton As ToolStripButton = CType(sender, ToolStripButton)
        Try
            If DataGridView2.RowCount = 0 Then Exit Sub
            ' The top visible row is remembered so the scroll position can be restored after
            ' recolouring.
            Dim index As Integer = DataGridView2.FirstDisplayedScrollingRowIndex
            Dim status As Integer
            Dim SelectMode As Boolean
            ' status is always 1, so selecting checks only rows not yet marked ステータス 1.
            status = 1
            SelectMode = True
            ' StrConv with Narrow turns full-width katakana into half-width, so "リセット" matches
            ' "ﾘｾｯﾄ" whichever width the label uses.
            If StrConv(clickButton.Text, VbStrConv.Narrow) = "ﾘｾｯﾄ" Then
                status = 1
                SelectMode = False
            End If

            ' The label shows the next action. After selecting it becomes "リセット", and after a
            ' reset it becomes "全選択".
            If clickButton.Text = "全選択" Then
                clickButton.Text = "リセット"

            Else
                clickButton.Text = "全選択"
            End If
            SelectReset(DataGridView2, SelectMode, status)

            toolstriplbOutPutCount.Text = SelectBukkenCount()
            ChangeGridStyle()
            DataGridView2.FirstDisplayedScrollingRowIndex = index
            DataGridView2.ResumeLayout()

        Catch ex As Exception
            clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod.Name, ex, Nothing, "", 0)
        End Try

    End Sub

    Private Sub バージョン情報ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バージョン情報ToolStripMenuItem.Click
        '-------------------------------------------------------------------------------
        '   機能:   バージョン情報
        '
        '   引数:   sender  - イベントソース
        '           e       - イベント引数
        '
        '   戻値:   なし
        '-------------------------------------------------------------------------------
        Dim ver As New VersionForm
        ' The dialog is disposed once it closes.
        ver.ShowDialog()
        ver.Dispose()
    End Sub

    Private Function CheckRowCount() As Boolean
        Try
            Dim result As Boolean
            ' True only when the grid has rows and at least one has 選択 checked. Any exception is
            ' logged and gives False.
            If Me.DataGridView2.RowCount > 0 Then
                Dim dt As DataTable = CType(Me.DataGridView2.DataSource, DataTable)
                Dim dv As DataView = New DataView(dt)
                dv.RowFilter = "選択=True"
                If dv.Count > 0 Then
                    dv.Dispose()
                    result = True
                Else
                    result = False
                End If
                dv.Dispose()
            Else
                result = False
            End If
            Return result
        Catch ex As Exception
            clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod.Name, ex, Nothing, "", 0)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' FTP出力
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub OutputPortal()
        ' Runs the whole export: checks, server authentication, CSV and zip creation, FTP upload,
        ' then history recording. The form is disabled throughout and re-enabled in Finally.
        Dim DataCreateFinished As Boolean = False
        Dim flagCancel As Boolean = False
        Dim clsxml As New clsxml
        ' ハッシュ値
        Dim strHashCode As String = String.Empty
        Dim strService As String
        Dim ftppass As String
        Dim ftpInfo As clsFTPClass.FtpInfo = Nothing
        Dim intService As Integer
        Dim elapsedWatch = New Stopwatch()
        Dim blnConvertEnd As Boolean
        Dim Result As DialogResult

        Try
            '物件選択チェック処理
            Me.Enabled = False
            Me.Cursor = Cursors.WaitCursor
            ' Both workers are created before EventDelegate(True) because it attaches handlers
            ' only to fields that are not Nothing.
            _clsCsvOutPut = New clsCsvOutPut
            _clsFtp = New clsFTPClass

            EventDelegate(True)
            DataCreateFinished = Me.CheckRowCount()
            ' The interactive checks apply only outside _HpOutputMode: a selection must exist, no
            ' lock file may be present, and the user must confirm.
            If Not _HpOutputMode Then

                If Not DataCreateFinished Then
                    MessageBox.Show("データが選択されていません！", "データ未選択", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

                'ポータルへのファイル出力中は出力を行えないようにする
                If File.Exists(_ApplicationPath & "\Melritia_LockFile.xml") Then
                    MessageBox.Show("他のプロセスでポータル出力中のためポータル出力は行えません。", "ポータル出力", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    flagCancel = True
                    Exit Sub
                End If

                'FTPファイル転送実行の問い合わせ
                Result = MessageBox.Show("データ出力を開始します" & vbCrLf & "よろしいですか？", "CSVデータ出力開始", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                ' Declining sets _blnIndividualStart to True, so MainForm_Load's Finally keeps the
                ' application open instead of exiting.
                If Result = Windows.Forms.DialogResult.No Then

                    _blnIndividualStart = True
                    Exit Sub
                End If
            End If

            ' In _HpOutputMode the data is treated as ready without checking the selection.
            If _HpOutputMode Then
                DataCreateFinished = True
            End If

            Dim blnAuthenticate As Boolean
            Dim blnChkPKG As Boolean

            If DataCreateFinished Then
                ' Two server checks run in order: the credentials first, then the service
                ' contract. Either failure clears the grid and stops before the lock file is
                ' created.
                blnAuthenticate = _clsFtp.chkServiceAuthenticate(_Melritia_UserName, _Melritia_Password, _intSoftType)

                'ユーザ認証チェック
                If Not blnAuthenticate Then

                    MessageBox.Show("さらなりポータルの利用が許可されていません。" & vbNewLine & "ポータル出力を停止します。", "認証確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Me.DataGridView2.DataSource = Nothing
                    Exit Sub
                End If

                'ユーザのサービス契約状況
                blnChkPKG = _clsFtp.chkServiceWithDream(_Melritia_UserName, _intSoftType)
                If Not blnChkPKG Then

                    MessageBox.Show("＠dreamとの連携が許可されていません。" & vbNewLine & "ポータル出力を停止します。", "連携確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Me.DataGridView2.DataSource = Nothing
                    Exit Sub
                End If

            End If


            ' The soft type selects the FTP account name and the matching password setting from
            ' My.Settings.
            If _intSoftType = SoftMode.chintai Then
                strService = "rentportal"
                ftppass = My.Settings.RentFtpPassword
                intService = SoftMode.chintai
            Else
                strService = "saleportal"
                ftppass = My.Settings.SaleFtpPassword
                intService = SoftMode.baibai
            End If

            If DataCreateFinished Then
                ' ftpInfo points at the zip in melritia\zip named after the user. chkUpdFileExist
                ' is called on it before any CSV work starts.
                ftpInfo.ftpHost = My.Settings.FtpHost
                ftpInfo.filePath = _ApplicationPath & "\melritia\zip\" & _Melritia_UserName & ".zip"
                ftpInfo.ftpName = strService
                ftpInfo.ftpPassWord = ftppass
                ftpInfo.soft = intService
                _clsFtp.chkUpdFileExist(ftpInfo)
            Else
                ftpInfo.soft = intService
            End If

            elapsedWatch.Start()
            ' The lock is created only after every check has passed. Then any leftover .end file
            ' for this user is removed.
            clsxml.xml_LockFile_Make()  'ロックファイルの作成
            If File.Exists(_ApplicationPath & "\melritia\zip\" & _Melritia_UserName & ".end") Then File.Delete(_ApplicationPath & "\melritia\zip\" & _Melritia_UserName & ".end")
            ' The dialog is created after the workers. Its cancel event goes to ProgressCanceled,
            ' which EventDelegate(False) removes again.
            _clsProgressBox = New ProgressDialog
            AddHandler _clsProgressBox.ProgressCanceled, AddressOf ProgressCanceled
            _clsProgressBox.Message = "データ作成中..."
            _clsProgressBox.Show()
            ToolStripProgressBar1.Visible = True
            ToolStripStatusLabel1.Text = ""

            ' dtRecord collects the rows that OutPutCsv produces; WriteDB later uses them to
            ' record the history.
            Dim dtRecord = New dsRecord.RECORD_TABLEDataTable
            If DataCreateFinished Then
                'CSVファイルの書き出し

                blnConvertEnd = _clsCsvOutPut.OutPutCsv(dtRecord, Me.DataGridView2)

                'CSV書き出し終了後の処理
                '変換するデータがなかった場合や変換結果がNGだった場合は前回使用ファイルを削除する
                If System.IO.Directory.Exists(_ApplicationPath & "\melritia\MelritiaCsvData") Then
                    ' The intermediate CSV folder is removed whether conversion succeeded or not.
                    clsFolderClass.DeleteDirectory(_ApplicationPath & "\melritia\MelritiaCsvData")
                End If

                ' On success the selections are cleared and the button relabelled. On failure an
                ' existing zip causes both the CSV folder and the zip folder to be deleted, so the
                ' upload has no leftover archive.
                If blnConvertEnd Then 'データ変換成功時
                    If Me.DataGridView2.Rows.Count > 0 Then
                        Me.SelectToolButton2.Text = "全選択"
                        Call SelectReset(Me.DataGridView2, False)
                    End If
                Else
                    If System.IO.File.Exists(_ApplicationPath & "\melritia\zip\" & _Melritia_UserName & ".zip") Then
                        If System.IO.Directory.Exists(_ApplicationPath & "\melritia\MelritiaCsvData") Then
                            clsFolderClass.DeleteDirectory(_ApplicationPath & "\melritia\MelritiaCsvData")
                        End If
                        If System.IO.Directory.Exists(_ApplicationPath & "\melritia\zip") Then
                            clsFolderClass.DeleteDirectory(_ApplicationPath & "\melritia\zip")
                        End If
                    End If
                End If
            End If

            ' A cancel during conversion stops before the upload. The Finally block still deletes
            ' the lock.
            If _clsProgressBox.Cancel Then
                _clsProgressBox.Close()
                ToolStripProgressBar1.Visible = False
                Windows.Forms.MessageBox.Show(Me, "ポータル出力を中止しました。", "ポータル出力", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If


            ' The array starts as Nothing and element 0 is read right after the call, so
            ' FtpUploadEx has to supply it.
            Dim ftpcompleteCount() As Integer = Nothing
            'FTP転送処理
            clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod.Name & "_FTP転送開始", Nothing, Nothing, "", 0)
            _clsFtp.FtpUploadEx(ftpcompleteCount, ftpInfo)

            System.Threading.Thread.Sleep(500)

            _clsProgressBox.Close()
            ToolStripProgressBar1.Visible = False

            'FTPの結果
            Dim blnFTPResult As Boolean = False
            ' Success requires both that conversion returned True and that the upload status is
            ' OK. NOSEND and CANCEL count as failure.
            If ftpcompleteCount(0) = clsFTPClass.FtpStatus.NOSEND Then
                blnFTPResult = False
            ElseIf ftpcompleteCount(0) = clsFTPClass.FtpStatus.CANCEL Then
                blnFTPResult = False
            Else
                If blnConvertEnd AndAlso ftpcompleteCount(0) = clsFTPClass.FtpStatus.OK Then
                    blnFTPResult = True
                End If
            End If

            clsLogger.WarnOut("FTP転送終了 > " & blnConvertEnd & " > " & ftpcompleteCount(0), Nothing, Nothing, "", 0)

            If Not _HpOutputMode Then
                toolstriplbOutPutCount.Text = SelectBukkenCount()
            End If

            ' History is written only after a successful upload. An exception from WriteDB is
            ' rethrown and handled by the Catch below.
            If blnFTPResult Then
                'DB書き込み
                WriteDB(dtRecord)
            End If
            ' CheckDB re-reads the status so newly recorded items turn green.
            If Not _HpOutputMode Then
                ''履歴のクリーンアップ処理
                CheckDB(_intSoftType)
            End If
            elapsedWatch.Stop()
            Console.WriteLine(elapsedWatch.Elapsed)
            If blnFTPResult Then
                If Not _HpOutputMode Then
                    Me.Refresh()
                    Windows.Forms.MessageBox.Show(Me, "出力処理が終了しました。", "ポータル出力", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                Windows.Forms.MessageBox.Show(Me, "出力処理に失敗しました。", "ポータル出力", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            ' Any failure closes the dialog, shows a general message and logs the details.
            If _clsProgressBox IsNot Nothing Then _clsProgressBox.Close()
            MessageBox.Show("ポータル出力でエラーが発生しました。", "ポータル出力", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod.Name, ex, Nothing, "", 0)
            Exit Sub
        Finally
            If _clsCsvOutPut IsNot Nothing Then
                _clsCsvOutPut = Nothing
            End If
            ' The lock is deleted on every path except the one where another process owned it,
            ' including the early exits above.
            If Not flagCancel Then
                clsxml.xml_LockFile_Delete()  'ロックファイルの削除
            End If
            clsxml = Nothing

            ' At this point _clsProgressBox and _clsFtp still hold their instances, so their
            ' handlers are detached before those fields are cleared.
            EventDelegate(False)

            If _clsProgressBox IsNot Nothing Then
                _clsProgressBox = Nothing
            End If

            If _clsFtp IsNot Nothing Then

                _clsFtp = Nothing
            End If


            Me.Enabled = True
            Me.Cursor = Cursors.Default

        End Try
    End Sub

    ''' <summary>
    ''' イベントデリゲート
    ''' </summary>
    ''' <param name="bln"></param>
    ''' <remarks></remarks>
    Private Sub EventDelegate(ByVal bln As Boolean)

        ' True attaches and False detaches, and each side touches only fields that are not
        ' Nothing. The dialog's cancel handler is added in OutputPortal, so only the False branch
        ' deals with it.
        If bln Then
            If _clsCsvOutPut IsNot Nothing Then
                AddHandler _clsCsvOutPut.ProgressConverting, AddressOf ProgressConverting

            End If
            If _clsFtp IsNot Nothing Then
                AddHandler _clsFtp.ProgressCanceled, AddressOf ProgressCanceled
                AddHandler _clsFtp.ProgressTransferInfo, AddressOf ProgressTransferInfo
                AddHandler _clsFtp.ProgressForwarding, AddressOf ProgressCommon
            End If
        Else
            If _clsCsvOutPut IsNot Nothing Then
                RemoveHandler _clsCsvOutPut.ProgressConverting, AddressOf ProgressConverting
            End If
            If _clsProgressBox IsNot Nothing Then
                RemoveHandler _clsProgressBox.ProgressCanceled, AddressOf ProgressCanceled
            End If

            If _clsFtp IsNot Nothing Then
                RemoveHandler _clsFtp.ProgressCanceled, AddressOf ProgressCanceled
                RemoveHandler _clsFtp.ProgressTransferInfo, AddressOf ProgressTransferInfo
                RemoveHandler _clsFtp.ProgressForwarding, AddressOf ProgressCommon
            End If

        End If

    End Sub

    'FTP手動転送
    Private Sub FtpButton_Click(sender As System.Object, e As System.EventArgs) Handles FtpButton.Click

        ' Runs the same export that an unattended start triggers.
        OutputPortal()

    End Sub

    Private Sub DataGridView2_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
        Dim rIndex As Integer = e.RowIndex
        Dim CIndex As Integer = e.ColumnIndex
        Dim status As Integer
        Dim grid As DataGridView
        ''掲載フラグのカラムを選択している
        grid = Me.DataGridView2

        Dim index As Integer = grid.FirstDisplayedScrollingRowIndex

        ' Only clicks on the 選択 column of data rows count; header clicks have RowIndex -1. Or
        ' evaluates both sides.
        If CIndex <> grid.Columns("選択").Index Or rIndex < 0 Then Exit Sub
        grid.SuspendLayout()
        Dim dt As DataTable = CType(grid.DataSource, DataTable)
        If CBool(dt.Rows(rIndex).Item("選択")) Then
            status = 1
        Else
            status = 0
        End If
        ' DataGridView_CurrentCellDirtyStateChanged commits the checkbox change immediately, and
        ' AcceptChanges commits the row state before the count is refreshed.
        dt.AcceptChanges()

        toolstriplbOutPutCount.Text = SelectBukkenCount()
        ChangeGridStyle()
        ' Restores the scroll position after recolouring.
        grid.FirstDisplayedScrollingRowIndex = index
        grid.ResumeLayout()
        grid = Nothing


    End Sub

    Private Sub DataGridView2_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView2.CellPainting

        ' Targets row header cells of data rows. The default parts are painted first, then the
        ' 1-based row number is drawn right-aligned inside a 2-pixel inset; row index 0 shows "1".
        ' Setting Handled stops the grid painting over it.
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            'セルの描画を行う
            'Paintメソッドにすべて引き数を渡すと簡単
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            '行番号を描く長方形
            Dim indexRect As Rectangle = e.CellBounds
            indexRect.Inflate(-2, -2)

            'DataGridViewの行番号を描く
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), e.CellStyle.Font, indexRect, e.CellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

            '描画が完了したことを知らせる
            e.Handled = True
        End If
    End Sub

    Private Sub DataGridView_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView2.CurrentCellDirtyStateChanged

        Dim dgv As DataGridView = CType(sender, DataGridView)

        ' A checkbox edit stays pending until committed. Committing as soon as the cell becomes
        ' dirty applies the click right away, so the count and colours update on that click.
        If dgv.CurrentCellAddress.X = dgv.Columns("選択").Index Then


            If dgv.IsCurrentCellDirty Then
                'コミットする
                dgv.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        End If
    End Sub

    Private Sub DataGridView2_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView2.Sorted
        ' Colours are set per row, so after a sort they would stay at the old positions. CheckDB
        ' recomputes the status and recolours.
        CheckDB(_intSoftType)
    End Sub

    ''' <summary>
    ''' データベースの履歴を参照する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckDB(Optional mode As Integer = 0)
        Dim conn As New OleDb.OleDbConnection()
        Dim oledbcommand As New OleDb.OleDbCommand
        ' For each grid row, RECORD_TABLE is queried by soft id and item number. ステータス becomes 1
        ' if an entry exists and 0 otherwise, and the rows are then recoloured. A missing database
        ' file only produces a warning.
        If Not File.Exists(_ApplicationPath & "\melritia\db\WelleNorDB.mdb") Then
            MessageBox.Show("さらなり.Portal用データベースが存在しません！" & vbNewLine & "データベースが存在しないか、削除されています。", "データベース読み込み失敗", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _ApplicationPath & "\melritia\db\WelleNorDB.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
        oledbcommand.Connection = conn

        Dim _dt As DataTable = CType(DataGridView2.DataSource, DataTable)
        ' Nothing bound means nothing to check.
        If _dt Is Nothing Then Exit Sub
        Try
            Dim rIndex As Integer
            conn.Open()

            For rIndex = 0 To _dt.Rows.Count - 1

                ' OleDb binds ? placeholders by position, so the AddWithValue calls must stay in
                ' the order SOFT_ID, BUKKEN_NO; the names are not used for matching.
                oledbcommand.CommandText = "SELECT * FROM RECORD_TABLE WHERE SOFT_ID=? AND BUKKEN_NO=?"
                oledbcommand.Parameters.Clear()
                oledbcommand.Parameters.AddWithValue("SOFT_ID", mode)
                ' 物件番号 must convert to Integer. Otherwise the loop stops, and the error is logged
                ' and shown; rows already processed keep their new status.
                oledbcommand.Parameters.AddWithValue("BUKKEN_NO", CInt(_dt.Rows(rIndex).Item("物件番号")))


                Dim reader As OleDb.OleDbDataReader = oledbcommand.ExecuteReader()
                ' Only the existence of a matching row matters. The reader is closed on each pass
                ' before the command runs again.
                If reader.Read Then
                    _dt.Rows(rIndex).Item("ステータス") = 1
                Else
                    _dt.Rows(rIndex).Item("ステータス") = 0
                End If
                reader.Close()

            Next
            ' AcceptChanges keeps the status updates from leaving rows in Modified state.
            _dt.AcceptChanges()

        Catch ex As Exception
            clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod.Name, ex, Nothing, "", 0)
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Finally
            conn.Close()
            conn.Dispose()
            oledbcommand.Dispose()
            ' Recolouring sits in Finally, so the grid is refreshed even when the query failed.
            Call ChangeGridStyle()
        End Try
    End Sub

    ''' <summary>
    ''' データベースの書き込みを行う
    ''' </summary>
    ''' <param name="dtRecord">書込み元データ</param>
    ''' <remarks></remarks>
    Private Sub WriteDB(dtRecord As dsRecord.RECORD_TABLEDataTable)
        ' Upserts one history entry per exported item. An existing entry for the item and soft id
        ' is updated under its RECORD_ID; a new one gets the current maximum ID plus one.
        Dim db As New DBBukkenRecord(Nothing, Nothing)
        Dim bukkenNo As Integer
        Dim intMaxRecordID As Integer
        Dim intBukkenRecordID As Integer
        Dim intBukkenRCount As Integer
        Dim recordOne As clsBukkenRecord = Nothing
        Try


            'BukkenRecordにデータをぶっこむ
            For rIndex As Integer = 0 To dtRecord.Rows.Count - 1
                ' VB compares Nothing as equal to String.Empty, so the first test already skips
                ' rows with no item number.
                If dtRecord(rIndex).BUKKEN_NO <> String.Empty AndAlso dtRecord(rIndex).BUKKEN_NO IsNot Nothing Then

                    ' Integer.Parse throws on non-numeric text. The exception is logged and
                    ' rethrown, and the remaining rows are not processed.
                    bukkenNo = Integer.Parse(dtRecord(rIndex).BUKKEN_NO)

                    intBukkenRCount = db.CheckBukkenRecordCount(bukkenNo, dtRecord(rIndex).SOFT_ID)

                    ' Each insert runs before the next maximum lookup. With a maximum of 40, two
                    ' new items in a row receive 41 and then 42.
                    If intBukkenRCount > 0 Then
                        intBukkenRecordID = db.GetBukkenRecordId(bukkenNo, dtRecord(rIndex).SOFT_ID)
                    Else
                        intMaxRecordID = db.GetMaxBukkenRecordId + 1
                        intBukkenRecordID = intMaxRecordID
                    End If
                    recordOne = New clsBukkenRecord

                    ' Today's date is formatted with en-US and a Gregorian calendar and parsed
                    ' back. This drops the time of day, so RECORD_DATE is midnight, and the year
                    ' does not depend on the user's calendar settings.
                    Dim culture As New CultureInfo("en-US", True)
                    culture.DateTimeFormat.Calendar = New GregorianCalendar

                    Dim strRecordDate As String = DateTime.Now.ToString("yyyy/MM/dd", culture)
                    With recordOne
                        .RECORD_ID = intBukkenRecordID
                        .SOFT_ID = dtRecord(rIndex).SOFT_ID
                        .BUKKEN_NO = bukkenNo
                        .RECORD_DATE = DateTime.ParseExact(strRecordDate, "yyyy/MM/dd", Nothing)

                        ' Picture names are stored as text, and null picture dates are stored as
                        ' DateTime.MinValue.
                        .ImgPhoto_Pict = dtRecord(rIndex).ImgPhoto_Pict.ToString
                        .ImgPhoto_Date = If(dtRecord(rIndex).IsImgPhoto_DateNull, DateTime.MinValue, dtRecord(rIndex).ImgPhoto_Date)

                        .ImgLayout_Pict = dtRecord(rIndex).ImgLayout_Pict.ToString
                        .ImgLayout_Date = If(dtRecord(rIndex).IsImgLayout_DateNull, DateTime.MinValue, dtRecord(rIndex).ImgLayout_Date)

                        .ImgEtc1_Pict = dtRecord(rIndex).ImgEtc1_Pict.ToString
                        .ImgEtc1_Date = If(dtRecord(rIndex).IsImgEtc1_DateNull, DateTime.MinValue, dtRecord(rIndex).ImgEtc1_Date)

                        .ImgEtc2_Pict = dtRecord(rIndex).ImgEtc2_Pict.ToString
                        .ImgEtc2_Date = If(dtRecord(rIndex).IsImgEtc2_DateNull, DateTime.MinValue, dtRecord(rIndex).ImgEtc2_Date)

                        .ImgEtc3_Pict = dtRecord(rIndex).ImgEtc3_Pict.ToString
                        .ImgEtc3_Date = If(dtRecord(rIndex).IsImgEtc3_DateNull, DateTime.MinValue, dtRecord(rIndex).ImgEtc3_Date)

                        .ImgEtc4_Pict = dtRecord(rIndex).ImgEtc4_Pict.ToString
                        .ImgEtc4_Date = If(dtRecord(rIndex).IsImgEtc4_DateNull, DateTime.MinValue, dtRecord(rIndex).ImgEtc4_Date)

                        .ImgEtc5_Pict = dtRecord(rIndex).ImgEtc5_Pict.ToString
                        .ImgEtc5_Date = If(dtRecord(rIndex).IsImgEtc5_DateNull, DateTime.MinValue, dtRecord(rIndex).ImgEtc5_Date)

                        .ImgEtc6_Pict = dtRecord(rIndex).ImgEtc6_Pict.ToString
                        .ImgEtc6_Date = If(dtRecord(rIndex).IsImgEtc6_DateNull, DateTime.MinValue, dtRecord(rIndex).ImgEtc6_Date)

                        .ImgEtc7_Pict = dtRecord(rIndex).ImgEtc7_Pict.ToString
                        .ImgEtc7_Date = If(dtRecord(rIndex).IsImgEtc7_DateNull, DateTime.MinValue, dtRecord(rIndex).ImgEtc7_Date)

                        .ImgEtc8_Pict = dtRecord(rIndex).ImgEtc8_Pict.ToString
                        .ImgEtc8_Date = If(dtRecord(rIndex).IsImgEtc8_DateNull, DateTime.MinValue, dtRecord(rIndex).ImgEtc8_Date)

                    End With

                    ' The same count taken earlier decides whether to update or insert.
                    If intBukkenRCount > 0 Then
                        'すでに掲載開始している物件を更新する
                        If Not db.UpdateBukkenRecord(recordOne) Then
                        End If
                    Else
                        '新規掲載物件であればば登録（ｾｰﾌ)
                        db.InsertBukkenRecord(recordOne)
                    End If
                End If
            Next

        Catch ex As Exception
            clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod.Name & "> 履歴書き込みエラー", ex, Nothing, "", 0)
            ' Rethrown so that OutputPortal reports the export as failed.
            Throw ex
        Finally
            ' Disposes the connection wrapper and the most recent record object.
            If db IsNot Nothing Then
                db.Dispose()
                db = Nothing
            End If

            If recordOne IsNot Nothing Then
                recordOne.Dispose()
                recordOne = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' 今日のデータレコードの件数を取得する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub todayRecordCount(ByRef cCnt As Long, ByRef bCnt As Long)
        ' Fills cCnt and bCnt from GetTodayRecordCount, passing the current time as text in the
        ' same en-US Gregorian format.
        Dim db As New DBBukkenRecord(Nothing, Nothing)
        Dim _cnt As Integer
        Try
            Dim culture As New CultureInfo("en-US", True)
            culture.DateTimeFormat.Calendar = New GregorianCalendar
            Dim strRecordDate As String = DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss", culture)
            ' The loop runs numerically from SoftMode.chintai to SoftMode.baibai. Only those two
            ' values are copied to the ByRef outputs.
            For SoftType As Integer = SoftMode.chintai To SoftMode.baibai
                _cnt = db.GetTodayRecordCount(SoftType, strRecordDate)
                If SoftType = SoftMode.chintai Then
                    cCnt = _cnt
                End If
                If SoftType = SoftMode.baibai Then
                    bCnt = _cnt
                End If
            Next
        Catch ex As Exception
            clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod.Name, ex, Nothing, "", 0)
            ' Errors are logged and rethrown to the caller.
            Throw ex
        End Try

    End Sub

    Private Sub 出力マニュアルToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 出力マニュアルToolStripMenuItem.Click
        Dim url As String = "http://manual.vendor.example/user/other/other-52/other-52.html"
        Dim Result As DialogResult
        ' After the user answers Yes, Process.Start hands the address to the shell's default
        ' handler.
        Result = MessageBox.Show("＠dream-WelleNor 出力マニュアルを開きます。" & vbNewLine & "開く場合は、「はい」を押して下さい。", "出力マニュアル表示", _
                       MessageBoxButtons.YesNo, MessageBoxIcon.Information)
        If Result = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        System.Diagnostics.Process.Start(url)
    End Sub

    Private Sub 連携ソフト変更履歴ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim url As String = "http://www.software.example/wellenor/soft/index.htm#MELRITIA_LEVELUP"
        Dim Result As DialogResult
        ' Same confirm-then-open pattern as the manual menu.
        Result = MessageBox.Show("＠dream-WelleNor 連携ソフト変更履歴を開きます。" & vbNewLine & "開く場合は、「はい」を押して下さい。", _
                                "＠dream-WelleNor 連携ソフト変更履歴表示", _
                       MessageBoxButtons.YesNo, MessageBoxIcon.Information)
        If Result = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        System.Diagnostics.Process.Start(url)
    End Sub

    Private Sub 履歴の削除ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 履歴の削除ToolStripMenuItem.Click
        ' The main form is disabled while the history dialog is open. ServiceType follows the
        ' current soft type.
        Me.Enabled = False

        Using FrmHDel As New HistoryDel
            If _intSoftType = SoftMode.chintai Then
                FrmHDel.ServiceType = SoftMode.chintai
            Else
                FrmHDel.ServiceType = SoftMode.baibai
            End If

            Dim Result As DialogResult = FrmHDel.ShowDialog()


            If Result = Windows.Forms.DialogResult.Cancel Then

            End If
        End Using


        Me.Enabled = True

    End Sub


    ''' <summary>
    ''' 管理者ログイン処理
    ''' </summary>
    ''' <param name="intService"></param>
    ''' <remarks></remarks>
    Private Sub Login(ByVal intService As Integer)
        Try
            ' Or evaluates both sides. An empty value, or Nothing, which VB compares equal to "",
            ' stops before anything opens.
            If _Melritia_UserName = "" Or _Melritia_Password = "" Then
                MsgBox("ユーザ名、またはパスワードが未設定です。" & vbNewLine &
                       "ユーザ名、パスワードが未設定の場合はユーザ様専用管理ページを開く事ができません", MsgBoxStyle.Exclamation, "ユーザ情報不足")
                Exit Sub
            End If

            Dim priceType As String
            If intService = SoftMode.chintai Then
                priceType = "賃貸版"
            Else
                priceType = "売買版"
            End If
            ' Answering No leaves before the form is disabled.
            If MessageBox.Show("さらなり.Portal " & priceType & "管理者ページを開きます。" & vbNewLine &
                           "ログアウト後に再度ログインを行います。" & vbNewLine &
                           "管理者ページを開く場合は、「はい」を押して下さい。", "管理者ページ表示", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Me.Enabled = False
            Me.Cursor = Cursors.WaitCursor
            Dim url As String
            ' The logout page opens first, then the login address. EscapeDataString keeps
            ' characters such as / or # inside their path segment.
            If intService = SoftMode.chintai Then
                System.Diagnostics.Process.Start("http://admin.portal.example/rent/manage/logout")
                url = "http://admin.portal.example/rent/manage/" & Uri.EscapeDataString(_Melritia_UserName) & "/" & Uri.EscapeDataString(_Melritia_Password)
            Else
                System.Diagnostics.Process.Start("http://admin.portal.example/sale/manage/logout")
                url = "http://admin.portal.example/sale/manage/" & Uri.EscapeDataString(_Melritia_UserName) & "/" & Uri.EscapeDataString(_Melritia_Password)
            End If
            System.Diagnostics.Process.Start(url)
        Catch ex As Exception
            clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod.Name, ex, Nothing, "", 0)
        Finally
            ' The form is re-enabled and the cursor restored on every path, including errors.
            Me.Enabled = True
            Me.Cursor = Cursors.Default
        End Try

    End Sub


    Private Sub ToolStripDropDownButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripDropDownButton1.Click
        ' Opens the management page for the service that matches the current soft type.
        If _intSoftType = SoftMode.chintai Then
            Login(SoftMode.chintai)
        Else
            Login(SoftMode.baibai)
        End If

    End Sub
    ''' <summary>
    ''' 出力設定画面の表示
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsmiSetting_Click(sender As System.Object, e As System.EventArgs) Handles tsmiSetting.Click
        ' Shows the same option dialog as option-setting start-up, with the main form disabled
        ' until it closes.
        Me.Enabled = False

        Using FrmOption As New BukkenOption
            If _intSoftType = SoftMode.chintai Then
                FrmOption.ServiceType = SoftMode.chintai

            Else
                FrmOption.ServiceType = SoftMode.baibai

            End If

            Dim Result As DialogResult = FrmOption.ShowDialog()

            If Result = Windows.Forms.DialogResult.Cancel Then

            End If
        End Using


        Me.Enabled = True
    End Sub
End Class
