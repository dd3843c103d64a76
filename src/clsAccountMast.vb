' Holds a user name and password as two read-write properties with no checks, so either one may be
' Nothing or empty. It implements IDisposable with the standard Visual Basic pattern, but the
' cleanup branch is empty. Dispose only sets disposedValue and suppresses finalization, so later
' calls do nothing more.
Option Strict On
Option Explicit On
Option Infer Off

Public Class clsAccountMast
    Implements IDisposable

#Region " プロパティ定義 "
    Private _userName As String
    Private _userPassword As String

    Public Property USER_NAME() As String
        Get
            Return Me._userName
        End Get
        Set(ByVal value As String)
            Me._userName = value
        End Set
    End Property
    Public Property USER_PASSWORD() As String
        Get
            Return Me._userPassword
        End Get
        Set(ByVal value As String)
            Me._userPassword = value
        End Set
    End Property
#End Region

#Region " IDisposable Support "
    Private disposedValue As Boolean ' 重複する呼び出しを検出するには

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Visual Basic によって正しく実装された破棄可能パターンを追加できるように、このコードを追加しました。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' このコードを変更しないでください。クリーンアップ コードを上の Dispose(ByVal disposing As Boolean) に記述します。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#End Region
End Class
