''' <summary>
''' Base for data-access classes that work against the local Access database. An instance either
''' opens its own connection or shares one that is passed in.
''' </summary>
Public MustInherit Class DBWrapper
    Implements IDisposable

#Region "member variables"

    Private disposedValue As Boolean 'To detect redundant calls
    Private _conn As OleDb.OleDbConnection
    Private _isNewConn As Boolean
    Private _oleDbTran As OleDb.OleDbTransaction
    Private _oleDbReader As OleDb.OleDbDataReader
    Private _oleDbAdapter As OleDb.OleDbDataAdapter
#End Region

#Region "constructors"

    ''' <summary>
    ''' IDisposable
    ''' .NET Framework の multi-purpose ガベージ コレクションの為のDispose pattern
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Releases the connection, reader and transaction as AllClose does.
        If Not Me.disposedValue Then
            If disposing Then AllClose()
        End If
        Me.disposedValue = True
    End Sub

    ''' <summary>
    ''' IDisposable この code は呼び出し元と編集を追加可能にされています。
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' [Do not change dispose code in here.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.]
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="oleConn">conn</param>
    ''' <param name="oleTran">OleDbTransaction</param>
    Protected Sub New(ByVal oleConn As OleDb.OleDbConnection, Optional ByVal oleTran As OleDb.OleDbTransaction = Nothing)
        ' Nothing means open a new connection from My.Settings. ConnOpen shows errors in a message
        ' box instead of throwing, so construction still succeeds, and the connection may then be
        ' Nothing or closed.
        If oleConn Is Nothing Then
            '開く
            ConnOpen()
            _isNewConn = True
        Else
            _conn = oleConn
            _isNewConn = False
        End If
        ' Every command attaches this transaction while it is pending.
        If Not oleTran Is Nothing Then _oleDbTran = oleTran
    End Sub
#End Region


