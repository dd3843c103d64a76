Option Explicit On

Imports System.Text
Imports System.Data.OleDb

''' <summary>
''' Wraps one login-account table over the OleDb connection and transaction handed to the base
''' DBWrapper. The write and check methods turn any failure into a False or empty result.
''' CheckAccountCount lets errors reach the caller.
''' </summary>
Public Class DBAccountMast
    Inherits DBWrapper

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(Optional ByVal conn As OleDbConnection = Nothing, _
                    Optional ByVal tran As OleDbTransaction = Nothing)
        MyBase.New(conn, tran)

    End Sub

    ''' <summary>
    ''' 開放メソッド
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DBClose()
        AllClose()
    End Sub

    ''' <summary>
    ''' アカウントテーブルの作成
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CreateMSTLoginAccount() As Boolean
        Dim strSql As New StringBuilder

        strSql.AppendLine("CREATE TABLE MST_LOGIN_ACCOUNT (")
        strSql.AppendLine("   USER_NAME TEXT(255),")
        strSql.AppendLine("   USER_PASSWORD TEXT(255),")
        strSql.AppendLine("   CREATE_DATETIME DATETIME,")
        strSql.AppendLine("   UPDATE_DATETIME DATETIME)")

        Try
            ' Any failure, including the table already existing, comes back as False rather than
            ' an exception, so callers cannot tell the causes apart.
            ExecuteNonQuery(strSql.ToString)
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' アカウントテーブルの確認
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CheckMSTLoginAccount() As Boolean
        Dim strSql As New StringBuilder

        strSql.AppendLine("SELECT COUNT(*) FROM MST_LOGIN_ACCOUNT")

        Try
            ' The count itself is thrown away; only whether the statement runs matters, making
            ' this a cheap existence test for the table.
            ExecuteScalar(strSql.ToString)
            Return True
            '基本的に、テーブルが無い以外では発生しない。
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' アカウント情報の追加
    ''' </summary>
    ''' <param name="info"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function AddLoginAccount(ByVal info As clsAccountMast) As Boolean
        Dim strSql As New StringBuilder

        strSql.AppendLine("INSERT ")
        strSql.AppendLine("INTO MST_LOGIN_ACCOUNT( ")
        strSql.AppendLine("  USER_NAME, ")
        strSql.AppendLine("  USER_PASSWORD, ")
        strSql.AppendLine("  CREATE_DATETIME, ")
        strSql.AppendLine("  UPDATE_DATETIME ")
        strSql.AppendLine(") ")
        strSql.AppendLine("VALUES ( ")
        ' Each single quote is doubled, so it's becomes 'it''s' and stays inside one SQL string
        ' literal. Both timestamps come from the database's NOW(), not the client clock.
        strSql.AppendLine(" '" & Replace(info.USER_NAME, "'", "''") & "', ")
        strSql.AppendLine(" '" & Replace(info.USER_PASSWORD, "'", "''") & "', ")
        strSql.AppendLine("  NOW(), ")
        strSql.AppendLine("  NOW()")
        strSql.AppendLine(")")

        Try
            ' The insert runs in its own transaction. Any exception rolls it back and becomes
            ' False, so the caller gets no error detail.
            BeginTransaction()
            ExecuteNonQuery(strSql.ToString)
            Commit()
            Return True
        Catch ex As Exception
            RollBack()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' アカウント情報の更新
    ''' </summary>
    ''' <param name="info"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function UpdateAccount(ByVal info As clsAccountMast) As Boolean
        Dim strSql As New StringBuilder

        ' With no WHERE clause the statement changes every row in the table.
        strSql.AppendLine("UPDATE MST_LOGIN_ACCOUNT ")
        strSql.AppendLine("SET")
        ' Quotes are doubled as in AddLoginAccount. CREATE_DATETIME is left untouched and only
        ' UPDATE_DATETIME is refreshed.
        strSql.AppendLine("  USER_NAME = '" & Replace(info.USER_NAME, "'", "''") & "', ")
        strSql.AppendLine("  USER_PASSWORD = '" & Replace(info.USER_PASSWORD, "'", "''") & "', ")
        strSql.AppendLine("  UPDATE_DATETIME = NOW() ")

        Try
            BeginTransaction()
            ExecuteNonQuery(strSql.ToString)
            Commit()
            Return True
        Catch ex As Exception
            RollBack()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' アカウント情報の取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetLoginAccount() As clsAccountMast
        Dim strSql As New StringBuilder
        Dim WK_LoginAccount As New clsAccountMast
        Dim resultData As clsAccountMast

        strSql.AppendLine("SELECT")
        strSql.AppendLine("  USER_NAME, ")
        strSql.AppendLine("  USER_PASSWORD ")
        strSql.AppendLine("FROM")
        strSql.AppendLine("  MST_LOGIN_ACCOUNT ")

        Try
            ExecuteReader(strSql.ToString)

            ' Only the first row returned is read. With no rows the result keeps the empty
            ' clsAccountMast made above, so callers get an object rather than Nothing.
            If Me.Read = True Then
                WK_LoginAccount.USER_NAME = GetStringField("USER_NAME")
                WK_LoginAccount.USER_PASSWORD = GetStringField("USER_PASSWORD")
            End If

            resultData = WK_LoginAccount

        Catch ex As Exception
            ' On failure a fresh empty clsAccountMast is returned instead of a partly filled one.
            ' The Finally closes the reader on both paths.
            resultData = New clsAccountMast
            '基本的に、テーブルが無い以外では発生しない。
        Finally
            ReaderClose()
        End Try

        Return resultData

    End Function

    ''' <summary>
    ''' アカウント情報が存在するかをチェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CheckAccountCount() As Integer
        Dim strSql As New StringBuilder
        Dim count As Integer = 0

        strSql.AppendLine("SELECT")
        strSql.AppendLine("  COUNT(*) ")
        strSql.AppendLine("FROM")
        strSql.AppendLine("  MST_LOGIN_ACCOUNT ")

        Try
            ' ExecuteScalar's result is converted implicitly to Integer.
            count = ExecuteScalar(strSql.ToString)
            Return count
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' IDENTITYによる連番の取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetIdentity() As Integer
        Dim cnt As Integer = 0
        ' @@Identity gives the last autonumber value generated on the connection, so this must run
        ' on the same connection right after an insert. With no row or on any error the result is
        ' 0.
        Dim SQLcmd As String = "SELECT @@Identity"

        Try
            ExecuteReader(SQLcmd)
            If Read() Then
                Dim intField As Integer = 0
                ' Reads column index 0, the only column the query returns.
                cnt = GetIntegerField(intField)
            End If

            Return cnt

        Catch ex As Exception
            Return 0
        Finally
            ReaderClose()
        End Try

    End Function


End Class
