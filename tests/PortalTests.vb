Imports System.Text

''' <summary>The jobs that talk to the portal: account sign-in, output, upload, administrator page.</summary>
Public Class PortalTests
    Inherits AppFolder

    ''' <summary>
    ''' Starts the servers (only the first call does anything) and empties the account table. It
    ''' then resets the shared mdlDataBox fields that every test reads: soft type 1, not HP output
    ''' mode, the web service's credentials, and no pictures.
    ''' </summary>
    Public Sub New()
        Portal.Start()
        PrepareAccountTable(False)
        mdlDataBox._intSoftType = 1
        mdlDataBox._HpOutputMode = False
        mdlDataBox._Melritia_UserName = User
        mdlDataBox._Melritia_Password = Password
        mdlDataBox._Melritia_Picture = False
    End Sub

    ''' <summary>
    ''' Assigns to the function name, so the account is returned after DBClose and the Using
    ''' disposal have both run.
    ''' </summary>
    Private Shared Function StoredAccount() As clsAccountMast
        Using db As New DBAccountMast
            StoredAccount = db.GetLoginAccount()
            db.DBClose()
        End Using
    End Function

    ''' <summary>The main window with the sample listings read, as the toolbar's open does it.</summary>
    Private Shared Function MainWithListings() As MainForm
        Dim form As New MainForm
        ' ReadFile is private, so it is reached by reflection.
        CallPrivate(form, "ReadFile", SampleCsv)
        Return form
    End Function

    <Fact>
    Public Sub AccountDialogChecksTheFieldsThenAddsAndUpdatesASignedInAccount()
        Using form As New AccountSetForm
            form.Show()
            ' Fills the two boxes, then invokes the private validation with a one-element array.
            ' Invoke writes a ByRef argument back into that array, so args(0) carries the message
            ' after the call.
            Dim check = Function(userName As String, password As String) As String
                            form.txtUserName.Text = userName
                            form.txtUserPassword.Text = password
                            Dim args As Object() = {""}
                            CallPrivate(form, "ControlValueValidation", args)
                            Return CStr(args(0))
                        End Function
            ' The user ID is checked before the password. An empty value and a value that is not
            ' half-width alphanumeric each give their own message.
            Assert.Equal("ユーザーIDが未入力です。", check("", "x"))
            Assert.Equal("ユーザーIDに入力できるは、半角英数のみです。", check("ユーザ", "x"))
            Assert.Equal("パスワードが未入力です。", check("user1", ""))
            Assert.Equal("パスワードに入力できるは、半角英数のみです。", check("user1", "pass-1"))

            form.txtUserName.Text = User
            form.txtUserPassword.Text = "wrong1"
            ' Answer starts watching before the click because the message box is modal and
            ' PerformClick blocks until the box is closed.
            Dim refused = Answer("アカウント設定", "OK")
            form.btnSave.PerformClick()
            Assert.True(refused.Result)
            ' The web service refuses the wrong password, so nothing is stored and the stored
            ' account has no user name.
            Assert.Null(StoredAccount().USER_NAME)

            form.txtUserPassword.Text = Password
            Dim added = Answer("登録完了", "OK")
            form.btnSave.PerformClick()
            Assert.True(added.Result)
        End Using
        Assert.Equal(Password, StoredAccount().USER_PASSWORD)

        Using form As New AccountSetForm
            form.Show()
            ' A save whose database step throws is reported.
            ExecuteSql("ALTER TABLE MST_LOGIN_ACCOUNT RENAME TO MST_LOGIN_ACCOUNT_KEPT")
            Dim failed = Answer("アカウント設定画面", "OK")
            form.btnSave.PerformClick()
            Assert.True(failed.Result)
            ExecuteSql("ALTER TABLE MST_LOGIN_ACCOUNT_KEPT RENAME TO MST_LOGIN_ACCOUNT")

            Dim updated = Answer("更新完了", "OK")
            form.btnSave.PerformClick()
            Assert.True(updated.Result)
        End Using
    End Sub

    <Fact>
    Public Sub PortalOutputStopsWithoutATickOnALockOrANoAndAtTheExportPermission()
        Using form = MainWithListings()
            Dim dt = CType(form.DataGridView2.DataSource, DataTable)
            ' With every row unticked, the output stops at the "no data selected" box.
            For Each row As DataRow In dt.Rows
                row("選択") = False
            Next
            Dim unticked = Answer("データ未選択", "OK")
            form.OutputPortal()
            Assert.True(unticked.Result)

            dt.Rows(0)("選択") = True
            ' An existing lock file stops the output, and the output leaves that file in place. It
            ' is deleted afterwards so that the next step gets past the lock check.
            File.WriteAllText(Path.Combine(Folder, "Melritia_LockFile.xml"), "")
            Dim locked = Answer("ポータル出力", "OK")
            form.OutputPortal()
            Assert.True(locked.Result)
            Assert.True(File.Exists(Path.Combine(Folder, "Melritia_LockFile.xml")))
            File.Delete(Path.Combine(Folder, "Melritia_LockFile.xml"))

            ' Declining the confirmation leaves the listings bound to the grid.
            Dim declined = Answer("CSVデータ出力開始", "No")
            form.OutputPortal()
            Assert.True(declined.Result)
            Assert.NotNull(form.DataGridView2.DataSource)

            ' The account passes the sign-in; the export permission, a licence check, refuses.
            Dim confirmed = Answer("CSVデータ出力開始", "Yes")
            Dim refused = Answer("連携確認", "OK")
            form.OutputPortal()
            Assert.True(confirmed.Result)
            Assert.True(refused.Result)
            Assert.Null(form.DataGridView2.DataSource)
            Assert.False(File.Exists(Path.Combine(Folder, "melritia", "zip", User & ".zip")))
        End Using
    End Sub

    <Fact>
    Public Sub OutputBehindTheLicenceCheckWritesZipsUploadsAndRecords()
        ' Behind the export permission, OutputPortal's chain as it joins it.
        Dim updbukken = Path.Combine(Folder, "melritia", "updbukken")
        Directory.CreateDirectory(updbukken)
        ' The pending update and delete CSVs are copied into updbukken, beside the photo file
        ' 101.jpg.
        For Each pending In {"MelritiaUpdate.csv", "MelritiaDel.csv"}
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", pending), Path.Combine(updbukken, pending))
        Next
        File.WriteAllText(Path.Combine(Folder, "101.jpg"), "photo")
        mdlDataBox._dtMelritiaLayout = New DataTable("SarabariLayout")
        mdlDataBox._dtMelritiaLayout.Columns.Add("さらなり画像")
        mdlDataBox._dtMelritiaLayout.Columns.Add("割付画像")
        mdlDataBox._dtMelritiaLayout.Columns.Add("column")
        ' Makes one layout row per _strGazou entry, with its column name in the third field; only
        ' the first row maps to 写真1.
        For i = 0 To mdlDataBox._strGazou.Length - 1
            mdlDataBox._dtMelritiaLayout.Rows.Add("画像" & (i + 1), If(i = 0, "写真1", ""), mdlDataBox._strGazou(i))
        Next

        Using form = MainWithListings()
            Dim listings = CType(form.DataGridView2.DataSource, DataTable)
            listings.Rows(0)("写真1") = Folder & "\101.jpg"
            ' The third listing is unticked, and CheckDB later has to give it status 0.
            listings.Rows(2)("選択") = False
            ' The chain runs twice. The second pass shows that a repeated output rewrites the same
            ' files, and that the maximum record id is still 4 afterwards.
            For output = 1 To 2
                Dim dtRecord As New dsRecord.RECORD_TABLEDataTable
                Assert.True(New clsCsvOutPut().OutPutCsv(dtRecord, form.DataGridView2))

                Dim csvPath = Path.Combine(Folder, "melritia", "MelritiaCsvData", "MelritiaCsvData.csv")
                Dim lines = File.ReadAllLines(csvPath, Encoding.GetEncoding("Shift_JIS"))
                Assert.Equal(5, lines.Length)
                Assert.StartsWith("StockId,ClientId,", lines(0))
                Assert.Contains(",101.jpg,", lines(1))
                ' A field containing a comma is quoted, and embedded double quotes are doubled.
                Assert.Contains(",""駐車場あり, 角部屋"",", lines(1))
                Assert.Contains(",""""""駅近"""""",", lines(1))
                ' TextFieldParser honours the quoting, so every row must parse to exactly as many
                ' fields as the header. Listing 102's empty Bus2 is written as the text NULL.
                Using parser As New FileIO.TextFieldParser(csvPath, Encoding.GetEncoding("Shift_JIS")) With {.Delimiters = {","}}
                    Dim header = parser.ReadFields()
                    While Not parser.EndOfData
                        Dim fields = parser.ReadFields()
                        Assert.Equal(header.Length, fields.Length)
                        ' Listing 102's empty second-route minutes.
                        If fields(Array.IndexOf(header, "StockNumber")) = "102" Then Assert.Equal("NULL", fields(Array.IndexOf(header, "Bus2")))
                    End While
                End Using
                Assert.Contains(",102,", lines(2))
                Assert.Contains(",104,", lines(3))
                Assert.Matches("^NULL,user1,4,(NULL,)+900,(NULL,)+True,(NULL,)+$", lines(4))
                Assert.True(File.Exists(Path.Combine(Folder, "melritia", "MelritiaCsvData", "101.jpg")))
                Dim zipFile = Path.Combine(Folder, "melritia", "zip", User & ".zip")
                Assert.True(File.Exists(zipFile))

                ' chkUpdFileExist runs before the upload. A first result of 0 means success, and
                ' the server must then hold a byte-identical zip plus a .end file beside it.
                Dim upload As New clsFTPClass.FtpInfo With {.ftpHost = FtpHost, .filePath = zipFile, .ftpName = "rentportal", .ftpPassWord = FtpPassword, .soft = 1}
                Dim ftp As New clsFTPClass
                ftp.chkUpdFileExist(upload)
                Dim result() As Integer = Nothing
                ftp.FtpUploadEx(result, upload)
                Assert.Equal(0, result(0))
                Assert.Equal(File.ReadAllBytes(zipFile), File.ReadAllBytes(Path.Combine(FtpRoot, User & ".zip")))
                Assert.True(File.Exists(Path.Combine(FtpRoot, User & ".end")))

                CallPrivate(form, "WriteDB", dtRecord)
                ' The output and the history write closed the database they opened.
                Assert.Equal(0, DatabaseHandles())
                Using db As New DBBukkenRecord
                    Assert.Equal(4, db.GetMaxBukkenRecordId())
                    Assert.Equal("写真1", db.GetBukkenRecord(101, 1).ImgPhoto_Pict)
                    db.DBClose()
                End Using
            Next
            CallPrivate(form, "CheckDB", 1)
            ' Status follows the ticks: 1 for the two ticked listings and 0 for the unticked third
            ' one.
            Assert.Equal({1, 1, 0}, listings.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("ステータス"))))
        End Using
    End Sub

    <Fact>
    Public Sub UploadWithARefusedLoginGivesTheFailureStatus()
        Dim zipFile = Path.Combine(Folder, "melritia", "zip", User & ".zip")
        Directory.CreateDirectory(Path.GetDirectoryName(zipFile))
        File.WriteAllText(zipFile, "zip")
        ' The FTP server knows only the rentportal account, so logging in as saleportal is
        ' refused, and FtpUploadEx reports a nonzero status.
        Dim upload As New clsFTPClass.FtpInfo With {.ftpHost = FtpHost, .filePath = zipFile, .ftpName = "saleportal", .ftpPassWord = FtpPassword, .soft = 2}
        Dim result() As Integer = Nothing
        Call New clsFTPClass().FtpUploadEx(result, upload)
        Assert.NotEqual(0, result(0))

        ' A server that can't be reached: the check before the upload comes back all the same.
        upload.ftpHost = "ftp://127.0.0.1:" & FreePort() & "/"
        Call New clsFTPClass().chkUpdFileExist(upload)
        Assert.False(File.Exists(Path.Combine(FtpRoot, User & ".end")) AndAlso File.ReadAllText(Path.Combine(FtpRoot, User & ".zip")) = "zip")
    End Sub

    <Fact>
    Public Sub AdministratorPageNeedsTheAccountThenOpensLogoutAndManagePages()
        Dim browserLog = Path.Combine(Folder, "browser.log")
        ' The browser directory on PATH is put first, so the program's browser launches run from
        ' there and write to BROWSER_LOG.
        Environment.SetEnvironmentVariable("BROWSER_LOG", browserLog)
        Environment.SetEnvironmentVariable("PATH", Path.Combine(RepoRoot, "stubs", "browser") & ":" & Environment.GetEnvironmentVariable("PATH"))
        Using form As New MainForm
            ' With an empty user name, Login(2) stops at the missing-information box, and no
            ' browser is launched.
            mdlDataBox._Melritia_UserName = ""
            Dim missing = Answer("ユーザ情報不足", "OK")
            CallPrivate(form, "Login", 2)
            Assert.True(missing.Result)
            Assert.False(File.Exists(browserLog))

            mdlDataBox._Melritia_UserName = User
            Dim asked = Answer("管理者ページ表示", "Yes")
            CallPrivate(form, "Login", 2)
            Assert.True(asked.Result)
        End Using
        ' Gives the launched browser processes time to write their lines. The expected order is
        ' the logout page first, then the manage page with the user and password in its path.
        Threading.Thread.Sleep(1000)
        Assert.Equal({"http://admin.portal.example/sale/manage/logout", "http://admin.portal.example/sale/manage/" & User & "/" & Password}, File.ReadAllLines(browserLog))
    End Sub

End Class
