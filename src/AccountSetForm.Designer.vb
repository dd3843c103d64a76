<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccountSetForm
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AccountSetForm))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.gbBeginInfo = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnEnd = New System.Windows.Forms.Button()
        Me.txtUserPassword = New WelleNor.UtilityTextBox()
        Me.txtUserName = New WelleNor.UtilityTextBox()
        Me.gbBeginInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(96, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(238, 18)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "※管理者用のユーザIDを入力して下さい。"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(96, 127)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(248, 18)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "※管理者用のパスワードを入力して下さい。"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(305, 189)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(119, 43)
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "更新"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'gbBeginInfo
        '
        Me.gbBeginInfo.Controls.Add(Me.Label5)
        Me.gbBeginInfo.Controls.Add(Me.Label4)
        Me.gbBeginInfo.Controls.Add(Me.Label2)
        Me.gbBeginInfo.Controls.Add(Me.txtUserPassword)
        Me.gbBeginInfo.Controls.Add(Me.Label3)
        Me.gbBeginInfo.Controls.Add(Me.txtUserName)
        Me.gbBeginInfo.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gbBeginInfo.Location = New System.Drawing.Point(14, 13)
        Me.gbBeginInfo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbBeginInfo.Name = "gbBeginInfo"
        Me.gbBeginInfo.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbBeginInfo.Size = New System.Drawing.Size(537, 168)
        Me.gbBeginInfo.TabIndex = 11
        Me.gbBeginInfo.TabStop = False
        Me.gbBeginInfo.Text = "＠dream-WelleNorで使用している情報を入力して下さい。"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(20, 97)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 18)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "パスワード"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(20, 38)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 18)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "ユーザーID"
        '
        'btnEnd
        '
        Me.btnEnd.Location = New System.Drawing.Point(432, 189)
        Me.btnEnd.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(119, 43)
        Me.btnEnd.TabIndex = 4
        Me.btnEnd.Text = "終了"
        Me.btnEnd.UseVisualStyleBackColor = True
        '
        'txtUserPassword
        '
        Me.txtUserPassword.DeniedChars = "[~%!:;\#""$&()|`{*}<>!?', ^]"
        Me.txtUserPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtUserPassword.Location = New System.Drawing.Point(96, 95)
        Me.txtUserPassword.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtUserPassword.MaxLength = 255
        Me.txtUserPassword.Name = "txtUserPassword"
        Me.txtUserPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtUserPassword.Size = New System.Drawing.Size(378, 25)
        Me.txtUserPassword.TabIndex = 1
        '
        'txtUserName
        '
        Me.txtUserName.DeniedChars = "[~%!:;\#""$&()|`{*}<>!?', ^]"
        Me.txtUserName.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtUserName.Location = New System.Drawing.Point(96, 35)
        Me.txtUserName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtUserName.MaxLength = 255
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(377, 25)
        Me.txtUserName.TabIndex = 0
        '
        'AccountSetForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(569, 241)
        Me.Controls.Add(Me.btnEnd)
        Me.Controls.Add(Me.gbBeginInfo)
        Me.Controls.Add(Me.btnSave)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AccountSetForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "アカウント設定"
        Me.gbBeginInfo.ResumeLayout(False)
        Me.gbBeginInfo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtUserName As WelleNor.UtilityTextBox
    Friend WithEvents txtUserPassword As WelleNor.UtilityTextBox
    Friend WithEvents gbBeginInfo As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnEnd As System.Windows.Forms.Button
End Class
