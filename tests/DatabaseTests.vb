''' <summary>The output history and the login account in the shipped database.</summary>
Public Class DatabaseTests
    Inherits AppFolder

    ''' <summary>
    ''' xUnit builds this class for each test, so the password is set before each one; the password
    ''' test below relies on it being set already.
    ''' </summary>
    Public Sub New()
        DBWrapper.SetMDBPassword()
    End Sub

    ''' <summary>
    ''' RECORD_DATE comes back as today rather than this value, as the look-up test checks.
    ''' </summary>
    Private Shared Function Record(id As Integer, softId As Integer, bukkenNo As Integer) As clsBukkenRecord
        Return New clsBukkenRecord With {.RECORD_ID = id, .SOFT_ID = softId, .BUKKEN_NO = bukkenNo, .ImgPhoto_Pict = "101_1.jpg",
                                         .ImgPhoto_Date = New DateTime(2026, 11, 2, 9, 30, 0), .RECORD_DATE = New DateTime(2026, 11, 2)}
    End Function

    ''' <summary>
    ''' Each record goes in through the program's own data class and must report success.
    ''' </summary>
    Private Shared Sub Insert(ParamArray records() As clsBukkenRecord)
        Using db As New DBBukkenRecord
            For Each r In records
                Assert.True(db.InsertBukkenRecord(r))
            Next
            db.DBClose()
        End Using
    End Sub

    <Fact>
    Public Sub AccountDialogLoadsTheStoredAccount()
        Using db As New DBAccountMast
            db.CreateMSTLoginAccount()
            db.AddLoginAccount(New clsAccountMast With {.USER_NAME = "user1", .USER_PASSWORD = "pass1"})
            db.DBClose()
        End Using
        Using form As New AccountSetForm
            form.Show()
            Assert.Equal("user1", form.txtUserName.Text)
            Assert.Equal("pass1", form.txtUserPassword.Text)
        End Using
    End Sub

    <Fact>
    Public Sub OpenRefusesAnotherFileThenMarksTheListingsAlreadyOutputForThisVersion()
        ' Records exist for 101 under SOFT_ID 1 and 102 under SOFT_ID 2; with soft type 1, only
        ' the first CSV row is expected to show status 1.
        Insert(Record(1, 1, 101), Record(2, 2, 102))
        mdlDataBox._intSoftType = 1
        mdlDataBox._HpOutputMode = False
        Using form As New MainForm
            ' Picks csv in the open dialog, which starts at the file last opened (Mono hands it back as
            ' a / path), and tells whether the refusal showed within the seconds given.
            Dim pick = Function(csv As String, seconds As Integer)
                           GetType(MainForm).GetField("_filepath", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(form, csv)
                           Dim refused = Task.Run(Function()
                                                      ' After a second xdotool presses Return in the open
                                                      ' dialog, accepting the preset path; the refusal box
                                                      ' is then awaited and dismissed.
                                                      Screen.Run("xdotool", "sleep 1 key --window " & FindWindow("Open") & " Return")
                                                      Dim shown = FindWindow("読み込み失敗", seconds) IsNot Nothing
                                                      If shown Then Click("OK")
                                                      Return shown
                                                  End Function)
                           ' The click blocks in the modal dialog while the task drives it, so the
                           ' result is read only after it returns.
                           form.openToolButton.PerformClick()
                           Return refused.Result
                       End Function
            ' A file of the wrong kind is refused and leaves the grid unbound; the sample then
            ' loads with no refusal within five seconds.
            Assert.True(pick(Path.Combine(Path.GetDirectoryName(SampleCsv), "MelritiaDel.csv"), 30))
            Assert.Null(form.DataGridView2.DataSource)
            Assert.False(pick(SampleCsv, 5))
            Dim dt = CType(form.DataGridView2.DataSource, DataTable)
            Assert.Equal({1, 0, 0}, dt.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("ステータス"))))
            Assert.Equal("10101", dt.Rows(0)("レインズ番号"))
            Assert.Equal(Color.PaleGreen, form.DataGridView2.Rows(0).DefaultCellStyle.BackColor)
            Assert.Contains("選択数 : 3 件 / 全物件数 : 3件", form.toolstriplbOutPutCount.Text)
        End Using
    End Sub

    <Fact>
    Public Sub HistoryDialogListsJumpsSelectsAllAndDeletesThisVersionsRecords()
        Insert(Record(1, 1, 205), Record(2, 1, 103), Record(3, 2, 150))
        Using form As New HistoryDel With {.ServiceType = 1}
            form.Show()
            ' Only SOFT_ID 1 records are listed, in ascending listing order; record 150 of SOFT_ID
            ' 2 is left out.
            Assert.Equal({103, 205}, form.grdBukken.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells("BUKKEN_NO").Value)))

            form.txtNo.Text = "20"
            ' Typing 20 and pressing Enter is expected to select row 1, listing 205.
            CallPrivate(form, "txtNo_KeyPress", form.txtNo, New KeyPressEventArgs(ControlChars.Cr))
            Assert.True(form.grdBukken.Rows(1).Selected)

            form.btnAll.Checked = True
            ' Answer starts before the click because the confirmation box blocks the click until
            ' it is answered.
            Dim yes = Answer("出力履歴削除", "Yes")
            form.btnDel.PerformClick()
            yes.Wait()
            Assert.Equal(0, form.grdBukken.Rows.Count)
        End Using
        Using db As New DBBukkenRecord
            ' Only this version's records go: 205 of SOFT_ID 1 is deleted, 150 of SOFT_ID 2 stays.
            Assert.Equal(0, db.CheckBukkenRecordCount(205, 1))
            Assert.Equal(1, db.CheckBukkenRecordCount(150, 2))
            db.DBClose()
        End Using
    End Sub

    <Fact>
    Public Sub RecordIsInsertedThenUpdatedAndFoundByItsLookUps()
        Insert(Record(4, 1, 101), Record(7, 2, 101))
        Using db As New DBBukkenRecord
            ' The maximum id spans both SOFT_IDs (7), while look-ups by listing and SOFT_ID find
            ' the SOFT_ID 1 record (id 4).
            Assert.Equal(7, db.GetMaxBukkenRecordId())
            Assert.Equal(4, db.GetBukkenRecordId(101, 1))
            Assert.Equal(1, db.CheckBukkenRecordCount(101, 1))
            Assert.Equal(0, db.CheckBukkenRecordCount(102, 1))
            Dim stored = db.GetBukkenRecord(101, 1)
            Assert.Equal(New DateTime(2026, 11, 2, 9, 30, 0), stored.ImgPhoto_Date)
            Assert.Equal(DateTime.Today, stored.RECORD_DATE)
            Assert.Equal(1, db.GetTodayRecordCount(1, DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss")))

            Dim changed = Record(4, 1, 101)
            changed.ImgPhoto_Pict = "101_2.jpg"
            Assert.True(db.UpdateBukkenRecord(changed))
            Assert.Equal("101_2.jpg", db.GetBukkenRecord(101, 1).ImgPhoto_Pict)
            ' The update changes only the SOFT_ID 1 record; the SOFT_ID 2 record for 101 keeps its
            ' picture.
            Assert.Equal("101_1.jpg", db.GetBukkenRecord(101, 2).ImgPhoto_Pict)
            db.DBClose()
        End Using
    End Sub

    <Fact>
    Public Sub HistoryDeleteThatFailsPartWayIsRolledBackAndTheDialogSaysSo()
        Insert(Record(1, 1, 101))
        Using db As New DBBukkenRecord
            Dim history = db.GetHistoryRecord(1)
            history.Rows(0)("Chkbox") = True
            history.Rows.Add(True, 2, DBNull.Value, DateTime.Today)
            ' The added checked row makes DelHistory fail, and the delete of 101 is rolled back,
            ' as the count shows.
            Assert.False(db.DelHistory(1, history))
            Assert.Equal(1, db.CheckBukkenRecordCount(101, 1))
            db.DBClose()
        End Using

        ' A database that refuses the delete.
        ExecuteSql("CREATE TRIGGER KeepHistory BEFORE DELETE ON RECORD_TABLE BEGIN SELECT RAISE(ABORT, 'kept'); END")
        ' With the trigger every delete aborts, so the dialog shows its failure box and keeps the
        ' row.
        Using form As New HistoryDel With {.ServiceType = 1}
            form.Show()
            form.btnAll.Checked = True
            Dim yes = Answer("出力履歴削除", "Yes")
            Dim failed = Answer("削除失敗", "OK")
            form.btnDel.PerformClick()
            Assert.True(yes.Result)
            Assert.True(failed.Result)
            Assert.Equal(1, form.grdBukken.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub WrongDatabasePasswordIsRefusedAndAFailedPasswordChangeLeavesTheFileFree()
        ' The OleDb connection as the program is built with it.
        Dim connectionType = GetType(DBWrapper).Assembly.GetType("System.Data.OleDb.OleDbConnection")
        ' The placeholders in the stored connection string are filled with the test file and then
        ' a password.
        Dim settings = Global.WelleNor.My.Settings.OleDbConnection.Replace("@DataSource@", DatabaseFile)
        Dim wrong = Activator.CreateInstance(connectionType)
        wrong.ConnectionString = settings.Replace("@Password@", "wrong")
        Assert.ThrowsAny(Of Exception)(Sub() wrong.Open())
        Dim right = Activator.CreateInstance(connectionType)
        right.ConnectionString = settings.Replace("@Password@", mdlDataBox.DATABASE_PASSWORD)
        right.Open()
        Assert.Equal(ConnectionState.Open, right.State)
        right.Close()

        ' The password is set already, so a change from no password fails.
        Dim failed = Answer("システムエラー", "OK")
        Assert.False(DBWrapper.SetMDBPassword())
        Assert.True(failed.Result)
        ' No handle on the database file may remain after the failed change.
        Assert.Equal(0, DatabaseHandles())
    End Sub

End Class
