''' <summary>
''' Settings form for nine output flags and for a mapping between two image grids. On load it copies
''' the shared global flags into the checkboxes and adjusts the layout for the service type. It then
''' fills grdBegin from a saved layout XML, or seeds it from _strGazou when that yields no rows, and
''' fills grdDream with 22 fixed slot names. The set, reset and clear-all buttons write or erase the
''' 割付画像 cell of grdBegin rows and tint them, while clicking a grdBegin row selects its assigned
''' grdDream row. Saving copies the checkboxes back to the globals and to row 0 of dtBukkenInfo,
''' then hands both tables and the service type to the XML writer. Closing offers to save first when
''' the change flag is set.
''' </summary>
Public Class BukkenOption
  '-------------------------------------------------------------------------------
  ' プロパティ
  '-------------------------------------------------------------------------------

  Public Property ServiceType As Integer
    Get
      Return _serviceType
    End Get
    Set(value As Integer)
      ' Must be assigned before the form loads, because Load reads _serviceType to pick the rental
      ' or sales layout and WriteData passes it on to the XML writer.
      _serviceType = value
    End Set
  End Property
#Region "フィールド変数定義"

  ''' <summary>
  ''' Dirty flag set by the CheckedChanged handlers below; Load clears it at the end because
  ''' assigning Checked from the globals raises those same events.
  ''' </summary>
  Private m_ChkEvent As Boolean                       'チェックイベント

  ''' <summary>
  ''' Pink marks grdBegin rows that have an assignment; white (below) is painted back when an
  ''' assignment is removed.
  ''' </summary>
  Private _layoutColor As System.Drawing.Color = System.Drawing.Color.Pink    '割付設定カラー
  Private _defaultColor As System.Drawing.Color = System.Drawing.Color.White    '割付設定カラー

  Private _serviceType As Integer                    '''10''' 端末フォーム用サービスタイプ 20130910

