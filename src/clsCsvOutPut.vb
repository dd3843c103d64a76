''' <summary>
''' Builds the portal import CSV from the selected grid rows plus any pending update and deletion
''' files, copies referenced photos next to it and zips the folder. Raises ProgressConverting once
''' per listing and can be stopped with Cancel.
''' </summary>
Public Class clsCsvOutPut

    ''' <summary>
    ''' The single source of column order. The header and every data line are produced by splitting
    ''' this string, so adding, removing or moving a name changes both together.
    ''' </summary>
    Const CSVHEADER As String = _
       "StockId,ClientId,DivisionId,ClassificationId,Price,Tax,TaxValue,Railroad1,Station1,Bus1,Walk1,Railroad2,Station2,Bus2,Walk2,Railroad3,Station3,Bus3,Walk3,StockAddress,StockAddress2,StockName,RoomSuffix,StockNumber,DepositFlag,Deposit,DepositClass,Fee,FeeClass,Charge,InsuranceFlag,InsurancePrice,LayoutType,Layout,StructureArea,StructureMeasure,StructureRule,FloorArea,FloorMeasure,FloorRule,PossessionArea,PossessionRule,Balcony,BalconyRule,ParkingSpace,Build,StoryPart,Basement,Story,TotalHouses,AgeYear,AgeMonth,Direction,Janitor,Manage,ManageSystem,Maintenance,Repairing,OtherCostName,OtherCost,Ownership,EstateArea,EstateMeasure,EstateRule,PrivateRoad,PrivateRoadMeasure,IncludeSeparate,BuildingCoverage,CapacityLimit,UseLimit,OtherLimit,Setback,LandCategory,Topography,GovNotification,CityPlanning,LandStatus,RoadDirection,RoadClass,RoadWidth,RoadDirection2,RoadClass2,RoadWidth2,RoadDirection3,RoadClass3,RoadWidth3,RoadDirection4,RoadClass4,RoadWidth4,Parking,OtherEquipment,ElemSchool,JrHighSchool,Equipments,Transfer,Dealing,Category1,Category2,Category3,Category4,Category5,Category6,Category7,Category8,Category9,Category10,ImgPhoto,ImgLayout,ImgEtc1,ImgEtc2,ImgEtc3,ImgEtc4,ImgEtc5,ImgEtc6,ImgEtc7,ImgEtc8,Environment,Remark,Contact,RegistDate,RenewDate,PublicFlag,Latitude,Longitude,EspecialFlag,Entrust,Notice,Yield,Income,MembersOnly,AirConditioner,NotUnitBath,Pet,MotorcycleP,Condominium,Designers,NewlyBuilt,Soundproof,SOHO,Campaign,Proprietary,TagKeywords,ReinsId,Reins,Traders,TradersTel,TradersDealing,TrafficEtc,TrafficEtcTime,TrafficEtcDist,DelFlag,SoldDate,SoldTerms,SoldPrice,OtherCostName2,OtherCost2,OtherCostName3,OtherCost3,OtherCostName4,OtherCost4,Guaranty,GuarantyClass,GuarantorFlag,Guarantor,GuarantorName"

    ''' <summary>
    ''' Truncates toward zero at the given number of decimals. 12.3456 with 2 digits gives 12.34.
    ''' -12.3456 gives -12.34, and 0 stays 0.
    ''' </summary>
    Public Shared Function ToRoundDown(ByVal value As Double, ByVal digits As UInt16) As Double
        ' Scales by a power of ten so Floor and Ceiling can cut off whole units. With 2 digits n
        ' is 100, so 12.3456 becomes 1234.56, is cut to 1234 and is divided back to 12.34.
        Dim n As Double = Math.Pow(10, digits)
        ' Zero and negative values take the Ceiling branch. For zero, Ceiling returns 0 again, so
        ' both branches give the same result there.
        If value > 0 Then
            Return Math.Floor(value * n) / n
        Else
            ' Ceiling moves a negative product up toward zero. -1234.56 becomes -1234, which
            ' divided by 100 gives -12.34, mirroring the positive case instead of going to -12.35.
            Return Math.Ceiling(value * n) / n
        End If
    End Function

    ''' <summary>
    ''' percentage is 0 to 100, count is the number of listings processed so far out of totalCount,
    ''' and totalTime is elapsed milliseconds.
    ''' </summary>
    Public Event ProgressConverting(ByVal sender As Object, ByVal e As EventArgs, ByVal percentage As Integer, ByVal totalCount As Long, ByVal count As Long, ByVal totalTime As Long)
    ''' <summary>
    ''' Denominator for the progress percentage. OutPutCsv zeroes it and then adds the number of
    ''' selected rows, so it covers only the current export. It stays 0 when no grid is passed, and
    ''' MakeCsv is not called in that case.
    ''' </summary>
    Private Total_Count As Long
    ''' <summary>
    ''' Created with the instance but started only by OutPutCsv, so ElapsedMilliseconds reads 0
    ''' until the first export begins.
    ''' </summary>
    Private totalTimer As New Stopwatch()
    Private Property strFileName As Object


    ''' <summary>
    ''' Set by Cancel and read by MakeCsv and OutPutCsv. Within this class only Cancel writes it,
    ''' and OutPutCsv does not clear it when it starts, so once canceled an instance reports False
    ''' for every later export.
    ''' </summary>
    Protected _canceled As Boolean = False

    ''' <summary>
    ''' Lets callers check whether a False result from OutPutCsv came after Cancel.
    ''' </summary>
    Public ReadOnly Property Canceled As Boolean
        Get
            Return _canceled
        End Get
    End Property

    ''' <summary>
    ''' Only sets the flag. MakeCsv stops before its next listing, and OutPutCsv skips the data pass
    ''' and the zip when the flag is already set.
    ''' </summary>
    Public Sub Cancel()
        _canceled = True
    End Sub

    ''' <summary>
    ''' Wipes and recreates the export folder, opens MelritiaCsvData.csv and writes the header line.
    ''' Images copied by an earlier run are deleted here, so only photos copied in this run end up
    ''' in the zip. The caller owns the returned writer and must close it. On any exception the
    ''' error is logged and Nothing is returned instead of a writer.
    ''' </summary>
    Private Function HeaderSet() As System.IO.StreamWriter
        Dim enc As System.Text.Encoding
        Dim sr As System.IO.StreamWriter = Nothing


        ' Every step from the folder reset to the header line is inside one Try. A failure in any
        ' of them, such as a locked folder, is logged and reported as Nothing.
        Try
            'データセットのヘッダを作成

            Dim strFullPath As String = _ApplicationPath & "\melritia\MelritiaCsvData\MelritiaCsvData.csv"


            'パスが存在するかを調べる
            If System.IO.Directory.Exists(_ApplicationPath & "\melritia\MelritiaCsvData") Then
                'パスが存在する場合、ファイルを全消去

                clsFolderClass.DeleteDirectory(_ApplicationPath & "\melritia\MelritiaCsvData")
            End If

            ' Created fresh so SrchCopyFile's "copy only if absent" check sees an empty folder at
            ' the start of every export.
            System.IO.Directory.CreateDirectory(_ApplicationPath & "\melritia\MelritiaCsvData")

            ' The portal import expects Shift_JIS. Characters that Shift_JIS cannot encode do not
            ' survive as typed.
            enc = System.Text.Encoding.GetEncoding("Shift_JIS")

            ' The append argument is False, so a file of the same name is overwritten rather than
            ' extended.
            sr = New System.IO.StreamWriter(strFullPath, False, enc)


            ' Split on commas gives one array entry per column name. MakeCsv splits the same
            ' constant, so index i names the same column in the header and in every data line.
            Dim sCols() As String = Split(CSVHEADER, ",")
            Dim i As Integer
            Dim v As String

            ' Each header name goes through the same quoting test that MakeCsv applies to field
            ' values.
            For i = 0 To sCols.Length - 1
                v = sCols(i)
                ' A field is quoted when it contains a quote, comma, CR or LF, or starts or ends
                ' with a space or tab. Inner quotes are doubled, so a"b is written as "a""b". None
                ' of the header names trigger this.
                If (v.IndexOf(""""c) > -1 OrElse _
                    v.IndexOf(","c) > -1 OrElse _
                    v.IndexOf(ChrW(13)) > -1 OrElse _
                    v.IndexOf(ChrW(10)) > -1 OrElse _
                    v.StartsWith(" ") OrElse v.StartsWith(vbTab) OrElse _
                    v.EndsWith(" ") OrElse v.EndsWith(vbTab)) Then

                    '"を""にする
                    If v.IndexOf(""""c) > -1 Then
                        ' Each quote is doubled before the value is wrapped, so a reader can tell
                        ' an embedded quote from the closing one.
                        v = v.Replace("""", """""")
                    End If
                    'スペースやタブがあるときは""と囲む
                    v = """" & v & """"
                End If
                sr.Write(v)
                ' i never reaches sCols.Length inside the loop, so this is always true and the
                ' header ends with a trailing comma. MakeCsv uses the same rule for its data
                ' lines, which keeps header and rows aligned. Change both together or not at all.
                If sCols.Length > i Then
                    sr.Write(","c)
                End If

            Next

            ' vbCrLf ends the header. MakeCsv ends each data line the same way, so the whole file
            ' uses CR LF line ends.
            sr.Write(vbCrLf)

            ' The writer is returned still open so MakeCsv can append data lines. OutPutCsv closes
            ' it after the data pass, and again in its Finally when an error came first.
            Return sr
        Catch ex As Exception
            ' Logs the method name and the exception. No message box is shown from here.
            clsLogger.WarnOut(Reflection.MethodInfo.GetCurrentMethod.Name, ex)
            ' With Nothing returned, OutPutCsv fails at its next use of the writer, reaches its
            ' Catch and returns False before any zip is made.
            Return Nothing
        End Try



    End Function
    ''' <summary>
    ''' Writes one CSV line per row of dv in CSVHEADER column order and adds one tracking row per
    ''' completed line to dtRecord. counter is incremented for every listing attempted and drives
    ''' the progress percentage. The writer is left open for the caller.
    ''' </summary>
    Private Function MakeCsv(ByVal dv As DataView, ByRef sr As System.IO.StreamWriter, ByRef dtRecord As dsRecord.RECORD_TABLEDataTable, Optional ByRef counter As Long = 0) As Long

        ' The record helper and the last fetched stored record are disposed in the Finally block,
        ' including when an exception is rethrown.
        Dim dbb As New DBBukkenRecord(Nothing, Nothing)
        ' Full path of the running assembly. Only its folder is used, to locate the madorioff
        ' switch file.
        Dim appPath As String

        ' Folder of the assembly. It can differ from _ApplicationPath, which the export folder and
        ' the photo copies use.
        Dim strPath As String
        ' Shared by all ten photo columns. Each photo block assigns it inside its own File.Exists
        ' branch before reading it there, so a time taken from another column never reaches
        ' chkDateDiff.
        Dim currentdate As Date
        ' 種別 as text. It is set to "0" for each listing whose 種別 is empty, so the many
        ' CInt(strSyubetu) tests below do not fail on empty text.
        Dim strSyubetu As String
        ' Chosen for each listing from the Soft column. It selects the column rules and is also
        ' passed to the record helper together with the listing number.
        Dim SoftID As Integer

        ' Holds the stored record of the current listing when one exists. It is reassigned only
        ' when CheckCount is positive.
        Dim recbuk As clsBukkenRecord = Nothing
        ' Number of stored records for the listing. Zero means the listing is treated as new, and
        ' every photo that exists on disk is copied.
        Dim CheckCount As Long

        ' New tracking row for each listing. It is filled while the columns are written and added
        ' to dtRecord only once the line is complete.
        Dim dtRow As dsRecord.RECORD_TABLERow

        Dim blnAddress As Boolean
        Dim blnStation1 As Boolean, blnStation2 As Boolean, blnStation3 As Boolean
        Dim blnbusWalk1 As Boolean, blnbusWalk2 As Boolean, blnbusWalk3 As Boolean
        Dim blnSpecial As Boolean
        ' Read only in the photo blocks, where it decides whether a photo with no recorded change
        ' is sent again.
        Dim blnPicture As Boolean
        ' Holds the value of the current column. It is reset before each column, so a case that
        ' assigns nothing writes an empty field.
        Dim TmpTxt As String = String.Empty

        ' Used for two things: the grid column that holds a photo path, and the last character of
        ' a railroad or station name.
        Dim curl As String
        ' Name of the grid column to read in the cases that share one block across several CSV
        ' columns.
        Dim TmpCol As String
        ' Declared as Integer, so the truncated two-decimal percentage is rounded again when
        ' assigned. With 3 listings, 2 done gives 66.66, reported as 67. With 8 listings, 1 done
        ' gives 12.5, which rounds to the even 12.
        Dim Percent As Integer
        ' Declared outside the column loop so the per-listing Catch can still name the column that
        ' failed.
        Dim Cols As Integer

        '現在の絶対パスを取得する。
        appPath = Reflection.Assembly.GetExecutingAssembly.Location

        '親ディレクトリまでを取得する。
        strPath = IO.Path.GetDirectoryName(appPath)

        ' The export options are read once per call so every listing in one file follows the same
        ' settings. When one of these flags is True, the matching address, railroad and station,
        ' bus and walk, notice, or unchanged-photo column is blanked.
        blnAddress = _Melritia_AddressCheck
        blnStation1 = _Melritia_StationCheck1
        blnStation2 = _Melritia_StationCheck2
        blnStation3 = _Melritia_StationCheck3
        blnbusWalk1 = _Melritia_BusWalk1
        blnbusWalk2 = _Melritia_BusWalk2
        blnbusWalk3 = _Melritia_BusWalk3
        blnSpecial = _Melritia_Tokkizikou
        blnPicture = _Melritia_Picture

        ' Split from the same constant as the header, so field positions match the header columns
        ' exactly.
        Dim sCols() As String = Split(CSVHEADER, ",")

        ' The outer Try covers the whole listing loop. A failure outside the per-listing Try ends
        ' the export for every remaining listing.
        Try
            'プログレスバーを適用させる
            For i As Integer = 0 To dv.Count - 1
                ' Cancellation is checked only before each listing. A listing already in progress
                ' is written completely.
                If (_canceled) Then
                    ' Leaving the loop skips the remaining listings. Lines already written stay in
                    ' the file, and their tracking rows stay in dtRecord.
                    Exit For
                End If

                'データをCSVに変換してファイルに書き込み
                counter += 1
                ' The tracking row stays detached until every column of the listing has been
                ' written. A listing that throws part-way is never added to dtRecord.
                dtRow = dtRecord.NewRECORD_TABLERow

                '賃貸か売買かを判別
                If CStr(dv(i)("Soft")) = "C" Then
                    ' Only the value "C" selects the rental rules, and any other text selects the
                    ' sale rules. CStr on a null Soft value throws here, outside the per-listing
                    ' Try, and that ends the whole export.
                    SoftID = SoftMode.chintai
                Else
                    SoftID = SoftMode.baibai
                End If

                '更新で改造された場合、その情報を取得
                CheckCount = dbb.CheckBukkenRecordCount(dv(i)("物件番号"), SoftID)

                ' Fetched only when a stored record exists. The photo blocks compare its _Pict and
                ' _Date fields with the current mapping and file times.
                If CheckCount > 0 Then
                    recbuk = dbb.GetBukkenRecord(dv(i)("物件番号"), SoftID)
                End If

                'プログレスバーアクション
                Percent = ToRoundDown(counter / Total_Count * 100, 2)
                ' totalTime is the accumulated Stopwatch time in milliseconds. The Stopwatch is
                ' started but never reset, so on a reused instance it keeps counting across
                ' exports.
                RaiseEvent ProgressConverting(Me, New EventArgs(), Percent, Total_Count, counter, totalTimer.ElapsedMilliseconds)

                '種別が空の場合0を入れる
                If CStr(dv(i)("種別")) = "" Then
                    ' An empty 種別 is treated as 0 from here on. For a sale that means
                    ' ClassificationId 4 and DivisionId 1.
                    strSyubetu = "0"
                Else
                    strSyubetu = dv(i)("種別")
                End If

                ' Gives the tracking row the same soft mode and listing number that are passed to
                ' CheckBukkenRecordCount and GetBukkenRecord above.
                If dtRow.BUKKEN_NO = String.Empty Then
                    dtRow.SOFT_ID = SoftID
                    dtRow.BUKKEN_NO = dv(i)("物件番号").ToString
                End If

                ' Per-listing Try. A failure in any column stops that listing's line, shows which
                ' column failed, and moves on to the next listing.
                Try
                    ' One pass per header column, so a completed line has exactly one field for
                    ' every name in CSVHEADER, in header order.
                    For Cols = 0 To sCols.Length - 1
                        TmpTxt = ""
                        TmpCol = ""
                        ' Listings marked 削除物件 come from the merged MelritiaDel.csv rows. They
                        ' only fill StockNumber, DelFlag=True, ClientId and DivisionId. Every
                        ' other column is "NULL".
                        If dv.Table.Columns.Contains("削除物件") Then
                            ' When the table has no 削除物件 column, or this row's value is null or
                            ' False, the listing goes through the normal mapping.
                            If Not IsDBNull(dv(i)("削除物件")) Then
                                If CBool(dv(i)("削除物件")) Then
                                    ' This test is repeated for every column of the row with the
                                    ' same outcome, so a deletion row never reaches the normal
                                    ' mapping. Because the jump skips the photo cases, a
                                    ' deletion's tracking row gets no _Pict or _Date values.
                                    Select Case sCols(Cols)
                                        Case "StockNumber"
                                            TmpTxt = dv(i)("物件番号")
                                        Case "DelFlag"
                                            TmpTxt = "True"
                                        Case "ClientId"
                                            TmpTxt = _Melritia_UserName
                                        Case "DivisionId"
                                            ' A deleted rental keeps DivisionId 4. A deleted sale
                                            ' writes NULL instead of calling FuncBaiBai_Bunrui as
                                            ' regular sales do.
                                            If SoftID = SoftMode.chintai Then
                                                TmpTxt = "4"
                                            Else
                                                TmpTxt = "NULL"
                                            End If
                                        Case Else
                                            TmpTxt = "NULL"
                                    End Select

                                    ' Jumping to InsertJp skips the normal mapping but still
                                    ' quotes the value and writes the separator. A deletion line
                                    ' therefore has the same column count as the others.
                                    GoTo InsertJp
                                End If
                            End If

                        End If

                        ' Each header name selects one case. Names without a case fall to Case
                        ' Else, where sales have extra rules and rentals get NULL. A name listed
                        ' in more than one case is handled only by the first case that lists it.
                        Select Case sCols(Cols)

                            ' Swaps codes 1 and 2 of 保証会社利用 and passes 0 and 3 through. Any other
                            ' code, or a missing column, leaves the field empty rather than
                            ' "NULL". Sales are always "0".
                            Case "GuarantorFlag"
                                '"0":なし"1":保証会社のみ""2":保証会社・個人""3":個人連帯保証人"
                                If SoftID = SoftMode.chintai Then
                                    If dv.Table.Columns.Contains("保証会社利用") Then
                                        ' CInt on a null 保証会社利用 throws, which abandons the listing
                                        ' through the per-listing Catch.
                                        Select Case CInt(dv(i)("保証会社利用"))
                                            Case 0
                                                TmpTxt = "0"
                                            Case 1
                                                TmpTxt = "2"
                                            Case 2
                                                TmpTxt = "1"
                                            Case 3
                                                TmpTxt = "3"
                                        End Select
                                    End If
                                Else
                                    TmpTxt = "0"
                                End If

                            Case "Guarantor"

                                If SoftID = SoftMode.chintai Then
                                    ' A missing column, a null value and empty text all give NULL.
                                    ' Any other text is written as stored, without the 10,000
                                    ' scaling used for Price and OtherCost.
                                    If dv.Table.Columns.Contains("保証会社利用料") Then
                                        If Not IsDBNull(dv(i)("保証会社利用料")) Then
                                            If CStr(dv(i)("保証会社利用料")) <> "" Then
                                                TmpTxt = dv(i)("保証会社利用料").ToString

                                            Else
                                                TmpTxt = "NULL"
                                            End If
                                        Else
                                            TmpTxt = "NULL"
                                        End If
                                    Else
                                        TmpTxt = "NULL"
                                    End If
                                Else
                                    TmpTxt = "NULL"
                                End If

                            Case "GuarantorName"

                                If SoftID = SoftMode.chintai Then
                                    ' Same three-step test as Guarantor, applied to the guarantor
                                    ' company name.
                                    If dv.Table.Columns.Contains("保証会社名") Then
                                        If Not IsDBNull(dv(i)("保証会社名")) Then
                                            If CStr(dv(i)("保証会社名")) <> "" Then
                                                TmpTxt = dv(i)("保証会社名").ToString
                                            Else
                                                TmpTxt = "NULL"

                                            End If
                                        Else
                                            TmpTxt = "NULL"
                                        End If
                                    Else
                                        TmpTxt = "NULL"
                                    End If
                                Else
                                    TmpTxt = "NULL"
                                End If

                            ' Regular listings always send False. Only the deletion branch above
                            ' writes True.
                            Case "DelFlag"
                                TmpTxt = "False"

                            ' CInt(物件分類) used as a condition is True for any non-zero value. A
                            ' sale with category 0 gets "NULL", any other category gets its price,
                            ' and a price of 0 or less is written as "0".
                            Case "SoldPrice"
                                TmpTxt = ""
                                If SoftID <> SoftMode.chintai Then
                                    If Val(CInt(dv(i)("物件分類"))) Then
                                        ' CInt limits this test to the Integer range, so a price
                                        ' above 2,147,483,647 throws and the listing is abandoned.
                                        If CInt(dv(i)("価格")) > 0 Then
                                            TmpTxt = (dv(i)("価格"))
                                        Else
                                            TmpTxt = "0"
                                        End If
                                    End If
                                End If
                                If TmpTxt = "" Then
                                    TmpTxt = "NULL"
                                End If

                            ' Rentals in categories 1 to 3 are written as 成約. Sales in 1 or 2 are
                            ' written as 他決 and category 3 as 中止. Every other case is "NULL".
                            Case "SoldTerms"
                                TmpTxt = ""
                                If SoftID = SoftMode.chintai Then
                                    ' Both branches read 物件分類 through CInt, so a null category
                                    ' throws for rentals and sales alike.
                                    Select Case CInt(dv(i)("物件分類"))
                                        Case 1, 2, 3
                                            TmpTxt = "成約"
                                        Case Else
                                            TmpTxt = ""
                                    End Select
                                Else
                                    Select Case CInt(dv(i)("物件分類"))
                                        Case 1, 2
                                            TmpTxt = "他決"
                                        Case 3
                                            TmpTxt = "中止"
                                    End Select
                                End If
                                If TmpTxt = "" Then
                                    TmpTxt = "NULL"

                                End If

                            Case "SoldDate"
                                TmpTxt = ""
                                If SoftID <> SoftMode.chintai Then
                                    If dv.Table.Columns.Contains("成約日") Then
                                        If Val(CInt(dv(i)("物件分類"))) Then
                                            If Not IsDBNull(dv(i)("成約日")) Then
                                                ' The date is turned into text with the current
                                                ' culture's default format. RegistDate, by contrast,
                                                ' is fixed to yyyy-MM-dd.
                                                TmpTxt = dv(i)("成約日")
                                            Else
                                                TmpTxt = "NULL"
                                            End If
                                        End If
                                    End If
                                End If
                                ' Rentals, tables without 成約日 and sales of category 0 all reach
                                ' this point with the field empty, and are sent as NULL.
                                If TmpTxt = "" Then
                                    TmpTxt = "NULL"

                                End If

                            ' Defaults to public ("1") when any of the three columns is missing or
                            ' HP公開 or 公開オプション is null. Otherwise FuncBunrui decides.
                            Case "PublicFlag"
                                If dv.Table.Columns.Contains("物件分類") AndAlso _
                                   dv.Table.Columns.Contains("HP公開") AndAlso _
                                     dv.Table.Columns.Contains("公開オプション") Then

                                    If Not IsDBNull(dv(i)("HP公開")) AndAlso Not IsDBNull(dv(i)("公開オプション")) Then
                                        ' Only HP公開 and 公開オプション are null-checked. 物件分類 is
                                        ' converted to Integer for FuncBunrui, so a null category
                                        ' throws here.
                                        TmpTxt = FuncBunrui(dv(i)("物件分類"), dv(i)("HP公開"), dv(i)("公開オプション"))
                                    Else
                                        TmpTxt = "1"
                                    End If
                                Else
                                    TmpTxt = "1"

                                End If

                            ' Every line, including deletion lines, sends the configured user name
                            ' as ClientId.
                            Case "ClientId"
                                TmpTxt = _Melritia_UserName

                            Case "DivisionId"
                                If SoftID = SoftMode.chintai Then
                                    TmpTxt = "4"
                                Else
                                    ' strSyubetu is never empty here, so the empty-text branch of
                                    ' FuncBaiBai_Bunrui is not reached from this call. 種別 2 gives
                                    ' 3, and 種別 3 gives 2.
                                    TmpTxt = FuncBaiBai_Bunrui(strSyubetu)
                                End If

                            Case "ClassificationId"
                                If SoftID = SoftMode.chintai Then
                                    ' Rentals combine the type text with 種別. With 種別 0, ハイツ gives
                                    ' 2 and 駐車場 gives 7. With 種別 1 the result is 5 unless the type
                                    ' is exactly 土地.
                                    TmpTxt = FuncType(dv(i)("タイプ"), strSyubetu)
                                Else
                                    ' Sales use 種別 alone: 0 gives 4, 2 gives 6, and 3 and 4 give
                                    ' 5.
                                    TmpTxt = FuncBaiBai_Syubetu(strSyubetu)
                                End If

                            Case "Price"

                                If SoftID = SoftMode.chintai Then
                                    ' CInt rounds a fractional rent before both the test and the
                                    ' division. The quotient is a Double turned into text by
                                    ' implicit conversion, which follows the current culture, so
                                    ' the decimal separator depends on the machine's regional
                                    ' settings.
                                    If CInt(dv(i)("賃料")) > 0 Then
                                        ' Rent is written in units of 10,000. 85000 becomes 8.5,
                                        ' and an amount of 0 or less is written as "0". Sale
                                        ' prices are written unscaled.
                                        TmpTxt = CInt(dv(i)("賃料")) / 10000
                                    Else
                                        TmpTxt = "0"
                                    End If
                                Else
                                    If CInt(dv(i)("価格")) > 0 Then
                                        ' Sale prices are copied as stored, so 12000000 is written
                                        ' as 12000000, not 1200.
                                        TmpTxt = (dv(i)("価格"))
                                    Else
                                        TmpTxt = "0"
                                    End If
                                End If

                            ' Rentals always send 0 and sales send NULL. The amount itself goes in
                            ' Deposit.
                            Case "DepositFlag"
                                If SoftID = SoftMode.chintai Then
                                    TmpTxt = "0"
                                Else
                                    TmpTxt = "NULL"
                                End If

                            Case "Deposit"
                                If SoftID = SoftMode.chintai Then

                                    ' The amount and its unit column share the same condition, so
                                    ' both are written or both are "NULL". An amount of 0 with a
                                    ' unit is still written. Because the condition uses And, both
                                    ' sides are evaluated, so a null in either column throws.
                                    If CInt(dv(i)("敷金")) >= 0 And CStr(dv(i)("敷金単位")) <> "" Then
                                        ' The amount is copied as stored, not scaled by 10,000 as
                                        ' the rental Price is.
                                        TmpTxt = dv(i)("敷金")
                                    Else
                                        TmpTxt = "NULL"
                                    End If
                                Else
                                    TmpTxt = "NULL"
                                End If

                            Case "DepositClass"
                                If SoftID = SoftMode.chintai Then
                                    ' Repeats the Deposit test, so the unit is sent exactly when
                                    ' the amount is.
                                    If CInt(dv(i)("敷金")) >= 0 And CStr(dv(i)("敷金単位")) <> "" Then
                                        TmpTxt = dv(i)("敷金単位")
                                    Else
                                        TmpTxt = "NULL"
                                    End If
                                Else
                                    TmpTxt = "NULL"
                                End If

                            Case "Guaranty"
                                If SoftID = SoftMode.chintai Then
                                    ' Same pairing rule as Deposit, applied to 保証金 and 保証金単位. A
                                    ' 保証金 of 0 with a unit is still written as 0.
                                    If CInt(dv(i)("保証金")) >= 0 And CStr(dv(i)("保証金単位")) <> "" Then
                                        TmpTxt = dv(i)("保証金")
                                    Else
                                        TmpTxt = "NULL"
                                    End If
                                Else
                                    TmpTxt = "NULL"
                                End If

                            Case "GuarantyClass"
                                If SoftID = SoftMode.chintai Then
                                    If CInt(dv(i)("保証金")) >= 0 And CStr(dv(i)("保証金単位")) <> "" Then
                                        TmpTxt = dv(i)("保証金単位")
                                    Else
                                        TmpTxt = "NULL"
                                    End If
                                Else
                                    TmpTxt = "NULL"
                                End If

                            Case "Fee"
                                If SoftID = SoftMode.chintai Then
                                    ' Same pairing rule for 礼金 and 礼金単位, so Fee and FeeClass are
                                    ' either both written or both NULL.
                                    If CInt(dv(i)("礼金")) >= 0 And CStr(dv(i)("礼金単位")) <> "" Then
                                        TmpTxt = dv(i)("礼金")
                                    Else
                                        TmpTxt = "NULL"
                                    End If
                                Else
                                    TmpTxt = "NULL"
                                End If

                            Case "FeeClass"
                                If SoftID = SoftMode.chintai Then
                                    If CInt(dv(i)("礼金")) >= 0 And CStr(dv(i)("礼金単位")) <> "" Then
                                        TmpTxt = dv(i)("礼金単位")
                                    Else
                                        TmpTxt = "NULL"
                                    End If
                                Else
                                    TmpTxt = "NULL"
                                End If

                            Case "Charge"
                                If SoftID = SoftMode.chintai Then
                                    ' Zero is written as 0, and only a negative amount gives NULL.
                                    ' No unit column is checked for this charge.
                                    If CInt(dv(i)("共益費_管理費")) >= 0 Then
                                        TmpTxt = dv(i)("共益費_管理費")
                                    Else
                                        TmpTxt = "NULL"
                                    End If
                                Else
                                    TmpTxt = "NULL"
                                End If

                            Case "InsuranceFlag"
                                If SoftID = SoftMode.chintai Then
                                    ' Any of these spellings of "required" in the insurance field
                                    ' sets the flag. A positive premium also sets it when the text
                                    ' does not match.
                                    If CStr(dv(i)("火災保険")) = "要" Or CStr(dv(i)("火災保険")) = "要加入" Or _
                                        CStr(dv(i)("火災保険")) = "加入要" Or CStr(dv(i)("火災保険")) = "必要" Or CStr(dv(i)("火災保険")) = "加入義務あり" Or _
                                         CStr(dv(i)("火災保険")) = "加入義務有" Or CStr(dv(i)("火災保険")) = "有り" Or CStr(dv(i)("火災保険")) = "有" Or CStr(dv(i)("火災保険")) = "あり" Then
                                        TmpTxt = "1"

                                    Else
                                        ' This fallback applies when the text matches none of the
                                        ' listed spellings. A premium of 1 or more sets the flag,
                                        ' so the text 不要 with a premium of 15000 still gives 1.
                                        If CInt(dv(i)("火災保険料")) > 0 Then
                                            TmpTxt = "1"
                                        Else
                                            TmpTxt = "0"
                                        End If
                                    End If
                                Else
                                    TmpTxt = "NULL"
                                End If

                            Case "InsurancePrice"
                                If SoftID = SoftMode.chintai Then
                                    ' Only a positive premium is written. A listing flagged by its
                                    ' text alone, such as 要 with a premium of 0, gets
                                    ' InsuranceFlag 1 and InsurancePrice NULL.
                                    If CInt(dv(i)("火災保険料")) > 0 Then
                                        TmpTxt = dv(i)("火災保険料")
                                    Else
                                        TmpTxt = "NULL"
                                    End If
                                Else
                                    TmpTxt = "NULL"
                                End If

                            Case "LayoutType"
                                If SoftID = SoftMode.chintai Then
                                    ' FuncMadori puts the room count in front of the layout text,
                                    ' so 部屋数 2 with 間取 ＤＫ becomes 2DK and gives 6.
                                    TmpTxt = FuncMadori(dv(i)("部屋数"), dv(i)("間取"))
                                Else
                                    ' For sales, 種別 2 gets no room layout code. All other 種別
                                    ' values use the rental mapping.
                                    If CInt(strSyubetu) = 0 Or CInt(strSyubetu) = 1 Or CInt(strSyubetu) >= 3 Then

                                        TmpTxt = FuncMadori(dv(i)("部屋数"), dv(i)("間取"))
                                    Else
                                        TmpTxt = "NULL"
                                    End If
                                End If
                            Case "Layout"
                                ' A file named madorioff next to the executable suppresses layout
                                ' details for every listing. It is checked for each listing, so
                                ' adding it mid-export affects only later rows.
                                If IO.File.Exists(strPath & "\melritia\madorioff") Then
                                    TmpTxt = "NULL"
                                Else

                                    If SoftID = SoftMode.chintai Then
                                        ' Copied as stored for every rental. This branch has no
                                        ' empty-to-NULL step.
                                        TmpTxt = dv(i)("間取詳細")
                                    Else
                                        If CInt(strSyubetu) = 0 Or CInt(strSyubetu) = 1 Or CInt(strSyubetu) >= 3 Then

                                            TmpTxt = dv(i)("間取詳細")
                                        Else
                                            TmpTxt = "NULL"
                                        End If
                                    End If

                                End If
                            Case "PossessionArea"
                                If SoftID = SoftMode.chintai Then
                                    ' CInt rounds before the test. 25.3 passes and the stored 25.3
                                    ' is written, while 0.4 rounds to 0 and is sent as 0.
                                    If CInt(dv(i)("面積㎡")) > 0 Then
                                        TmpTxt = dv(i)("面積㎡")
                                    Else
                                        TmpTxt = "0"
                                    End If
                                Else
                                    ' Sales apply the same rounding test to 建物面積.
                                    If CInt(dv(i)("建物面積")) > 0 Then
                                        TmpTxt = dv(i)("建物面積")
                                    Else
                                        TmpTxt = "0"
                                    End If
                                End If

                            Case "Build"
                                If SoftID = SoftMode.chintai Then
                                    ' Rentals read 構造 and sales read 建物構造. Both go through
                                    ' FuncBuild, so 木造 gives 1 and unlisted non-empty text gives
                                    ' 6.
                                    TmpTxt = FuncBuild(dv(i)("構造"))
                                Else
                                    If CInt(strSyubetu) <> 2 Then
                                        TmpTxt = FuncBuild(dv(i)("建物構造"))

                                    Else
                                        ' Sales of 種別 2 send 0 here, not the NULL that many other
                                        ' columns use for that 種別.
                                        TmpTxt = "0"
                                    End If
                                End If
                            Case "StoryPart"
                                If SoftID = SoftMode.chintai Then
                                    ' A floor of 0 or below is written empty.
                                    TmpTxt = ZeroBackkara(dv(i)("階"))
                                Else
                                    ' Whether the table has a 所在階 column decides which rule
                                    ' applies to every sale in this export.
                                    If dv.Table.Columns.Contains("所在階") Then
                                        ' A floor of 0 is written empty. Basement floors down to
                                        ' -3 become 地下 followed by the number, so -2 becomes 地下2.
                                        ' Anything lower is written empty, and positive floors
                                        ' pass through unchanged.
                                        If CInt(strSyubetu) = 1 Or CInt(strSyubetu) = 4 Then
                                            If CInt(dv(i)("所在階")) = 0 Then
                                                TmpTxt = ""
                                            ElseIf CInt(dv(i)("所在階")) >= -3 Then
                                                TmpTxt = CStr(dv(i)("所在階")).Replace("-", "地下")
                                            Else
                                                TmpTxt = ""
                                            End If
                                        Else
                                            TmpTxt = ""
                                        End If
                                    ElseIf CInt(strSyubetu) = 1 Or CInt(strSyubetu) >= 3 Then
                                        TmpTxt = ZeroBackkara(dv(i)("地上階"))
                                    Else
                                        TmpTxt = ""
                                    End If
                                End If

                            Case "Basement"
                                If SoftID = SoftMode.chintai Then
                                    ' CInt on a null 階迄 throws and abandons the listing.
                                    If CInt(dv(i)("階迄")) < 0 Then
                                        ' Removes the minus sign from a negative floor count, so
                                        ' -2 becomes 2. Zero and positive values are written
                                        ' empty.
                                        TmpTxt = Mid$(dv(i)("階迄"), 2)
                                    Else
                                        TmpTxt = ""
                                    End If
                                Else
                                    If CInt(strSyubetu) <> 2 Then
                                        ' Sales take the basement count directly from 地下階, and
                                        ' only a positive count is written.
                                        If CInt(dv(i)("地下階")) > 0 Then
                                            TmpTxt = dv(i)("地下階")
                                        Else
                                            TmpTxt = ""
                                        End If
                                    Else
                                        TmpTxt = ""
                                    End If
                                End If
                            Case "Story"
                                If SoftID = SoftMode.chintai Then
                                    ' When the total number of floors is missing, the listing's
                                    ' own floor is used as a fallback.
                                    If CInt(dv(i)("階建")) > 0 Then
                                        TmpTxt = dv(i)("階建")
                                    Else
                                        If CInt(dv(i)("階")) > 0 Then
                                            TmpTxt = dv(i)("階")
                                        Else
                                            TmpTxt = ""
                                        End If
                                    End If
                                Else
                                    ' With a 階建 column, a positive 階建 is used and 地上階 is the
                                    ' fallback. Without the column, only 地上階 is used.
                                    If dv.Table.Columns.Contains("階建") Then
                                        If CInt(strSyubetu) <> 2 Then
                                            If CInt(dv(i)("階建")) > 0 Then
                                                TmpTxt = dv(i)("階建")
                                            Else
                                                If CInt(dv(i)("地上階")) > 0 Then
                                                    TmpTxt = dv(i)("地上階")
                                                Else
                                                    TmpTxt = ""
                                                End If
                                            End If
                                        Else
                                            TmpTxt = ""
                                        End If
                                    Else
                                        If CInt(strSyubetu) <> 2 Then
                                            If CInt(dv(i)("地上階")) > 0 Then
                                                TmpTxt = dv(i)("地上階")
                                            Else
                                                TmpTxt = ""
                                            End If
                                        Else
                                            TmpTxt = ""
                                        End If
                                    End If

                                End If
                            Case "AgeYear"
                                ' A value that is only the 西暦 prefix counts as empty and is sent
                                ' as NULL. And evaluates both comparisons, so CStr on a null value
                                ' throws.
                                If CStr(dv(i)("西暦築年月")) <> "" And CStr(dv(i)("西暦築年月")) <> "西暦" Then
                                    ' The slash is searched for in a narrowed copy, so a
                                    ' full-width slash also counts. Its position is then applied
                                    ' to the original text, and the 西暦 prefix is removed. 2005/03
                                    ' gives 2005. Text without a slash makes Mid receive a length
                                    ' of -1 and throw, which abandons the listing.
                                    TmpTxt = Mid(dv(i)("西暦築年月"), 1, InStr(StrConv(dv(i)("西暦築年月"), VbStrConv.Narrow), "/") - 1)
                                    TmpTxt = Replace(TmpTxt, "西暦", "")
                                Else
                                    TmpTxt = "NULL"
                                End If
                            Case "AgeMonth"
                                If CStr(dv(i)("西暦築年月")) <> "" And CStr(dv(i)("西暦築年月")) <> "西暦" Then
                                    ' Everything after the slash is the month, so 2005/03 gives
                                    ' 03. Text without a slash returns the whole string.
                                    TmpTxt = Mid(dv(i)("西暦築年月"), InStr(StrConv(dv(i)("西暦築年月"), VbStrConv.Narrow), "/") + 1)
                                    TmpTxt = Replace(TmpTxt, "西暦", "")
                                Else
                                    TmpTxt = "NULL"
                                End If
                            Case "Direction"
                                If SoftID = SoftMode.chintai Then
                                    ' Rentals send NULL for an empty 向き.
                                    If CStr(dv(i)("向き")) <> "" Then
                                        TmpTxt = dv(i)("向き")
                                    Else
                                        TmpTxt = "NULL"
                                    End If
                                Else
                                    If CInt(strSyubetu) <> 2 Then
                                        ' Sales copy 方向 as stored, so an empty value is written
                                        ' empty rather than NULL.
                                        TmpTxt = dv(i)("方向")
                                    Else
                                        TmpTxt = "NULL"
                                    End If
                                End If
                            Case "LandStatus"
                                ' This column is read for rentals and sales alike, so both kinds
                                ' of table need a 現況 column. A missing column throws and abandons
                                ' the listing.
                                If CStr(dv(i)("現況")) <> "" Then
                                    TmpTxt = dv(i)("現況")
                                Else
                                    TmpTxt = "NULL"
                                End If
                            Case "Parking"
                                If SoftID = SoftMode.chintai Then
                                    ' Rentals read 駐車場在否, and sales of 種別 1 or 3 and above read
                                    ' 駐車場. An empty value in either gives NULL.
                                    TmpCol = "駐車場在否"
                                Else
                                    If CInt(strSyubetu) = 1 Or CInt(strSyubetu) >= 3 Then
                                        TmpCol = "駐車場"
                                    Else
                                        TmpCol = ""
                                    End If
                                End If
                                ' Sales of 種別 0 or 2 have no parking column mapped and are written
                                ' as "NULL".
                                If TmpCol <> "" Then
                                    If CStr(dv(i)(TmpCol)) <> "" Then
                                        TmpTxt = dv(i)(TmpCol)
                                    Else
                                        TmpTxt = "NULL"
                                    End If
                                Else
                                    TmpTxt = "NULL"
                                End If
                            Case "Setback"
                                If SoftID = SoftMode.chintai Then
                                    ' Rentals never send a setback value.
                                    TmpTxt = "NULL"
                                Else
                                    If dv.Table.Columns.Contains("セットバック") Then
                                        If Not IsDBNull(dv(i)("セットバック")) Then
                                            If CStr(dv(i)("セットバック")) <> "" Then
                                                TmpTxt = dv(i)("セットバック")
                                            Else
                                                TmpTxt = "NULL"
                                            End If
                                        Else
                                            TmpTxt = "NULL"
                                        End If
                                    Else
                                        TmpTxt = "NULL"
                                    End If

                                End If
                            ' Photo columns are refreshed by these rules. A listing with no stored
                            ' record is copied. So is one whose stored source column differs from
                            ' the current one, and one whose file was written at least one minute
                            ' later than the stored time. Otherwise the file is re-sent only when
                            ' _Melritia_Picture is off. With it on, the column is left as "NULL"
                            ' so the portal keeps the photo it has.
                            Case "ImgPhoto"
                                'テーブルによって参照するデータを変更
                                '画像の場合
                                curl = getLayoutColumn("ImgPhoto")

                                ' The tracking row stores the source column name, not the file
                                ' path. The next run compares it against curl to see whether the
                                ' photo slot was remapped.
                                dtRow.ImgPhoto_Pict = curl

                                ' curl comes from the layout table and names a grid column. A name
                                ' the table lacks leads to NULL.
                                If dv.Table.Columns.Contains(curl) Then
                                    If Not IsDBNull(dv(i)(curl)) Then
                                        If CStr(dv(i)(curl)) <> "" Then
                                            ' The stored path must still exist on disk. A missing
                                            ' file gives NULL and leaves ImgPhoto_Date unset,
                                            ' while ImgPhoto_Pict has already been recorded.
                                            If IO.File.Exists(dv(i)(curl).ToString) Then
                                                currentdate = IO.File.GetLastWriteTime(dv(i)(curl))
                                                ' The file's last write time is stored so the next
                                                ' run can compare it with chkDateDiff.
                                                dtRow.ImgPhoto_Date = currentdate
                                                ' For a listing with no stored record, a failed copy
                                                ' leaves TmpTxt empty. This branch has no
                                                ' empty-to-NULL step, so the field is written empty
                                                ' rather than "NULL".
                                                If CheckCount = 0 Then
                                                    ' A listing with no stored record is treated as new,
                                                    ' so every photo that exists is copied whatever
                                                    ' blnPicture says.
                                                    If SrchCopyFile(dv(i)(curl)) Then
                                                        ' Only the bare file name goes into the CSV. The
                                                        ' file itself is copied beside the CSV so the zip
                                                        ' carries both.
                                                        TmpTxt = FuncFileName(dv(i)(curl))
                                                    End If
                                                Else
                                                    ' recbuk is only read when CheckCount > 0. A record
                                                    ' left over from an earlier row is therefore never
                                                    ' consulted for a row without one.
                                                    If recbuk.ImgPhoto_Pict <> curl Then

                                                        ' The stored date belongs to the column that was
                                                        ' mapped before, so dates are not compared in this
                                                        ' case.
                                                        If SrchCopyFile(dv(i)(curl)) Then
                                                            TmpTxt = FuncFileName(dv(i)(curl))
                                                        End If

                                                    Else
                                                        ' chkDateDiff counts minute boundaries crossed. A
                                                        ' stored 10:00:59 against a current 10:01:00 counts
                                                        ' as changed. A stored 10:00:00 against 10:00:59
                                                        ' does not.
                                                        If chkDateDiff(recbuk.ImgPhoto_Date, currentdate) Then
                                                            If SrchCopyFile(dv(i)(curl)) Then
                                                                TmpTxt = FuncFileName(dv(i)(curl))
                                                            End If
                                                        Else
                                                            ' With blnPicture off, an unchanged photo is still
                                                            ' copied and its file name written, so it goes into
                                                            ' the zip on every export.
                                                            If blnPicture = False Then
                                                                If IO.File.Exists(dv(i)(curl).ToString) Then
                                                                    If SrchCopyFile(dv(i)(curl)) Then
                                                                        TmpTxt = FuncFileName(dv(i)(curl))
                                                                    End If
                                                                End If
                                                            Else
                                                                TmpTxt = ""
                                                            End If
                                                        End If
                                                    End If
                                                    ' Empty here means the copy failed or the photo was
                                                    ' deliberately withheld. Both are sent as "NULL".
                                                    If TmpTxt = "" Then
                                                        TmpTxt = "NULL"
                                                    End If
                                                End If
                                            Else

                                                TmpTxt = "NULL"
                                            End If
                                        Else

                                            ' Empty text in the photo column gives NULL.
                                            TmpTxt = "NULL"
                                        End If

                                    Else
                                        ' A null photo column gives NULL. The tracking row still
                                        ' records which column was consulted.
                                        TmpTxt = "NULL"
                                    End If
                                Else
                                    ' The mapped column is not in the table.
                                    TmpTxt = "NULL"
                                End If

                            ' Follows the same copy and date rules as ImgPhoto, using the
                            ' ImgLayout fields of the tracking row.
                            Case "ImgLayout"
                                '割付図の場合
                                curl = getLayoutColumn("ImgLayout")
                                dtRow.ImgLayout_Pict = curl
                                ' The layout table decides which grid column holds the
                                ' layout-drawing path, in the same way as for ImgPhoto.
                                If dv.Table.Columns.Contains(curl) Then
                                    If Not IsDBNull(dv(i)(curl)) Then
                                        If CStr(dv(i)(curl)) <> "" Then
                                            If IO.File.Exists(dv(i)(curl).ToString) Then
                                                currentdate = IO.File.GetLastWriteTime(dv(i)(curl))
                                                ' Stored so the next run can compare it with
                                                ' recbuk.ImgLayout_Date through chkDateDiff.
                                                dtRow.ImgLayout_Date = currentdate
                                                If CheckCount = 0 Then
                                                    If SrchCopyFile(dv(i)(curl)) Then
                                                        TmpTxt = FuncFileName(dv(i)(curl))
                                                    End If
                                                Else
                                                    If recbuk.ImgLayout_Pict <> curl Then

                                                        If SrchCopyFile(dv(i)(curl)) Then
                                                            TmpTxt = FuncFileName(dv(i)(curl))
                                                        End If

                                                    Else
                                                        If chkDateDiff(recbuk.ImgLayout_Date, currentdate) Then
                                                            If SrchCopyFile(dv(i)(curl)) Then
                                                                TmpTxt = FuncFileName(dv(i)(curl))
                                                            End If
                                                        Else
                                                            If blnPicture = False Then
                                                                If IO.File.Exists(dv(i)(curl).ToString) Then
                                                                    If SrchCopyFile(dv(i)(curl)) Then
                                                                        TmpTxt = FuncFileName(dv(i)(curl))
                                                                    End If
                                                                End If
                                                            Else
                                                                ' Here a withheld photo becomes NULL directly, where
                                                                ' ImgPhoto first sets it empty and converts it
                                                                ' afterwards. The written field is the same.
                                                                TmpTxt = "NULL"
                                                            End If
                                                        End If
                                                    End If
                                                    ' Catches a failed SrchCopyFile in the stored-record
                                                    ' branches, since a failed copy leaves the field
                                                    ' empty.
                                                    If TmpTxt = "" Then
                                                        TmpTxt = "NULL"
                                                    End If
                                                End If
                                            Else
                                                TmpTxt = "NULL"
                                            End If
                                        Else
                                            TmpTxt = "NULL"
                                        End If
                                    Else
                                        TmpTxt = "NULL"
                                    End If
                                Else
                                    TmpTxt = "NULL"
                                End If

                            ' ImgEtc1 to ImgEtc8 each follow the ImgPhoto rules with their own
                            ' _Pict and _Date fields. An edit to one block has to be repeated in
                            ' the other nine.
                            Case "ImgEtc1"
                                '画像の場合
                                curl = getLayoutColumn("ImgEtc1")

                                ' Recorded before any checks, so a field sent as NULL still leaves
                                ' the mapped column name for the next run.
                                dtRow.ImgEtc1_Pict = curl

                                If dv.Table.Columns.Contains(curl) Then
                                    If Not IsDBNull(dv(i)(curl)) Then
                                        If CStr(dv(i)(curl)) <> "" Then
                                            If IO.File.Exists(dv(i)(curl).ToString) Then
                                                currentdate = IO.File.GetLastWriteTime(dv(i)(curl))

                                                ' Assigned only when the file exists. A missing file
                                                ' leaves ImgEtc1_Date unset in the new tracking row.
                                                dtRow.ImgEtc1_Date = currentdate
                                                If CheckCount = 0 Then
                                                    If SrchCopyFile(dv(i)(curl)) Then
                                                        TmpTxt = FuncFileName(dv(i)(curl))
                                                    End If
                                                Else
                                                    ' A different stored mapping forces a copy without
                                                    ' comparing dates.
                                                    If recbuk.ImgEtc1_Pict <> curl Then

                                                        If SrchCopyFile(dv(i)(curl)) Then
                                                            TmpTxt = FuncFileName(dv(i)(curl))
                                                        End If

                                                    Else
                                                        ' Same minute-boundary test as the other slots,
                                                        ' against the time saved for this slot.
                                                        If chkDateDiff(recbuk.ImgEtc1_Date, currentdate) Then
                                                            If SrchCopyFile(dv(i)(curl)) Then
                                                                TmpTxt = FuncFileName(dv(i)(curl))
                                                            End If
                                                        Else
                                                            If blnPicture = False Then
                                                                If IO.File.Exists(dv(i)(curl).ToString) Then
                                                                    If SrchCopyFile(dv(i)(curl)) Then
                                                                        TmpTxt = FuncFileName(dv(i)(curl))
                                                                    End If
                                                                End If
                                                            Else
                                                                TmpTxt = "NULL"
                                                            End If
                                                        End If
                                                    End If
                                                    If TmpTxt = "" Then
                                                        TmpTxt = "NULL"
                                                    End If
                                                End If
                                            Else

                                                TmpTxt = "NULL"
                                            End If
                                        Else

                                            TmpTxt = "NULL"
                                        End If
                                    Else
                                        TmpTxt = "NULL"
                                    End If
                                Else
                                    TmpTxt = "NULL"
                                End If
                            Case "ImgEtc2"
                                '画像の場合
                                curl = getLayoutColumn("ImgEtc2")

                                ' Each slot writes and reads only its own _Pict and _Date fields,
                                ' so the history of one slot never affects another.
                                dtRow.ImgEtc2_Pict = curl

                                If dv.Table.Columns.Contains(curl) Then
                                    If Not IsDBNull(dv(i)(curl)) Then
                                        If CStr(dv(i)(curl)) <> "" Then
                                            If IO.File.Exists(dv(i)(curl).ToString) Then
                                                ' GetLastWriteTime returns local time, and this same
                                                ' local value is what the next run compares against.
                                                currentdate = IO.File.GetLastWriteTime(dv(i)(curl))

                                                dtRow.ImgEtc2_Date = currentdate
                                                ' When two listings point at the same file, both get
                                                ' its file name. The second SrchCopyFile finds the
                                                ' file already in the folder and still returns True.
                                                If CheckCount = 0 Then
                                                    If SrchCopyFile(dv(i)(curl)) Then
                                                        TmpTxt = FuncFileName(dv(i)(curl))
                                                    End If
                                                Else
                                                    If recbuk.ImgEtc2_Pict <> curl Then
                                                        If SrchCopyFile(dv(i)(curl)) Then
                                                            TmpTxt = FuncFileName(dv(i)(curl))
                                                        End If

                                                    Else
                                                        If chkDateDiff(recbuk.ImgEtc2_Date, currentdate) Then
                                                            If SrchCopyFile(dv(i)(curl)) Then
                                                                TmpTxt = FuncFileName(dv(i)(curl))
                                                            End If
                                                        Else
                                                            ' blnPicture is consulted only after both the
                                                            ' mapping test and the minute test report no change.
                                                            If blnPicture = False Then
                                                                If IO.File.Exists(dv(i)(curl).ToString) Then
                                                                    If SrchCopyFile(dv(i)(curl)) Then
                                                                        TmpTxt = FuncFileName(dv(i)(curl))
                                                                    End If
                                                                End If
                                                            Else
                                                                TmpTxt = "NULL"
                                                            End If
                                                        End If
                                                    End If
                                                    If TmpTxt = "" Then
                                                        TmpTxt = "NULL"
                                                    End If
                                                End If
                                            Else

                                                TmpTxt = "NULL"
                                            End If
                                        Else

                                            TmpTxt = "NULL"
                                        End If
                                    Else
                                        TmpTxt = "NULL"
                                    End If
                                Else
                                    TmpTxt = "NULL"
                                End If
                            Case "ImgEtc3"
                                '画像の場合
                                curl = getLayoutColumn("ImgEtc3")

                                ' Recorded even when the column is missing from the table, so the
                                ' next run still sees which column was mapped.
                                dtRow.ImgEtc3_Pict = curl
                                If dv.Table.Columns.Contains(curl) Then
                                    If Not IsDBNull(dv(i)(curl)) Then
                                        If CStr(dv(i)(curl)) <> "" Then
                                            If IO.File.Exists(dv(i)(curl).ToString) Then
                                                currentdate = IO.File.GetLastWriteTime(dv(i)(curl))

                                                dtRow.ImgEtc3_Date = currentdate
                                                ' A copy failure does not stop the line.
                                                ' SrchCopyFile catches it and returns False, and the
                                                ' field simply gets no file name.
                                                If CheckCount = 0 Then
                                                    If SrchCopyFile(dv(i)(curl)) Then
                                                        TmpTxt = FuncFileName(dv(i)(curl))
                                                    End If
                                                Else
                                                    If recbuk.ImgEtc3_Pict <> curl Then

                                                        If SrchCopyFile(dv(i)(curl)) Then
                                                            TmpTxt = FuncFileName(dv(i)(curl))
                                                        End If

                                                    Else
                                                        ' Reached only when the stored and current mappings
                                                        ' agree, so both times refer to the same source
                                                        ' column.
                                                        If chkDateDiff(recbuk.ImgEtc3_Date, currentdate) Then
                                                            If SrchCopyFile(dv(i)(curl)) Then
                                                                TmpTxt = FuncFileName(dv(i)(curl))
                                                            End If
                                                        Else
                                                            If blnPicture = False Then
                                                                If IO.File.Exists(dv(i)(curl).ToString) Then
                                                                    If SrchCopyFile(dv(i)(curl)) Then
                                                                        TmpTxt = FuncFileName(dv(i)(curl))
                                                                    End If
                                                                End If
                                                            Else
                                                                TmpTxt = "NULL"
                                                            End If
                                                        End If
                                                    End If
                                                    If TmpTxt = "" Then
                                                        TmpTxt = "NULL"
                                                    End If
                                                End If
                                            Else

                                                ' The path in the table no longer exists on disk.
                                                TmpTxt = "NULL"
                                            End If
                                        Else

                                            TmpTxt = "NULL"
                                        End If
                                    Else
                                        TmpTxt = "NULL"
                                    End If
                                Else
                                    TmpTxt = "NULL"
                                End If
                            Case "ImgEtc4"
                                '画像の場合
                                curl = getLayoutColumn("ImgEtc4")

                                ' Slot four uses ImgEtc4_Pict and ImgEtc4_Date. A block copied for
                                ' another slot has to rename every one of these fields.
                                dtRow.ImgEtc4_Pict = curl
                                If dv.Table.Columns.Contains(curl) Then
                                    If Not IsDBNull(dv(i)(curl)) Then
                                        If CStr(dv(i)(curl)) <> "" Then
                                            If IO.File.Exists(dv(i)(curl).ToString) Then
                                                currentdate = IO.File.GetLastWriteTime(dv(i)(curl))

                                                ' Set even when the photo is withheld below, so the
                                                ' next run compares against this run's file time.
                                                dtRow.ImgEtc4_Date = currentdate
                                                If CheckCount = 0 Then
                                                    If SrchCopyFile(dv(i)(curl)) Then
                                                        TmpTxt = FuncFileName(dv(i)(curl))
                                                    End If
                                                Else
                                                    If recbuk.ImgEtc4_Pict <> curl Then

                                                        If SrchCopyFile(dv(i)(curl)) Then
                                                            TmpTxt = FuncFileName(dv(i)(curl))
                                                        End If

                                                    Else
                                                        If chkDateDiff(recbuk.ImgEtc4_Date, currentdate) Then
                                                            If SrchCopyFile(dv(i)(curl)) Then
                                                                TmpTxt = FuncFileName(dv(i)(curl))
                                                            End If
                                                        Else
                                                            If blnPicture = False Then
                                                                If IO.File.Exists(dv(i)(curl).ToString) Then
                                                                    If SrchCopyFile(dv(i)(curl)) Then
                                                                        TmpTxt = FuncFileName(dv(i)(curl))
                                                                    End If
                                                                End If
                                                            Else
                                                                TmpTxt = "NULL"
                                                            End If
                                                        End If
                                                    End If
                                                    If TmpTxt = "" Then
                                                        TmpTxt = "NULL"
                                                    End If
                                                End If
                                            Else

                                                TmpTxt = "NULL"
                                            End If
                                        Else

                                            TmpTxt = "NULL"
                                        End If
                                    Else
                                        TmpTxt = "NULL"
                                    End If
                                Else
                                    TmpTxt = "NULL"
                                End If
                            Case "ImgEtc5"
                                '画像の場合
                                curl = getLayoutColumn("ImgEtc5")

                                ' The fifth extra image uses the same mapping rule.
                                ' getLayoutColumn throws when the layout table has no ImgEtc5 row,
                                ' and that abandons the whole listing rather than just this field.
                                dtRow.ImgEtc5_Pict = curl
                                If dv.Table.Columns.Contains(curl) Then
                                    If Not IsDBNull(dv(i)(curl)) Then
                                        If CStr(dv(i)(curl)) <> "" Then
                                            If IO.File.Exists(dv(i)(curl).ToString) Then
                                                currentdate = IO.File.GetLastWriteTime(dv(i)(curl))

                                                dtRow.ImgEtc5_Date = currentdate

                                                ' A listing without a stored record copies every
                                                ' photo that exists, so the first export of a
                                                ' listing sends all its images regardless of
                                                ' blnPicture.
                                                If CheckCount = 0 Then
                                                    If SrchCopyFile(dv(i)(curl)) Then
                                                        TmpTxt = FuncFileName(dv(i)(curl))
                                                    End If
                                                Else
                                                    If recbuk.ImgEtc5_Pict <> curl Then

                                                        If SrchCopyFile(dv(i)(curl)) Then
                                                            TmpTxt = FuncFileName(dv(i)(curl))
                                                        End If

                                                    Else
                                                        ' A photo rewritten within the same clock minute as
                                                        ' the stored time gives a count of 0 and is treated
                                                        ' as unchanged.
                                                        If chkDateDiff(recbuk.ImgEtc5_Date, currentdate) Then
                                                            If SrchCopyFile(dv(i)(curl)) Then
                                                                TmpTxt = FuncFileName(dv(i)(curl))
                                                            End If
                                                        Else
                                                            If blnPicture = False Then
                                                                If IO.File.Exists(dv(i)(curl).ToString) Then
                                                                    If SrchCopyFile(dv(i)(curl)) Then
                                                                        TmpTxt = FuncFileName(dv(i)(curl))
                                                                    End If
                                                                End If
                                                            Else
                                                                ' With blnPicture on, an unchanged file is neither
                                                                ' copied nor named, so it is left out of the zip as
                                                                ' well.
                                                                TmpTxt = "NULL"
                                                            End If
                                                        End If
                                                    End If
                                                    If TmpTxt = "" Then
                                                        TmpTxt = "NULL"
                                                    End If
                                                End If
                                            Else

                                                TmpTxt = "NULL"
                                            End If
                                        Else

                                            TmpTxt = "NULL"
                                        End If
                                    Else
                                        TmpTxt = "NULL"
                                    End If
                                Else
                                    TmpTxt = "NULL"
                                End If
                            Case "ImgEtc6"
                                '画像の場合
                                curl = getLayoutColumn("ImgEtc6")

                                ' The name recorded here is the layout mapping, which changes
                                ' between runs when the layout table is edited.
                                dtRow.ImgEtc6_Pict = curl

                                If dv.Table.Columns.Contains(curl) Then
                                    If Not IsDBNull(dv(i)(curl)) Then
                                        If CStr(dv(i)(curl)) <> "" Then
                                            If IO.File.Exists(dv(i)(curl).ToString) Then
                                                currentdate = IO.File.GetLastWriteTime(dv(i)(curl))

                                                dtRow.ImgEtc6_Date = currentdate
                                                ' SrchCopyFile copies the file under its bare name,
                                                ' so only that name goes into the CSV field.
                                                If CheckCount = 0 Then
                                                    If SrchCopyFile(dv(i)(curl)) Then
                                                        TmpTxt = FuncFileName(dv(i)(curl))
                                                    End If
                                                Else
                                                    If recbuk.ImgEtc6_Pict <> curl Then

                                                        If SrchCopyFile(dv(i)(curl)) Then
                                                            TmpTxt = FuncFileName(dv(i)(curl))
                                                        End If

                                                    Else
                                                        If chkDateDiff(recbuk.ImgEtc6_Date, currentdate) Then
                                                            If SrchCopyFile(dv(i)(curl)) Then
                                                                TmpTxt = FuncFileName(dv(i)(curl))
                                                            End If
                                                        Else
                                                            ' An unchanged photo is sent again only when the
                                                            ' picture setting is off.
                                                            If blnPicture = False Then
                                                                If IO.File.Exists(dv(i)(curl).ToString) Then
                                                                    If SrchCopyFile(dv(i)(curl)) Then
                                                                        TmpTxt = FuncFileName(dv(i)(curl))
                                                                    End If
                                                                End If
                                                            Else
                                                                TmpTxt = "NULL"
                                                            End If
                                                        End If
                                                    End If
                                                    If TmpTxt = "" Then
                                                        TmpTxt = "NULL"
                                                    End If
                                                End If
                                            Else

                                                ' A missing file gives NULL, and nothing is copied
                                                ' into the export folder.
                                                TmpTxt = "NULL"
                                            End If
                                        Else

                                            TmpTxt = "NULL"
                                        End If
                                    Else
                                        TmpTxt = "NULL"
                                    End If
                                Else
                                    TmpTxt = "NULL"
                                End If
                            Case "ImgEtc7"
                                '画像の場合
                                curl = getLayoutColumn("ImgEtc7")
                                ' The mapping for ImgEtc7 is looked up once per listing, because
                                ' each column is visited once per line.
                                dtRow.ImgEtc7_Pict = curl
                                If dv.Table.Columns.Contains(curl) Then
                                    If Not IsDBNull(dv(i)(curl)) Then
                                        If CStr(dv(i)(curl)) <> "" Then
                                            If IO.File.Exists(dv(i)(curl).ToString) Then
                                                currentdate = IO.File.GetLastWriteTime(dv(i)(curl))

                                                dtRow.ImgEtc7_Date = currentdate
                                                ' A new listing copies and names the photo. When
                                                ' SrchCopyFile fails, it has already shown its own
                                                ' message box.
                                                If CheckCount = 0 Then
                                                    If SrchCopyFile(dv(i)(curl)) Then
                                                        TmpTxt = FuncFileName(dv(i)(curl))
                                                    End If
                                                Else
                                                    If recbuk.ImgEtc7_Pict <> curl Then

                                                        If SrchCopyFile(dv(i)(curl)) Then
                                                            TmpTxt = FuncFileName(dv(i)(curl))
                                                        End If

                                                    Else
                                                        ' The comparison uses the stored ImgEtc7_Date, which
                                                        ' an earlier run saved from the file's last write
                                                        ' time.
                                                        If chkDateDiff(recbuk.ImgEtc7_Date, currentdate) Then
                                                            If SrchCopyFile(dv(i)(curl)) Then
                                                                TmpTxt = FuncFileName(dv(i)(curl))
                                                            End If
                                                        Else
                                                            If blnPicture = False Then
                                                                If IO.File.Exists(dv(i)(curl).ToString) Then
                                                                    If SrchCopyFile(dv(i)(curl)) Then
                                                                        TmpTxt = FuncFileName(dv(i)(curl))
                                                                    End If
                                                                End If
                                                            Else
                                                                TmpTxt = "NULL"
                                                            End If
                                                        End If
                                                    End If
                                                    If TmpTxt = "" Then
                                                        TmpTxt = "NULL"
                                                    End If
                                                End If
                                            Else

                                                TmpTxt = "NULL"
                                            End If
                                        Else

                                            TmpTxt = "NULL"
                                        End If
                                    Else
                                        TmpTxt = "NULL"
                                    End If
                                Else
                                    TmpTxt = "NULL"
                                End If

                            Case "ImgEtc8"
                                '画像の場合
                                curl = getLayoutColumn("ImgEtc8")
                                ' Last image slot. Like the others, it writes its mapping into the
                                ' tracking row even when the field ends up NULL.
                                dtRow.ImgEtc8_Pict = curl
                                If dv.Table.Columns.Contains(curl) Then
                                    If Not IsDBNull(dv(i)(curl)) Then
                                        If CStr(dv(i)(curl)) <> "" Then
                                            If IO.File.Exists(dv(i)(curl).ToString) Then
                                                currentdate = IO.File.GetLastWriteTime(dv(i)(curl))

                                                ' This date reaches dtRecord only when the rest of
                                                ' the line is written without error.
                                                dtRow.ImgEtc8_Date = currentdate
                                                If CheckCount = 0 Then
                                                    If SrchCopyFile(dv(i)(curl)) Then
                                                        TmpTxt = FuncFileName(dv(i)(curl))
                                                    End If
                                                Else
                                                    If recbuk.ImgEtc8_Pict <> curl Then

                                                        If SrchCopyFile(dv(i)(curl)) Then
                                                            TmpTxt = FuncFileName(dv(i)(curl))
                                                        End If

                                                    Else
                                                        ' A positive minute difference forces a fresh copy
                                                        ' even with blnPicture on.
                                                        If chkDateDiff(recbuk.ImgEtc8_Date, currentdate) Then
                                                            If SrchCopyFile(dv(i)(curl)) Then
                                                                TmpTxt = FuncFileName(dv(i)(curl))
                                                            End If
                                                        Else
                                                            If blnPicture = False Then
                                                                If IO.File.Exists(dv(i)(curl).ToString) Then
                                                                    If SrchCopyFile(dv(i)(curl)) Then
                                                                        TmpTxt = FuncFileName(dv(i)(curl))
                                                                    End If
                                                                End If
                                                            Else
                                                                TmpTxt = "NULL"
                                                            End If
                                                        End If
                                                    End If
                                                    ' Failed copies and withheld photos both end up as
                                                    ' NULL here.
                                                    If TmpTxt = "" Then
                                                        TmpTxt = "NULL"

                                                    End If
                                                End If
                                            Else

                                                TmpTxt = "NULL"
                                            End If
                                        Else

                                            TmpTxt = "NULL"
                                        End If
                                    Else
                                        TmpTxt = "NULL"
                                    End If
                                Else
                                    TmpTxt = "NULL"
                                End If
                            ' An empty latitude or longitude is written as 0, not "NULL".
                            Case "Latitude"
                                ' CStr on a null 緯度 throws and abandons the listing. Only empty
                                ' text gets the 0 default.
                                If CStr(dv(i)("緯度")) <> "" Then
                                    TmpTxt = dv(i)("緯度")
                                Else
                                    TmpTxt = "0"
                                End If
                            Case "Longitude"
                                If CStr(dv(i)("経度")) <> "" Then
                                    TmpTxt = dv(i)("経度")
                                Else
                                    TmpTxt = "0"
                                End If
                            Case "RegistDate"
                                If CStr(dv(i)("登録日")) <> "" Then
                                    ' CDate parses the stored text with the current culture before
                                    ' it is reformatted with zero-padded month and day. Text the
                                    ' culture cannot parse throws and abandons the listing.
                                    TmpTxt = Format(CDate(CStr(dv(i)("登録日"))), "yyyy-MM-dd")
                                Else
                                    TmpTxt = "NULL"
                                End If
                            ' The date is read from the clock each time this column is written, so
                            ' an export that runs past midnight can give earlier lines the
                            ' previous day.
                            Case "RenewDate"
                                ' The renew date is always the export time and uses slashes, while
                                ' RegistDate uses hyphens.
                                TmpTxt = Format(Now, "yyyy/MM/dd")
                            ' Always 0 for every listing.
                            Case "MembersOnly"
                                TmpTxt = "0"

                            Case "Proprietary"
                                If SoftID = SoftMode.chintai Then
                                    ' Rentals always send 0.
                                    TmpTxt = "0"
                                Else
                                    ' Only 種別 3 and 4 produce a non-zero code. All other values
                                    ' give 0.
                                    TmpTxt = ZigyoType(strSyubetu, dv(i)("種目"))

                                End If

                            ' Ten flag columns share one block. The inner Select picks the source
                            ' column, then one shared rule writes it.
                            Case "AirConditioner", "NotUnitBath", "Pet", _
                                    "MotorcycleP", "Condominium", "Designers", _
                                        "NewlyBuilt", "Soundproof", "SOHO", "Campaign"

                                Select Case sCols(Cols)
                                    Case "AirConditioner"
                                        If SoftID = SoftMode.chintai Then
                                            ' AirConditioner and NotUnitBath have no sale source,
                                            ' so every sale writes 0 for them.
                                            TmpCol = "エアコン"
                                        Else
                                            TmpCol = ""
                                        End If
                                    Case "NotUnitBath"
                                        If SoftID = SoftMode.chintai Then
                                            TmpCol = "バストイレ別"
                                        Else
                                            TmpCol = ""
                                        End If
                                    Case "Pet"
                                        If SoftID = SoftMode.chintai Then
                                            TmpCol = "ペット可"
                                        Else
                                            ' Pet, MotorcycleP and Condominium apply to sales of
                                            ' 種別 1 and 3 or above. 種別 0 and 2 write 0.
                                            If CInt(strSyubetu) = 1 Or CInt(strSyubetu) >= 3 Then
                                                TmpCol = "ペット可"
                                            Else
                                                TmpCol = ""
                                            End If
                                        End If
                                    Case "MotorcycleP"
                                        If SoftID = SoftMode.chintai Then
                                            TmpCol = "バイク置場有り"
                                        Else
                                            If CInt(strSyubetu) = 1 Or CInt(strSyubetu) >= 3 Then
                                                TmpCol = "バイク置場有り"
                                            Else
                                                TmpCol = ""
                                            End If
                                        End If
                                    Case "Condominium"
                                        If SoftID = SoftMode.chintai Then
                                            TmpCol = "分譲マンション"
                                        Else
                                            If CInt(strSyubetu) = 1 Or CInt(strSyubetu) >= 3 Then
                                                TmpCol = "分譲マンション"
                                            Else
                                                TmpCol = ""
                                            End If
                                        End If
                                    Case "Designers"
                                        If SoftID = SoftMode.chintai Then
                                            TmpCol = "デザイナーズ"
                                        Else
                                            ' Designers through Campaign apply to every sale 種別
                                            ' except 2.
                                            If CInt(strSyubetu) <> 2 Then
                                                TmpCol = "デザイナーズ"
                                            Else
                                                TmpCol = ""
                                            End If
                                        End If
                                    Case "NewlyBuilt"
                                        If SoftID = SoftMode.chintai Then
                                            TmpCol = "新築"
                                        Else
                                            If CInt(strSyubetu) <> 2 Then
                                                TmpCol = "新築"
                                            Else
                                                TmpCol = ""
                                            End If
                                        End If
                                    Case "Soundproof"
                                        If SoftID = SoftMode.chintai Then
                                            TmpCol = "楽器可"
                                        Else
                                            If CInt(strSyubetu) <> 2 Then
                                                TmpCol = "楽器可"
                                            Else
                                                TmpCol = ""
                                            End If
                                        End If
                                    Case "SOHO"
                                        If SoftID = SoftMode.chintai Then
                                            TmpCol = "SOHO利用相談"
                                        Else
                                            If CInt(strSyubetu) <> 2 Then
                                                TmpCol = "SOHO利用相談"
                                            Else
                                                TmpCol = ""
                                            End If
                                        End If
                                    Case "Campaign"
                                        If SoftID = SoftMode.chintai Then
                                            TmpCol = "キャンペーン対応物件"
                                        Else
                                            If CInt(strSyubetu) <> 2 Then
                                                TmpCol = "キャンペーン対応物件"
                                            Else
                                                TmpCol = ""
                                            End If
                                        End If
                                End Select

                                ' The flag columns are copied as stored. Empty values and the
                                ' columns that do not apply are written as "0".
                                If TmpCol <> "" Then
                                    ' The value is copied as stored. A null value throws in the
                                    ' conversion to text and abandons the listing.
                                    TmpTxt = dv(i)(TmpCol)
                                Else
                                    TmpTxt = ""
                                End If


                                If TmpTxt = "" Then

                                    TmpTxt = "0"
                                End If

                            ' So レインズ番号100 becomes 100, and a value holding only the label becomes
                            ' NULL.
                            Case "ReinsId"
                                ' Removes the literal label text from the value. An empty result
                                ' is written as "NULL".
                                TmpTxt = Replace(dv(i)("レインズ番号"), "レインズ番号", "")
                                If TmpTxt = "" Then
                                    TmpTxt = "NULL"
                                End If
                            Case "Traders"
                                ' An empty dealer name or phone stays empty rather than "NULL".
                                If CStr(dv(i)("元付業者名")) <> "" Then
                                    TmpTxt = dv(i)("元付業者名")

                                End If
                            Case "TradersTel"
                                If CStr(dv(i)("元付業者Tel")) <> "" Then
                                    TmpTxt = dv(i)("元付業者Tel")

                                End If
                            ' Six CSV columns share one block. The inner Select maps each one to
                            ' its bus or walk minutes column.
                            Case "Bus1", "Walk1", "Bus2", "Walk2", "Bus3", "Walk3"
                                Select Case sCols(Cols)
                                    Case "Bus1"
                                        TmpCol = "バス"
                                    Case "Walk1"
                                        TmpCol = "徒歩"
                                    Case "Bus2"
                                        TmpCol = "バス2"
                                    Case "Walk2"
                                        TmpCol = "徒歩2"
                                    Case "Bus3"
                                        TmpCol = "バス3"
                                    Case "Walk3"
                                        TmpCol = "徒歩3"
                                End Select

                                ' Empty or negative minutes are written as "NULL". The matching
                                ' _Melritia_BusWalk flag hides both the bus and the walk value for
                                ' that route.
                                If Not IsDBNull(dv(i)(TmpCol)) AndAlso CInt(dv(i)(TmpCol)) >= 0 Then
                                    ' AndAlso skips the CInt test for a null value. A count of
                                    ' zero minutes is written as 0.
                                    TmpTxt = dv(i)(TmpCol)
                                Else
                                    TmpTxt = "NULL"
                                End If

                                ' The route flag is applied last, so it overrides even a valid
                                ' value: Walk1 of 7 with blnbusWalk1 on is sent as NULL.
                                If sCols(Cols) = "Bus1" Or sCols(Cols) = "Walk1" Then
                                    If blnbusWalk1 = True Then
                                        TmpTxt = "NULL"
                                    End If
                                ElseIf sCols(Cols) = "Bus2" Or sCols(Cols) = "Walk2" Then
                                    If blnbusWalk2 = True Then
                                        TmpTxt = "NULL"
                                    End If
                                ElseIf sCols(Cols) = "Bus3" Or sCols(Cols) = "Walk3" Then
                                    If blnbusWalk3 = True Then
                                        TmpTxt = "NULL"
                                    End If
                                End If

                            Case "RoomSuffix"
                                If SoftID = SoftMode.chintai Then
                                    If CStr(dv(i)("号室")) <> "" Then
                                        ' Rentals send NULL for an empty room number.
                                        TmpTxt = dv(i)("号室")
                                    Else
                                        TmpTxt = "NULL"
                                    End If
                                Else
                                    If CInt(strSyubetu) = 1 Or CInt(strSyubetu) >= 3 Then

                                        ' Sales of 種別 1 and 3 or above copy 号室 as stored, so an
                                        ' empty value stays empty.
                                        TmpTxt = dv(i)("号室")
                                    Else
                                        TmpTxt = "NULL"
                                    End If
                                End If


                            Case "StockAddress2"

                                ' Only this second address line follows blnAddress. StockAddress
                                ' is written from 住所1 whatever the setting.
                                If blnAddress = False Then
                                    ' Strips the literal label 住所2 when it appears in the value.
                                    ' When _Melritia_AddressCheck is on, the second address line
                                    ' is written empty.
                                    If InStr(dv(i)("住所2"), "住所2") Then
                                        TmpTxt = Replace(dv(i)("住所2"), "住所2", "")
                                        ' The stored text uses the four-character token |\\| for a
                                        ' double quote. VB does not treat backslash as an escape,
                                        ' so the literal is pipe, backslash, backslash, pipe.
                                        ' After this replace, the quoting step doubles the quote.
                                        ' A|\\|B becomes A"B and is written as "A""B".
                                        TmpTxt = Replace(TmpTxt, "|\\|", """") & ""
                                    Else
                                        TmpTxt = dv(i)("住所2")
                                        TmpTxt = Replace(TmpTxt, "|\\|", """") & ""
                                    End If

                                Else
                                    TmpTxt = ""
                                End If

                            Case "JrHighSchool"
                                If CStr(dv(i)("中学校区")) <> "" Then
                                    ' Removes 中学校 (and 小学校 below) from school district names so
                                    ' only the name part is sent.
                                    If InStr(dv(i)("中学校区"), "中学校") Then
                                        ' So 中央中学校 is sent as 中央. Replace removes every
                                        ' occurrence, not only a trailing one.
                                        TmpTxt = Replace(dv(i)("中学校区"), "中学校", "")
                                    Else
                                        TmpTxt = dv(i)("中学校区")
                                    End If

                                Else
                                    TmpTxt = ""
                                End If
                            Case "ElemSchool"
                                If CStr(dv(i)("小学校区")) <> "" Then
                                    If InStr(dv(i)("小学校区"), "小学校") Then
                                        TmpTxt = Replace(dv(i)("小学校区"), "小学校", "")
                                    Else
                                        TmpTxt = dv(i)("小学校区")
                                    End If

                                Else
                                    TmpTxt = ""
                                End If

                            Case "Railroad1", "Railroad2", "Railroad3"

                                Select Case sCols(Cols)
                                    Case "Railroad1"
                                        TmpCol = "沿線"
                                    Case "Railroad2"
                                        TmpCol = "沿線2"
                                    Case "Railroad3"
                                        TmpCol = "沿線3"
                                End Select
                                ' An empty line name skips the trimming and leaves the field
                                ' empty. At most one trailing 線 is removed.
                                If CStr(dv(i)(TmpCol)) <> "" Then
                                    ' Drops a trailing 線, so 山手線 becomes 山手. An empty line name
                                    ' stays empty. The station setting for the same route also
                                    ' blanks the railroad.
                                    curl = Mid$(dv(i)(TmpCol), Len(CStr(dv(i)(TmpCol))))
                                    ' curl holds the last character of the line name here. It is
                                    ' reused from the photo blocks and means nothing else in this
                                    ' case.
                                    If curl = "線" Then
                                        TmpTxt = Mid$(dv(i)(TmpCol), 1, Len(CStr(dv(i)(TmpCol))) - 1)
                                    Else
                                        TmpTxt = dv(i)(TmpCol)
                                    End If
                                End If

                                If sCols(Cols) = "Railroad1" Then
                                    If blnStation1 = True Then
                                        TmpTxt = ""
                                    End If
                                ElseIf sCols(Cols) = "Railroad2" Then
                                    If blnStation2 = True Then
                                        TmpTxt = ""
                                    End If
                                ElseIf sCols(Cols) = "Railroad3" Then
                                    If blnStation3 = True Then
                                        TmpTxt = ""
                                    End If
                                End If
                            Case "Station1", "Station2", "Station3"

                                Select Case sCols(Cols)
                                    Case "Station1"
                                        TmpCol = "駅名"
                                    Case "Station2"
                                        TmpCol = "駅名2"
                                    Case "Station3"
                                        TmpCol = "駅名3"
                                End Select
                                If CStr(dv(i)(TmpCol)) <> "" Then
                                    ' Drops a trailing 駅 from the station name. An empty name
                                    ' stays empty.
                                    curl = Mid$(dv(i)(TmpCol), Len(CStr(dv(i)(TmpCol))))
                                    ' So 中央駅 becomes 中央, while a name that does not end in 駅 is
                                    ' sent unchanged.
                                    If curl = "駅" Then
                                        TmpTxt = Mid$(dv(i)(TmpCol), 1, Len(CStr(dv(i)(TmpCol))) - 1)
                                    Else
                                        TmpTxt = dv(i)(TmpCol)
                                    End If
                                End If

                                If sCols(Cols) = "Station1" Then
                                    If blnStation1 = True Then
                                        TmpTxt = ""
                                    End If
                                ElseIf sCols(Cols) = "Station2" Then
                                    If blnStation2 = True Then
                                        TmpTxt = ""
                                    End If
                                ElseIf sCols(Cols) = "Station3" Then
                                    If blnStation3 = True Then
                                        TmpTxt = ""
                                    End If
                                End If
                            Case "TrafficEtcTime"
                                If dv.Table.Columns.Contains("バス停時間") Then
                                    If Not IsDBNull(dv(i)("バス停時間")) Then
                                        ' Zero minutes to the bus stop is written as 0, unlike
                                        ' TrafficEtcDist below, where 0 gives NULL.
                                        If CInt(dv(i)("バス停時間")) >= 0 Then
                                            TmpTxt = dv(i)("バス停時間")
                                        Else
                                            TmpTxt = "NULL"
                                        End If
                                    Else
                                        TmpTxt = "NULL"
                                    End If
                                Else
                                    TmpTxt = "NULL"
                                End If
                            Case "TrafficEtcDist"
                                If dv.Table.Columns.Contains("最寄施設距離") Then
                                    If Not IsDBNull(dv(i)("最寄施設距離")) Then
                                        ' Only a positive distance is written.
                                        If CInt(dv(i)("最寄施設距離")) > 0 Then
                                            TmpTxt = dv(i)("最寄施設距離")
                                        Else
                                            TmpTxt = "NULL"
                                        End If
                                    Else

                                        TmpTxt = "NULL"

                                    End If
                                Else
                                    TmpTxt = "NULL"
                                End If
                            Case "TrafficEtc"
                                If dv.Table.Columns.Contains("バス停種別") Then
                                    If Not IsDBNull(dv(i)("バス停種別")) Then
                                        If CStr(dv(i)("バス停種別")) <> String.Empty Then
                                            ' The bus-stop type and name are joined with a
                                            ' full-width space. Only the type column's existence
                                            ' is checked before the name is read.
                                            TmpTxt &= dv(i)("バス停種別") & "　"
                                        End If
                                        ' The name is appended after the separator, so a type with
                                        ' no name gives text that ends in a full-width space.
                                        If CStr(dv(i)("バス停名")) <> String.Empty Then
                                            TmpTxt &= dv(i)("バス停名")
                                        End If
                                        ' Both parts empty gives NULL.
                                        If TmpTxt = String.Empty Then
                                            TmpTxt = "NULL"
                                        End If

                                    Else
                                        TmpTxt = "NULL"
                                    End If
                                Else
                                    TmpTxt = "NULL"
                                End If

                            Case "Remark"
                                If CStr(dv(i)("Webコメント")) <> "" Then
                                    ' The same |\\| token becomes a double quote. Apostrophes are
                                    ' written as the HTML entity &#39;, which happens only in
                                    ' Remark.
                                    TmpTxt = Replace(dv(i)("Webコメント"), "|\\|", """") & ""
                                    ' So It's is sent as It&#39;s. Equipments, Notice and
                                    ' StockAddress2 keep apostrophes as typed.
                                    TmpTxt = Replace(TmpTxt, "'", "&#39;") & ""

                                Else
                                    TmpTxt = "NULL"
                                End If

                            Case "Equipments"

                                If CStr(dv(i)("特色")) <> "" Then
                                    ' The |\\| token becomes a double quote, which the quoting
                                    ' step later doubles.
                                    TmpTxt = Replace(dv(i)("特色"), "|\\|", """") & ""
                                Else
                                    TmpTxt = "NULL"
                                End If

                            Case "StockAddress", "StockName", "StockNumber", "Parking", "ElemSchool", "JrHighSchool", "Equipments", "Transfer", "Dealing", "Remark"

                                ' Maps each CSV name to its source column. The value is then
                                ' copied as stored, and empty text becomes NULL.
                                Select Case sCols(Cols)
                                    Case "StockAddress"
                                        TmpCol = "住所1"
                                    Case "StockName"
                                        TmpCol = "物件名"
                                    Case "RoomSuffix"
                                        TmpCol = "号室"
                                    Case "StockNumber"
                                        TmpCol = "物件番号"
                                    Case "Remark"
                                        TmpCol = "Webコメント"
                                    Case "Dealing"
                                        TmpCol = "取引態様"
                                    Case "Transfer"
                                        TmpCol = "引渡時期"
                                End Select

                                ' CStr on a null source value throws and abandons the listing.
                                If CStr(dv(i)(TmpCol)) <> "" Then
                                    TmpTxt = dv(i)(TmpCol)
                                Else
                                    TmpTxt = "NULL"
                                End If

                            Case "OtherCostName"
                                ' The cost name and amount are written only as a pair. Both
                                ' columns must exist and be non-null, the name must be non-empty,
                                ' and the amount must be positive. Otherwise both are "NULL".
                                If dv.Table.Columns.Contains("諸費用名1") AndAlso Not IsDBNull(dv(i)("諸費用名1")) _
                                    AndAlso CStr(dv(i)("諸費用名1")) <> "" AndAlso dv.Table.Columns.Contains("諸費用額1") AndAlso Not IsDBNull(dv(i)("諸費用額1")) _
                                        AndAlso CDbl(dv(i)("諸費用額1")) > 0 Then
                                    ' Once the pair test passes, the name is copied as stored.
                                    TmpTxt = dv(i)("諸費用名1")
                                Else
                                    TmpTxt = "NULL"
                                End If

                            Case "OtherCost"
                                If dv.Table.Columns.Contains("諸費用名1") AndAlso Not IsDBNull(dv(i)("諸費用名1")) _
                                  AndAlso CStr(dv(i)("諸費用名1")) <> "" AndAlso dv.Table.Columns.Contains("諸費用額1") AndAlso Not IsDBNull(dv(i)("諸費用額1")) _
                                   AndAlso CDbl(dv(i)("諸費用額1")) > 0 Then
                                    ' Amounts are written in units of 10,000, so 55000 becomes
                                    ' 5.5.
                                    TmpTxt = CDbl(dv(i)("諸費用額1")) / 10000
                                Else
                                    TmpTxt = "NULL"
                                End If

                            Case "OtherCostName2"
                                If dv.Table.Columns.Contains("諸費用名2") AndAlso Not IsDBNull(dv(i)("諸費用名2")) _
                                 AndAlso CStr(dv(i)("諸費用名2")) <> "" AndAlso dv.Table.Columns.Contains("諸費用額2") AndAlso Not IsDBNull(dv(i)("諸費用額2")) _
                                  AndAlso CDbl(dv(i)("諸費用額2")) > 0 Then
                                    ' Second cost slot, with the same pair rule as the first.
                                    TmpTxt = dv(i)("諸費用名2")
                                Else
                                    TmpTxt = "NULL"
                                End If

                            Case "OtherCost2"
                                If dv.Table.Columns.Contains("諸費用名2") AndAlso Not IsDBNull(dv(i)("諸費用名2")) _
                                 AndAlso CStr(dv(i)("諸費用名2")) <> "" AndAlso dv.Table.Columns.Contains("諸費用額2") AndAlso Not IsDBNull(dv(i)("諸費用額2")) _
                                  AndAlso CDbl(dv(i)("諸費用額2")) > 0 Then

                                    ' 12000 is sent as 1.2. The text form of the Double follows
                                    ' the current culture.
                                    TmpTxt = CDbl(dv(i)("諸費用額2")) / 10000
                                Else
                                    TmpTxt = "NULL"
                                End If

                            Case "OtherCostName3"
                                If dv.Table.Columns.Contains("諸費用名3") AndAlso Not IsDBNull(dv(i)("諸費用名3")) _
                                 AndAlso CStr(dv(i)("諸費用名3")) <> "" AndAlso dv.Table.Columns.Contains("諸費用額3") AndAlso Not IsDBNull(dv(i)("諸費用額3")) _
                                  AndAlso CDbl(dv(i)("諸費用額3")) > 0 Then
                                    TmpTxt = dv(i)("諸費用名3")
                                Else
                                    TmpTxt = "NULL"
                                End If

                            Case "OtherCost3"
                                If dv.Table.Columns.Contains("諸費用名3") AndAlso Not IsDBNull(dv(i)("諸費用名3")) _
                                 AndAlso CStr(dv(i)("諸費用名3")) <> "" AndAlso dv.Table.Columns.Contains("諸費用額3") AndAlso Not IsDBNull(dv(i)("諸費用額3")) _
                                  AndAlso CDbl(dv(i)("諸費用額3")) > 0 Then
                                    TmpTxt = CDbl(dv(i)("諸費用額3")) / 10000
                                Else
                                    TmpTxt = "NULL"
                                End If

                            Case "OtherCostName4"
                                If dv.Table.Columns.Contains("諸費用名4") AndAlso Not IsDBNull(dv(i)("諸費用名4")) _
                                 AndAlso CStr(dv(i)("諸費用名4")) <> "" AndAlso dv.Table.Columns.Contains("諸費用額4") AndAlso Not IsDBNull(dv(i)("諸費用額4")) _
                                  AndAlso CDbl(dv(i)("諸費用額4")) > 0 Then
                                    TmpTxt = dv(i)("諸費用名4")
                                Else
                                    TmpTxt = "NULL"
                                End If

                            Case "OtherCost4"
                                If dv.Table.Columns.Contains("諸費用名4") AndAlso Not IsDBNull(dv(i)("諸費用名4")) _
                                 AndAlso CStr(dv(i)("諸費用名4")) <> "" AndAlso dv.Table.Columns.Contains("諸費用額4") AndAlso Not IsDBNull(dv(i)("諸費用額4")) _
                                  AndAlso CDbl(dv(i)("諸費用額4")) > 0 Then
                                    TmpTxt = CDbl(dv(i)("諸費用額4")) / 10000
                                Else
                                    TmpTxt = "NULL"
                                End If

                            Case Else

                                ' Every column without its own case above is "NULL" for rentals.
                                ' For sales, a column whose condition fails is written empty
                                ' rather than "NULL", except Yield and Income for 種別 2.
                                If SoftID = SoftMode.baibai Then
                                    Select Case sCols(Cols)
                                        Case "FloorArea"
                                            ' FloorArea and FloorMeasure are sent only for 種別 0
                                            ' with a positive 建物面積. The unit text 平米 is written
                                            ' alongside the area.
                                            If CInt(strSyubetu) = 0 Then
                                                If CInt(dv(i)("建物面積")) > 0 Then
                                                    TmpTxt = dv(i)("建物面積")
                                                End If
                                            End If
                                        Case "FloorMeasure"
                                            If CInt(strSyubetu) = 0 Then
                                                If CInt(dv(i)("建物面積")) > 0 Then
                                                    TmpTxt = "平米"
                                                End If
                                            End If
                                        Case "PossessionArea"
                                            If CInt(strSyubetu) = 1 Or CInt(strSyubetu) >= 3 Then
                                                If CInt(dv(i)("建物面積")) > 0 Then
                                                    TmpTxt = dv(i)("建物面積")
                                                End If
                                            End If
                                        Case "Balcony"
                                            If CInt(strSyubetu) = 1 Or CInt(strSyubetu) >= 3 Then
                                                ' Balcony, TotalHouses and the management columns
                                                ' apply to 種別 1 and 3 or above, and a count or area
                                                ' must be positive to be written.
                                                If CInt(dv(i)("バルコニ面積")) > 0 Then
                                                    TmpTxt = dv(i)("バルコニ面積")
                                                End If
                                            End If
                                        Case "TotalHouses"
                                            If CInt(strSyubetu) = 1 Or CInt(strSyubetu) >= 3 Then
                                                If CInt(dv(i)("棟総戸数")) > 0 Then
                                                    TmpTxt = dv(i)("棟総戸数")
                                                End If
                                            End If
                                        Case "Janitor"
                                            If CInt(strSyubetu) = 1 Or CInt(strSyubetu) >= 3 Then
                                                ' Copied as stored without a positive test, so an
                                                ' empty value stays empty.
                                                TmpTxt = dv(i)("管理形態")
                                            End If
                                        Case "Manage"
                                            If CInt(strSyubetu) = 1 Or CInt(strSyubetu) >= 3 Then
                                                TmpTxt = dv(i)("管理会社")
                                            End If
                                        Case "ManageSystem"
                                            If CInt(strSyubetu) = 1 Or CInt(strSyubetu) >= 3 Then
                                                TmpTxt = dv(i)("管理人状況")
                                            End If
                                        Case "Maintenance"
                                            If CInt(strSyubetu) = 1 Or CInt(strSyubetu) >= 3 Then
                                                If CInt(dv(i)("管理費")) > 0 Then
                                                    TmpTxt = dv(i)("管理費")
                                                End If
                                            End If
                                        Case "Repairing"
                                            If CInt(strSyubetu) = 1 Or CInt(strSyubetu) >= 3 Then
                                                If CInt(dv(i)("修繕積立費")) > 0 Then
                                                    TmpTxt = dv(i)("修繕積立費")
                                                End If
                                            End If
                                        Case "Ownership"
                                            ' Copied for every sale 種別 without any condition.
                                            TmpTxt = dv(i)("土地権利")
                                        Case "EstateArea"
                                            ' A positive 土地面積 sends both the area and, in
                                            ' EstateMeasure, the unit 平米. Otherwise both stay
                                            ' empty.
                                            If CInt(dv(i)("土地面積")) > 0 Then
                                                TmpTxt = dv(i)("土地面積")
                                            End If
                                        Case "EstateMeasure"
                                            If CInt(dv(i)("土地面積")) > 0 Then
                                                TmpTxt = "平米"
                                            End If
                                        Case "PrivateRoad"
                                            ' Same pairing for 私道面積 and PrivateRoadMeasure.
                                            If CInt(dv(i)("私道面積")) > 0 Then
                                                TmpTxt = dv(i)("私道面積")
                                            End If
                                        Case "PrivateRoadMeasure"
                                            If CInt(dv(i)("私道面積")) > 0 Then
                                                TmpTxt = "平米"
                                            End If
                                        Case "BuildingCoverage"
                                            ' CInt rounds before the test, so a coverage of 0.4 is
                                            ' left empty while 60 is written as stored.
                                            If CInt(dv(i)("建ぺい率1")) > 0 Then
                                                TmpTxt = dv(i)("建ぺい率1")
                                            End If
                                        Case "CapacityLimit"
                                            If CInt(dv(i)("容積率1")) > 0 Then
                                                TmpTxt = dv(i)("容積率1")
                                            End If
                                        Case "UseLimit"
                                            ' Reads 種別 directly rather than strSyubetu, so the
                                            ' empty-to-"0" default does not apply in these four
                                            ' columns.
                                            If CInt(dv(i)("種別")) = 0 Or CInt(dv(i)("種別")) = 1 Or CInt(dv(i)("種別")) = 2 Or CInt(dv(i)("種別")) = 3 Or CInt(dv(i)("種別")) = 4 Then
                                                TmpTxt = dv(i)("用途地域1")
                                            End If
                                        Case "LandCategory"
                                            ' CInt on an empty 種別 throws here, because these
                                            ' columns do not use strSyubetu.
                                            If CInt(dv(i)("種別")) = 0 Or CInt(dv(i)("種別")) = 1 Or CInt(dv(i)("種別")) = 2 Or CInt(dv(i)("種別")) = 3 Or CInt(dv(i)("種別")) = 4 Then
                                                TmpTxt = dv(i)("地目")
                                            End If
                                        Case "GovNotification"
                                            If CInt(dv(i)("種別")) = 0 Or CInt(dv(i)("種別")) = 1 Or CInt(dv(i)("種別")) = 2 Or CInt(dv(i)("種別")) = 3 Or CInt(dv(i)("種別")) = 4 Then
                                                TmpTxt = dv(i)("国土法届出")
                                            End If
                                        Case "CityPlanning"
                                            If CInt(dv(i)("種別")) = 0 Or CInt(dv(i)("種別")) = 1 Or CInt(dv(i)("種別")) = 2 Or CInt(dv(i)("種別")) = 3 Or CInt(dv(i)("種別")) = 4 Then
                                                TmpTxt = dv(i)("都市計画")
                                            End If

                                        Case "RoadDirection", "RoadClass", "RoadDirection2", "RoadClass2", "RoadDirection3", "RoadClass3", "RoadDirection4", "RoadClass4"
                                            ' Eight CSV columns map to the direction and class
                                            ' columns of road frontages 1 to 4.
                                            Select Case sCols(Cols)
                                                Case "RoadDirection"
                                                    TmpCol = "接道方向1"
                                                Case "RoadClass"
                                                    TmpCol = "接道種別1"
                                                Case "RoadDirection2"
                                                    TmpCol = "接道方向2"
                                                Case "RoadClass2"
                                                    TmpCol = "接道種別2"
                                                Case "RoadDirection3"
                                                    TmpCol = "接道方向3"
                                                Case "RoadClass3"
                                                    TmpCol = "接道種別3"
                                                Case "RoadDirection4"
                                                    TmpCol = "接道方向4"
                                                Case "RoadClass4"
                                                    TmpCol = "接道種別4"
                                            End Select


                                            ' Road direction and road class are written only for
                                            ' 種別 0 and 2.
                                            If CInt(strSyubetu) = 0 Or CInt(strSyubetu) = 2 Then
                                                ' Other 種別 values leave these fields empty.
                                                TmpTxt = dv(i)(TmpCol)

                                            End If
                                        Case "RoadWidth", "RoadWidth2", "RoadWidth3", "RoadWidth4"
                                            Select Case sCols(Cols)
                                                Case "RoadWidth"
                                                    TmpCol = "幅員1"
                                                Case "RoadWidth2"
                                                    TmpCol = "幅員2"
                                                Case "RoadWidth3"
                                                    TmpCol = "幅員3"
                                                Case "RoadWidth4"
                                                    TmpCol = "幅員4"
                                            End Select
                                            ' Val reads the leading number and CInt rounds it. 4.5
                                            ' gives 4 and is written, while 0.4 gives 0 and is
                                            ' skipped.
                                            If CInt(Val(dv(i)(TmpCol))) > 0 Then
                                                ' The stored text is written unchanged, so any
                                                ' decimals or unit text in it are kept.
                                                TmpTxt = dv(i)(TmpCol)

                                            End If
                                        ' Rentals never reach this branch, so their Notice is
                                        ' always NULL.
                                        Case "Notice"
                                            ' _Melritia_Tokkizikou blanks the notice. The |\\|
                                            ' token is turned back into a double quote.
                                            If CStr(dv(i)("特記事項")) <> "" And blnSpecial = False Then
                                                TmpTxt = dv(i)("特記事項")
                                                TmpTxt = Replace(TmpTxt, "|\\|", """") & ""
                                            Else
                                                TmpTxt = ""
                                            End If
                                        Case "Yield"
                                            If CInt(strSyubetu) <> 2 Then
                                                ' CInt rounds the yield before the test, so 0.3 is
                                                ' left empty while 5.5 is written as stored.
                                                If CInt(dv(i)("利回り")) > 0 Then
                                                    TmpTxt = dv(i)("利回り")
                                                End If
                                            Else
                                                TmpTxt = "NULL"
                                            End If
                                        Case "Income"
                                            If CInt(strSyubetu) <> 2 Then
                                                ' A positive annual income is written as stored.
                                                ' Zero or a negative value leaves the field empty.
                                                If CInt(dv(i)("年間収入")) > 0 Then
                                                    TmpTxt = dv(i)("年間収入")
                                                End If
                                            Else
                                                TmpTxt = "NULL"
                                            End If
                                        Case Else
                                            ' Any other sale column is NULL.
                                            TmpTxt = "NULL"
                                    End Select
                                Else
                                    TmpTxt = "NULL"
                                End If
                        End Select
' Reached both by falling out of the Select and by the GoTo from the deletion branch, so every
' field of every line goes through the same quoting and separator code.
InsertJp:
                        ' Same quoting rule as the header. A value such as 3LDK, south is written
                        ' as "3LDK, south", and a"b becomes "a""b".
                        If (TmpTxt.IndexOf(""""c) > -1 OrElse _
                        TmpTxt.IndexOf(","c) > -1 OrElse _
                        TmpTxt.IndexOf(ChrW(13)) > -1 OrElse _
                        TmpTxt.IndexOf(ChrW(10)) > -1 OrElse _
                        TmpTxt.StartsWith(" ") OrElse TmpTxt.StartsWith(vbTab) OrElse _
                        TmpTxt.EndsWith(" ") OrElse TmpTxt.EndsWith(vbTab)) Then

                            '"を""にする
                            If TmpTxt.IndexOf(""""c) > -1 Then
                                TmpTxt = TmpTxt.Replace("""", """""")
                            End If
                            'スペースやタブがあるときは""と囲む
                            TmpTxt = """" & TmpTxt & """"
                        End If
                        sr.Write(TmpTxt)

                        ' sCols.Length is always greater than Cols inside this loop, so a comma
                        ' follows every field, including the last. Each data line ends with a
                        ' comma before CRLF, exactly as the header does, so every line has the
                        ' same field count. Keep both loops on the same rule.
                        If sCols.Length > Cols Then
                            sr.Write(","c)
                        End If
                        ' Writes each column name to the console. It has no effect on the CSV.
                        Console.WriteLine(vbCrLf & sCols(Cols))

                    Next

                    ' Added only after the full line is written. dtRecord therefore lists exactly
                    ' the listings that produced a complete line.
                    dtRecord.AddRECORD_TABLERow(dtRow)
                    ' CR LF closes the line after the tracking row is added. If adding the row
                    ' throws, the Catch below writes the line end instead.
                    sr.Write(vbCrLf)

                Catch ex As Exception
                    ' Logs only the method name with a marker. The exception text reaches the user
                    ' through the message box below.
                    clsLogger.WarnOut(Reflection.MethodInfo.GetCurrentMethod.Name & ">")
                    ' The modal message box holds the export until the user closes it. Cols still
                    ' holds the column that failed.
                    MsgBox("フィールド名：" & sCols(Cols) & vbCrLf & ex.Message)
                    '特色コメントを出力してヘッダの項目を入れておかないとエラーになる行以降が違う項目が入る
                    sr.Write(vbCrLf)
                End Try

            Next
        Catch ex As Exception
            ' Passes failures from outside the per-listing Try to OutPutCsv, whose Catch reports
            ' them and returns False.
            Throw ex
        Finally
            If dbb IsNot Nothing Then
                dbb.Dispose()
                dbb = Nothing
            End If
            If recbuk IsNot Nothing Then
                recbuk.Dispose()
                recbuk = Nothing
            End If
        End Try

    End Function
    ''' <summary>
    ''' Builds the upload set and returns True when the CSV was written and zipped. It returns False
    ''' on any exception and always returns False once Cancel has been called, even if the file was
    ''' completed. With no grid, only the header is written and zipped.
    ''' </summary>
    Public Function OutPutCsv(ByVal dtRecord As dsRecord.RECORD_TABLEDataTable, Optional grid2 As System.Windows.Forms.DataGridView = Nothing) As Boolean

        ' Stage marker. It is 0 while files are read and the header is written, 1 during the data
        ' lines, and 3 during the zip.
        Dim ProcessMode As Integer
        ' Created at the start and used only for the zip step.
        Dim zip As New clsZipConvert()
        ' Stays Nothing until HeaderSet returns, so the Finally can tell whether a writer was
        ' opened.
        Dim sr As System.IO.StreamWriter = Nothing
        Dim returnCounter As Long
        ' Table bound to the grid. The merges work on a copy of it.
        Dim dt1 As DataTable
        ' dt3 receives deletion rows and dt4 update rows from the pending files.
        Dim dt3 As DataTable
        Dim dt4 As DataTable
        Dim dv As Data.DataView

        ' Stopwatch.Start resumes rather than restarts. Elapsed time reported by
        ' ProgressConverting carries over from any earlier call on this instance.
        totalTimer.Start()
        ' Reset on every call so the percentage covers only this export's selected rows.
        Total_Count = 0

        dt1 = Nothing
        dv = Nothing

        dt4 = New DataTable
        dt3 = New DataTable

        Try
            If grid2 IsNot Nothing Then
                ' The grid's DataSource must be a DataTable. Any other source fails the implicit
                ' conversion here, and the call returns False.
                dt1 = grid2.DataSource
                Dim dt2 As New DataTable
                ' Working on a copy keeps the merges and the selection filter off the table bound
                ' to the grid.
                dt2 = dt1.Copy()

                ' In the non-HP mode, pending update and deletion files are merged only when the
                ' grid has rows. In the HP mode they are merged regardless.
                If _HpOutputMode = False Then
                    If dt1.Rows.Count > 0 Then
                        If System.IO.File.Exists(_ApplicationPath & "\melritia\updbukken\MelritiaUpdate.csv") Then
                            ' The pending update file is read and passed through DataConvert
                            ' before it is merged.
                            dt4 = DataReadProc(_ApplicationPath & "\melritia\updbukken\MelritiaUpdate.csv")
                            dt4 = DataConvert(dt4)

                            ' Both selection columns are prepared on the file rows before the
                            ' merge. The 選択=True filter below also applies to merged rows, so an
                            ' update or deletion row is exported only if its 選択 value is True.
                            AddSelectionColumn(dt4, "ステータス")
                            AddSelectionColumn(dt4, "選択")

                            ' DataTable.Merge adds columns missing from dt2. When dt2 has a
                            ' primary key, rows with a matching key are overwritten rather than
                            ' appended.
                            dt2.Merge(dt4)
                        End If

                        If System.IO.File.Exists(_ApplicationPath & "\melritia\updbukken\MelritiaDel.csv") Then
                            dt3 = DataReadProc(_ApplicationPath & "\melritia\updbukken\MelritiaDel.csv")
                            dt3 = DataConvert(dt3)
                            AddSelectionColumn(dt3, "ステータス")
                            AddSelectionColumn(dt3, "選択")

                            ' Deletions are merged after updates. A listing present in both ends
                            ' up with the deletion row's values when dt2 has a primary key.
                            dt2.Merge(dt3)
                        End If

                    End If
                Else

                    ' HP mode merges the same two files in the same order, without the row-count
                    ' check.
                    If System.IO.File.Exists(_ApplicationPath & "\melritia\updbukken\MelritiaUpdate.csv") Then
                        dt4 = DataReadProc(_ApplicationPath & "\melritia\updbukken\MelritiaUpdate.csv")
                        dt4 = DataConvert(dt4)
                        AddSelectionColumn(dt4, "ステータス")
                        AddSelectionColumn(dt4, "選択")

                        dt2.Merge(dt4)
                    End If

                    If System.IO.File.Exists(_ApplicationPath & "\melritia\updbukken\MelritiaDel.csv") Then
                        dt3 = DataReadProc(_ApplicationPath & "\melritia\updbukken\MelritiaDel.csv")
                        dt3 = DataConvert(dt3)
                        AddSelectionColumn(dt3, "ステータス")
                        AddSelectionColumn(dt3, "選択")

                        dt2.Merge(dt3)
                    End If

                End If

                ' DefaultView belongs to the copy, so the filter below does not change what the
                ' grid shows.
                dv = dt2.DefaultView
                ' Only rows whose 選択 column is True are exported. This filtered count is the
                ' denominator for the progress percentage.
                dv.RowFilter = "選択=True"
                ' Because Total_Count was reset above, this equals the number of selected rows.
                Total_Count += dv.Count
            End If

            'Header書き込み
            ProcessMode = 0
            'ヘッダ書き込み準備

            sr = HeaderSet()
            ' Without a grid, no data lines are written. The header-only CSV is still zipped
            ' unless the export was canceled.
            If grid2 IsNot Nothing Then
                ' A cancel raised before this point still leaves a header-only CSV, but no zip is
                ' made and the result is False.
                If _canceled = False Then
                    ' Marks the data stage, so an error during MakeCsv gets the matching label.
                    ProcessMode = 1
                    'データセット書き込み
                    returnCounter = MakeCsv(dv, sr, dtRecord)

                End If
            End If
            ' Closing flushes the buffered Shift_JIS output. The zip step reads the file from
            ' disk, so the close must come first.
            sr.Close()

            ' True is set before zipping. A zip failure is caught below and turns the result back
            ' to False.
            OutPutCsv = True

            'インポート用zip
            If _canceled = False Then
                ' Marks the zip stage for the error label.
                ProcessMode = 3
                zip.ZipConvert()
            End If
            '======================================================================
            '出力処理ここまで

        Catch ex As Exception
            ' Any failure, whether in reading files, writing the header or data, or zipping, is
            ' logged and shown to the user.
            clsLogger.WarnOut(Reflection.MethodInfo.GetCurrentMethod.Name, ex)
            MsgBox(ex.Message)
            Dim ProcessCode As String
            ' The stage marker chooses a label for where the failure happened.
            If ProcessMode = 0 Then
                ProcessCode = "ヘッダ作成時"
            ElseIf ProcessMode = 1 Then
                ProcessCode = "賃貸版情報作成時"
            ElseIf ProcessMode = 2 Then
                ProcessCode = "売買版情報作成時"
            Else
                ProcessCode = "Zip圧縮時"
            End If
            ' Failure replaces the True that was set before zipping.
            OutPutCsv = False
        Finally
            zip = Nothing
            ' Closes the writer when an error came before its close above.
            If sr IsNot Nothing Then sr.Close()

            ' Cancelling always reports failure, even when the CSV and zip were completed.
            If _canceled Then
                ' Applied in Finally, so it overrides the result from both the Try and the Catch.
                OutPutCsv = False
            End If

        End Try
    End Function
    ''' <summary>
    ''' True when at least one grid row has 選択 set to True. The grid's DataSource must be a
    ''' DataTable.
    ''' </summary>
    Private Function SelectCheck(ByVal grid As System.Windows.Forms.DataGridView) As Boolean

        Dim dt2 As DataTable

        ' The grid's DataSource must be a DataTable, as in OutPutCsv.
        dt2 = grid.DataSource
        ' A separate DataView, so the row filter does not change the grid's own view.
        Dim dv2 As Data.DataView = New Data.DataView(dt2)
        dv2.RowFilter = "選択=True"

        If dv2.Count > 0 Then
            SelectCheck = True
        Else
            SelectCheck = False
        End If
        dv2.Dispose()

    End Function
    ''' <summary>
    ''' テンプレートにおけるカラムに対応した割付図カラムを取得
    ''' </summary>
    Private Function getLayoutColumn(ByVal CsvCol As String) As String
        Dim dr As DataRow()
        Dim LayoutColumn As String = String.Empty

        Try
            ' CsvCol is always one of the fixed header names, so the quoted filter value needs no
            ' escaping. If no layout row matches, dr(0) throws. The rethrow then abandons the
            ' current listing in MakeCsv.
            dr = _dtMelritiaLayout.Select("column ='" & CsvCol & "'")
            ' When several layout rows share the same column value, the first one returned by
            ' Select is used.
            LayoutColumn = dr(0)("割付画像").ToString
            getLayoutColumn = LayoutColumn
        Catch ex As Exception
            ' Rethrown so that MakeCsv's per-listing Catch reports the failing column.
            Throw ex
        End Try

    End Function
    ''' <summary>
    ''' Converts a sale property type name to a numeric code for Proprietary, only for 種別 3 and 4.
    ''' The text is narrowed first, so full-width katakana is matched in half-width form. Names that
    ''' are not listed fall back to a substring test, so 一棟ﾏﾝｼｮﾝA under 種別 3 gives 2.
    ''' </summary>
    Private Function ZigyoType(ByVal intSyubetu As Integer, ByVal data As String) As Integer

        ' intSyubetu receives strSyubetu through implicit conversion, so text that is not a number
        ' throws before this test runs.
        If intSyubetu = 3 Then

            Dim Zigyou As String

            ' Narrowing turns full-width katakana and letters into half-width, so ＭＳ and MS both
            ' reach the MS label.
            Zigyou = StrConv(data, VbStrConv.Narrow, 0)
            Select Case Zigyou
                Case "文化住宅", "住宅", "アパート", "一棟アパート", "ｱﾊﾟｰﾄ", "AP"
                    ZigyoType = 1
                Case "マンション", "ﾏﾝｼｮﾝ", "MS", "リゾートマンション", "ﾘｿﾞｰﾄﾏﾝｼｮﾝ", "一棟マンション"
                    ZigyoType = 2
                Case "ビル", "ﾋﾞﾙ", "一棟ビル"
                    ZigyoType = 3
                Case "土地その他", "土地"
                    ZigyoType = 5
                ' These entries give 0 directly, before the substring tests below are tried.
                Case "店舗", "添付付住宅", "住付店舗", "事務所", "店舗事務所", "工場", "倉庫", "寮", "旅館", "ホテル", "別荘"
                    ZigyoType = 0
                Case Else
                    If Zigyou <> "" Then
                        If InStr(Zigyou, "ｱﾊﾟｰﾄ") Then
                            ZigyoType = 1
                        ElseIf InStr(Zigyou, "ﾏﾝｼｮﾝ") Then
                            ZigyoType = 2
                        ElseIf InStr(Zigyou, "ﾋﾞﾙ") Then
                            ZigyoType = 3
                        Else
                            ' Non-empty text containing none of the three markers gives 0.
                            ZigyoType = 0
                        End If
                    Else
                        ZigyoType = 0
                    End If
            End Select
        ElseIf intSyubetu = 4 Then
            Dim Zigyou As String
            Zigyou = StrConv(data, VbStrConv.Narrow, 0)
            Select Case Zigyou
                Case "ﾏﾝｼｮﾝ", "マンション"
                    ZigyoType = 4
                Case "土地"
                    ZigyoType = 5
                Case Else
                    ' For 種別 4, any text containing ﾏﾝｼｮﾝ after narrowing gives 4, so 中古マンション
                    ' gives 4.
                    If InStr(Zigyou, "ﾏﾝｼｮﾝ") Then
                        ZigyoType = 4
                    Else
                        ZigyoType = 0
                    End If
            End Select
        Else
            ' 種別 0, 1 and 2, and any value other than 3 and 4, give 0.
            ZigyoType = 0
        End If

    End Function
    ''' <summary>
    ''' Maps sale 種別 to the ClassificationId code: 0 to 4, 1 to 1, 2 to 6, 3 and 4 to 5. Empty or
    ''' out-of-range values give "NULL", and non-numeric text throws.
    ''' </summary>
    Private Function FuncBaiBai_Syubetu(ByVal data As String) As String

        ' Empty text is tested before CInt, so only non-numeric text throws.
        If data = "" Then
            FuncBaiBai_Syubetu = "NULL"
        Else
            Select Case CInt(data)
                Case 0
                    FuncBaiBai_Syubetu = "4"
                Case 1
                    FuncBaiBai_Syubetu = "1"
                Case 2
                    FuncBaiBai_Syubetu = "6"
                Case 3, 4
                    FuncBaiBai_Syubetu = "5"
                Case Else
                    FuncBaiBai_Syubetu = "NULL"
            End Select

        End If

    End Function
    ''' <summary>
    ''' Maps sale 種別 to the DivisionId code: 0 to 1, 1, 3 and 4 to 2, and 2 to 3. Empty or
    ''' out-of-range values give "NULL".
    ''' </summary>
    Private Function FuncBaiBai_Bunrui(ByVal data As String) As String

        If data = "" Then
            FuncBaiBai_Bunrui = "NULL"
        Else
            ' CInt throws on non-numeric text, and the listing is abandoned in MakeCsv.
            Select Case CInt(data)
                Case 0
                    FuncBaiBai_Bunrui = "1"
                Case 1
                    FuncBaiBai_Bunrui = "2"
                Case 2
                    FuncBaiBai_Bunrui = "3"
                Case 3
                    FuncBaiBai_Bunrui = "2"
                Case 4
                    FuncBaiBai_Bunrui = "2"
                Case Else
                    FuncBaiBai_Bunrui = "NULL"
            End Select

        End If

    End Function
    ''' <summary>
    ''' Copies an image into the export folder under its bare file name. It returns True when the
    ''' file is already there or was copied, and False when the source does not exist or the copy
    ''' throws. Two sources with the same file name in different folders share one destination. The
    ''' first one copied is kept, yet both report True and write the same name.
    ''' </summary>
    Private Function SrchCopyFile(ByVal path As String) As Boolean

        ' The folder normally exists because HeaderSet recreated it. This also covers the folder
        ' being removed mid-export.
        If System.IO.Directory.Exists(_ApplicationPath & "\melritia\MelritiaCsvData\") = False Then
            System.IO.Directory.CreateDirectory(_ApplicationPath & "\melritia\MelritiaCsvData")
        End If

        Dim filename As String
        ' A missing source returns the default False without entering the Try or showing a
        ' message.
        If System.IO.File.Exists(path) Then
            ' Only the bare name is kept, so the copy lands directly in the export folder.
            filename = FuncFileName(path)
            Try
                'コピー先にファイルが存在しない場合のみコピー
                If System.IO.File.Exists(_ApplicationPath & "\melritia\MelritiaCsvData\" & filename) = False Then
                    ' CopyFile without an overwrite argument does not replace an existing file.
                    ' The existence check above keeps that case from throwing.
                    Microsoft.VisualBasic.FileIO.FileSystem.CopyFile(path, _ApplicationPath & "\melritia\MelritiaCsvData\" & filename)
                End If
                SrchCopyFile = True
            Catch ex As Exception
                clsLogger.WarnOut(Reflection.MethodInfo.GetCurrentMethod.Name, ex)
                ' Each failed copy shows its own message box, and the export then continues.
                MsgBox("ファイルコピー失敗：" & ex.Message)
                SrchCopyFile = False
            End Try
        End If


    End Function
    ''' <summary>
    ''' Returns the text after the last backslash, so C:\img\a.jpg gives a.jpg. A path without a
    ''' backslash is returned whole, and forward slashes are not treated as separators.
    ''' </summary>
    Private Function FuncFileName(ByVal txt As String) As String

        Dim spos As Integer
        Dim TmpStr As String
        ' InStrRev returns 0 when there is no backslash, so Mid starts at position 1 and returns
        ' the whole text.
        spos = InStrRev(txt, "\")
        TmpStr = Mid$(txt, spos + 1)
        FuncFileName = TmpStr

    End Function
    ''' <summary>
    ''' Returns the value unchanged when it is positive. Zero and negative values give an empty
    ''' string, and non-numeric text throws.
    ''' </summary>
    Private Function ZeroBackkara(ByVal txt As String) As String

        ' CInt rounds first, so 0.4 gives an empty string while 3 is returned as 3.
        If CInt(txt) > 0 Then
            ZeroBackkara = txt
        Else
            ZeroBackkara = ""
        End If

    End Function
    ''' <summary>
    ''' DateDiff with DateInterval.Minute counts minute-boundary crossings, not elapsed seconds.
    ''' Saving a file twice within the same clock minute is not detected as a change.
    ''' </summary>
    Private Function chkDateDiff(ByVal LastTime As Date, ByVal Justtime As Date) As Boolean

        Dim chk As Long
        ' Counts the minute boundaries from LastTime to Justtime. A Justtime earlier than LastTime
        ' gives a negative count.
        chk = DateDiff(DateInterval.Minute, LastTime, Justtime)

        ' Only a positive count means changed, so an older file put back in place is treated as
        ' unchanged.
        If chk > 0 Then
            chkDateDiff = True
        Else
            chkDateDiff = False
        End If

    End Function
    ''' <summary>
    ''' Public ("1") only when HP公開 is True, the category is below 3 and the option is 0. Every
    ''' other combination is "0".
    ''' </summary>
    Private Function FuncBunrui(ByVal intBunrui As Integer, ByVal blnHpKoukai As Boolean, ByVal intHpoption As Integer) As String
        ' For example, HP公開 True with category 2 and option 0 gives 1, while category 3 or option
        ' 1 gives 0.
        If blnHpKoukai = True Then
            If intBunrui < 3 Then
                If intHpoption = 0 Then
                    FuncBunrui = "1"
                Else
                    FuncBunrui = "0"
                End If
            Else
                FuncBunrui = "0"
            End If
        Else
            FuncBunrui = "0"
        End If
    End Function
    ''' <summary>
    ''' Maps the structure text to a numeric code after narrowing. Full-width katakana labels appear
    ''' in half-width form here for that reason. Unlisted non-empty text gives "6", and empty text
    ''' gives "NULL".
    ''' </summary>
    Private Function FuncBuild(ByVal build As String) As String

        Dim TmpStr As String
        ' Narrowing maps full-width katakana to half-width, so 鉄筋コンクリート造 reaches the 鉄筋ｺﾝｸﾘｰﾄ造
        ' label and gives 4.
        TmpStr = StrConv(build, VbStrConv.Narrow, 0)
        Select Case TmpStr
            Case "木造"
                FuncBuild = "1"
            Case "ブロック造", "ﾌﾞﾛｯｸ造"
                FuncBuild = "6"
            Case "鉄骨造"
                FuncBuild = "3"
            Case "鉄骨ALC"
                FuncBuild = "4"
            Case "鉄筋ｺﾝｸﾘｰﾄ造"
                FuncBuild = "4"
            Case "鉄骨鉄筋ｺﾝｸﾘｰﾄ造"
                FuncBuild = "5"
            Case "ﾌﾟﾚｷｬｽﾄｺﾝｸﾘｰﾄ造"
                FuncBuild = "6"
            Case "鉄骨ﾌﾟﾚｷｬｽﾄｺﾝｸﾘｰﾄ造"
                FuncBuild = "6"
            Case "軽量鉄骨造"
                FuncBuild = "2"
            Case "重量鉄骨造"
                FuncBuild = "3"
            Case "その他"
                FuncBuild = "6"
            Case Else
                If TmpStr <> "" Then
                    FuncBuild = "6"
                Else
                    FuncBuild = "NULL"
                End If
        End Select
    End Function
    ''' <summary>
    ''' Turns a room count and a layout suffix into the LayoutType code. heya must be numeric text,
    ''' because CInt throws on empty or non-numeric text. The lookup uses the narrowed suffix, so
    ''' full-width ＬＤＫ matches LDK.
    ''' </summary>
    Private Function FuncMadori(ByVal heya As String, ByVal madori As String) As String

        Dim TmpMadori As String
        Dim BeyaNum As Integer
        TmpMadori = StrConv(madori, VbStrConv.Narrow, 0)

        ' The room count is prefixed to the narrowed layout text, so 3 with ＬＤＫ becomes 3LDK and
        ' maps to "10". Counts above 4 and unknown suffixes give "14". A count of 0 or an empty
        ' layout gives an empty string rather than "NULL".
        BeyaNum = Val(CInt(heya))

        ' And evaluates both sides, and neither side can throw here. A count of 0 or less, or an
        ' empty suffix, skips the lookup.
        If BeyaNum > 0 And TmpMadori <> "" Then
            ' Count and suffix are joined as text. 4 with SLDK becomes 4SLDK and gives 13, while 5
            ' with LDK becomes 5LDK, which is unlisted and gives 14.
            TmpMadori = BeyaNum & TmpMadori
            Select Case TmpMadori
                Case "1R"
                    FuncMadori = "1"
                Case "1K", "1SK"
                    FuncMadori = "2"
                Case "1DK", "1LK", "1SDK"
                    FuncMadori = "3"
                Case "1LDK", "1SLDK"
                    FuncMadori = "4"
                Case "2K", "2SK"
                    FuncMadori = "5"
                Case "2DK", "2LK", "2SDK", "2SLK"
                    FuncMadori = "6"
                Case "2LDK", "2SLDK"
                    FuncMadori = "7"
                Case "3K", "3SK"
                    FuncMadori = "8"
                Case "3DK", "3LK", "3SDK", "3SLK"
                    FuncMadori = "9"
                Case "3LDK", "3SLDK"
                    FuncMadori = "10"
                Case "4K", "4SK"
                    FuncMadori = "11"
                Case "4DK", "4LK", "4SDK", "4SLK"
                    FuncMadori = "12"
                Case "4LDK", "4SLDK"
                    FuncMadori = "13"
                Case Else
                    If madori <> "" Then
                        FuncMadori = "14"
                    Else
                        FuncMadori = "0"
                    End If
            End Select

        Else
            FuncMadori = ""
        End If
    End Function
    ''' <summary>
    ''' Maps the rental type text to the ClassificationId code. For 種別 0 the narrowed text is
    ''' matched exactly, then by substring, with "6" as the default. For 種別 1 the raw text is
    ''' compared to 土地. Any other 種別 gives "NULL".
    ''' </summary>
    Private Function FuncType(ByVal type As String, ByVal syubetu As String) As String
        Dim rettype As String
        Dim TmpType As String
        ' Narrowed once for the 種別 0 lookups. The 種別 1 test uses the raw text.
        TmpType = StrConv(type, VbStrConv.Narrow, 0)
        ' CInt on the 種別 text. MakeCsv has already replaced an empty 種別 with 0 before calling.
        Select Case CInt(syubetu)
            Case 0
                Select Case TmpType
                    ' After narrowing, ハイツ arrives as ﾊｲﾂ and gives 2.
                    Case "AP", "間借り", "ハイツ", "ﾊｲﾂ", "ｱﾊﾟｰﾄ"
                        rettype = "2"
                    Case "MS", "マンション", "ﾏﾝｼｮﾝ"
                        rettype = "1"
                    Case "メゾネット", "ﾒｿﾞﾈｯﾄ"
                        rettype = "3"
                    Case "貸家", "テラス", "ﾃﾗｽ", "戸建", "文化住宅", "Town", "ﾀｳﾝ", "テラスハウス", "ﾃﾗｽﾊｳｽ", "TH"
                        rettype = "4"
                    Case "店舗", "事務所", "店・事", "倉庫", "倉庫", "その他"
                        rettype = "6"
                    Case "駐車場"
                        rettype = "7"
                    Case Else
                        If type <> "" Then
                            If InStr(TmpType, "ﾏﾝｼｮﾝ") Then
                                rettype = "1"
                            ElseIf InStr(TmpType, "ｱﾊﾟｰﾄ") Or InStr(TmpType, "ﾊｲﾂ") Then
                                rettype = "2"
                            ElseIf InStr(TmpType, "ﾒｿﾞﾈｯﾄ") Then
                                rettype = "3"
                            ElseIf InStr(TmpType, "ﾃﾗｽ") Or InStr(TmpType, "ﾀｳﾝ") Then
                                rettype = "4"
                            Else
                                rettype = "6"
                            End If
                        Else
                            rettype = "6"
                        End If
                End Select

            Case 1
                ' Compared without narrowing, so only the exact text 土地 gives 6.
                If type = "土地" Then
                    rettype = "6"
                Else
                    rettype = "5"
                End If

            Case Else
                ' A rental 種別 other than 0 or 1 gives NULL.
                rettype = "NULL"
        End Select

        FuncType = rettype
    End Function

End Class
