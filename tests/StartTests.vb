''' <summary>The start, run as its own process the way a user starts the program.</summary>
Public Class StartTests

    <Fact>
    Public Sub FirstStandaloneStartSetsUpTheDatabaseAndOpensTheMainWindow()
        Using app As New AppProcess("db/C11ProDB.mdb")
            app.Start()
            ' The main window shows only once its load, with the account set-up, is through.
            Assert.NotNull(app.WaitWindow("＠dream-WelleNor"))
            Assert.True(Directory.Exists(Path.Combine(app.Folder, "melritia", "log")))
            Assert.True(Directory.Exists(Path.Combine(app.Folder, "melritia", "zip")))
            Using db As New DBAccountMast
                Assert.True(db.CheckMSTLoginAccount())
                db.DBClose()
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub StartWithNoStoredAccountAsksForTheLoginAccount()
        Using app As New AppProcess("B_db/B11SimDB.mdb")
            AppFolder.PrepareAccountTable(False)
            app.Start()
            Assert.NotNull(app.WaitWindow("アカウント設定"))
        End Using
    End Sub

    <Fact>
    Public Sub StandaloneStartTakesTheVersionFromTheDatabaseFileName()
        ' A sales database: the administrator page opens the sales pages of the stored account.
        Using app As New AppProcess("db/B11ProDB.mdb")
            AppFolder.PrepareAccountTable(True)
            app.Start()
            Dim main = app.WaitWindow("＠dream-WelleNor")
            Screen.Run("xdotool", "mousemove --window " & main & " 235 68 click 1")
            Assert.True(Answer("管理者ページ表示", "Yes").Result)
            Threading.Thread.Sleep(2000)
            Assert.Equal({"http://admin.portal.example/sale/manage/logout", "http://admin.portal.example/sale/manage/" & User & "/" & Password},
                         File.ReadAllLines(Path.Combine(app.Folder, "browser.log")))
        End Using
    End Sub

    <Fact>
    Public Sub SwitchStartReadsTheCsvAndOutputsAtOnceThenEnds()
        For Each switch In {"ce", "ch"}
            Using app As New AppProcess()
                AppFolder.PrepareAccountTable(True)
                app.Start(switch & " " & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "C_WelleNor.csv"))
                ' The HP output mode (ch) does not ask before the output.
                If switch = "ce" Then Assert.True(Answer("CSVデータ出力開始", "Yes").Result)
                Assert.True(Answer("連携確認", "OK").Result)
                Assert.True(app.WaitExit())
            End Using
        Next
    End Sub

    <Fact>
    Public Sub SettingsSwitchOpensOnlyTheOutputSettingsDialog()
        Using app As New AppProcess()
            AppFolder.PrepareAccountTable(True)
            app.Start("cs")
            Assert.NotNull(app.WaitWindow("賃貸版出力設定"))
            Click("終了")
            Assert.True(app.WaitExit())
        End Using
    End Sub

    <Fact>
    Public Sub StandaloneStartWithoutAMatchingDatabaseShowsTheStartErrorAndEnds()
        ' Three digits before ProDB do not name a version.
        Using app As New AppProcess("db/B123ProDB.mdb")
            app.Start()
            Assert.NotNull(app.WaitWindow("起動エラー"))
            Click("OK")
            Assert.True(app.WaitExit())
            Assert.Contains("起動エラー", app.Log())
        End Using
    End Sub

End Class
