' Stand-in for the Jet OLE DB 4.0 provider, whose engine is Windows code that can't be had here and
' whose Mono System.Data.OleDb only throws "OleDb is not implemented". Compiled into the exe when the
' build is not on Windows: the types below then take the place of the framework's. It holds only the
' members the program calls and hands the work on to SQLite (Mono.Data.Sqlite), one SQLite file at
' the path the connection string names, doing what Jet does for the SQL the program sends: ?
' parameters bound in order, NOW(), FORMAT(date, 'YYYY/MM/DD'), date text read back as dates,
' transactions, and ALTER DATABASE PASSWORD with the password then required to open the file.
Imports System.Data.Common
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Private Const PasswordTable As String = "JetDatabasePassword"
        Friend Sqlite As SqliteConnection

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(NowFunction))
            SqliteFunction.RegisterFunction(GetType(FormatFunction))
        End Sub

        Public Property ConnectionString As String

        Public ReadOnly Property State As ConnectionState
            Get
                Return If(Sqlite Is Nothing, ConnectionState.Closed, Sqlite.State)
            End Get
        End Property

        Public Sub Open()
            Dim settings As New DbConnectionStringBuilder With {.ConnectionString = ConnectionString}
            Dim file = CStr(settings("Data Source")).Replace("\"c, "/"c)
            ' A missing file, or a wrong password below, throws DataException here, where
            ' System.Data.OleDb throws OleDbException.
            If Not IO.File.Exists(file) Then Throw New DataException("Could not find file '" & file & "'.")
            Dim given As String = ""
            If settings.ContainsKey("Jet OLEDB:Database Password") Then given = CStr(settings("Jet OLEDB:Database Password"))
            ' Open on an already open connection just replaces the SQLite connection, while
            ' OleDbConnection throws InvalidOperationException.
            Sqlite = New SqliteConnection("Data Source=" & file)
            Sqlite.Open()
            Dim stored = StoredPassword()
            If stored IsNot Nothing AndAlso stored <> given Then
                Close()
                Throw New DataException("Not a valid password.")
            End If
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            ' On a closed connection this ends in NullReferenceException, where OleDbConnection
            ' throws InvalidOperationException.
            Return New OleDbTransaction(Sqlite.BeginTransaction())
        End Function

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Dispose()
            Sqlite = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        ''' <summary>The database password, Nothing when the file has none.</summary>
        Private Function StoredPassword() As String
            Using cmd = Sqlite.CreateCommand()
                cmd.CommandText = "SELECT COUNT(*) FROM sqlite_master WHERE name = '" & PasswordTable & "'"
                If CLng(cmd.ExecuteScalar()) = 0 Then Return Nothing
                cmd.CommandText = "SELECT Password FROM " & PasswordTable
                Return TryCast(cmd.ExecuteScalar(), String)
            End Using
        End Function

        ''' <summary>ALTER DATABASE PASSWORD new old, where NULL stands for no password.</summary>
        Friend Sub ChangePassword(newPassword As String, oldPassword As String)
            If Not String.Equals(StoredPassword(), If(oldPassword = "NULL", Nothing, oldPassword)) Then
                Throw New DataException("Not a valid password.")
            End If
            Using cmd = Sqlite.CreateCommand()
                cmd.CommandText = "CREATE TABLE IF NOT EXISTS " & PasswordTable & " (Password TEXT); DELETE FROM " & PasswordTable
                cmd.ExecuteNonQuery()
                If newPassword <> "NULL" Then
                    cmd.CommandText = "INSERT INTO " & PasswordTable & " (Password) VALUES (?)"
                    cmd.Parameters.Add(New SqliteParameter With {.Value = newPassword})
                    cmd.ExecuteNonQuery()
                End If
            End Using
        End Sub
    End Class

    Public Class OleDbTransaction
        Implements IDisposable

        Private ReadOnly _transaction As SqliteTransaction

        Friend Sub New(transaction As SqliteTransaction)
            _transaction = transaction
        End Sub

        Public Sub Commit()
            _transaction.Commit()
        End Sub

        Public Sub Rollback()
            _transaction.Rollback()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _transaction.Dispose()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        ''' <summary>Jet binds ? placeholders by position; the name is not used.</summary>
        Public Sub AddWithValue(parameterName As String, value As Object)
            ' Returns nothing, where the library's AddWithValue returns the new OleDbParameter.
            Values.Add(value)
        End Sub

        Public Sub Clear()
            Values.Clear()
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Private Shared ReadOnly AlterPassword As New Regex("^\s*ALTER\s+DATABASE\s+PASSWORD\s+(\S+)\s+(\S+)\s*$", RegexOptions.IgnoreCase)

        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        ''' <summary>
        ''' Stored but never applied: commands run on the connection whatever transaction is open,
        ''' while OleDbCommand throws when its connection has a pending transaction the command was
        ''' not given.
        ''' </summary>
        Public Property Transaction As OleDbTransaction
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(commandText As String, connection As OleDbConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        Private Function Prepare() As SqliteCommand
            Dim cmd = Connection.Sqlite.CreateCommand()
            cmd.CommandText = CommandText
            For Each value In Parameters.Values
                cmd.Parameters.Add(New SqliteParameter With {.Value = value})
            Next
            Return cmd
        End Function

        Public Function ExecuteNonQuery() As Integer
            Dim alter = AlterPassword.Match(CommandText)
            If alter.Success Then
                Connection.ChangePassword(alter.Groups(1).Value, alter.Groups(2).Value)
                Return 0
            End If
            Using cmd = Prepare()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Using cmd = Prepare()
                Return cmd.ExecuteScalar()
            End Using
        End Function

        ''' <summary>The reader owns its command and disposes it when closed.</summary>
        Public Function ExecuteReader() As OleDbDataReader
            Dim cmd = Prepare()
            Return New OleDbDataReader(cmd, cmd.ExecuteReader())
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly _command As SqliteCommand
        Private ReadOnly _reader As SqliteDataReader

        Friend Sub New(command As SqliteCommand, reader As SqliteDataReader)
            _command = command
            _reader = reader
        End Sub

        Public Function Read() As Boolean
            Return _reader.Read()
        End Function

        ''' <summary>A DATETIME column holds the date text Jet was given; it reads back as a date.</summary>
        Default Public ReadOnly Property Item(i As Integer) As Object
            Get
                If _reader.IsDBNull(i) Then Return DBNull.Value
                If Not _reader.GetDataTypeName(i).Equals("DATETIME", StringComparison.OrdinalIgnoreCase) Then Return _reader.GetValue(i)
                Dim text = _reader.GetString(i)
                Dim value As DateTime
                If DateTime.TryParseExact(text, {"yyyy/MM/dd", "yyyy/MM/dd HH:mm:ss"}, CultureInfo.InvariantCulture, DateTimeStyles.None, value) Then Return value
                Return text
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Return Item(_reader.GetOrdinal(name))
            End Get
        End Property

        Friend ReadOnly Property FieldCount As Integer
            Get
                Return _reader.FieldCount
            End Get
        End Property

        Friend Function GetName(i As Integer) As String
            Return _reader.GetName(i)
        End Function

        Public Sub Close()
            _reader.Close()
            _command.Dispose()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Private ReadOnly _command As OleDbCommand

        Public Sub New(selectCommand As OleDbCommand)
            _command = selectCommand
        End Sub

        ''' <summary>Appends the rows of the select command to table, adding missing columns.</summary>
        Public Function Fill(table As DataTable) As Integer
            ' The connection must already be open; the library's Fill opens a closed connection
            ' and closes it again, while here a closed one ends in NullReferenceException.
            Dim reader = _command.ExecuteReader()
            Dim count = 0
            Try
                For i = 0 To reader.FieldCount - 1
                    ' Columns are added with the String type, unlike the library's Fill, which
                    ' types them from the reader's fields.
                    If Not table.Columns.Contains(reader.GetName(i)) Then table.Columns.Add(reader.GetName(i))
                Next
                While reader.Read()
                    Dim row = table.NewRow()
                    For i = 0 To reader.FieldCount - 1
                        row(reader.GetName(i)) = reader(i)
                    Next
                    table.Rows.Add(row)
                    count += 1
                End While
            Finally
                reader.Close()
            End Try
            Return count
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class


    <SqliteFunction(Name:="NOW", Arguments:=0, FuncType:=FunctionType.Scalar)>
    Friend Class NowFunction
        Inherits SqliteFunction

        Public Overrides Function Invoke(args() As Object) As Object
            Return DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss", CultureInfo.InvariantCulture)
        End Function
    End Class

    ''' <summary>Jet's FORMAT for dates: YYYY, MM, DD, HH, NN and SS.</summary>
    <SqliteFunction(Name:="FORMAT", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class FormatFunction
        Inherits SqliteFunction

        Public Overrides Function Invoke(args() As Object) As Object
            Dim value As DateTime
            If Not DateTime.TryParse(Convert.ToString(args(0), CultureInfo.InvariantCulture), CultureInfo.InvariantCulture, DateTimeStyles.None, value) Then Return args(0)
            Dim pattern = CStr(args(1)).ToUpperInvariant().Replace("YYYY", "yyyy").Replace("DD", "dd").Replace("NN", "mm").Replace("SS", "ss")
            Return value.ToString(pattern, CultureInfo.InvariantCulture)
        End Function
    End Class

End Namespace
