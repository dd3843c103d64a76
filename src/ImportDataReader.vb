' Reads a delimited text file through TextFieldParser into either a DataTable or an ArrayList of
' field arrays. By default the file is comma-separated, Shift_JIS and may have quoted fields.
' Callers set FileName and any parser options through the properties, then call ReadToTable or
' ReadToArray. Each read opens the file afresh, applies the current options and stores its result
' in _toTable or _toArray, which ToTable and ToArray then return. ReadToTable takes column names
' and types from the first line, or numbers the columns when HasHeadingLine is False. Dispose
' empties those same stored objects, so a result still referenced after Dispose is found empty.
Imports System.Text

Public Class ImportDataReader
    Implements IDisposable

    ''カンマ区切りの時には分割文字(列の区切り文字)として,を設定
    Protected _delimiters As String() = New String() {","}

    ''文字列の先頭にコメント文字がある場合は無視する
    Protected _commentTokens As String() = New String() {""}

    ''フィールドがダブルクォートで囲われていればtrue
    Protected _hasFieldsEnclosedInQuotes As Boolean = True

    ''文字エンコーディング
    Protected _encoding As Encoding = _
    Encoding.GetEncoding("Shift_JIS")


    ''' <summary>
    ''' Path handed to TextFieldParser at the start of each read; it has to name a readable file by
    ''' then, or the read throws, is logged and the exception goes on to the caller.
    ''' </summary>
    Protected _fileName As String = String.Empty
    ''' <summary>
    ''' Last ReadToArray result; Nothing until the first call and again after Dispose.
    ''' </summary>
    Protected _toArray As ArrayList = Nothing
    ''' <summary>
    ''' When True, ReadToTable takes the first line as column names; when False it stores the first
    ''' line as data. ReadToArray does not look at it.
    ''' </summary>
    Protected _hasHeadingLine As Boolean = True
    ''' <summary>
    ''' Last ReadToTable result; Nothing until the first call and again after Dispose.
    ''' </summary>
    Protected _toTable As DataTable = Nothing

    ''' <summary>
    ''' Options are copied into a new TextFieldParser when a read starts, so a change takes effect
    ''' only on the next read.
    ''' </summary>
    Public Property Delimiters() As String()
        Get
            Return Me._delimiters
        End Get
        Set(ByVal value As String())
            Me._delimiters = value
        End Set
    End Property

    Public Property CommentTokens() As String()
        Get
            Return Me._commentTokens
        End Get
        Set(ByVal value As String())
            Me._commentTokens = value
        End Set
    End Property

    Public Property HasFieldsEnclosedInQuotes() As Boolean
        Get
            Return Me._hasFieldsEnclosedInQuotes
        End Get
        Set(ByVal value As Boolean)
            Me._hasFieldsEnclosedInQuotes = value
        End Set
    End Property

    Public Property Encoding() As Encoding
        Get
            Return Me._encoding
        End Get
        Set(ByVal value As Encoding)
            Me._encoding = value
        End Set
    End Property

    Public Property FileName() As String
        Get
            Return Me._fileName
        End Get
        Set(ByVal value As String)
            Me._fileName = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the stored list itself, not a copy: the next ReadToArray clears this list before
    ''' replacing it, so a caller holding it sees it emptied.
    ''' </summary>
    Public ReadOnly Property ToArray() As ArrayList
        Get
            Return Me._toArray
        End Get
    End Property

    Public Property HasHeadingLine() As Boolean
        Get
            Return Me._hasHeadingLine
        End Get
        Set(ByVal value As Boolean)
            Me._hasHeadingLine = value
        End Set
    End Property

    Public ReadOnly Property ToTable() As DataTable
        Get
            Return Me._toTable
        End Get
    End Property

    ''' <summary>
    ''' Builds the table in a local DataTable and replaces _toTable with a copy of it only on
    ''' success, so columns from an earlier read do not carry over; after a failure, _toTable is the
    ''' earlier table with its rows removed. Example with a header: lines "物件番号,名前" and "12,abc"
    ''' give an Integer column 物件番号 and a String column 名前, holding one row (12, "abc").
    ''' </summary>
    Public Overridable Function ReadToTable() As DataTable
        Try
            If Me._toTable Is Nothing Then
                Me._toTable = New DataTable()
            End If
            ' Clear removes rows but keeps the columns from any earlier read. If the read fails,
            ' the exception is logged and passed on to the caller.
            Me._toTable.Clear()

            'TextFieldParserオブジェクトを作成
            Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(Me._fileName, Me._encoding)
                With parser
                    '区切り文字はコンマとする
                    .TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
                    .Delimiters = Me._delimiters
                    .HasFieldsEnclosedInQuotes = Me._hasFieldsEnclosedInQuotes
                    .CommentTokens = Me._commentTokens

                    'データをCSVから読み込んだDataTableにコピー
                    Dim table As DataTable = New DataTable()
                    Dim fieldData As String()
                    Dim lineCount As Integer = 0

                    '引用符のデバック用
                    System.Console.WriteLine(.HasFieldsEnclosedInQuotes.ToString)

                    'フィールドを読み込み、テーブルに追加
                    Do Until .EndOfData
                        'フィールドを読み込む
                        fieldData = .ReadFields()
                        ' Only the first line decides the schema; every later line is added as a
                        ' row against it.
                        If (lineCount = 0) Then
                            If Me._hasHeadingLine = True Then

                                'テーブルにデータを登録
                                For Each column As String In fieldData
                                    ' The type is chosen from the raw header text, so a repeated
                                    ' "バス" also becomes Integer. An empty field in an Integer
                                    ' column is read as DBNull; a non-numeric one makes Rows.Add
                                    ' throw, which ends the read.
                                    Select Case column
                                        Case "物件番号"
                                            table.Columns.Add(DuplicationCheckHeader(table.Columns, column), GetType(Integer))
                                        Case "バス"
                                            table.Columns.Add(DuplicationCheckHeader(table.Columns, column), GetType(Integer))
                                        Case "バス2"
                                            table.Columns.Add(DuplicationCheckHeader(table.Columns, column), GetType(Integer))
                                        Case "バス3"
                                            table.Columns.Add(DuplicationCheckHeader(table.Columns, column), GetType(Integer))
                                        Case "徒歩"
                                            table.Columns.Add(DuplicationCheckHeader(table.Columns, column), GetType(Integer))
                                        Case "徒歩2"
                                            table.Columns.Add(DuplicationCheckHeader(table.Columns, column), GetType(Integer))
                                        Case "徒歩3"
                                            table.Columns.Add(DuplicationCheckHeader(table.Columns, column), GetType(Integer))
                                        Case Else
                                            table.Columns.Add(DuplicationCheckHeader(table.Columns, column), GetType(String))
                                    End Select

                                Next
                            Else
                                ' Columns are named "1" to n from the field count of the first
                                ' line. A later line with more fields makes Rows.Add throw, while
                                ' one with fewer leaves the remaining columns null.
                                For i As Integer = 1 To fieldData.Length
                                    table.Columns.Add(i.ToString(), GetType(String))
                                Next
                                table.Rows.Add(fieldData)
                            End If
                        Else
                            For c As Integer = 0 To Math.Min(fieldData.Length, table.Columns.Count) - 1
                                ' Only fields that have a matching column are checked, and String
                                ' columns keep an empty field as "".
                                If fieldData(c) = "" AndAlso table.Columns(c).DataType IsNot GetType(String) Then fieldData(c) = Nothing
                            Next
                            table.Rows.Add(fieldData)
                        End If
                        lineCount = lineCount + 1
                    Loop

                    'TextFieldParser を解放
                    .Close()

                    Me._toTable = table.Copy
                    table.Dispose()
                    table = Nothing
                End With
            End Using
        Catch ex As Exception
            clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod().Name, ex, Nothing, "", 0)
            ' Throw with no argument keeps the original stack trace for the caller.
            Throw
        Finally

        End Try
        Return Me._toTable
    End Function

    ''' <summary>
    ''' Returns the name unchanged when no column has it, otherwise recurses with a growing count.
    ''' Traced: with "A" present, "A" becomes "A_1"; with "A" and "A_1" present it becomes "A_1_2",
    ''' because each step appends to the name built in the step before.
    ''' </summary>
    Protected Function DuplicationCheckHeader(ByVal columns As DataColumnCollection, ByVal original As String, Optional ByVal count As Integer = 0) As String
        Dim viewName As String = original
        If count > 0 Then
            original = original & "_" & count.ToString
        End If
        If (columns.Contains(viewName)) Then
            count = count + 1
            Return DuplicationCheckHeader(columns, original, count)
        Else
            Return viewName
        End If
    End Function

    ''' <summary>
    ''' Each element is the String() of one line, including the header; HasHeadingLine is not applied
    ''' here. Errors are logged and passed on to the caller.
    ''' </summary>
    Public Overridable Function ReadToArray() As ArrayList
        Try
            If Me._toArray Is Nothing Then
                Me._toArray = New ArrayList()
            End If
            ' Clearing here also empties the list returned by any earlier read that a caller still
            ' holds.
            Me._toArray.Clear()

            'TextFieldParserオブジェクトを作成する
            Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(Me._fileName, Me._encoding)
                With parser
                    ' 区切り文字はカンマとする
                    .TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
                    .Delimiters = Me._delimiters
                    .HasFieldsEnclosedInQuotes = Me._hasFieldsEnclosedInQuotes
                    .CommentTokens = Me._commentTokens

                    ' Rows are gathered in a local list, so an empty file gives an empty list.
                    ' _toArray becomes a shallow Clone of it, so its String() elements are the
                    ' same array objects.
                    Dim array As New ArrayList()

                    If Not .EndOfData Then
                        Do Until .EndOfData
                            array.Add(parser.ReadFields())
                        Loop
                    End If
                    parser.Close()

                    Me._toArray = CType(array.Clone(), ArrayList)
                    array = Nothing

                End With
            End Using
        Catch ex As Exception
            clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod().Name, ex, Nothing, "", 0)
            Throw
        Finally
        End Try
        Return Me._toArray
    End Function


#Region " IDisposable Support "
    ' このコードはVisual Basic によって追加されました。
    ' 重複する呼び出しを検出するには
    Private disposedValue As Boolean = False        'To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Clears the very DataTable and ArrayList that ToTable, ToArray and the Read methods
        ' handed out, so callers holding them see them emptied. It runs the same whether disposing
        ' is True or False.
        If Not Me.disposedValue Then
            If (Me._toTable IsNot Nothing) Then
                Me._toTable.Clear()
            End If
            If (Me._toArray IsNot Nothing) Then
                Me._toArray.Clear()
            End If
            Me._toTable = Nothing
            Me._toArray = Nothing
        End If
        Me.disposedValue = True
    End Sub

    ' このコードは Visual Basic による追加をサポートするために必要です。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' このコードを変更しないでください。クリーンアップコード内のメソッド Dispose(disposing As Boolean) に記述します。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
