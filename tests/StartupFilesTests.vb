Public Class StartupFilesTests
    Implements IDisposable

    Private ReadOnly _folder As String = Path.Combine(Path.GetTempPath(), "wellenor-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(_folder)
        mdlDataBox._ApplicationPath = _folder
        clsLogger.LogFilePath = Path.Combine(_folder, "test.log")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(_folder, True)
    End Sub

    <Fact>
    Public Sub LockFileOlderThanTenMinutesIsRemovedAndAFreshOneStays()
        Dim lockFile = Path.Combine(_folder, "Melritia_LockFile.xml")
        Dim lock As New clsxml
        lock.xml_LockFile_Make()
        lock.xml_LockFile_Read()
        Assert.True(File.Exists(lockFile))

        File.WriteAllText(lockFile, "<?xml version='1.0'?><personal_data><Type>dreamcsvLock</Type><LockTime>" &
                          Format(Now.AddMinutes(-11), "yyyy/MM/dd HH:mm:ss") & "</LockTime></personal_data>")
        lock.xml_LockFile_Read()
        Assert.False(File.Exists(lockFile))
    End Sub

    <Fact>
    Public Sub ListingCsvIsReadWithItsRows()
        Dim dt = mdlDataBox.DataReadProc(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "C_WelleNor.csv"))
        Assert.Equal(3, dt.Rows.Count)
        Assert.Equal(101, dt.Rows(0)("物件番号"))
        Assert.Equal("住所2一丁目", dt.Rows(0)("住所2"))
        Assert.Equal("ペット可, 楽器不可", dt.Rows(0)("特記事項"))
    End Sub

    <Fact>
    Public Sub AccountBoxesRefuseADeniedCharacter()
        Using form As New AccountSetForm
            Dim onKeyPress = GetType(UtilityTextBox).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Dim denied As New KeyPressEventArgs("#"c)
            Dim allowed As New KeyPressEventArgs("a"c)
            onKeyPress.Invoke(form.txtUserName, {denied})
            onKeyPress.Invoke(form.txtUserName, {allowed})
            Assert.True(denied.Handled)
            Assert.False(allowed.Handled)
        End Using
    End Sub

End Class
