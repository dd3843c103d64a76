''' <summary>
''' 入力禁止文字を持つテキストボックス（DeniedChars は正規表現の文字クラス）
''' </summary>
Public Class UtilityTextBox
    Inherits TextBox

    ''' <summary>入力を拒否する文字（例: "[~%!]"）</summary>
    Public Property DeniedChars As String = String.Empty

    Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
        ' Control keys such as Backspace always pass, and each other character is tested alone, so
        ' a pattern needing more than one character never matches.
        If DeniedChars <> String.Empty AndAlso Not Char.IsControl(e.KeyChar) AndAlso _
            System.Text.RegularExpressions.Regex.IsMatch(e.KeyChar.ToString(), DeniedChars) Then
            e.Handled = True
        End If
        MyBase.OnKeyPress(e)
    End Sub

End Class
