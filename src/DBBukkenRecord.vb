' Reads, counts, inserts, updates and deletes rows of RECORD_TABLE through the query, reader and
' transaction helpers inherited from DBWrapper. A row is found either by the pair of BUKKEN_NO and
' SOFT_ID or by RECORD_ID, and carries a record date plus ten picture-name and timestamp pairs
' (Photo, Layout and Etc1 to Etc8). Each reading method runs its SELECT with ExecuteReader, moves
' through rows with Read, pulls values with the typed Get...Field helpers, and calls ReaderClose
' in Finally so the next query can use the connection. Writes build one SQL string, then run
' BeginTransaction, ExecuteNonQuery and Commit, or RollBack on failure. GetHistoryRecord produces
' the DataTable that DelHistory later filters by its Chkbox column.
Imports System.Text
Imports System.Globalization
Public Class DBBukkenRecord
    Inherits DBWrapper

    ''' <summary>
    ''' Both the connection and the transaction are optional, and whatever is passed, including
    ''' Nothing, goes unchanged to the DBWrapper constructor.
    ''' </summary>
    Public Sub New(Optional ByVal conn As System.Data.OleDb.OleDbConnection = Nothing, Optional ByVal tran As System.Data.OleDb.OleDbTransaction = Nothing)
        MyBase.New(conn, tran)
    End Sub

    ''-------------------------------------------------------------------------
    ''機能： DBをクローズします 
    ''-------------------------------------------------------------------------
    Public Sub DBClose()

        ' Hands the whole closing job to the inherited AllClose; this class keeps no connection
        ' state of its own.
        AllClose()

    End Sub

    ''-------------------------------------------------------------------------
    ''機能： 物件情報の取得
    '' 
    ''引数： ①物件No
    ''  　   ②請求書形態
    ''-------------------------------------------------------------------------
    Public Function GetBukkenRecord(ByVal No As Integer, _
                                    ByVal mode As Integer) As clsBukkenRecord

        ' Returns the row whose BUKKEN_NO and SOFT_ID match the arguments, or a fresh
        ' clsBukkenRecord when no row matches or any step throws, so a caller cannot tell "not
        ' found" from "failed" by the result.
        Dim sql As New StringBuilder             '//SQL
        Dim info As New clsBukkenRecord          '//物件情報

        sql.AppendLine("SELECT")
        sql.AppendLine("  RECORD_ID, ")
        sql.AppendLine("  SOFT_ID, ")
        sql.AppendLine("  BUKKEN_NO, ")
        sql.AppendLine("  STATE, ")
        sql.AppendLine("  RECORD_DATE, ")
        sql.AppendLine("  ImgPhoto_Pict, ")
        sql.AppendLine("  ImgPhoto_Date, ")
        sql.AppendLine("  ImgLayout_Pict, ")
        sql.AppendLine("  ImgLayout_Date, ")
        sql.AppendLine("  ImgEtc1_Pict, ")
        sql.AppendLine("  ImgEtc1_Date, ")
        sql.AppendLine("  ImgEtc2_Pict, ")
        sql.AppendLine("  ImgEtc2_Date, ")
        sql.AppendLine("  ImgEtc3_Pict, ")
        sql.AppendLine("  ImgEtc3_Date, ")
        sql.AppendLine("  ImgEtc4_Pict, ")
        sql.AppendLine("  ImgEtc4_Date, ")
        sql.AppendLine("  ImgEtc5_Pict, ")
        sql.AppendLine("  ImgEtc5_Date, ")
        sql.AppendLine("  ImgEtc6_Pict, ")
        sql.AppendLine("  ImgEtc6_Date, ")
        sql.AppendLine("  ImgEtc7_Pict, ")
        sql.AppendLine("  ImgEtc7_Date, ")
        sql.AppendLine("  ImgEtc8_Pict, ")
        sql.AppendLine("  ImgEtc8_Date ")
        sql.AppendLine("FROM")
        sql.AppendLine("  RECORD_TABLE ")
        sql.AppendLine("WHERE")
        ' No and mode are Integers, so concatenation places plain digits into the WHERE clause
        ' with no quoting.
        sql.AppendLine("  BUKKEN_NO =" & No)
        sql.AppendLine(" AND")
        sql.AppendLine(" SOFT_ID = " & mode)

        Try
            '//物件情報の取得
            ExecuteReader(sql.ToString)

            ' Only the first row is read; if several rows share this BUKKEN_NO and SOFT_ID, the
            ' rest are ignored.
            If Read() Then

                info.RECORD_ID = GetIntegerField("RECORD_ID")
                info.SOFT_ID = GetIntegerField("SOFT_ID")
                info.BUKKEN_NO = GetIntegerField("BUKKEN_NO")
                info.STATE = GetIntegerField("STATE")
                ' RECORD_DATE and every *_Date column go through GetDateField and every *_Pict
                ' column through GetStringField, mirroring the types UpdateBukkenRecord and
                ' InsertBukkenRecord write.
                info.RECORD_DATE = GetDateField("RECORD_DATE")
                info.ImgPhoto_Pict = GetStringField("ImgPhoto_Pict")
                info.ImgPhoto_Date = GetDateField("ImgPhoto_Date")
                info.ImgLayout_Pict = GetStringField("ImgLayout_Pict")
                info.ImgLayout_Date = GetDateField("ImgLayout_Date")
                info.ImgEtc1_Pict = GetStringField("ImgEtc1_Pict")
                info.ImgEtc1_Date = GetDateField("ImgEtc1_Date")
                info.ImgEtc2_Pict = GetStringField("ImgEtc2_Pict")
                info.ImgEtc2_Date = GetDateField("ImgEtc2_Date")
                info.ImgEtc3_Pict = GetStringField("ImgEtc3_Pict")
                info.ImgEtc3_Date = GetDateField("ImgEtc3_Date")
                info.ImgEtc4_Pict = GetStringField("ImgEtc4_Pict")
                info.ImgEtc4_Date = GetDateField("ImgEtc4_Date")
                info.ImgEtc5_Pict = GetStringField("ImgEtc5_Pict")
                info.ImgEtc5_Date = GetDateField("ImgEtc5_Date")
                info.ImgEtc6_Pict = GetStringField("ImgEtc6_Pict")
                info.ImgEtc6_Date = GetDateField("ImgEtc6_Date")
                info.ImgEtc7_Pict = GetStringField("ImgEtc7_Pict")
                info.ImgEtc7_Date = GetDateField("ImgEtc7_Date")
                info.ImgEtc8_Pict = GetStringField("ImgEtc8_Pict")
                info.ImgEtc8_Date = GetDateField("ImgEtc8_Date")

            End If

            ' When Read returned False, info is still the empty object created above, so the
            ' function returns defaults rather than Nothing.
            GetBukkenRecord = info

        Catch ex As Exception
            '//エラー発生時は新規作成
            GetBukkenRecord = New clsBukkenRecord
        Finally
            ' Runs on success and on error so the reader opened by ExecuteReader never stays open
            ' for the next call.
            ReaderClose()
        End Try

    End Function

    ''-------------------------------------------------------------------------
    ''機能： 物件情報の存在チェック
    '' 
    ''引数： ①物件No
    ''  　   ②請求書形態
    ''-------------------------------------------------------------------------
    Public Function CheckBukkenRecordCount(ByVal No As Integer, _
                                           ByVal mode As Integer) As Integer

        ' Counts rows for one BUKKEN_NO and SOFT_ID pair, which lets a caller choose between
        ' InsertBukkenRecord and UpdateBukkenRecord; unlike GetBukkenRecord, errors propagate to
        ' the caller.
        Dim sql As New StringBuilder                 '//SQL
        Dim SqlCount As Integer = 0                  '//戻り値

        sql.AppendLine("SELECT")
        sql.AppendLine("  COUNT(*) ")
        sql.AppendLine("FROM")
        sql.AppendLine("  RECORD_TABLE ")
        sql.AppendLine("WHERE")
        sql.AppendLine("  BUKKEN_NO =" & No)
        sql.AppendLine("  AND")
        sql.AppendLine("  SOFT_ID =" & mode)

        Try
            '//件数の取得
            SqlCount = ExecuteScalar(sql.ToString)

            CheckBukkenRecordCount = SqlCount

        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''-------------------------------------------------------------------------
    ''機能：ID採番
    ''-------------------------------------------------------------------------
    Public Function GetMaxBukkenRecordId() As Integer

        ' Stays 0 when Read returns False, so 0 comes back if the query yields no row at all.
        Dim ret As Integer
        Dim sql As New StringBuilder             '//SQL

        sql.AppendLine("SELECT")
        ' MAX runs over the whole table with no SOFT_ID filter, so the value is the largest
        ' RECORD_ID across every mode.
        sql.AppendLine("  MAX(RECORD_ID) AS MAXVALUE ")
        sql.AppendLine("FROM")
        sql.AppendLine("  RECORD_TABLE ")

        Try
            '//検索実行
            ExecuteReader(sql.ToString)

            If Read() Then

                ret = GetIntegerField("MAXVALUE")

            End If

            ' Unlike GetBukkenRecord, exceptions are rethrown here, so the caller must handle a
            ' failed query.
            GetMaxBukkenRecordId = ret

        Catch ex As Exception
            Throw ex
        Finally
            ReaderClose()
        End Try

    End Function

    ''-------------------------------------------------------------------------
    ''機能： 該当IDの採番
    ''-------------------------------------------------------------------------
    Public Function GetBukkenRecordId(ByVal no As Integer, _
                                      ByVal mode As Integer) As Integer

        ' Returns the RECORD_ID of the first row matching BUKKEN_NO and SOFT_ID, or 0 when none
        ' matches, the same lookup key GetBukkenRecord and CheckBukkenRecordCount use.
        Dim ret As Integer
        Dim sql As New StringBuilder             '//SQL

        sql.AppendLine("SELECT")
        sql.AppendLine("  RECORD_ID")
        sql.AppendLine("FROM")
        sql.AppendLine("  RECORD_TABLE ")
        sql.AppendLine("WHERE")
        sql.AppendLine("  BUKKEN_NO =" & no)
        sql.AppendLine(" AND")
        sql.AppendLine(" SOFT_ID = " & mode)

        Try
            '//検索実行
            ExecuteReader(sql.ToString)

            If Read() Then

                ' Only the first matching row counts; later rows with the same key are skipped.
                ret = GetIntegerField("RECORD_ID")

            End If

            GetBukkenRecordId = ret

        Catch ex As Exception
            Throw ex
        Finally
            ReaderClose()
        End Try

    End Function

    ''-------------------------------------------------------------------------
    ''機能：更新処理
    ''-------------------------------------------------------------------------
    Public Function UpdateBukkenRecord(ByVal RecordInfo As clsBukkenRecord) As Boolean

        ' Rewrites the date and picture columns of the row identified by RecordInfo.RECORD_ID,
        ' returning True after commit and False after rollback; SOFT_ID, BUKKEN_NO and STATE are
        ' not touched.
        Dim sql As New StringBuilder                 '//SQL
        Dim ci As CultureInfo                '//datetime type
        ' A fixed en-US culture with a Gregorian calendar keeps the "/" separator and the year
        ' number the same whatever the culture of the running machine, for example one set to a
        ' Japanese era calendar.
        ci = New CultureInfo("en-US", True)
        ci.DateTimeFormat.Calendar = New GregorianCalendar()
        Dim RECORD_DATE As String       '日付変換
        ' RECORD_DATE keeps only the date part, while the picture timestamps below keep a 24-hour
        ' time, so 2:05:09 PM is written as 14:05:09.
        RECORD_DATE = RecordInfo.RECORD_DATE.ToString("yyyy/MM/dd", ci)
        Dim ImgPhoto_Date As String       '日付変換
        ImgPhoto_Date = RecordInfo.ImgPhoto_Date.ToString("yyyy/MM/dd HH:mm:ss", ci)
        Dim ImgLayout_Date As String       '日付変換
        ImgLayout_Date = RecordInfo.ImgLayout_Date.ToString("yyyy/MM/dd HH:mm:ss", ci)
        Dim ImgEtc1_Date As String       '日付変換
        ImgEtc1_Date = RecordInfo.ImgEtc1_Date.ToString("yyyy/MM/dd HH:mm:ss", ci)
        Dim ImgEtc2_Date As String       '日付変換
        ImgEtc2_Date = RecordInfo.ImgEtc2_Date.ToString("yyyy/MM/dd HH:mm:ss", ci)
        Dim ImgEtc3_Date As String       '日付変換
        ImgEtc3_Date = RecordInfo.ImgEtc3_Date.ToString("yyyy/MM/dd HH:mm:ss", ci)
        Dim ImgEtc4_Date As String       '日付変換
        ImgEtc4_Date = RecordInfo.ImgEtc4_Date.ToString("yyyy/MM/dd HH:mm:ss", ci)
        Dim ImgEtc5_Date As String       '日付変換
        ImgEtc5_Date = RecordInfo.ImgEtc5_Date.ToString("yyyy/MM/dd HH:mm:ss", ci)
        Dim ImgEtc6_Date As String       '日付変換
        ImgEtc6_Date = RecordInfo.ImgEtc6_Date.ToString("yyyy/MM/dd HH:mm:ss", ci)
        Dim ImgEtc7_Date As String       '日付変換
        ImgEtc7_Date = RecordInfo.ImgEtc7_Date.ToString("yyyy/MM/dd HH:mm:ss", ci)
        Dim ImgEtc8_Date As String       '日付変換
        ImgEtc8_Date = RecordInfo.ImgEtc8_Date.ToString("yyyy/MM/dd HH:mm:ss", ci)


        sql.AppendLine("UPDATE RECORD_TABLE ")
        sql.AppendLine("SET")
        sql.AppendLine("  RECORD_DATE = '" & RECORD_DATE & "', ")
        ' Replace doubles each single quote, turning O'Neil into O''Neil, so the name stays inside
        ' the quoted SQL literal instead of ending it early.
        sql.AppendLine("  ImgPhoto_Pict = '" & Replace(RecordInfo.ImgPhoto_Pict, "'", "''") & "', ")
        sql.AppendLine("  ImgPhoto_Date = '" & ImgPhoto_Date & "', ")
        sql.AppendLine("  ImgLayout_Pict = '" & Replace(RecordInfo.ImgLayout_Pict, "'", "''") & "', ")
        sql.AppendLine("  ImgLayout_Date = '" & ImgLayout_Date & "', ")
        sql.AppendLine("  ImgEtc1_Pict = '" & Replace(RecordInfo.ImgEtc1_Pict, "'", "''") & "', ")
        sql.AppendLine("  ImgEtc1_Date = '" & ImgEtc1_Date & "', ")
        sql.AppendLine("  ImgEtc2_Pict = '" & Replace(RecordInfo.ImgEtc2_Pict, "'", "''") & "', ")
        sql.AppendLine("  ImgEtc2_Date = '" & ImgEtc2_Date & "', ")
        sql.AppendLine("  ImgEtc3_Pict = '" & Replace(RecordInfo.ImgEtc3_Pict, "'", "''") & "', ")
        sql.AppendLine("  ImgEtc3_Date = '" & ImgEtc3_Date & "', ")
        sql.AppendLine("  ImgEtc4_Pict = '" & Replace(RecordInfo.ImgEtc4_Pict, "'", "''") & "', ")
        sql.AppendLine("  ImgEtc4_Date = '" & ImgEtc4_Date & "', ")
        sql.AppendLine("  ImgEtc5_Pict = '" & Replace(RecordInfo.ImgEtc5_Pict, "'", "''") & "', ")
        sql.AppendLine("  ImgEtc5_Date = '" & ImgEtc5_Date & "', ")
        sql.AppendLine("  ImgEtc6_Pict = '" & Replace(RecordInfo.ImgEtc6_Pict, "'", "''") & "', ")
        sql.AppendLine("  ImgEtc6_Date = '" & ImgEtc6_Date & "', ")
        sql.AppendLine("  ImgEtc7_Pict = '" & Replace(RecordInfo.ImgEtc7_Pict, "'", "''") & "', ")
        sql.AppendLine("  ImgEtc7_Date = '" & ImgEtc7_Date & "', ")
        sql.AppendLine("  ImgEtc8_Pict = '" & Replace(RecordInfo.ImgEtc8_Pict, "'", "''") & "', ")
        ' The last assignment has no trailing comma; adding a column after it means moving the
        ' comma as well.
        sql.AppendLine("  ImgEtc8_Date = '" & ImgEtc8_Date & "' ")
        sql.AppendLine("WHERE")
        ' If no row has this RECORD_ID the UPDATE changes nothing, yet the method still returns
        ' True because no exception is thrown.
        sql.AppendLine("  RECORD_ID =" & RecordInfo.RECORD_ID)

        Try
            '//更新実行
            BeginTransaction()
            ' The transaction wraps a single statement, so Commit and RollBack decide only whether
            ' this one UPDATE stands.
            ExecuteNonQuery(sql.ToString)
            Commit()
            UpdateBukkenRecord = True

        Catch ex As Exception
            ' Every exception lands here, including one thrown by BeginTransaction itself, and the
            ' caller only sees False.
            RollBack()
            UpdateBukkenRecord = False
        End Try

    End Function

    ''-------------------------------------------------------------------------
    ''機能：新規挿入処理
    ''-------------------------------------------------------------------------
    Public Function InsertBukkenRecord(ByVal RecordInfo As clsBukkenRecord) As Boolean

        ' Adds a complete new row, with RECORD_ID, SOFT_ID, BUKKEN_NO and STATE taken from
        ' RecordInfo, so the caller must supply a RECORD_ID not already in the table.
        Dim sql As New StringBuilder                 '//SQL
        Dim ci As CultureInfo                '//datetime type
        ci = New CultureInfo("en-US", True)
        ' Same culture setup as UpdateBukkenRecord so inserted and updated timestamps share the
        ' yyyy/MM/dd HH:mm:ss text form.
        ci.DateTimeFormat.Calendar = New GregorianCalendar()
        Dim ImgPhoto_Date As String       '日付変換
        ImgPhoto_Date = RecordInfo.ImgPhoto_Date.ToString("yyyy/MM/dd HH:mm:ss", ci)
        Dim ImgLayout_Date As String       '日付変換
        ImgLayout_Date = RecordInfo.ImgLayout_Date.ToString("yyyy/MM/dd HH:mm:ss", ci)
        Dim ImgEtc1_Date As String       '日付変換
        ImgEtc1_Date = RecordInfo.ImgEtc1_Date.ToString("yyyy/MM/dd HH:mm:ss", ci)
        Dim ImgEtc2_Date As String       '日付変換
        ImgEtc2_Date = RecordInfo.ImgEtc2_Date.ToString("yyyy/MM/dd HH:mm:ss", ci)
        Dim ImgEtc3_Date As String       '日付変換
        ImgEtc3_Date = RecordInfo.ImgEtc3_Date.ToString("yyyy/MM/dd HH:mm:ss", ci)
        Dim ImgEtc4_Date As String       '日付変換
        ImgEtc4_Date = RecordInfo.ImgEtc4_Date.ToString("yyyy/MM/dd HH:mm:ss", ci)
        Dim ImgEtc5_Date As String       '日付変換
        ImgEtc5_Date = RecordInfo.ImgEtc5_Date.ToString("yyyy/MM/dd HH:mm:ss", ci)
        Dim ImgEtc6_Date As String       '日付変換
        ImgEtc6_Date = RecordInfo.ImgEtc6_Date.ToString("yyyy/MM/dd HH:mm:ss", ci)
        Dim ImgEtc7_Date As String       '日付変換
        ImgEtc7_Date = RecordInfo.ImgEtc7_Date.ToString("yyyy/MM/dd HH:mm:ss", ci)
        Dim ImgEtc8_Date As String       '日付変換
        ImgEtc8_Date = RecordInfo.ImgEtc8_Date.ToString("yyyy/MM/dd HH:mm:ss", ci)

        sql.AppendLine("INSERT ")
        sql.AppendLine("INTO RECORD_TABLE( ")
        ' The column list and the VALUES list below are matched by position; adding or reordering
        ' a column means editing both lists in the same order.
        sql.AppendLine("  RECORD_ID, ")
        sql.AppendLine("  SOFT_ID, ")
        sql.AppendLine("  BUKKEN_NO, ")
        sql.AppendLine("  STATE, ")
        sql.AppendLine("  RECORD_DATE, ")
        sql.AppendLine("  ImgPhoto_Pict, ")
        sql.AppendLine("  ImgPhoto_Date, ")
        sql.AppendLine("  ImgLayout_Pict, ")
        sql.AppendLine("  ImgLayout_Date, ")
        sql.AppendLine("  ImgEtc1_Pict, ")
        sql.AppendLine("  ImgEtc1_Date, ")
        sql.AppendLine("  ImgEtc2_Pict, ")
        sql.AppendLine("  ImgEtc2_Date, ")
        sql.AppendLine("  ImgEtc3_Pict, ")
        sql.AppendLine("  ImgEtc3_Date, ")
        sql.AppendLine("  ImgEtc4_Pict, ")
        sql.AppendLine("  ImgEtc4_Date, ")
        sql.AppendLine("  ImgEtc5_Pict, ")
        sql.AppendLine("  ImgEtc5_Date, ")
        sql.AppendLine("  ImgEtc6_Pict, ")
        sql.AppendLine("  ImgEtc6_Date, ")
        sql.AppendLine("  ImgEtc7_Pict, ")
        sql.AppendLine("  ImgEtc7_Date, ")
        sql.AppendLine("  ImgEtc8_Pict, ")
        sql.AppendLine("  ImgEtc8_Date ")
        sql.AppendLine(") ")
        sql.AppendLine("VALUES ( ")
        ' The four Integer fields are written unquoted as numeric literals.
        sql.AppendLine(" " & RecordInfo.RECORD_ID & ", ")
        sql.AppendLine(" " & RecordInfo.SOFT_ID & ", ")
        sql.AppendLine(" " & RecordInfo.BUKKEN_NO & ", ")
        sql.AppendLine(" " & RecordInfo.STATE & ", ")
        ' RECORD_DATE comes from the database clock through FORMAT(NOW(),'YYYY/MM/DD'), not from
        ' RecordInfo.RECORD_DATE, which is ignored on insert; GetTodayRecordCount compares against
        ' this same format.
        sql.AppendLine("  FORMAT(NOW(),'YYYY/MM/DD'), ")
        ' Quotes are doubled exactly as in UpdateBukkenRecord so picture names containing an
        ' apostrophe insert correctly.
        sql.AppendLine(" '" & Replace(RecordInfo.ImgPhoto_Pict, "'", "''") & "', ")
        sql.AppendLine(" '" & ImgPhoto_Date & "', ")
        sql.AppendLine(" '" & Replace(RecordInfo.ImgLayout_Pict, "'", "''") & "', ")
        sql.AppendLine(" '" & ImgLayout_Date & "', ")
        sql.AppendLine(" '" & Replace(RecordInfo.ImgEtc1_Pict, "'", "''") & "', ")
        sql.AppendLine(" '" & ImgEtc1_Date & "', ")
        sql.AppendLine(" '" & Replace(RecordInfo.ImgEtc2_Pict, "'", "''") & "', ")
        sql.AppendLine(" '" & ImgEtc2_Date & "', ")
        sql.AppendLine(" '" & Replace(RecordInfo.ImgEtc3_Pict, "'", "''") & "', ")
        sql.AppendLine(" '" & ImgEtc3_Date & "', ")
        sql.AppendLine(" '" & Replace(RecordInfo.ImgEtc4_Pict, "'", "''") & "', ")
        sql.AppendLine(" '" & ImgEtc4_Date & "', ")
        sql.AppendLine(" '" & Replace(RecordInfo.ImgEtc5_Pict, "'", "''") & "', ")
        sql.AppendLine(" '" & ImgEtc5_Date & "', ")
        sql.AppendLine(" '" & Replace(RecordInfo.ImgEtc6_Pict, "'", "''") & "', ")
        sql.AppendLine(" '" & ImgEtc6_Date & "', ")
        sql.AppendLine(" '" & Replace(RecordInfo.ImgEtc7_Pict, "'", "''") & "', ")
        sql.AppendLine(" '" & ImgEtc7_Date & "', ")
        sql.AppendLine(" '" & Replace(RecordInfo.ImgEtc8_Pict, "'", "''") & "', ")
        sql.AppendLine(" '" & ImgEtc8_Date & "' ")
        sql.AppendLine(")")

        Try
            '//挿入実行
            BeginTransaction()
            ExecuteNonQuery(sql.ToString)
            Commit()
            InsertBukkenRecord = True

        Catch ex As Exception
            ' Unlike UpdateBukkenRecord, a failed insert is logged through clsLogger.WarnOut with
            ' the method name and exception before the rollback.
            clsLogger.WarnOut(Reflection.MethodBase.GetCurrentMethod().Name, ex, Nothing, "", 0)

            RollBack()
            ' A duplicate key or any other insert error appears to the caller only as False.
            InsertBukkenRecord = False
        End Try


    End Function

    ''-------------------------------------------------------------------------
    ''機能：対象日付の件数取得
    ''-------------------------------------------------------------------------
    Public Function GetTodayRecordCount(ByVal mode As Integer, _
                                        ByVal update As String) As Integer

        ' Counts rows for one SOFT_ID whose RECORD_DATE equals the given day, with errors rethrown
        ' to the caller.
        Dim sql As New StringBuilder             '//SQL
        Dim SqlCount As Integer = 0              '//戻り値

        sql.AppendLine("SELECT")
        sql.AppendLine("  COUNT(*)")
        sql.AppendLine("FROM")
        sql.AppendLine("  RECORD_TABLE ")
        sql.AppendLine("WHERE")
        sql.AppendLine(" SOFT_ID = " & mode)
        sql.AppendLine(" AND")
        ' The date text is quoted after doubling any apostrophes, then reformatted by the database
        ' to YYYY/MM/DD so it matches the text InsertBukkenRecord stores; a value with a time part
        ' loses that part here.
        sql.AppendLine(" RECORD_DATE = Format('" & Replace(update, "'", "''") & "','YYYY/MM/DD')")


        Try


            ' The scalar COUNT(*) result is converted implicitly to Integer; 0 means no row on
            ' that day for this mode.
            SqlCount = ExecuteScalar(sql.ToString)


            GetTodayRecordCount = SqlCount


        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''-------------------------------------------------------------------------
    ''機能：履歴データの削除
    ''-------------------------------------------------------------------------
    Public Function DelHistory(ByVal softId As Integer, _
                               ByVal dt As DataTable) As Boolean
        ' Deletes, for the given softId, every BUKKEN_NO whose row in dt has Chkbox set to True,
        ' all inside one transaction, and returns False after rolling back if any delete fails.
        Dim sql As New StringBuilder             '//SQL
        ' The DataView filters dt without changing it, so the caller's table keeps every row,
        ' checked or not.
        Dim tblDate As New DataView(dt)          '//抽出対象
        ' Records whether BeginTransaction ran, so Commit and RollBack are only called when a
        ' transaction was actually started.
        Dim isTran As Boolean                    '//トランザクションフラグ

        Try

            ' Relies on the Chkbox column that GetHistoryRecord adds. The DataTable that
            ' GetHistoryRecord returns on error has no columns.
            tblDate.RowFilter = "Chkbox=True"

            '//選択行がある場合はトランザクションモードに入る
            If tblDate.Count <> 0 Then
                ' With no checked rows nothing is deleted, no transaction opens, and the method
                ' still returns True.
                BeginTransaction()
                isTran = True
            End If


            '//削除
            For i = 0 To tblDate.Count - 1

                ' Each checked row removes every RECORD_TABLE row with that softId and BUKKEN_NO,
                ' not only the RECORD_ID shown in dt.
                sql.AppendLine("DELETE ")
                sql.AppendLine("FROM ")
                sql.AppendLine("RECORD_TABLE ")
                sql.AppendLine("WHERE ")
                sql.AppendLine("SOFT_ID = " & softId)
                sql.AppendLine("AND ")
                ' CInt converts the BUKKEN_NO cell, which GetHistoryRecord types as Int32, back
                ' into digits for the WHERE clause.
                sql.AppendLine("BUKKEN_NO = " & CInt(tblDate.Item(i).Item("BUKKEN_NO")))

                '//削除実行
                ExecuteNonQuery(sql.ToString)
                ' Clearing the builder after each execution keeps the next loop pass from
                ' resending the earlier DELETE text joined to the new one.
                sql.Clear()

            Next i

            ' Commit happens only after every DELETE has succeeded, so a failure partway leaves
            ' all rows in place.
            If isTran Then
                Commit()
            End If

            DelHistory = True
        Catch ex As Exception
            ' On error the transaction is rolled back only if one was begun, and the method
            ' returns False instead of throwing.
            If isTran Then
                RollBack()
            End If
            DelHistory = False

        End Try

    End Function

    ''-------------------------------------------------------------------------
    ''機能： 履歴データの取得
    '' 
    ''引数：①印刷データモード
    ''-------------------------------------------------------------------------
    Public Function GetHistoryRecord(ByVal mode As Integer) As DataTable


        ' Lists every row for one mode as RECORD_ID, BUKKEN_NO and RECORD_DATE, plus an unchecked
        ' Chkbox column that a caller can tick before passing the table to DelHistory.
        Dim sql As New StringBuilder                               '//SQL
        Dim tbl As New DataTable                                   '//検索結果テーブル
        Dim row As DataRow                                         '//テーブル行


        '//チェックボックスの追加
        With tbl
            ' The schema is built before the query so it exists even when no row matches; an empty
            ' result gives a table with these four columns and no rows.
            .Columns.Add("Chkbox", GetType(System.Boolean))
            .Columns.Add("RECORD_ID", GetType(System.Int32))
            .Columns.Add("BUKKEN_NO", GetType(System.Int32))
            .Columns.Add("RECORD_DATE", GetType(System.DateTime))
        End With

        sql.AppendLine("SELECT")
        sql.AppendLine("  RECORD_ID, ")
        sql.AppendLine("  BUKKEN_NO, ")
        sql.AppendLine("  RECORD_DATE ")
        sql.AppendLine("FROM")
        sql.AppendLine("  RECORD_TABLE ")
        sql.AppendLine("WHERE")
        sql.AppendLine(" SOFT_ID = " & mode)
        ' Sorting by BUKKEN_NO makes the rows appear in ascending property-number order.
        sql.AppendLine(" ORDER BY BUKKEN_NO ")

        Try
            '//履歴テーブルの取得
            ExecuteReader(sql.ToString)


            While Read()

                '//検索結果の設定
                row = tbl.NewRow
                ' Every row starts unchecked, so DelHistory deletes nothing until a caller sets
                ' Chkbox to True.
                row("Chkbox") = False
                row("RECORD_ID") = GetIntegerField("RECORD_ID")
                row("BUKKEN_NO") = GetIntegerField("BUKKEN_NO")
                ' RECORD_DATE is read through GetDateField into a DateTime column, matching the
                ' column type declared above.
                row("RECORD_DATE") = GetDateField("RECORD_DATE")

                ' Rows are only added to tbl, which is returned whole after the loop; rows read
                ' before an error are not returned.
                tbl.Rows.Add(row)

            End While

            GetHistoryRecord = tbl

        Catch ex As Exception
            ' On error a brand-new DataTable is returned in place of tbl.
            GetHistoryRecord = New DataTable
        Finally
            ' The reader closes whether the loop finished or threw, freeing the connection for the
            ' next query.
            ReaderClose()
        End Try


    End Function


End Class
