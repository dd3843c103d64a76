Public Class StartTests

    <Fact>
    Public Sub StandaloneStartOpensTheMainWindowForTheListingDatabase()
        Using app As New AppProcess("db/C11ProDB.mdb")
            app.Start()
            Assert.NotNull(app.WaitWindow("＠dream-WelleNor"))
            Assert.True(Directory.Exists(Path.Combine(app.Folder, "melritia", "log")))
            Assert.True(Directory.Exists(Path.Combine(app.Folder, "melritia", "zip")))
        End Using
    End Sub

    <Fact>
    Public Sub StandaloneStartWithoutAMatchingDatabaseShowsTheStartErrorAndEnds()
        ' Three digits before ProDB do not name a version.
        Using app As New AppProcess("db/B123ProDB.mdb")
            app.Start()
            Assert.NotNull(app.WaitWindow("起動エラー"))
            app.Click("OK")
            Assert.True(app.WaitExit())
            Assert.Contains("起動エラー", app.Log())
        End Using
    End Sub

End Class
