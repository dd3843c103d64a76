''' <summary>
''' 進捗ダイアログ（ProgressDialogForm を表示し、値・メッセージ・中止を仲介する）
''' </summary>
Public Class ProgressDialog

    ''' <summary>
    ''' The form is created once with this object, and Close on a form shown modelessly disposes it,
    ''' so Show works only until Close is called.
    ''' </summary>
    Private _form As New ProgressDialogForm
    ''' <summary>
    ''' Set only by the cancel button and never reset, so once true it stays true for the life of
    ''' this object.
    ''' </summary>
    Private _cancel As Boolean

    ''' <summary>中止ボタンが押された</summary>
    Public Event ProgressCanceled(sender As Object, e As System.ComponentModel.CancelEventArgs)

    Public Sub New()
        AddHandler _form.CanceledButton.Click, AddressOf CanceledButton_Click
    End Sub

    Public Property Value As Integer
        Get
            Return _form.processProgressBar.Value
        End Get
        Set(value As Integer)
            _form.processProgressBar.Value = value
            ' DoEvents lets the form repaint and take a cancel click while the caller runs a long
            ' loop on the UI thread; other queued handlers may also run before the setter returns.
            Application.DoEvents()
        End Set
    End Property

    Public Property Message As String
        Get
            Return _form.messageLabel.Text
        End Get
        Set(value As String)
            _form.messageLabel.Text = value
            Application.DoEvents()
        End Set
    End Property

    Public Property Transfer As String
        Get
            Return _form.transferLabel.Text
        End Get
        Set(value As String)
            _form.transferLabel.Text = value
            Application.DoEvents()
        End Set
    End Property

    ''' <summary>中止が要求されたか</summary>
    Public ReadOnly Property Cancel As Boolean
        Get
            Return _cancel
        End Get
    End Property

    Public Sub Show()
        _form.Show()
        Application.DoEvents()
    End Sub

    Public Sub Close()
        _form.Close()
    End Sub

    Private Sub CanceledButton_Click(sender As Object, e As EventArgs)
        _cancel = True
        ' The flag is set before the event is raised, so handlers and later reads of Cancel agree.
        RaiseEvent ProgressCanceled(Me, New System.ComponentModel.CancelEventArgs(True))
    End Sub

End Class
