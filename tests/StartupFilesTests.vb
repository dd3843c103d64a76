Public Class StartupFilesTests
    Inherits AppFolder

    <Fact>
    Public Sub LockFileOlderThanTenMinutesIsRemovedAndAFreshOneStays()
        Dim lockFile = Path.Combine(Folder, "Melritia_LockFile.xml")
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
        Dim dt = mdlDataBox.DataReadProc(SampleCsv)
        Assert.Equal(3, dt.Rows.Count)
        Assert.Equal(101, dt.Rows(0)("物件番号"))
        Assert.Equal("住所2一丁目", dt.Rows(0)("住所2"))
        Assert.Equal("ペット可, 楽器不可", dt.Rows(0)("特記事項"))
    End Sub

    <Fact>
    Public Sub AccountBoxesRefuseADeniedCharacter()
        Using form As New AccountSetForm
            Dim denied As New KeyPressEventArgs("#"c)
            Dim allowed As New KeyPressEventArgs("a"c)
            Dim onKeyPress = GetType(UtilityTextBox).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            onKeyPress.Invoke(form.txtUserName, {denied})
            onKeyPress.Invoke(form.txtUserName, {allowed})
            Assert.True(denied.Handled)
            Assert.False(allowed.Handled)
        End Using
    End Sub

End Class
