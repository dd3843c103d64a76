' A Windows Forms dialog that lists output-history records for one service type in a checkbox
' grid, so the user can tick rows and delete them. Load fetches the records into the shared table
' _dt through DBBukkenRecord.GetHistoryRecord and binds it to grdBukken. The toggle button writes
' the tick flag into every row of _dt, and the number box jumps to the first row whose number
' starts with the typed digits. The delete button runs DelHistory, which confirms and passes _dt
' to DBBukkenRecord.DelHistory, then reloads the table unless the user cancelled. ServiceType must
' be set before the form loads, because Load reads it.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Public Class HistoryDel

    ''' <summary>背景色(レイアウト色)</summary>
    Private _layoutColor As Color = Color.Pink
    ''' <summary>背景色(デフォルト色)</summary>
    Private _defaultColor As Color = Color.White

    ''' <summary>サービスタイプ(1:賃貸)</summary>
    Private _serviceType As Integer

    ''' <summary>サービスタイプ</summary>
    Public Property ServiceType() As Integer
        Set(ByVal value As Integer)
            _serviceType = value
        End Set
        Get
            Return _serviceType
        End Get
    End Property

    ''' <summary>テーブル</summary>
    Private _dt As DataTable

    ''' <summary>
    ''' 履歴削除
    ''' </summary>
    ''' <returns>成否</returns>
    Private Function DelHistory(ByRef flgCancel As Boolean) As Boolean

        ' rtn stays False when no row is ticked, so the method returns False with no message and
        ' leaves flgCancel False, and the caller still reloads.
        Dim rtn As Boolean
        Dim kc As New DBBukkenRecord(Nothing, Nothing)

        Try
            Dim r As Integer
            Dim strTitle As String

            If _serviceType = SoftMode.chintai Then

                strTitle = "賃貸版"
            Else
                strTitle = "売買版"
            End If

            ' The view's count only tells whether anything is ticked; the whole _dt, not this
            ' view, is passed to the delete call.
            Dim dvFin As New DataView(_dt)
            dvFin.RowFilter = "Chkbox=True"

            ' With no ticked rows the dialog and deletion are skipped; Button2 makes "No" the
            ' default answer in the confirmation.
            If Not dvFin.Count = 0 Then

                ''履歴削除を行う
                r = MessageBox.Show( _
                    "出力履歴を削除をします。" & vbCrLf & _
                    "これまでの出力履歴を削除すると、@dreamとの同期が出来なくなります。" & _
                    "よろしいですか？", _
                    "出力履歴削除", _
                    MessageBoxButtons.YesNo, _
                    MessageBoxIcon.Question, _
                    MessageBoxDefaultButton.Button2)

                ''「いいえ」が選択された時
                If r = vbNo Then

                    ''キャンセル
                    flgCancel = True
                    ' Returns True on cancel, so the caller reads flgCancel, not the return value,
                    ' to skip reloading the grid.
                    Return True

                End If

                ''出力履歴を削除をする
                rtn = kc.DelHistory(_serviceType, _dt)
                ' flgCancel stays False on failure, so the caller still reloads the grid.
                If Not rtn Then
                    MessageBox.Show("出力履歴の削除に失敗しました。", "削除失敗", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If

            Return rtn


        Catch ex As Exception

            ' Exceptions show their message and return False without touching flgCancel.
            System.Windows.Forms.MessageBox.Show(ex.Message)
            Return False
        End Try


    End Function

    Private Sub HistoryDel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            ''ロード中操作制御
            Me.Enabled = False
            Me.Cursor = Cursors.WaitCursor

            Dim dbk As New DBBukkenRecord(Nothing, Nothing)

            ''見出し色を編集
            If _serviceType = SoftMode.chintai Then
                ' lblCtitle is shown for chintai, and lblBtitle for every other service type.
                Me.lblBtitle.Visible = False
                Me.lblCtitle.Visible = True
            Else
                Me.lblBtitle.Visible = True
                Me.lblCtitle.Visible = False
            End If

            '' データ取得
            _dt = dbk.GetHistoryRecord(_serviceType)
            txtNo.Select()

            ''DATAGRIDをセットする
            grdBukken.DataSource = _dt

            With grdBukken
                ' Column names must match those returned by GetHistoryRecord. An unknown name
                ' yields Nothing, and the exception is shown by the Catch below.
                .Columns("Chkbox").HeaderText = "選択"
                .Columns("RECORD_ID").HeaderText = "ID"
                .Columns("BUKKEN_NO").HeaderText = "物件番号"
                .Columns("RECORD_DATE").HeaderText = "最終物件出力日"

                ' RECORD_ID stays in the bound table even though its column is hidden.
                .Columns("RECORD_ID").Visible = False

                ' Chkbox is left editable so rows can be ticked directly in the grid.
                .Columns("BUKKEN_NO").ReadOnly = True
                .Columns("RECORD_DATE").ReadOnly = True
                .Columns("RECORD_DATE").ReadOnly = True

                .Columns("Chkbox").Width = 60
                .Columns("BUKKEN_NO").Width = 120
                .Columns("BUKKEN_NO").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns("RECORD_DATE").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

                .AlternatingRowsDefaultCellStyle.BackColor = Color.Azure
            End With

            ' Setting Checked to False raises CheckedChanged only if the button was checked, so
            ' rows are not rewritten at each load.
            btnAll.Checked = False

        Catch ex As Exception

            System.Windows.Forms.MessageBox.Show(ex.Message)
        Finally

            ''ロード中操作制御解除
            Me.Enabled = True
            ' Runs even after an exception, so the form is never left disabled.
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' 終了ボタン
    ''' </summary>
    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click

        Try

            Close()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' テキストボックスキーチェック
    ''' </summary>
    Private Sub txtNo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNo.KeyPress

        ' Enter is neither a digit nor Back, so it is also marked Handled here; the Cr check below
        ' still runs the search.
        If (e.KeyChar < "0"c OrElse "9"c < e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back Then
            '押されたキーが 0～9でなく、
            'かつBackSpaceキーでもない時は、イベントをキャンセルする
            e.Handled = True
        End If

        If e.KeyChar = ControlChars.Cr Then

            ' An empty box shows a prompt and skips the search.
            If txtNo.Text = "" Then

                MessageBox.Show( _
                    "物件番号を入力してください。", _
                    "物件番号検索", _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Information)

                Exit Sub

            End If

            SelectRow()

        End If

    End Sub

    ''' <summary>
    ''' 選択位置を変更
    ''' </summary>
    Private Sub SelectRow()

        Dim i As Integer

        ' The rows are scanned in order, and the first prefix match wins. For example, typing 12
        ' with rows 123 then 12 selects 123. If no row matches, the selection does not change.
        For i = 0 To grdBukken.Rows.Count - 1

            If Regex.IsMatch(grdBukken.Rows(i).Cells("BUKKEN_NO").Value.ToString(), "^" & Regex.Escape(txtNo.Text)) Then

                grdBukken.Rows(i).Selected = True
                ' Scrolls so that the matched row becomes the top visible row.
                grdBukken.FirstDisplayedScrollingRowIndex = i
                Exit For

            End If

        Next

    End Sub

    Private Sub btnAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAll.CheckedChanged

        Try

            ''ロード中操作制御
            Me.Enabled = False
            Me.Cursor = Cursors.WaitCursor

            Dim bool As Boolean
            Dim i As Integer

            ' The button text and colour show which action the next click will perform.
            If btnAll.Checked Then

                btnAll.Text = "全解除"
                btnAll.BackColor = Color.Cyan
                bool = True

            Else

                btnAll.Text = "全選択"
                btnAll.BackColor = SystemColors.Control
                bool = False

            End If

            ' The rows of _dt are written rather than the grid cells, and data binding updates the
            ' checkbox cells.
            For i = 0 To _dt.Rows.Count - 1

                _dt.Rows(i).Item("Chkbox") = bool

            Next

        Catch ex As Exception

            System.Windows.Forms.MessageBox.Show(ex.Message)
        Finally

            ''ロード中操作制御解除
            Me.Enabled = True
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' 削除ボタン
    ''' </summary>
    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click

        Try

            Dim dbk As New DBBukkenRecord(Nothing, Nothing)
            Dim flgCancel As Boolean

            Me.Cursor = Cursors.WaitCursor

            ''出力履歴を削除
            If DelHistory(flgCancel) = True Then

            End If

            ''キャンセルされない場合
            If flgCancel = False Then

                ' A fresh table replaces _dt and the grid source, so it reloads after a delete, a
                ' failure or an empty selection alike.
                _dt = dbk.GetHistoryRecord(_serviceType)

                ' With no records left, the number box is disabled because there is nothing to
                ' search.
                If _dt.Rows.Count = 0 Then

                    txtNo.Enabled = False

                Else

                    txtNo.Enabled = True
                    txtNo.Select()

                End If


                ''DATAGRIDをセットする
                grdBukken.DataSource = _dt
            End If

        Catch ex As Exception

            System.Windows.Forms.MessageBox.Show(ex.Message)

        Finally

            ' Only the cursor is restored here; unlike Load and the toggle handler, this handler
            ' never disables the form.
            Me.Cursor = Cursors.Default

        End Try

    End Sub

End Class
