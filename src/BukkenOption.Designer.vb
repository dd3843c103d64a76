<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BukkenOption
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BukkenOption))
    Me.grbox3 = New System.Windows.Forms.GroupBox()
    Me.chkTokki = New System.Windows.Forms.CheckBox()
    Me.grbox2 = New System.Windows.Forms.GroupBox()
    Me.chkStation1 = New System.Windows.Forms.CheckBox()
    Me.chkBusWalk3 = New System.Windows.Forms.CheckBox()
    Me.chkStation2 = New System.Windows.Forms.CheckBox()
    Me.chkBusWalk2 = New System.Windows.Forms.CheckBox()
    Me.chkStation3 = New System.Windows.Forms.CheckBox()
    Me.chkBusWalk1 = New System.Windows.Forms.CheckBox()
    Me.lblMsg = New System.Windows.Forms.Label()
    Me.btnEnd = New System.Windows.Forms.Button()
    Me.btnSave = New System.Windows.Forms.Button()
    Me.Button3 = New System.Windows.Forms.Button()
    Me.TabControl1 = New System.Windows.Forms.TabControl()
    Me.TabPage1 = New System.Windows.Forms.TabPage()
    Me.grbox4 = New System.Windows.Forms.GroupBox()
    Me.chkPicture = New System.Windows.Forms.CheckBox()
    Me.grbox1 = New System.Windows.Forms.GroupBox()
    Me.chkAddress = New System.Windows.Forms.CheckBox()
    Me.TabPage2 = New System.Windows.Forms.TabPage()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.btnAllReset = New System.Windows.Forms.Button()
    Me.btnReset = New System.Windows.Forms.Button()
    Me.btnSet = New System.Windows.Forms.Button()
    Me.grdBegin = New System.Windows.Forms.DataGridView()
    Me.grdDream = New System.Windows.Forms.DataGridView()
    Me.lblCtitle = New System.Windows.Forms.Label()
    Me.lblBtitle = New System.Windows.Forms.Label()
    Me.grbox3.SuspendLayout()
    Me.grbox2.SuspendLayout()
    Me.TabControl1.SuspendLayout()
    Me.TabPage1.SuspendLayout()
    Me.grbox4.SuspendLayout()
    Me.grbox1.SuspendLayout()
    Me.TabPage2.SuspendLayout()
    CType(Me.grdBegin, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.grdDream, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'grbox3
    '
    Me.grbox3.Controls.Add(Me.chkTokki)
    Me.grbox3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.grbox3.Location = New System.Drawing.Point(9, 220)
    Me.grbox3.Name = "grbox3"
    Me.grbox3.Size = New System.Drawing.Size(414, 62)
    Me.grbox3.TabIndex = 11
    Me.grbox3.TabStop = False
    Me.grbox3.Text = "特記事項設定"
    '
    'chkTokki
    '
    Me.chkTokki.AutoSize = True
    Me.chkTokki.Location = New System.Drawing.Point(20, 27)
    Me.chkTokki.Name = "chkTokki"
    Me.chkTokki.Size = New System.Drawing.Size(147, 22)
    Me.chkTokki.TabIndex = 0
    Me.chkTokki.Text = "特記事項を出力しない"
    Me.chkTokki.UseVisualStyleBackColor = True
    '
    'grbox2
    '
    Me.grbox2.Controls.Add(Me.chkStation1)
    Me.grbox2.Controls.Add(Me.chkBusWalk3)
    Me.grbox2.Controls.Add(Me.chkStation2)
    Me.grbox2.Controls.Add(Me.chkBusWalk2)
    Me.grbox2.Controls.Add(Me.chkStation3)
    Me.grbox2.Controls.Add(Me.chkBusWalk1)
    Me.grbox2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.grbox2.Location = New System.Drawing.Point(8, 74)
    Me.grbox2.Name = "grbox2"
    Me.grbox2.Size = New System.Drawing.Size(415, 137)
    Me.grbox2.TabIndex = 9
    Me.grbox2.TabStop = False
    Me.grbox2.Text = "沿線・駅、バス徒歩設定"
    '
    'chkStation1
    '
    Me.chkStation1.AutoSize = True
    Me.chkStation1.Location = New System.Drawing.Point(17, 32)
    Me.chkStation1.Name = "chkStation1"
    Me.chkStation1.Size = New System.Drawing.Size(173, 22)
    Me.chkStation1.TabIndex = 2
    Me.chkStation1.Text = "沿線1、駅名1を出力しない"
    Me.chkStation1.UseVisualStyleBackColor = True
    '
    'chkBusWalk3
    '
    Me.chkBusWalk3.AutoSize = True
    Me.chkBusWalk3.Location = New System.Drawing.Point(214, 95)
    Me.chkBusWalk3.Name = "chkBusWalk3"
    Me.chkBusWalk3.Size = New System.Drawing.Size(173, 22)
    Me.chkBusWalk3.TabIndex = 8
    Me.chkBusWalk3.Text = "バス3、徒歩3を出力しない"
    Me.chkBusWalk3.UseVisualStyleBackColor = True
    '
    'chkStation2
    '
    Me.chkStation2.AutoSize = True
    Me.chkStation2.Location = New System.Drawing.Point(17, 64)
    Me.chkStation2.Name = "chkStation2"
    Me.chkStation2.Size = New System.Drawing.Size(173, 22)
    Me.chkStation2.TabIndex = 3
    Me.chkStation2.Text = "沿線2、駅名2を出力しない"
    Me.chkStation2.UseVisualStyleBackColor = True
    '
    'chkBusWalk2
    '
    Me.chkBusWalk2.AutoSize = True
    Me.chkBusWalk2.Location = New System.Drawing.Point(214, 64)
    Me.chkBusWalk2.Name = "chkBusWalk2"
    Me.chkBusWalk2.Size = New System.Drawing.Size(173, 22)
    Me.chkBusWalk2.TabIndex = 7
    Me.chkBusWalk2.Text = "バス2、徒歩2を出力しない"
    Me.chkBusWalk2.UseVisualStyleBackColor = True
    '
    'chkStation3
    '
    Me.chkStation3.AutoSize = True
    Me.chkStation3.Location = New System.Drawing.Point(17, 95)
    Me.chkStation3.Name = "chkStation3"
    Me.chkStation3.Size = New System.Drawing.Size(173, 22)
    Me.chkStation3.TabIndex = 4
    Me.chkStation3.Text = "沿線3、駅名3を出力しない"
    Me.chkStation3.UseVisualStyleBackColor = True
    '
    'chkBusWalk1
    '
    Me.chkBusWalk1.AutoSize = True
    Me.chkBusWalk1.Location = New System.Drawing.Point(214, 32)
    Me.chkBusWalk1.Name = "chkBusWalk1"
    Me.chkBusWalk1.Size = New System.Drawing.Size(173, 22)
    Me.chkBusWalk1.TabIndex = 6
    Me.chkBusWalk1.Text = "バス1、徒歩1を出力しない"
    Me.chkBusWalk1.UseVisualStyleBackColor = True
    '
    'lblMsg
    '
    Me.lblMsg.AutoSize = True
    Me.lblMsg.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.lblMsg.ForeColor = System.Drawing.Color.Red
    Me.lblMsg.Location = New System.Drawing.Point(9, 346)
    Me.lblMsg.Name = "lblMsg"
    Me.lblMsg.Size = New System.Drawing.Size(320, 36)
    Me.lblMsg.TabIndex = 5
    Me.lblMsg.Text = "チェックの入っている項目はデータの出力を行いません。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "出力したい場合は、チェックを外して下さい。"
    '
    'btnEnd
    '
    Me.btnEnd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnEnd.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.btnEnd.Location = New System.Drawing.Point(409, 475)
    Me.btnEnd.Name = "btnEnd"
    Me.btnEnd.Size = New System.Drawing.Size(102, 40)
    Me.btnEnd.TabIndex = 13
    Me.btnEnd.Text = "終了"
    Me.btnEnd.UseVisualStyleBackColor = True
    '
    'btnSave
    '
    Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnSave.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.btnSave.Location = New System.Drawing.Point(301, 475)
    Me.btnSave.Name = "btnSave"
    Me.btnSave.Size = New System.Drawing.Size(102, 39)
    Me.btnSave.TabIndex = 12
    Me.btnSave.TabStop = False
    Me.btnSave.Text = "保存"
    Me.btnSave.UseVisualStyleBackColor = True
    '
    'Button3
    '
    Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.Button3.Location = New System.Drawing.Point(12, 474)
    Me.Button3.Name = "Button3"
    Me.Button3.Size = New System.Drawing.Size(83, 33)
    Me.Button3.TabIndex = 14
    Me.Button3.Text = "★"
    Me.Button3.UseVisualStyleBackColor = True
    Me.Button3.Visible = False
    '
    'TabControl1
    '
    Me.TabControl1.Controls.Add(Me.TabPage1)
    Me.TabControl1.Controls.Add(Me.TabPage2)
    Me.TabControl1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.TabControl1.Location = New System.Drawing.Point(12, 51)
    Me.TabControl1.Name = "TabControl1"
    Me.TabControl1.SelectedIndex = 0
    Me.TabControl1.Size = New System.Drawing.Size(499, 419)
    Me.TabControl1.TabIndex = 15
    '
    'TabPage1
    '
    Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
    Me.TabPage1.Controls.Add(Me.grbox4)
    Me.TabPage1.Controls.Add(Me.lblMsg)
    Me.TabPage1.Controls.Add(Me.grbox3)
    Me.TabPage1.Controls.Add(Me.grbox1)
    Me.TabPage1.Controls.Add(Me.grbox2)
    Me.TabPage1.Location = New System.Drawing.Point(4, 27)
    Me.TabPage1.Name = "TabPage1"
    Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
    Me.TabPage1.Size = New System.Drawing.Size(491, 388)
    Me.TabPage1.TabIndex = 0
    Me.TabPage1.Text = "データ出力設定"
    '
    'grbox4
    '
    Me.grbox4.Controls.Add(Me.chkPicture)
    Me.grbox4.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.grbox4.Location = New System.Drawing.Point(9, 291)
    Me.grbox4.Name = "grbox4"
    Me.grbox4.Size = New System.Drawing.Size(414, 43)
    Me.grbox4.TabIndex = 12
    Me.grbox4.TabStop = False
    Me.grbox4.Text = "画像"
    '
    'chkPicture
    '
    Me.chkPicture.AutoSize = True
    Me.chkPicture.Location = New System.Drawing.Point(19, 18)
    Me.chkPicture.Name = "chkPicture"
    Me.chkPicture.Size = New System.Drawing.Size(219, 22)
    Me.chkPicture.TabIndex = 0
    Me.chkPicture.Text = "一度出力した画像は再度出力しない"
    Me.chkPicture.UseVisualStyleBackColor = True
    '
    'grbox1
    '
    Me.grbox1.Controls.Add(Me.chkAddress)
    Me.grbox1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.grbox1.Location = New System.Drawing.Point(10, 13)
    Me.grbox1.Name = "grbox1"
    Me.grbox1.Size = New System.Drawing.Size(415, 52)
    Me.grbox1.TabIndex = 11
    Me.grbox1.TabStop = False
    Me.grbox1.Text = "住所2設定"
    '
    'chkAddress
    '
    Me.chkAddress.AutoSize = True
    Me.chkAddress.Location = New System.Drawing.Point(17, 20)
    Me.chkAddress.Name = "chkAddress"
    Me.chkAddress.Size = New System.Drawing.Size(130, 22)
    Me.chkAddress.TabIndex = 1
    Me.chkAddress.Text = "住所2を出力しない"
    Me.chkAddress.UseVisualStyleBackColor = True
    '
    'TabPage2
    '
    Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
    Me.TabPage2.Controls.Add(Me.Label2)
    Me.TabPage2.Controls.Add(Me.btnAllReset)
    Me.TabPage2.Controls.Add(Me.btnReset)
    Me.TabPage2.Controls.Add(Me.btnSet)
    Me.TabPage2.Controls.Add(Me.grdBegin)
    Me.TabPage2.Controls.Add(Me.grdDream)
    Me.TabPage2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.TabPage2.Location = New System.Drawing.Point(4, 27)
    Me.TabPage2.Name = "TabPage2"
    Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
    Me.TabPage2.Size = New System.Drawing.Size(491, 388)
    Me.TabPage2.TabIndex = 1
    Me.TabPage2.Text = "画像出力設定"
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label2.ForeColor = System.Drawing.Color.Red
    Me.Label2.Location = New System.Drawing.Point(6, 344)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(470, 18)
    Me.Label2.TabIndex = 7
    Me.Label2.Text = "さらなり.Portalに表示したい画像をDream画像から選択し、割付を行ってください。"
    '
    'btnAllReset
    '
    Me.btnAllReset.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.btnAllReset.Location = New System.Drawing.Point(207, 229)
    Me.btnAllReset.Name = "btnAllReset"
    Me.btnAllReset.Size = New System.Drawing.Size(77, 30)
    Me.btnAllReset.TabIndex = 4
    Me.btnAllReset.Text = "全解除"
    Me.btnAllReset.UseVisualStyleBackColor = True
    '
    'btnReset
    '
    Me.btnReset.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.btnReset.Location = New System.Drawing.Point(207, 163)
    Me.btnReset.Name = "btnReset"
    Me.btnReset.Size = New System.Drawing.Size(77, 30)
    Me.btnReset.TabIndex = 3
    Me.btnReset.Text = "解除 ->"
    Me.btnReset.UseVisualStyleBackColor = True
    '
    'btnSet
    '
    Me.btnSet.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.btnSet.Location = New System.Drawing.Point(207, 97)
    Me.btnSet.Name = "btnSet"
    Me.btnSet.Size = New System.Drawing.Size(77, 30)
    Me.btnSet.TabIndex = 2
    Me.btnSet.Text = "<- 割付"
    Me.btnSet.UseVisualStyleBackColor = True
    '
    'grdBegin
    '
    Me.grdBegin.AllowUserToAddRows = False
    Me.grdBegin.AllowUserToDeleteRows = False
    Me.grdBegin.AllowUserToResizeColumns = False
    Me.grdBegin.AllowUserToResizeRows = False
    Me.grdBegin.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
    Me.grdBegin.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.grdBegin.Location = New System.Drawing.Point(6, 18)
    Me.grdBegin.MultiSelect = False
    Me.grdBegin.Name = "grdBegin"
    Me.grdBegin.ReadOnly = True
    Me.grdBegin.RowHeadersVisible = False
    Me.grdBegin.RowTemplate.Height = 21
    Me.grdBegin.ScrollBars = System.Windows.Forms.ScrollBars.None
    Me.grdBegin.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    Me.grdBegin.Size = New System.Drawing.Size(181, 315)
    Me.grdBegin.TabIndex = 0
    '
    'grdDream
    '
    Me.grdDream.AllowUserToAddRows = False
    Me.grdDream.AllowUserToDeleteRows = False
    Me.grdDream.AllowUserToResizeColumns = False
    Me.grdDream.AllowUserToResizeRows = False
    Me.grdDream.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
    Me.grdDream.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.grdDream.Location = New System.Drawing.Point(304, 18)
    Me.grdDream.MultiSelect = False
    Me.grdDream.Name = "grdDream"
    Me.grdDream.ReadOnly = True
    Me.grdDream.RowHeadersVisible = False
    Me.grdDream.RowTemplate.Height = 21
    Me.grdDream.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
    Me.grdDream.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    Me.grdDream.Size = New System.Drawing.Size(181, 315)
    Me.grdDream.TabIndex = 6
    '
    'lblCtitle
    '
    Me.lblCtitle.BackColor = System.Drawing.Color.LightPink
    Me.lblCtitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblCtitle.Font = New System.Drawing.Font("メイリオ", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.lblCtitle.Location = New System.Drawing.Point(12, 9)
    Me.lblCtitle.Name = "lblCtitle"
    Me.lblCtitle.Size = New System.Drawing.Size(149, 39)
    Me.lblCtitle.TabIndex = 16
    Me.lblCtitle.Text = "賃貸"
    Me.lblCtitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'lblBtitle
    '
    Me.lblBtitle.BackColor = System.Drawing.Color.Lime
    Me.lblBtitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblBtitle.Font = New System.Drawing.Font("メイリオ", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.lblBtitle.Location = New System.Drawing.Point(12, 9)
    Me.lblBtitle.Name = "lblBtitle"
    Me.lblBtitle.Size = New System.Drawing.Size(149, 39)
    Me.lblBtitle.TabIndex = 17
    Me.lblBtitle.Text = "売買"
    Me.lblBtitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'BukkenOption
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(522, 526)
    Me.Controls.Add(Me.TabControl1)
    Me.Controls.Add(Me.btnSave)
    Me.Controls.Add(Me.Button3)
    Me.Controls.Add(Me.btnEnd)
    Me.Controls.Add(Me.lblBtitle)
    Me.Controls.Add(Me.lblCtitle)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "BukkenOption"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "出力設定"
    Me.grbox3.ResumeLayout(False)
    Me.grbox3.PerformLayout()
    Me.grbox2.ResumeLayout(False)
    Me.grbox2.PerformLayout()
    Me.TabControl1.ResumeLayout(False)
    Me.TabPage1.ResumeLayout(False)
    Me.TabPage1.PerformLayout()
    Me.grbox4.ResumeLayout(False)
    Me.grbox4.PerformLayout()
    Me.grbox1.ResumeLayout(False)
    Me.grbox1.PerformLayout()
    Me.TabPage2.ResumeLayout(False)
    Me.TabPage2.PerformLayout()
    CType(Me.grdBegin, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.grdDream, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents btnEnd As System.Windows.Forms.Button
  Friend WithEvents btnSave As System.Windows.Forms.Button
  Friend WithEvents lblMsg As System.Windows.Forms.Label
  Friend WithEvents chkStation3 As System.Windows.Forms.CheckBox
  Friend WithEvents chkStation2 As System.Windows.Forms.CheckBox
  Friend WithEvents chkStation1 As System.Windows.Forms.CheckBox
  Friend WithEvents chkBusWalk1 As System.Windows.Forms.CheckBox
  Friend WithEvents chkBusWalk3 As System.Windows.Forms.CheckBox
  Friend WithEvents chkBusWalk2 As System.Windows.Forms.CheckBox
  Friend WithEvents grbox2 As System.Windows.Forms.GroupBox
  Friend WithEvents Button3 As System.Windows.Forms.Button
  Friend WithEvents grbox3 As System.Windows.Forms.GroupBox
  Friend WithEvents chkTokki As System.Windows.Forms.CheckBox
  Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
  Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
  Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
  Friend WithEvents grbox1 As System.Windows.Forms.GroupBox
  Friend WithEvents chkAddress As System.Windows.Forms.CheckBox
  Friend WithEvents btnAllReset As System.Windows.Forms.Button
  Friend WithEvents btnReset As System.Windows.Forms.Button
  Friend WithEvents btnSet As System.Windows.Forms.Button
  Friend WithEvents grdBegin As System.Windows.Forms.DataGridView
  Friend WithEvents grdDream As System.Windows.Forms.DataGridView
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents grbox4 As System.Windows.Forms.GroupBox
  Friend WithEvents chkPicture As System.Windows.Forms.CheckBox
  Friend WithEvents lblCtitle As System.Windows.Forms.Label
  Friend WithEvents lblBtitle As System.Windows.Forms.Label
End Class
