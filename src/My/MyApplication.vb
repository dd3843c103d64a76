' Runs once when the application starts. It creates the melritia log and zip folders beside the
' executable and stores the executable's folder in mdlDataBox. It then sets the soft type: from
' the database files found on disk when there is no command-line text, or from a two-letter mode
' argument when there is. Next it reads the lock file through clsxml. Last it builds the layout
' and viewer-setting tables, loading each from its XML file when that file exists. Every result
' goes into shared mdlDataBox fields that the rest of the program reads.
Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices

Namespace My
Partial Class MyApplication

    ''' <summary>
    ''' The steps write mdlDataBox in order: _ApplicationPath is set before the database folder
    ''' lookup that builds its paths from it.
    ''' </summary>
    Private Sub MyApplication_Startup(ByVal sender As Object, _
                                  ByVal e As StartupEventArgs) Handles Me.Startup

        '--exeファイルのあるパスを取得する
        Dim exePath As String = System.Reflection.Assembly.GetExecutingAssembly().Location
        '--exeファイルのあるディレクトリを取得する
        Dim strPath As String = System.IO.Path.GetDirectoryName(exePath)

        '---初期設定
        Dim objxml As clsxml
        ' strStart receives the lowercased first argument, which the Select Case below turns into
        ' a soft type and mode.
        Dim strStart As String = String.Empty
        Dim strEntrance As String = String.Empty
        Dim strHPMode As String = String.Empty
        Dim strSetMode As String = String.Empty

        '---ログファイルを格納するためのディレクトリ生成
        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\melritia\log") = False Then
            ' CreateDirectory also creates the missing melritia parent, so one call covers both
            ' levels.
            System.IO.Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\melritia\log")
        End If
        '---ZIPファイルを一時格納するためのディレクトリ生成
        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\melritia\zip") = False Then
            System.IO.Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\melritia\zip")
        End If

        '---グローバル変数にApplicationPathを格納
        mdlDataBox._ApplicationPath = strPath

        ' Command() returns the raw argument text. When it is empty this is a standalone start, so
        ' the soft type must come from the database files on disk.
        If String.IsNullOrEmpty(Command()) = True Then
            ''---コマンドによる引数がない場合（サラナリポータル単独起動用）
            '----------------------------------
            'ソフト判定
            '----------------------------------
            '---パスが取得できた場合
            '○ 保存方式の再設定(2016/12/03)
            '   'サラナリ用DB格納フォルダB_dbの他にdbもファイルがあるかないか
            '   'db内データベースファイル名 B11ProDB.mdb と C11ProDB.mdbの両方か
            Dim strDataBasePath As String = String.Empty
            mdlDataBox._blnIndividualStart = True
            ' The db check runs after the B_db check, so when both folders exist strDataBasePath
            ' ends with \db.
            If System.IO.Directory.Exists(mdlDataBox._ApplicationPath & "\B_db") Then
                strDataBasePath = mdlDataBox._ApplicationPath & "\B_db"
            End If
            If System.IO.Directory.Exists(mdlDataBox._ApplicationPath & "\db") Then
                strDataBasePath = mdlDataBox._ApplicationPath & "\db"
            End If
            If strDataBasePath <> String.Empty Then
                Dim dirdb As New System.IO.DirectoryInfo(strDataBasePath)
                Dim arrfle() As System.IO.FileInfo
                Dim strFileChk As String
                ' ProDB files are searched first, and SimDB files only when no file ends in
                ' ProDB.mdb. A folder holding only X1ProDB.mdb therefore never reaches the SimDB
                ' search, and the soft type stays unset.
                arrfle = dirdb.GetFiles("*ProDB.mdb")
                strFileChk = "^[BC]\d{1,2}ProDB.mdb" 'データベースファイルの先頭にはBxxもしくはCxxの形式で英字+桁数が1桁or2桁で連続している事。
                If arrfle.Length = 0 Then
                    arrfle = dirdb.GetFiles("*SimDB.mdb")
                    strFileChk = "^[BC]\d{1,2}SimDB.mdb" 'データベースファイルの先頭にはBxxもしくはCxxの形式で英字+桁数が1桁or2桁で連続している事。
                End If
                Dim fleObj As System.IO.FileInfo
                For Each fleObj In arrfle
                    ' The case-sensitive pattern needs B or C followed by one or two digits.
                    ' B11ProDB.mdb passes and gives "b" after lowercasing, while b11ProDB.mdb is
                    ' skipped. The first matching file decides the type, and Exit For ends the
                    ' scan.
                    If System.Text.RegularExpressions.Regex.IsMatch(fleObj.Name, strFileChk) Then
                        Dim strfirstletter As String = fleObj.Name.ToLower.Substring(0, 1)
                        If strfirstletter = "c" Then
                            mdlDataBox._intSoftType = SoftMode.chintai
                            Exit For
                        ElseIf strfirstletter = "b" Then
                            mdlDataBox._intSoftType = SoftMode.baibai
                            Exit For
                        End If
                    End If

                Next
            End If

            ' Environment.Exit ends the process at once, so none of the later steps run when no
            ' folder was found or the soft type is still 0.
            If strDataBasePath = String.Empty OrElse mdlDataBox._intSoftType = 0 Then
                clsLogger.WarnOut(Reflection.MethodBase.GetCurrentMethod().Name & " 起動エラー", Nothing, Nothing, "", 0)
                MessageBox.Show("起動できません。", "起動エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Environment.Exit(0)
            End If
        Else
            '---コマンドラインから直接呼ばれた場合
            Dim MyArgs As Collections.ObjectModel.ReadOnlyCollection(Of String) = Application.CommandLineArgs
            ' Arguments are taken by position: the first is the mode code and the second is kept
            ' as the file path. Any further arguments are ignored.
            If MyArgs.Count > 0 Then
                For i As Integer = 0 To MyArgs.Count - 1
                    Select Case i
                        Case 0 '---コマンドによる引数第一番目
                            strStart = MyArgs(0).ToLower()
                        Case 1 '---コマンドによる引数第二番目
                            mdlDataBox._strFilePath = MyArgs(1)
                        Case Else
                    End Select
                Next
                '----------------------------------
                'ソフト判定
                '----------------------------------
                '---コマンドによるソフトの区別判断(2016/12/03)
                Select Case strStart
                    ' The first letter picks the soft type and the second the mode: e sets nothing
                    ' more, h sets _HpOutputMode and s sets _OptionSetMode. For example "bh" gives
                    ' baibai with HP output. An unknown code changes none of these, and startup
                    ' goes on.
                    Case "ce"
                        mdlDataBox._intSoftType = SoftMode.chintai
                    Case "ch"
                        mdlDataBox._intSoftType = SoftMode.chintai
                        mdlDataBox._HpOutputMode = True
                    Case "cs"
                        mdlDataBox._intSoftType = SoftMode.chintai
                        mdlDataBox._OptionSetMode = True
                    Case "be"
                        mdlDataBox._intSoftType = SoftMode.baibai
                    Case "bh"
                        mdlDataBox._intSoftType = SoftMode.baibai
                        mdlDataBox._HpOutputMode = True
                    Case "bs"
                        mdlDataBox._intSoftType = SoftMode.baibai
                        mdlDataBox._OptionSetMode = True
                    Case Else

                End Select
            End If
        End If

        '---ログインチェック
        objxml = New clsxml
        ' The lock file is read only after the soft type is settled and before the settings tables
        ' are built.
        objxml.xml_LockFile_Read()
        objxml = Nothing

        '------------
        '間取り設定
        '------------
        mdlDataBox._dtMelritiaLayout = New DataTable("SarabariLayout")
        ' The columns are added before ReadXml, so the loaded rows have a schema to fill. When the
        ' file is absent the table stays empty.
        With mdlDataBox._dtMelritiaLayout
            .Columns.Add("さらなり画像", GetType(String))
            .Columns.Add("割付画像", GetType(String))
            .Columns.Add("column", GetType(String))
        End With
        '--間取りファイル存在チェック（あればロード）
        If System.IO.File.Exists(strPath & "\melritia\MelritiaLayout.xml") = True Then
            mdlDataBox._dtMelritiaLayout.ReadXml(strPath & "\melritia\MelritiaLayout.xml")
        End If

        '------------
        'ポータルビューア設定内容
        '------------
        mdlDataBox.dtBukkenInfo = New DataTable("BukkenSetting")
        With mdlDataBox.dtBukkenInfo
            .Columns.Add("住所", GetType(Boolean))
            .Columns.Add("駅1", GetType(Boolean))
            .Columns.Add("駅2", GetType(Boolean))
            .Columns.Add("駅3", GetType(Boolean))
            .Columns.Add("バス徒歩1", GetType(Boolean))
            .Columns.Add("バス徒歩2", GetType(Boolean))
            .Columns.Add("バス徒歩3", GetType(Boolean))
            .Columns.Add("特記事項", GetType(Boolean))
            .Columns.Add("画像", GetType(Boolean))
        End With
        '--ファイル存在チェック（あればロード）
        If System.IO.File.Exists(strPath & "\melritia\BukkenSetting.xml") = True Then
            mdlDataBox.dtBukkenInfo.ReadXml(strPath & "\melritia\BukkenSetting.xml")
            ' Only the first row is used, and each of its nine columns must hold a Boolean value
            ' for the CType casts to succeed. A file with no rows leaves every flag unchanged.
            If mdlDataBox.dtBukkenInfo.Rows.Count > 0 Then
                With mdlDataBox.dtBukkenInfo
                    mdlDataBox._Melritia_AddressCheck = CType(.Rows(0)("住所"), Boolean)
                    mdlDataBox._Melritia_StationCheck1 = CType(.Rows(0)("駅1"), Boolean)
                    mdlDataBox._Melritia_StationCheck2 = CType(.Rows(0)("駅2"), Boolean)
                    mdlDataBox._Melritia_StationCheck3 = CType(.Rows(0)("駅3"), Boolean)
                    mdlDataBox._Melritia_BusWalk1 = CType(.Rows(0)("バス徒歩1"), Boolean)
                    mdlDataBox._Melritia_BusWalk2 = CType(.Rows(0)("バス徒歩2"), Boolean)
                    mdlDataBox._Melritia_BusWalk3 = CType(.Rows(0)("バス徒歩3"), Boolean)
                    mdlDataBox._Melritia_Tokkizikou = CType(.Rows(0)("特記事項"), Boolean)
                    mdlDataBox._Melritia_Picture = CType(.Rows(0)("画像"), Boolean)
                End With
            End If
        Else
            ' Without the settings file only the address and picture flags are switched on. The
            ' other seven keep whatever value they already held.
            mdlDataBox._Melritia_AddressCheck = True
            mdlDataBox._Melritia_Picture = True
        End If


    End Sub

    Private Sub MyApplication_UnhandledException(ByVal sender As Object, _
                                                 ByVal e As UnhandledExceptionEventArgs) _
                                                 Handles Me.UnhandledException

        ' The exception text is shown to the user in a dialog.
        MessageBox.Show(e.Exception.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        MsgBox(e.Exception.Message)

    End Sub

End Class
End Namespace
