''' <summary>
''' Lets the user view and save a login account made of a user name and a password. On load it reads
''' the stored account through DBAccountMast, copies it into the two text boxes, and releases the
''' database object at once, so _dbAccountInfo holds a connection only during Load. Saving validates
''' both boxes as ASCII letters and digits, authenticates them with clsFTPClass, then updates the
''' stored account when CheckAccountCount reports any rows, or adds one otherwise. After a
''' successful write it copies the values into the shared _Melritia_UserName and _Melritia_Password
''' fields and sets DialogResult to OK, which closes a modally shown form.
''' </summary>
Public Class AccountSetForm

#Region "クラス変数"
    ''' <summary>DB操作クラス</summary>
    Private _dbAccountInfo As DBAccountMast
    ''' <summary>ログイン情報</summary>
    Private _mstAccountInfo As clsAccountMast
#End Region

    ''' <summary>
    ''' Any failure while loading shows one generic error, and the boxes keep whatever was set
    ''' before it; the Finally still releases the database object.
    ''' </summary>
    Private Sub AccountSetForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Try

            _dbAccountInfo = New DBAccountMast(Nothing, Nothing)
            _mstAccountInfo = _dbAccountInfo.GetLoginAccount()
            SetFtpInfo()

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。", "アカウント設定画面", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            DisposeDBInstance()
        End Try
    End Sub


    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click

        Dim countMst As Integer
        Dim msg As String = String.Empty
        Dim db As DBAccountMast
        ' A local, so the values loaded at startup are not changed by a save.
        Dim loginAccount As clsAccountMast
        db = New DBAccountMast(Nothing, Nothing)

        '認証の為インスアンス化
        Dim objAuthenticate As New clsFTPClass

        loginAccount = New clsAccountMast()
        loginAccount.USER_NAME = txtUserName.Text
        loginAccount.USER_PASSWORD = txtUserPassword.Text

        Try
            ' Disabling the form blocks a second click while authentication and the database call
            ' run; the Finally restores it on every path, including the early Exit Sub returns
            ' below.
            Me.Enabled = False
            Me.Cursor = Cursors.WaitCursor

            ' Validation runs before authentication, so malformed input never reaches the server;
            ' msg receives the message for the first failing rule.
            If Not ControlValueValidation(msg) Then
                MessageBox.Show(msg, "アカウント設定", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If Not objAuthenticate.chkAuthenticate(loginAccount.USER_NAME, loginAccount.USER_PASSWORD) Then
                MessageBox.Show("ユーザーIDかパスワードが間違っているため認証出来ません。" + vbCrLf & _
                                "アカウント情報の見直しを行なってください。", "アカウント設定", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtUserName.Select()
                Exit Sub
            End If

            ' A count of 0 means no stored account, so the Else branch adds one; any positive
            ' count takes the update branch.
            countMst = db.CheckAccountCount()

            If countMst > 0 Then
                If db.UpdateAccount(loginAccount) Then
                    MessageBox.Show("ログインアカウントを更新しました。", "更新完了", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' The shared credentials change only after a successful write, so a failed
                    ' save leaves the previous values in use.
                    _Melritia_UserName = loginAccount.USER_NAME
                    _Melritia_Password = loginAccount.USER_PASSWORD
                    DialogResult = DialogResult.OK
                Else
                    MessageBox.Show("ログインアカウントの更新に失敗しました。", "更新失敗", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

            Else
                If db.AddLoginAccount(loginAccount) Then
                    MessageBox.Show("ログインアカウントを登録しました。", "登録完了", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    _Melritia_UserName = loginAccount.USER_NAME
                    _Melritia_Password = loginAccount.USER_PASSWORD
                    DialogResult = DialogResult.OK
                Else
                    MessageBox.Show("ログインアカウントの登録に失敗しました。", "登録失敗", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。", "アカウント設定画面", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Enabled = True
            Me.Cursor = Cursors.Default
            ' The database object is opened and released on each click, separately from the one
            ' used in Load.
            db.DBClose()
            db.Dispose()
            db = Nothing
            loginAccount.Dispose()
            loginAccount = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Checks the name, then the password, each for emptiness first and then for the pattern. It
    ''' stops at the first failure and focuses that box, so an empty name with a bad password
    ''' reports only the empty name.
    ''' </summary>
    Private Function ControlValueValidation(ByRef msg As String) As Boolean

        If txtUserName.Text = String.Empty Then
            msg = "ユーザーIDが未入力です。"
            txtUserName.Select()
            Return False
        Else
            If Not RegexIsMatch(txtUserName.Text) Then
                msg = "ユーザーIDに入力できるは、半角英数のみです。"
                txtUserName.Select()
                Return False
            End If
        End If

        If txtUserPassword.Text = String.Empty Then
            msg = "パスワードが未入力です。"
            txtUserPassword.Select()
            Return False
        Else
            If Not RegexIsMatch(txtUserPassword.Text) Then
                msg = "パスワードに入力できるは、半角英数のみです。"
                txtUserPassword.Select()
                Return False
            End If
        End If

        Return True

    End Function

    ''' <summary>
    ''' The anchors and + require one or more characters, all ASCII letters or digits: "abc123"
    ''' passes, while "abc-1" or "ab c" fails.
    ''' </summary>
    Private Function RegexIsMatch(ByVal str As String) As Boolean

        '半角英数のみの場合、True

        If System.Text.RegularExpressions.Regex.IsMatch(str, "^[a-zA-Z0-9]+$") Then
            Return True
        Else
            Return False
        End If

    End Function

    Private Sub btnEnd_Click(sender As System.Object, e As System.EventArgs) Handles btnEnd.Click
        ' Closing a modally shown form this way gives the caller Cancel rather than OK.
        Me.Close()
    End Sub

    ''' <summary>
    ''' クラス終了処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DisposeDBInstance()

        ' Nothing when the constructor threw in Load.
        If _dbAccountInfo Is Nothing Then Exit Sub
        ' The field is cleared after Close and Dispose, so a repeat call exits at the Nothing
        ' check.
        _dbAccountInfo.DBClose()
        _dbAccountInfo.Dispose()
        _dbAccountInfo = Nothing

    End Sub

    ''' <summary>
    ''' FTP情報セット処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetFtpInfo()

        txtUserName.Text = _mstAccountInfo.USER_NAME
        txtUserPassword.Text = _mstAccountInfo.USER_PASSWORD

        txtUserName.Select()

    End Sub

    ''' <summary>
    ''' FTP情報取得処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetFtpInfo()

        ' Copies the boxes back into the loaded account object, the reverse of SetFtpInfo.
        _mstAccountInfo.USER_NAME = txtUserName.Text
        _mstAccountInfo.USER_PASSWORD = txtUserPassword.Text

    End Sub
End Class
