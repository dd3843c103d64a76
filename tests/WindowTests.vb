Imports System.Collections.ObjectModel
Imports Microsoft.VisualBasic.ApplicationServices

''' <summary>The main window's selection, its dialogs and its exit, shown as a standalone start shows them.</summary>
Public Class WindowTests
    Inherits AppFolder

    ''' <summary>
    ''' Each test starts from the same shared module flags, because mdlDataBox fields outlive any
    ''' one form and earlier tests may have changed them.
    ''' </summary>
    Public Sub New()
        PrepareAccountTable(True)
        mdlDataBox._blnIndividualStart = True
        mdlDataBox._OptionSetMode = False
        mdlDataBox._HpOutputMode = False
        mdlDataBox._intSoftType = 1
    End Sub

    ''' <summary>
    ''' Returns the main window already shown, so that its load-time setup has run before the test
    ''' reads its grid or menus.
    ''' </summary>
    Private Shared Function ShownMain() As MainForm
        Dim form As New MainForm
        form.Show()
        Return form
    End Function

    <Fact>
    Public Sub SelectAllSkipsOutputListingsResetUnticksAllAndTicksAreCounted()
        ' The stored record uses SOFT_ID 1, the same value the constructor gives _intSoftType; the
        ' assertions below expect the first of the three CSV rows to be the one select-all leaves
        ' unticked.
        Using db As New DBBukkenRecord
            db.InsertBukkenRecord(New clsBukkenRecord With {.RECORD_ID = 1, .SOFT_ID = 1, .BUKKEN_NO = 101})
            db.DBClose()
        End Using
        Using form = ShownMain()
            CallPrivate(form, "ReadFile", SampleCsv)
            Dim dt = CType(form.DataGridView2.DataSource, DataTable)
            ' A lambda rather than a snapshot, so each call reads the ticks as they are at that
            ' moment.
            Dim ticked = Function() dt.Rows.Cast(Of DataRow).Select(Function(r) CBool(r("選択"))).ToArray()
            ' One button both resets and selects all, and its text names what the next click will
            ' do, so it reads リセット while the rows start ticked.
            Assert.Equal("リセット", form.SelectToolButton2.Text)

            CallPrivate(form, "SelectToolButton2_Click", form.SelectToolButton2, EventArgs.Empty)
            Assert.Equal("全選択", form.SelectToolButton2.Text)
            Assert.Equal({False, False, False}, ticked())
            Assert.Contains("選択数 : 0 件 / 全物件数 : 3件", form.toolstriplbOutPutCount.Text)

            ' The second click selects all, giving ticks False, True, True: 2 of 3 counted, and
            ' row 0 shaded PaleGreen instead of ticked.
            CallPrivate(form, "SelectToolButton2_Click", form.SelectToolButton2, EventArgs.Empty)
            Assert.Equal("リセット", form.SelectToolButton2.Text)
            Assert.Equal({False, True, True}, ticked())
            Assert.Contains("選択数 : 2 件 / 全物件数 : 3件", form.toolstriplbOutPutCount.Text)
            Assert.Equal(Color.PaleGreen, form.DataGridView2.Rows(0).DefaultCellStyle.BackColor)

            ' Writing the cell value directly does not raise the grid's click event, so the
            ' handler is called by hand to make the form recount, now 3 of 3.
            dt.Rows(0)("選択") = True
            CallPrivate(form, "DataGridView2_CellContentClick", form.DataGridView2, New DataGridViewCellEventArgs(form.DataGridView2.Columns("選択").Index, 0))
            Assert.Contains("選択数 : 3 件 / 全物件数 : 3件", form.toolstriplbOutPutCount.Text)
            Assert.Equal(Color.PaleGreen, form.DataGridView2.Rows(0).DefaultCellStyle.BackColor)
        End Using
    End Sub

    ''' <summary>The startup step, run in this process: it reads the settings from melritia beside the exe.</summary>
    Private Shared Sub StartupStep()
        Dim app = Activator.CreateInstance(GetType(MainForm).Assembly.GetType("WelleNor.My.MyApplication"))
        ' Runs the application's startup handler in this process with an empty argument list, so
        ' its settings load without a second process.
        CallPrivate(app, "MyApplication_Startup", app, New StartupEventArgs(New ReadOnlyCollection(Of String)({})))
    End Sub

    <Fact>
    Public Sub OutputSettingsAssignPhotoSlotsAndAreSavedForTheNextStart()
        StartupStep()
        ' Set after startup so that the options form saves into the test folder rather than beside
        ' the exe.
        mdlDataBox._ApplicationPath = Folder
        mdlDataBox._Melritia_AddressCheck = True
        Using form As New BukkenOption With {.ServiceType = 1}
            form.Show()
            form.TabControl1.SelectedTab = form.TabPage2
            Dim slots = CType(form.grdBegin.DataSource, DataTable)
            Dim assigned = Function() slots.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("割付画像"))).ToArray()
            Assert.Equal(mdlDataBox._strGazou, slots.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("column"))))
            ' Selects a source row in grdDream and a target slot in grdBegin, then presses the
            ' given button.
            Dim assign = Sub(source As Integer, slot As Integer, button As Button)
                             form.grdDream.CurrentCell = form.grdDream.Rows(source).Cells(0)
                             form.grdBegin.CurrentCell = form.grdBegin.Rows(slot).Cells(0)
                             button.PerformClick()
                         End Sub

            assign(2, 0, form.btnSet)
            Assert.Equal("写真1", assigned()(0))
            ' Traced: source 2 fills empty slot 0 with 写真1; source 3 does not replace it, reset
            ' with source 3 leaves it, and only reset with source 2 clears it.
            assign(3, 0, form.btnSet)
            Assert.Equal("写真1", assigned()(0))
            assign(3, 0, form.btnReset)
            Assert.Equal("写真1", assigned()(0))
            assign(2, 0, form.btnReset)
            Assert.Equal("", assigned()(0))
            assign(2, 0, form.btnSet)
            assign(0, 1, form.btnSet)
            Assert.Equal({"写真1", "間取1"}, assigned().Take(2))
            form.btnAllReset.PerformClick()
            Assert.All(assigned(), Sub(a) Assert.Equal("", a))

            assign(2, 0, form.btnSet)
            form.chkAddress.Checked = False
            ' Armed before the click that raises the save prompt, which it answers Yes.
            Dim asked = Answer("設定保存", "Yes")
            form.btnEnd.PerformClick()
            Assert.True(asked.Result)
        End Using

        Dim beside = Path.Combine(Path.GetDirectoryName(GetType(MainForm).Assembly.Location), "melritia")
        ' The saved files are copied into the melritia folder beside the exe, where the startup
        ' step reads its settings; True overwrites earlier copies.
        For Each saved In {"MelritiaLayout.xml", "BukkenSetting.xml"}
            File.Copy(Path.Combine(Folder, "melritia", saved), Path.Combine(beside, saved), True)
        Next
        Try
            ' Set back to True so that the False read afterwards can only come from the saved
            ' file.
            mdlDataBox._Melritia_AddressCheck = True
            StartupStep()
            Assert.False(mdlDataBox._Melritia_AddressCheck)
            Assert.Equal("写真1", mdlDataBox._dtMelritiaLayout.Rows(0)("割付画像"))
        Finally
            ' Removed in Finally so that later tests start without these settings, even if an
            ' assertion fails.
            File.Delete(Path.Combine(beside, "MelritiaLayout.xml"))
            File.Delete(Path.Combine(beside, "BukkenSetting.xml"))
        End Try
    End Sub

    <Fact>
    Public Sub VersionDialogShowsTheNameAndVersionAndCloses()
        Using form = ShownMain()
            ' Started on a worker before the click, so it can look for the window while the
            ' version dialog is open.
            Dim named = Task.Run(Function() FindWindow("＠dream-WelleNor", 30) IsNot Nothing)
            Dim closed = Answer("Version " & GetType(MainForm).Assembly.GetName().Version.ToString(), "OK")
            form.バージョン情報ToolStripMenuItem.PerformClick()
            Assert.True(closed.Result)
            Assert.True(named.Result)
        End Using
    End Sub

    <Fact>
    Public Sub ExitSavesTheWindowPlaceAndTheNextStartOpensThere()
        Dim bounds As Rectangle
        Using form = ShownMain()
            form.Bounds = New Rectangle(40, 50, 900, 650)
            ' Read back rather than reusing the requested rectangle, so the comparison uses the
            ' bounds the form actually took.
            bounds = form.Bounds
            form.終了ToolStripMenuItem.PerformClick()
        End Using
        ' Exiting writes the window placement to FormProperty.xml, which the next shown main
        ' window reads to restore the same bounds.
        Assert.True(File.Exists(Path.Combine(Folder, "FormProperty.xml")))
        Using form = ShownMain()
            Assert.Equal(bounds, form.Bounds)
        End Using
    End Sub

End Class