#Region "private and protected methods"

    ''' <summary>
    ''' conn
    ''' </summary>
    Protected ReadOnly Property Conn() As OleDb.OleDbConnection
        Get
            Return _conn
        End Get
    End Property

    'Transaction プロパティ
    'データベース トランザクションを取得または設定します。
    Protected Property Transaction() As OleDb.OleDbTransaction
        Get
            Return _oleDbTran
        End Get
        Set(ByVal value As OleDb.OleDbTransaction)
            _oleDbTran = value
        End Set
    End Property

    'メソッド

    'BeginTransaction()
    'この Connection のデータベース トランザクションを開始します。
    Protected Sub BeginTransaction()
        ' Replaces the stored transaction without completing any earlier one.
        _oleDbTran = _conn.BeginTransaction
    End Sub

    'RollBack()
    'OleDbTransaction を中止します。
    Protected Sub RollBack()
        Try
            ' Does nothing when there is no transaction. The completed transaction is released, so
            ' later commands run outside it.
            If Not _oleDbTran Is Nothing Then
                _oleDbTran.Rollback()
                _oleDbTran.Dispose()
                _oleDbTran = Nothing
            End If
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    'Commit()
    'ペンディング中の変更をコミットし、OleDbTransaction を完了します。
    Protected Sub Commit()
        Try
            ' Does nothing when there is no transaction. The completed transaction is released, so
            ' later commands run outside it.
            If Not _oleDbTran Is Nothing Then
                _oleDbTran.Commit()
                _oleDbTran.Dispose()
                _oleDbTran = Nothing
            End If
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    ''' <summary>
    ''' read
    ''' </summary>
    Protected Function Read() As Boolean
        Try
            ' ExecuteReader must run first; otherwise _oleDbReader is Nothing and this throws.
            Return _oleDbReader.Read
        Catch ex As Exception
            Throw (ex)
        End Try
    End Function

    ''' <summary>
    ''' reader close
    ''' </summary>
    Protected Sub ReaderClose()
        Try
            _oleDbReader.Close()
            _oleDbReader = Nothing
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    ''' <summary>
    ''' getfield
    ''' </summary>
    Protected Function GetField(ByVal i As Integer) As Object
        Try
            Dim result As Object
            result = _oleDbReader.Item(i)

            ' DBNull is mapped to Nothing, which the typed getters turn into their empty value.
            If IsDBNull(result) Then
                Return Nothing
            End If
            Return result

        Catch ex As Exception
            Throw (ex)
        End Try
    End Function

    ''' <summary>
    ''' getfield
    ''' </summary>
    Protected Function GetIntegerField(ByRef i As Integer) As Integer
        Try
            Dim result As Object
            result = GetField(i)
            If result Is Nothing Then Return 0
            ' Non-numeric values give 0. CInt rounds half to even, so 2.5 gives 2 and 3.5 gives 4.
            ' Values outside the Integer range throw OverflowException.
            If IsNumeric(result) Then
                Return CInt(result)
            End If
            Return 0
        Catch ex As Exception
            Throw (ex)
        End Try
    End Function

    ''' <summary>
    ''' getfield
    ''' </summary>
    Protected Function GetField(ByVal str As String) As Object
        Try
            Dim result As Object
            result = _oleDbReader.Item(str)
            If IsDBNull(result) Then
                Return Nothing
            End If
            Return result
        Catch ex As Exception
            Throw (ex)
        End Try
    End Function

    ''' <summary>
    ''' getfield
    ''' </summary>
    Protected Function GetLongField(ByVal str As String) As Long
        Try
            Dim result As Object
            result = GetField(str)
            If result Is Nothing Then Return 0
            If IsNumeric(result) Then
                Return CLng(result)
            End If
            Return 0
        Catch ex As Exception
            Throw (ex)
        End Try
    End Function


    ''' <summary>
    ''' getfield
    ''' </summary>
    Protected Function GetIntegerField(ByVal str As String) As Integer
        Try
            Dim result As Object
            result = GetField(str)
            If result Is Nothing Then Return 0
            If IsNumeric(result) Then
                Return CInt(result)
            End If
            Return 0
        Catch ex As Exception
            Throw (ex)
        End Try
    End Function

    ''' <summary>
    ''' getfield
    ''' </summary>
    Protected Function GetStringField(ByVal str As String) As String
        Try
            Dim result As Object
            result = GetField(str)
            ' A null field gives "" rather than Nothing.
            If result Is Nothing Then Return ""
            Return result.ToString
        Catch ex As Exception
            Throw (ex)
        End Try
    End Function

    ''' <summary>
    ''' getfield as date
    ''' </summary>
    Protected Function GetDateField(ByVal str As String) As Date
        Try
            Dim result As Object
            result = GetField(str)
            ' Nothing for a Date is Date.MinValue, so null and non-date values both come back as
            ' that value.
            If result Is Nothing Then Return Nothing
            If IsDate(result) Then
                Return CDate(result)
            End If
            Return Nothing
        Catch ex As Exception
            Throw (ex)
        End Try
    End Function
    ''' <summary>
    ''' getfield   
    ''' </summary>
    ''' <param name="strFormat">yyyy/MM/dd</param>
    Protected Function GetStringDateField(ByVal str As String, ByVal strFormat As String) As String
        Try
            Dim result As Object
            result = GetField(str)
            ' Returns Nothing, not "", when the field is null or not a date.
            If result Is Nothing Then Return Nothing
            If IsDate(result) Then
                Return Format(CDate(result), strFormat)
            End If
            Return Nothing
        Catch ex As Exception
            Throw (ex)
        End Try
    End Function

    ''' <summary>
    ''' getfield as boolean
    ''' </summary>
    Protected Function GetBoolField(ByVal str As String) As Boolean
        Try
            Dim result As Object
            result = GetField(str)
            If result Is Nothing Then Return False
            ' A number counts as True when it is not 0, so Access's -1 for Yes is True. Text counts
            ' as True only for "true", "True" or "TRUE".
            If IsNumeric(result) Then
                Return CBool(IIf(CInt(result) <> 0, True, False))
            Else
                If result.ToString = "true" Or result.ToString = "True" Or result.ToString = "TRUE" Then
                    Return True
                Else
                    Return False
                End If
            End If
        Catch ex As Exception
            Throw (ex)
        End Try
    End Function

    ''' <summary>
    ''' 最初の行、最初の列を返します。その他の列または行は無視されます。
    ''' </summary>
    ''' <param name="sql">ＳＱＬ文</param>
    ''' <returns>Integer</returns>
    Protected Function ExecuteScalar(ByVal sql As String) As Integer
        Dim intId As Integer = 0
        Try
            Using oleDbCmd As New OleDb.OleDbCommand
                With oleDbCmd
                    .Connection = _conn
                    If Not _oleDbTran Is Nothing Then .Transaction = _oleDbTran
                    .CommandText = sql
                    ' No row gives Nothing and a DBNull result, such as MAX over no rows, gives
                    ' DBNull; both are returned as 0.
                    Dim result As Object = .ExecuteScalar
                    intId = If(IsDBNull(result), 0, CInt(result))
                End With
            End Using
            Return intId
        Catch ex As Exception
            Throw (ex)
        End Try
    End Function

    ''' <summary>
    ''' SQLを実行し、DataReaderオブジェクトを作る。
    ''' </summary>
    ''' <param name="sql">ＳＱＬ文</param>
    Protected Sub ExecuteReader(ByVal sql As String)
        Try
            Using oleDbCmd As New OleDb.OleDbCommand
                With oleDbCmd
                    .Connection = _conn
                    If Not _oleDbTran Is Nothing Then .Transaction = _oleDbTran
                    .CommandText = sql
                    ' The reader stays open after the command is disposed and is held in
                    ' _oleDbReader until ReaderClose or AllClose. A second call closes the first
                    ' reader before it takes its place.
                    If Not _oleDbReader Is Nothing Then _oleDbReader.Close()
                    _oleDbReader = .ExecuteReader()
                End With
            End Using
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    ''' <summary>
    ''' DataAdapter生成して、返す。
    ''' </summary>
    ''' <param name="sql">ＳＱＬ文</param>
    Protected Function AdapterFill(ByVal sql As String) As DataTable
        Dim _dt As New DataTable
        Try
            Using oleDBCmd As New OleDb.OleDbCommand(sql, _conn)
                If Not _oleDbTran Is Nothing Then oleDBCmd.Transaction = _oleDbTran
                Using oleDbAdp As New OleDb.OleDbDataAdapter(oleDBCmd)
                    Try
                        ' Fill leaves an already open connection open.
                        oleDbAdp.Fill(_dt)
                    Catch ex As Exception
                        Throw (ex)
                    End Try
                End Using
            End Using

        Catch ex As Exception
            Throw (ex)
        End Try
        Return _dt
    End Function

    ''' <summary>
    ''' DataAdapter生成して
    ''' </summary>
    ''' <param name="sql">ＳＱＬ文</param>
    ''' <param name="datatable">DataTable</param>
    Protected Sub AdapterFill(ByVal sql As String, ByRef datatable As DataTable)
        Try
            Using oleDBCmd As New OleDb.OleDbCommand(sql, _conn)
                If Not _oleDbTran Is Nothing Then oleDBCmd.Transaction = _oleDbTran
                Using oleDbAdp As New OleDb.OleDbDataAdapter(oleDBCmd)
                    Try
                        ' Fill appends to the rows already in datatable, so datatable must not be
                        ' Nothing.
                        oleDbAdp.Fill(datatable)
                    Catch ex As Exception
                        Throw (ex)
                    End Try
                End Using
            End Using

        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub
    ''' <summary>
    ''' ＳＱＬ文を実行する。
    ''' </summary>
    ''' <param name="sql">ＳＱＬ文</param>
    Protected Sub ExecuteNonQuery(ByVal sql As String)
        Try
            Using oleDbCmd As New OleDb.OleDbCommand
                With oleDbCmd
                    .Connection = _conn
                    If Not _oleDbTran Is Nothing Then .Transaction = _oleDbTran
                    .CommandText = sql
                    .ExecuteNonQuery()
                End With

            End Using
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    ''' <summary>
    ''' Connectionの文字列を取得
    ''' Connection Objectの開け方を設定
    ''' </summary>
    Private Sub ConnOpen()
        Dim strDataSource As String
        Dim strPassword As String
        Dim fi As String = ""
        Try
            ' _ApplicationPath must be set before any instance is constructed with a Nothing
            ' connection.
            strDataSource = _ApplicationPath & _MelritiaFolder & _DBFolder & _MelritiaDBPath
            strPassword = DATABASE_PASSWORD
            fi = My.Settings.OleDbConnection
            'デフォルト値の設定
            fi = fi.Replace("@DataSource@", strDataSource)
            fi = fi.Replace("@Password@", strPassword)

            _conn = New OleDb.OleDbConnection
            _conn.ConnectionString = fi
            '開く
            _conn.Open()
        Catch ex As Exception
            ' The error is shown and swallowed; callers are not told that the open failed.
            MessageBox.Show("エラー番号:" & Err.Number.ToString & vbCrLf & _
                  "エラー情報:" & ex.Message, "DB接続エラー", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    '''すべてを閉じる
    ''' </summary>
    Protected Sub AllClose()
        Try
            ' Disposing an uncommitted transaction rolls it back, so Commit must run before
            ' AllClose if the changes are to be kept.
            If Not _oleDbTran Is Nothing Then _oleDbTran.Dispose()
            If Not _oleDbReader Is Nothing Then _oleDbReader.Close()
            If Not _oleDbAdapter Is Nothing Then _oleDbAdapter.Dispose()
            _oleDbTran = Nothing
            _oleDbReader = Nothing
            _oleDbAdapter = Nothing
            ' Only a connection this instance opened is closed and disposed; one that came from
            ' the caller is only dropped, as is one that is already closed.
            If Not _conn Is Nothing Then
                If _isNewConn AndAlso _conn.State <> ConnectionState.Closed Then
                    _conn.Close()
                    _conn.Dispose()
                End If
                _conn = Nothing
            End If
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub
#End Region

#Region "public methods"
    ''' <summary>
    ''' パスワードの設定
    ''' </summary>
    ''' <returns>Boolean</returns>
    ''' <remarks>電算課の方に問い合わせ、必要ならば定数変数の修正</remarks>
    Public Shared Function SetMDBPassword() As Boolean
        Dim conn As OleDb.OleDbConnection
        Try
            Dim strDBSourc As String = _
                     _ApplicationPath & _MelritiaFolder & _DBFolder & _MelritiaDBPath

            Dim oldPassword As String
            Dim newPassword As String
            Dim oldDataPassword As String

            Dim fi As String
            Dim sql As String
            oldPassword = DATABASE_PASSWORD
            newPassword = DATABASE_PASSWORD

            '旧データ
            oldDataPassword = "NULL"

            conn = New OleDb.OleDbConnection
            fi = My.Settings.ExclusiveConnection
            'デフォルト値の設定
            fi = fi.Replace("@DataSource@", strDBSourc)
            fi = fi.Replace("@Password@", oldPassword)
            conn.ConnectionString = fi
            conn.Open()

            ' Jet form: ALTER DATABASE PASSWORD new old, where the keyword NULL stands for no
            ' password. Both values are inserted without quotes.
            sql = "ALTER DATABASE PASSWORD " & newPassword & " " & oldDataPassword

            Using oleDbCmd As New OleDb.OleDbCommand(sql, conn)

                oleDbCmd.ExecuteNonQuery()

            End Using

            conn.Close()
            conn.Dispose()
            conn = Nothing

        Catch ex As Exception
            MsgBox("エラー番号:" & Err.Number & vbCrLf & _
            "エラー情報:" & ex.Message & vbCrLf & _
            "上記エラーをお問い合わせ下さい", MsgBoxStyle.Exclamation, "システムエラー")
            Return False
        Finally
            ' conn is still set only when a step after its creation failed, such as the ALTER
            ' statement; the exclusive connection is released then too.
            If conn IsNot Nothing Then conn.Dispose()
        End Try
        Return True
    End Function
#End Region

End Class
