<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProgressDialogForm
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
        Me.processProgressBar = New System.Windows.Forms.ProgressBar()
        Me.CanceledButton = New System.Windows.Forms.Button()
        Me.messageLabel = New System.Windows.Forms.Label()
        Me.transferLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'processProgressBar
        '
        Me.processProgressBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.processProgressBar.Location = New System.Drawing.Point(12, 99)
        Me.processProgressBar.Name = "processProgressBar"
        Me.processProgressBar.Size = New System.Drawing.Size(462, 23)
        Me.processProgressBar.TabIndex = 2
        '
        'CanceledButton
        '
        Me.CanceledButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CanceledButton.Cursor = System.Windows.Forms.Cursors.AppStarting
        Me.CanceledButton.Location = New System.Drawing.Point(416, 23)
        Me.CanceledButton.Name = "CanceledButton"
        Me.CanceledButton.Size = New System.Drawing.Size(58, 47)
        Me.CanceledButton.TabIndex = 1
        Me.CanceledButton.Text = "中止"
        Me.CanceledButton.UseVisualStyleBackColor = True
        Me.CanceledButton.Visible = False
        '
        'messageLabel
        '
        Me.messageLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.messageLabel.BackColor = System.Drawing.Color.Transparent
        Me.messageLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.messageLabel.Location = New System.Drawing.Point(12, 9)
        Me.messageLabel.Name = "messageLabel"
        Me.messageLabel.Size = New System.Drawing.Size(398, 47)
        Me.messageLabel.TabIndex = 0
        Me.messageLabel.Text = "message"
        Me.messageLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'transferLabel
        '
        Me.transferLabel.BackColor = System.Drawing.Color.Transparent
        Me.transferLabel.Location = New System.Drawing.Point(12, 73)
        Me.transferLabel.Name = "transferLabel"
        Me.transferLabel.Size = New System.Drawing.Size(462, 23)
        Me.transferLabel.TabIndex = 6
        Me.transferLabel.Text = "Label1"
        Me.transferLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProgressDialogForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(486, 136)
        Me.Controls.Add(Me.transferLabel)
        Me.Controls.Add(Me.messageLabel)
        Me.Controls.Add(Me.CanceledButton)
        Me.Controls.Add(Me.processProgressBar)
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "ProgressDialogForm"
        Me.Text = "ProgressDialogExForm"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents processProgressBar As ProgressBar
    Public WithEvents messageLabel As Label
    Public WithEvents CanceledButton As Button
    Public WithEvents transferLabel As Label
End Class
