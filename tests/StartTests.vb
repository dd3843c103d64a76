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
            DBWrapper.SetMDBPassword()
            Using db As New DBAccountMast
                db.CreateMSTLoginAccount()
                db.DBClose()
            End Using
            app.Start()
            Assert.NotNull(app.WaitWindow("アカウント設定"))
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
