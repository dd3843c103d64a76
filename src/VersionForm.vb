''' <summary>
''' バージョン情報ダイアログ
''' </summary>
Public Class VersionForm

    ''' <summary>
    ''' Fills both labels on load, before the dialog first shows.
    ''' </summary>
    Private Sub VersionForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        lblName.Text = _Application_Name
        lblVersion.Text = "Version " & My.Application.Info.Version.ToString()
    End Sub

End Class