#End Region


  Private Sub BukkenOption_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    Try
      ' The form stays disabled with a wait cursor while it loads; Finally restores both even when
      ' loading fails.
      Me.Enabled = False
      Me.Cursor = Cursors.WaitCursor

      '********************
      '***共通部設定を行う
      '********************

      '現在設定を表示する
      Me.chkAddress.Checked = _Melritia_AddressCheck
      Me.chkStation1.Checked = _Melritia_StationCheck1
      Me.chkStation2.Checked = _Melritia_StationCheck2
      Me.chkStation3.Checked = _Melritia_StationCheck3
      Me.chkBusWalk1.Checked = _Melritia_BusWalk1
      Me.chkBusWalk2.Checked = _Melritia_BusWalk2
      Me.chkBusWalk3.Checked = _Melritia_BusWalk3
      Me.chkTokki.Checked = _Melritia_Tokkizikou
      Me.chkPicture.Checked = _Melritia_Picture

      '賃貸用
      If _serviceType = SoftMode.chintai Then
        '表示調整
        Me.lblBtitle.Visible = False
        Me.lblCtitle.Visible = True
        Me.Text = "賃貸版出力設定"
        ' The rental layout hides grbox3 and moves grbox4 and lblMsg up by 71 pixels (291 to 220,
        ' 346 to 275) to close the gap; the Else branch puts them back.
        Me.grbox3.Visible = False
        Me.grbox4.Location = New Point(9, 220)
        Me.lblMsg.Location = New Point(9, 275)

      Else
        Me.lblBtitle.Visible = True
        Me.lblCtitle.Visible = False
        Me.Text = "売買版出力設定"
        Me.grbox3.Visible = True
        Me.grbox4.Location = New Point(9, 291)
        Me.lblMsg.Location = New Point(9, 346)
      End If

      '*********************
      '***画像出力設定を行う
      '*********************
      '画面初期化
      initGrdSet()

      '-----終了

      m_ChkEvent = False

    Catch ex As Exception
      MessageBox.Show("画面表示中にエラーが発生しました。", "出力設定", MessageBoxButtons.OK, MessageBoxIcon.Error)
      ' Loading alone does not count as a change, even when it failed part-way.
      m_ChkEvent = False
      ' After a failed load the grid tab and Save are disabled, so a half-filled form cannot be
      ' written out through btnSave.
      TabControl1.Enabled = False
      btnSave.Enabled = False
      Exit Sub
    Finally
      Me.Enabled = True
      Me.Cursor = Cursors.Default
    End Try

  End Sub

  '''/// <summary>
  '''/// データ書き込み処理
  '''/// </summary>
  '''/// <remarks></remarks>
  Private Sub WriteData()


    Dim clsxml As New clsxml

    '設定反映**********************************
    '共通部設定
    _Melritia_AddressCheck = Me.chkAddress.Checked
    ' The globals are updated first, so the next Load shows these values even if nothing else
    ' reads the table.
    _Melritia_StationCheck1 = Me.chkStation1.Checked
    _Melritia_StationCheck2 = Me.chkStation2.Checked
    _Melritia_StationCheck3 = Me.chkStation3.Checked
    _Melritia_BusWalk1 = Me.chkBusWalk1.Checked
    _Melritia_BusWalk2 = Me.chkBusWalk2.Checked
    _Melritia_BusWalk3 = Me.chkBusWalk3.Checked
    _Melritia_Tokkizikou = Me.chkTokki.Checked
    _Melritia_Picture = Me.chkPicture.Checked


    ' Row 0 of dtBukkenInfo holds the flags; the XML writer then receives the grdBegin data source
    ' (the _dtMelritiaLayout object bound in initGrdSet, so grid assignments are included), this
    ' table and the service type.
    With dtBukkenInfo
      ' An empty table gets a blank row first, otherwise Rows(0) below would throw.
      If .Rows.Count() = 0 Then
        .Rows.Add()
      End If
      .Rows(0)("住所") = _Melritia_AddressCheck
      .Rows(0)("駅1") = _Melritia_StationCheck1
      .Rows(0)("駅2") = _Melritia_StationCheck2
      .Rows(0)("駅3") = _Melritia_StationCheck3
      .Rows(0)("バス徒歩1") = _Melritia_BusWalk1
      .Rows(0)("バス徒歩2") = _Melritia_BusWalk2
      .Rows(0)("バス徒歩3") = _Melritia_BusWalk3
      .Rows(0)("特記事項") = _Melritia_Tokkizikou
      .Rows(0)("画像") = _Melritia_Picture


    End With

    'XML書き込み
    clsxml.Xml_Document_Write(DirectCast(Me.grdBegin.DataSource, DataTable), mdlDataBox.dtBukkenInfo, _serviceType)

    clsxml = Nothing

  End Sub

  ''' <summary>
  ''' 画面表示用データを初期化する
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub initGrdSet()

    Dim strCol As String
    Dim dtS As New DataTable
    Dim i As Integer
    Dim j As Integer

    Try
      TabPage2.Visible = True

      'DataTable確保********************************************************************
      With _dtMelritiaLayout
        ' The shared table is cleared before reading, so reopening the form does not append the
        ' saved rows a second time.
        .Clear()
        If System.IO.File.Exists(_ApplicationPath & "\melritia\MelritiaLayout.xml") Then
          .ReadXml(_ApplicationPath & "\melritia\MelritiaLayout.xml")
        End If

        ' Seeding runs when the file is missing or holds no rows: each _strGazou entry gives a row
        ' named 画像1, 画像2 and so on, with an empty assignment; with an empty array UBound is -1 and
        ' no row is added.
        If .Rows.Count() = 0 Then

          For i = 0 To UBound(_strGazou)
            strCol = "画像" & (i + 1)
            _dtMelritiaLayout.Rows.Add(strCol, String.Empty, _strGazou(i))
          Next

        End If


        ' Marks the loaded or seeded rows as unchanged, giving a clean baseline before binding.
        .AcceptChanges()

        Me.grdBegin.DataSource = _dtMelritiaLayout

        With Me.grdBegin
          .Columns("さらなり画像").SortMode = DataGridViewColumnSortMode.NotSortable
          .Columns("割付画像").SortMode = DataGridViewColumnSortMode.NotSortable

          .Columns("さらなり画像").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
          .Columns("割付画像").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

          'script項目は非表示
          .Columns("column").Visible = False

        End With

        ' Assumes at least one row; with no file and no _strGazou entries this throws, and the
        ' exception reaches Load's error handler through the rethrow below.
        Me.grdBegin.Rows(0).Selected = True

        SetGrdColor()

      End With

      '*********************************************************************************

      'DataTable組み立て*****************************************************************
      dtS.Columns.Add("Dream画像", GetType(String))

      ' Builds 22 slot names: j=1 and 2 give 間取1 and 間取2, and j=3 to 22 give 写真1 to 写真20 (for
      ' example j=5 gives 写真3).
      For j = 1 To 22 Step 1

        Select Case j
          Case 1, 2
            strCol = "間取" & j
          Case Else
            strCol = "写真" & (j - 2)
        End Select
        dtS.Rows.Add(strCol)

      Next

      dtS.AcceptChanges()

      With Me.grdDream
        .DataSource = dtS

        .Columns("Dream画像").SortMode = DataGridViewColumnSortMode.NotSortable
        .Columns("Dream画像").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

      End With

      ' Aligns the two grids at startup by selecting the grdDream row whose name matches row 0's
      ' assignment.
      If Me.grdBegin.Rows(0).Cells("割付画像").Value.ToString() <> String.Empty Then
        Me.SetSelectRow(Me.grdDream, Me.grdBegin.Rows(0).Cells("割付画像").Value.ToString(), "Dream画像")
      End If

      '*********************************************************************************


    Catch ex As Exception
      ' Rethrown so that Load's handler shows the error message and disables saving.
      Throw ex
    End Try


  End Sub

  Private Sub SetGrdColor()
    Dim i As Integer

    Try
      'さらなり画像グリッド着色
      For i = 0 To Me.grdBegin.RowCount - 1
        With Me.grdBegin.Rows(i)
          ' Only assigned rows are painted; unassigned rows keep whatever color they already have.
          If .Cells("割付画像").Value.ToString <> String.Empty Then
            .Cells("割付画像").Style.BackColor = _layoutColor
            .Cells("さらなり画像").Style.BackColor = _layoutColor
          End If
        End With
      Next
    Catch ex As Exception
      Throw ex
    End Try
  End Sub

  Private Sub grdBegin_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdBegin.CellClick
    Dim strDreamValue As String

    Try
      strDreamValue = String.Empty

      ' Clicks on the column header (row -1) are ignored.
      If e.RowIndex = -1 Then
        Exit Sub
      End If

      If e.ColumnIndex >= 0 Then
        strDreamValue = DirectCast(sender, DataGridView).Item("割付画像", e.RowIndex).Value.ToString()
        ' An unassigned row leaves the grdDream selection as it was.
        If (strDreamValue = String.Empty) Then Exit Sub
        Me.SetSelectRow(Me.grdDream, strDreamValue, "Dream画像")
      End If

    Catch ex As Exception
      MessageBox.Show("割付設定中にエラーが発生しました。", "出力設定", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub
    End Try
  End Sub

  ''' <summary>
  ''' 指定データグリッド行選択
  ''' </summary>
  ''' <param name="dgv"></param>
  ''' <param name="strValue"></param>
  ''' <param name="strColName"></param>
  ''' <remarks></remarks>
  Private Sub SetSelectRow(ByRef dgv As DataGridView, ByVal strValue As String, ByVal strColName As String)

    ' Stops at the first row whose cell text equals strValue and scrolls only when that row is off
    ' screen; with no match nothing changes.
    For Each dgr As DataGridViewRow In dgv.Rows
      If dgr.Cells(strColName).Value.ToString() = strValue Then
        If Not dgr.Displayed Then
          dgv.FirstDisplayedScrollingRowIndex = dgr.Index
        End If
        dgr.Selected = True
        Exit Sub
      End If
    Next dgr

  End Sub

  ''' <summary>
  ''' 選択行index返却
  ''' </summary>
  ''' <param name="dgv"></param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Private Function GetRowIndex(ByRef dgv As DataGridView) As Integer

    Try
      Dim i As Integer = -1

      ' Returns the index of the first entry in SelectedRows, or -1 when no row is selected;
      ' callers treat -1 as "do nothing".
      For Each dgr As DataGridViewRow In dgv.SelectedRows
        i = dgr.Index
        Exit For
      Next
      Return i

    Catch ex As Exception
      Throw ex
    End Try

  End Function

  ''' <summary>
  ''' さらなり画像選択処理
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub btnSet_Click(sender As System.Object, e As System.EventArgs) Handles btnSet.Click
    Try
      Call LayOutSet(Me.grdDream, Me.grdBegin)
    Catch ex As Exception
      MessageBox.Show("割付設定中にエラーが発生しました。", "出力設定", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub
    End Try

  End Sub


  ''' <summary>
  ''' 割付設定処理
  ''' </summary>
  ''' <param name="dgvDream"></param>
  ''' <param name="dgvBegin"></param>
  ''' <remarks></remarks>
  Private Sub LayOutSet(ByRef dgvDream As DataGridView, ByRef dgvBegin As DataGridView)
    Dim intDreamRow As Integer
    Dim intMelritiaRow As Integer

    intDreamRow = Me.GetRowIndex(dgvDream)
    ' Assignment needs a selected row in both grids; otherwise the click has no effect.
    If intDreamRow = -1 Then
      Exit Sub
    End If

    intMelritiaRow = Me.GetRowIndex(dgvBegin)
    If intMelritiaRow = -1 Then
      Exit Sub
    End If


    With dgvBegin.Rows(intMelritiaRow)

      ' A row that already has an assignment is left as is; it has to be reset before it can take
      ' another slot.
      If .Cells("割付画像").Value.ToString() <> String.Empty Then Return

      If .Cells("割付画像").Value.ToString().Equals(String.Empty) Then
        .Cells("割付画像").Value = dgvDream.Rows(intDreamRow).Cells("Dream画像").Value
        .Cells("さらなり画像").Style.BackColor = _layoutColor
        .Cells("割付画像").Style.BackColor = _layoutColor
      End If
    End With

    ' Unless the row just filled is the last (for example row 9 of 10), the next row's 割付画像 cell
    ' is selected when that row is still empty, ready for the next assignment.
    If (dgvBegin.RowCount <> intMelritiaRow + 1) Then
      If dgvBegin.Rows(intMelritiaRow + 1).Cells("割付画像").Value.ToString() = String.Empty Then
        dgvBegin.Rows(intMelritiaRow + 1).Cells("割付画像").Selected = True
      End If
    End If
  End Sub

  ''' <summary>
  ''' 割付解除ボタン押下時処理
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub btnReset_Click(sender As System.Object, e As System.EventArgs) Handles btnReset.Click
    Try
      Call LayOutReset(Me.grdDream, Me.grdBegin)
    Catch ex As Exception
      MessageBox.Show("割付設定中にエラーが発生しました。", "出力設定", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub
    End Try

  End Sub


  ''' <summary>
  ''' 割付解除設定処理
  ''' </summary>
  ''' <param name="dgvDream"></param>
  ''' <param name="dgvBegin"></param>
  ''' <remarks></remarks>
  Private Sub LayOutReset(ByRef dgvDream As DataGridView, ByRef dgvBegin As DataGridView)
    Dim intDreamRow As Integer
    Dim intMelritiaRow As Integer

    Try

      intDreamRow = Me.GetRowIndex(dgvDream)
      If intDreamRow = -1 Then
        Exit Sub
      End If

      intMelritiaRow = Me.GetRowIndex(dgvBegin)
      If intMelritiaRow = -1 Then
        Exit Sub
      End If

      With dgvBegin.Rows(intMelritiaRow)

        ' Unassigned rows need no reset.
        If .Cells("割付画像").Value.ToString().Equals(String.Empty) Then Exit Sub
        'DreamとMelritiaを比較し、一致する場合はクリアを行う

        If .Cells("割付画像").Value.ToString = dgvDream.Rows(intDreamRow).Cells("Dream画像").Value.ToString() Then
          ' The assignment is cleared only when the selected grdDream row names the same slot;
          ' clicking a grdBegin row selects that matching row, so click-then-reset works.
          .Cells("割付画像").Value = String.Empty
          .Cells("さらなり画像").Style.BackColor = _defaultColor
          .Cells("割付画像").Style.BackColor = _defaultColor
        End If

      End With

    Catch ex As Exception
      Throw ex
    End Try
  End Sub

  ''' <summary>
  ''' 全解除ボタン押下時処理
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub btnAllReset_Click(sender As System.Object, e As System.EventArgs) Handles btnAllReset.Click
    Try
      Call AllLayOutReset(Me.grdDream, Me.grdBegin)
    Catch ex As Exception
      MessageBox.Show("割付設定中にエラーが発生しました。", "出力設定", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub
    End Try
  End Sub

  ''' <summary>
  ''' 全割付解除
  ''' </summary>
  ''' <param name="dgvDream"></param>
  ''' <param name="dgvBegin"></param>
  ''' <remarks></remarks>
  Private Sub AllLayOutReset(ByRef dgvDream As DataGridView, ByRef dgvBegin As DataGridView)
    Dim i As Integer

    Try
      ' Clears every grdBegin row whatever grdDream has selected.
      For i = 0 To dgvBegin.RowCount - 1
        With dgvBegin.Rows(i)
          .Cells("割付画像").Value = String.Empty
          .Cells("割付画像").Style.BackColor = _defaultColor
          .Cells("さらなり画像").Style.BackColor = _defaultColor
        End With
      Next
    Catch ex As Exception
      Throw ex
    End Try
  End Sub

  Private Sub chkAddress_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkAddress.CheckedChanged
    m_ChkEvent = True
  End Sub

  ''' <summary>
  ''' One handler serves all three station checkboxes, and the next one serves all three bus/walk
  ''' checkboxes.
  ''' </summary>
  Private Sub chkStation1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkStation1.CheckedChanged, chkStation2.CheckedChanged, chkStation3.CheckedChanged
    m_ChkEvent = True
  End Sub

  Private Sub chkBusWalk1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkBusWalk1.CheckedChanged, chkBusWalk2.CheckedChanged, chkBusWalk3.CheckedChanged
    m_ChkEvent = True
  End Sub

  Private Sub chkTokki_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkTokki.CheckedChanged
    m_ChkEvent = True
  End Sub

  '***********************************************
  '***保存ボタン押下時処理
  '***********************************************
  Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click

    Call Me.WriteData()

    ' Cleared after writing, so a later close does not ask again.
    m_ChkEvent = False

    MessageBox.Show("保存しました。", "出力設定", MessageBoxButtons.OK, MessageBoxIcon.Information)

    ' In option-set mode the whole process ends with exit code 0 instead of only this form
    ' closing.
    If _OptionSetMode Then
      Environment.Exit(0)
    Else
      Me.Close()
    End If

  End Sub

  ''''''/// <summary>
  ''''''/// 画面閉じるボタン押下時処理
  ''''''/// </summary>
  ''''''/// <param name="sender"></param>
  ''''''/// <param name="e"></param>
  ''''''/// <remarks></remarks>
  Private Sub btnEnd_Click(sender As System.Object, e As System.EventArgs) Handles btnEnd.Click

    ' The prompt appears only when the flag is set; Yes writes the settings, No discards them, and
    ' in both cases the form closes or the process exits.
    If m_ChkEvent Then
      Dim mr As DialogResult = MessageBox.Show("設定が変更されています。設定を変更して終了しますか？", "設定保存", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
      If mr = System.Windows.Forms.DialogResult.Yes Then
        Call Me.WriteData()
      End If
    End If

    If _OptionSetMode Then
      Environment.Exit(0)
    Else
      Me.Close()
    End If
  End Sub

End Class
