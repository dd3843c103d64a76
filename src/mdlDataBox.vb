' Holds global state shared across the application: option flags, loaded tables, upload and
' database settings, and path fragments joined to _ApplicationPath to locate the database, CSV,
' zip and XML files. DataReadProc loads a CSV through ImportDataReader into a table that outlives
' the reader. AddSelectionColumn puts an extra leading column onto such a table in place, and
' DataConvert returns a copy with label text stripped from three columns. Everything is Public at
' module level, so all code in the project reads and writes the same values.
Imports Ionic.Zip

Module mdlDataBox
    Public _Melritia_UserName As String
    Public _Melritia_Password As String

    Public _Melritia_AddressCheck As Boolean

    Public _Melritia_StationCheck1 As Boolean
    Public _Melritia_StationCheck2 As Boolean
    Public _Melritia_StationCheck3 As Boolean

    Public _Melritia_BusWalk1 As Boolean
    Public _Melritia_BusWalk2 As Boolean
    Public _Melritia_BusWalk3 As Boolean

    Public _Melritia_Tokkizikou As Boolean
    Public _Melritia_Picture As Boolean

    ''' <summary>
    ''' Members start at 1, so an Integer left at its default of 0 matches neither.
    ''' </summary>
    Enum SoftMode
        chintai = 1
        baibai = 2
    End Enum

    Public _dtMelritiaLayout As DataTable
    Public dtBukkenInfo As DataTable
    Public _CdtBukkenInfo As DataTable

    ''' <summary>
    ''' さらなりアップロード先
    ''' </summary>
    Public Const FTPHOST As String = "ftp://203.0.113.10/"
    Public Const C_FTPNAME As String = "ftp_user_a"
    Public Const C_FTPASSWORD As String = "YOUR_FTP_PASSWORD"

    Public Const B_TEST_FTPHOST As String = "ftp://203.0.113.20/"
    Public Const B_FTPNAME As String = "ftp_user_b"
    Public Const B_FTPASSWORD As String = "YOUR_FTP_PASSWORD"

    ''' <summary>
    ''' Each path fragment starts with a backslash and is appended to a base path that has no
    ''' trailing separator. With _ApplicationPath "C:\App", _ApplicationPath &amp; _MelritiaFolder
    ''' &amp; _DBFolder &amp; _MelritiaDBPath gives "C:\App\melritia\db\WelleNorDB.mdb".
    ''' </summary>
    Public Const _ZipFolder As String = "\zip"
    Public Const _CsvOutPutFolder As String = "\MelritiaCsvData"
    Public Const _CsvFileName As String = "\MelritiaCsvData.csv"
    Public Const _MelritiaFolder As String = "\melritia"
    Public Const _DBFolder As String = "\db"
    Public Const _MelritiaDBPath As String = "\WelleNorDB.mdb"
    Public _intSoftType As Integer
    Public _strFilePath As String
    Public Const _UpdbBukkenFolder As String = "\updbukken"
    Public Const _CSV_UPDBUKKEN As String = "\MelritiaUpdate.csv"
    Public Const _CSV_DELBUKKEN As String = "\MelritiaDel.csv"
    ''' <summary>
    ''' 画像がセットされる順番
    ''' </summary>
    Public _strGazou() As String = {"ImgPhoto", "ImgLayout", _
            "ImgEtc1", "ImgEtc2", "ImgEtc3", "ImgEtc4", "ImgEtc5", "ImgEtc6", "ImgEtc7", "ImgEtc8"}

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''
    ''    macro 
    ''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Const _LayoutXml As String = "\MelritiaLayout.xml"
    Public Const _CLayoutXml As String = "\CMelritiaLayout.xml"
    Public Const BukkenSettingXml As String = "\BukkenSetting.xml"
    Public Const _independent As String = "\independent.xml"
    Public Const _Xml_FormStyle_Path As String = "\FormProperty.xml"
    Public Const _Xml_LockFile_Path As String = "\Melritia_LockFile.xml"
    ''' <summary>
    ''' Set at run time, before DBWrapper builds its connection, since the path fragments are
    ''' appended to it; left as Nothing, the data source is just the joined fragments.
    ''' </summary>
    Public _ApplicationPath As String
    Public Const _MainForm_MinHeight As Integer = 500
    Public Const _MainForm_MinWidth As Integer = 750
    Public Const _Application_Name = "＠dream-WelleNor"
    Public _blnIndividualStart As Boolean
    Public _OptionSetMode As Boolean
    Public _HpOutputMode As Boolean

    Public Const MelritiaCol0 As String = "さらなり画像"
    Public Const MelritiaCol1 As String = "割付画像"
    Public Const MelritiaCol2 As String = "column"
    Public Const DreamCol0 As String = "Dream画像"

    Public Const DATABASE_PASSWORD As String = "YOUR_DB_PASSWORD"


    Public blnCompulsionMode As Boolean
    ''' <summary>
    ''' さらなりCSV読込み
    ''' </summary>
    ''' <param name="fileName">ファイル名</param>
    ''' <returns>DataTable</returns>
    Public Function DataReadProc(ByVal fileName As String) As DataTable
        Dim dt As DataTable = Nothing
        Using cls As ImportDataReader = New ImportDataReader()
            With cls
                .FileName = fileName
                ' Copied before End Using, because disposing the reader clears the table it
                ' returned. If ReadToTable returns Nothing, Copy throws NullReferenceException.
                dt = .ReadToTable().Copy
            End With
        End Using

        Return dt
    End Function

    ''' <summary>
    ''' Replaces dt with a new table whose first column is addName, followed by dt's columns.
    ''' "ステータス" becomes an Integer column defaulting to 0, and any other name a Boolean defaulting
    ''' to True. Example: columns A,B plus "選択" give 選択,A,B with 選択 True in every row. A Nothing
    ''' table or an existing column leaves dt untouched.
    ''' </summary>
    Public Sub AddSelectionColumn(ByRef dt As DataTable, ByVal addName As String)
        If dt Is Nothing Then
            Exit Sub
        End If
        Dim dtTemp As DataTable = New DataTable
        Try
            If Not dt.Columns.Contains(addName) Then
                If addName = "ステータス" Then
                    dtTemp.Columns.Add(addName, GetType(Integer))
                    dtTemp.Columns.Item(addName).DefaultValue = 0
                Else
                    dtTemp.Columns.Add(addName, GetType(Boolean))
                    dtTemp.Columns.Item(addName).DefaultValue = True
                End If

                ' Merge copies dt's columns after addName and its rows, each taking the new
                ' column's default. dt.Clear empties the caller's original table before the
                ' reference is replaced, so any other reference to it is left empty.
                dtTemp.Merge(dt)
                dt.Clear()
                dt = Nothing
                dt = dtTemp.Copy
            End If
        Catch ex As Exception
            Throw (ex)
        Finally
            dtTemp.Dispose()
            dtTemp = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Works on a copy and leaves the input unchanged. Every row must have the columns レインズ番号,
    ''' 西暦築年月 and 住所2, or Item throws. A fixed label is removed from each: "レインズ番号", "西暦" and "住所2"
    ''' respectively, so "西暦1998年" becomes "1998年".
    ''' </summary>
    Public Function DataConvert(ByVal dt As DataTable) As DataTable
        Dim dtTemp As DataTable = dt.Copy
        Dim tbv As DataView = New DataView(dtTemp)
        Dim count As Integer
        For count = 0 To tbv.Count - 1 Step 1
            ' InStr gives the 1-based position, or 0 when absent, and If treats any non-zero
            ' result as True.
            If InStr(tbv(count).Item("レインズ番号"), "レインズ番号") Then
                tbv(count).Item("レインズ番号") = Replace(tbv(count).Item("レインズ番号"), "レインズ番号", "")
            End If

            If InStr(tbv(count).Item("西暦築年月"), "西暦") Then
                tbv(count).Item("西暦築年月") = Replace(tbv(count).Item("西暦築年月"), "西暦", "")
            End If

            If InStr(tbv(count).Item("住所2"), "住所2") Then
                tbv(count).Item("住所2") = Replace(tbv(count).Item("住所2"), "住所2", "")
            End If
        Next
        dt = Nothing
        Return dtTemp
    End Function
End Module
