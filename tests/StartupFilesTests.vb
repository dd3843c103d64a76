''' <summary>
''' Runs the program's start-up helpers in this process, inside a fresh AppFolder that serves as the
''' application path. A lock file that clsxml writes survives a read, but one whose LockTime is
''' eleven minutes old is deleted by the next read. The sample listing CSV reads as three rows:
''' quoted commas stay inside one field, and an empty minutes field becomes DBNull. A line with one
''' extra quoted field makes DataReadProc throw. UtilityTextBox's OnKeyPress, invoked by reflection,
''' marks '#' as handled and lets 'a' through.
''' </summary>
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
    Public Sub ListingCsvIsReadWithItsRowsAndALineTooLongFailsTheRead()
        Dim dt = mdlDataBox.DataReadProc(SampleCsv)
        Assert.Equal(3, dt.Rows.Count)
        Assert.Equal(101, dt.Rows(0)("物件番号"))
        Assert.Equal("住所2一丁目", dt.Rows(0)("住所2"))
        Assert.Equal("ペット可, 楽器不可", dt.Rows(0)("特記事項"))
        ' Listing 102 has no second route: its minutes field is empty.
        Assert.Equal(DBNull.Value, dt.Rows(1)("バス2"))

        Dim sjis = Text.Encoding.GetEncoding("Shift_JIS")
        Dim lines = File.ReadAllLines(SampleCsv, sjis)
        Dim csv = Path.Combine(Folder, "C_WelleNor.csv")
        File.WriteAllLines(csv, {lines(0), lines(1) & ",""余分"""}, sjis)
        Assert.ThrowsAny(Of Exception)(Sub() mdlDataBox.DataReadProc(csv))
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
