<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HistoryDel
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grdBukken = New System.Windows.Forms.DataGridView()
        Me.btnDel = New System.Windows.Forms.Button()
        Me.btnEnd = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblCtitle = New System.Windows.Forms.Label()
        Me.txtNo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblBtitle = New System.Windows.Forms.Label()
        Me.btnAll = New System.Windows.Forms.CheckBox()
        CType(Me.grdBukken, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdBukken
        '
        Me.grdBukken.AllowUserToAddRows = False
        Me.grdBukken.AllowUserToDeleteRows = False
        Me.grdBukken.AllowUserToResizeRows = False
        Me.grdBukken.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdBukken.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdBukken.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdBukken.Location = New System.Drawing.Point(12, 89)
        Me.grdBukken.MultiSelect = False
        Me.grdBukken.Name = "grdBukken"
        Me.grdBukken.RowHeadersVisible = False
        Me.grdBukken.RowTemplate.Height = 21
        Me.grdBukken.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdBukken.Size = New System.Drawing.Size(416, 358)
        Me.grdBukken.TabIndex = 0
        '
        'btnDel
        '
        Me.btnDel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDel.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDel.Location = New System.Drawing.Point(218, 452)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(102, 39)
        Me.btnDel.TabIndex = 14
        Me.btnDel.TabStop = False
        Me.btnDel.Text = "削除"
        Me.btnDel.UseVisualStyleBackColor = True
        '
        'btnEnd
        '
        Me.btnEnd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEnd.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnEnd.Location = New System.Drawing.Point(326, 452)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(102, 40)
        Me.btnEnd.TabIndex = 15
        Me.btnEnd.Text = "終了"
        Me.btnEnd.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(71, 59)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 18)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "削除する物件を選択してください。"
        '
        'lblCtitle
        '
        Me.lblCtitle.BackColor = System.Drawing.Color.LightPink
        Me.lblCtitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCtitle.Font = New System.Drawing.Font("メイリオ", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCtitle.Location = New System.Drawing.Point(12, 9)
        Me.lblCtitle.Name = "lblCtitle"
        Me.lblCtitle.Size = New System.Drawing.Size(149, 39)
        Me.lblCtitle.TabIndex = 17
        Me.lblCtitle.Text = "賃貸"
        Me.lblCtitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtNo
        '
        Me.txtNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtNo.Location = New System.Drawing.Point(340, 59)
        Me.txtNo.MaxLength = 6
        Me.txtNo.Name = "txtNo"
        Me.txtNo.Size = New System.Drawing.Size(87, 19)
        Me.txtNo.TabIndex = 19
        Me.txtNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(274, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 18)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "物件番号："
        '
        'lblBtitle
        '
        Me.lblBtitle.BackColor = System.Drawing.Color.Lime
        Me.lblBtitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBtitle.Font = New System.Drawing.Font("メイリオ", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBtitle.Location = New System.Drawing.Point(12, 9)
        Me.lblBtitle.Name = "lblBtitle"
        Me.lblBtitle.Size = New System.Drawing.Size(149, 39)
        Me.lblBtitle.TabIndex = 21
        Me.lblBtitle.Text = "売買"
        Me.lblBtitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAll
        '
        Me.btnAll.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnAll.AutoSize = True
        Me.btnAll.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAll.Location = New System.Drawing.Point(12, 54)
        Me.btnAll.Name = "btnAll"
        Me.btnAll.Size = New System.Drawing.Size(54, 28)
        Me.btnAll.TabIndex = 22
        Me.btnAll.Text = "全選択"
        Me.btnAll.UseVisualStyleBackColor = True
        '
        'HistoryDel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 503)
        Me.Controls.Add(Me.btnAll)
        Me.Controls.Add(Me.txtNo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblCtitle)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnDel)
        Me.Controls.Add(Me.btnEnd)
        Me.Controls.Add(Me.lblBtitle)
        Me.Controls.Add(Me.grdBukken)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "HistoryDel"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "出力履歴削除"
        CType(Me.grdBukken, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdBukken As System.Windows.Forms.DataGridView
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents btnEnd As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblCtitle As System.Windows.Forms.Label
    Friend WithEvents txtNo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblBtitle As System.Windows.Forms.Label
    Friend WithEvents btnAll As System.Windows.Forms.CheckBox
End Class
