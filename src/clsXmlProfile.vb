Imports System.Xml


''' <summary>
''' Reads and writes single text values in an XML settings file, each addressed by a root element
''' name plus a relative XPath held in XPathQuery. The document is loaded in the constructor or on
''' first use and then kept in memory. Every write saves the whole file at once.
''' </summary>
Public Class clsXmlProfile
    Implements IDisposable

    Protected _filePath As String = String.Empty    'プロファイルパス
    ''' <summary>
    ''' Path below the root element, for example "Db/Server". Set it before any Get or Set call,
    ''' since those reject an empty value.
    ''' </summary>
    Protected _xpathQuery As String = String.Empty  'プロファイルのセクション文字列
    Protected _xmlRoot As String = String.Empty     'プロファイルのルート文字列
    Protected _xmlDocument As XmlDocument = Nothing 'XMLドキュメント
    ''' <summary>
    ''' When False, a missing file or directory yields an in-memory document holding only the root
    ''' element instead of an exception.
    ''' </summary>
    Protected _allowFileException As Boolean = False    'File無し検出例外を発生するかどうか
    ''' <summary>
    ''' When False, a missing node makes reads return the caller's default and makes writes create
    ''' the node. When True, both raise NullReferenceException.
    ''' </summary>
    Protected _allowNodeException As Boolean = False    'Node無し検出例外を発生するかどうか
    ''' <summary>
    ''' Used only for the XML declaration of a newly created document; XmlDocument.Load reads
    ''' existing files by their own declared encoding.
    ''' </summary>
    Protected _encoding As String = "UTF-8"             'コード

    ''' <summary>
    ''' ガベージコレクトエラー対策
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Dispose() Implements System.IDisposable.Dispose
        Finalize()
    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="FileName">ファイル名</param>
    ''' <param name="Root">プロファイルのルート</param>
    ''' <param name="Encoding">エンコード</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal FileName As String, ByVal Root As String, Optional ByVal Encoding As String = "UTF-8")
        ' Open runs here, before AllowFileNotFound can be set, so with this constructor a missing
        ' file always becomes a fresh root-only document. An empty FileName or Root throws
        ' ArgumentOutOfRangeException.
        _filePath = FileName
        _xmlRoot = Root
        _encoding = Encoding

        If _xmlDocument Is Nothing Then
            Open()
        End If
    End Sub

    '==============================================
    'プロパティ関連
    '==============================================
#Region "プロパティ"

    ''' <summary>プロファイルのXmlDocument</summary>
    ''' <value>プロファイルのXmlDocument</value>
    ''' <returns>プロファイルのXmlDocument</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property XmlDocument() As System.Xml.XmlDocument
        Get
            Return _xmlDocument
        End Get
    End Property

    ''' <summary>ファイル名取得/設定</summary>
    ''' <value>ファイル名</value>
    ''' <returns>ファイル名</returns>
    ''' <remarks></remarks>
    Public Property FileName() As String
        Get
            Return _filePath
        End Get
        Set(value As String)
            ' Changing the path does not reload the document. Call Close so the next Get or Set
            ' reopens from the new file; otherwise the old contents are saved to the new path on
            ' the next write.
            _filePath = value
        End Set
    End Property

    ''' <summary>ルート名取得/設定</summary>
    ''' <value>ルート名</value>
    ''' <returns>ルート名</returns>
    ''' <remarks></remarks>
    Public Property XmlRoot() As String
        Get
            Return _xmlRoot
        End Get
        Set(value As String)
            _xmlRoot = value
        End Set
    End Property

    ''' <summary>XmlのXPath値の設定</summary>
    ''' <value>XmlのXPath値</value>
    ''' <returns>XmlのXPath値</returns>
    ''' <remarks></remarks>
    Public Property XPathQuery() As String
        Get
            Return _xpathQuery
        End Get
        Set(value As String)
            _xpathQuery = value
        End Set
    End Property

    ''' <summary>ファイルが存在しない時の例外処理</summary>
    ''' <value>False: 例外を発生しない/True:例外を発生する</value>
    ''' <returns>False: 例外を発生しない/True:例外を発生する</returns>
    ''' <remarks></remarks>
    Public Property AllowFileNotFound() As Boolean
        Get
            Return _allowFileException
        End Get
        Set(value As Boolean)
            _allowFileException = value
        End Set
    End Property

    ''' <summary>指定ノードが存在しないときの例外処理</summary>
    ''' <value>False: 例外を発生しない/True:例外を発生する</value>
    ''' <returns>False: 例外を発生しない/True:例外を発生する</returns>
    ''' <remarks></remarks>
    Public Property AllowNodeNullReference() As Boolean
        Get
            Return _allowNodeException
        End Get
        Set(value As Boolean)
            _allowNodeException = value
        End Set
    End Property

    ''' <summary>エンコードの取得/設定</summary>
    ''' <value>エンコード</value>
    ''' <returns>エンコード</returns>
    ''' <remarks></remarks>
    Public Property Encoding() As String
        Get
            Return _encoding
        End Get
        Set(value As String)
            _encoding = value
        End Set
    End Property

#End Region

    '==============================================
    '読み込み
    '==============================================
#Region "読み込み"
    ''' <summary>String値の取得</summary>
    ''' <param name="DefaultValue">指定ノードが存在しない場合のデフォルト値</param>
    ''' <returns>取得した値</returns>
    ''' <exception cref="NullReferenceException"></exception>
    ''' <remarks></remarks>
    Public Function GetString(ByVal DefaultValue As String) As String
        Try
            Return GetValue()

        Catch ex As NullReferenceException
            ' GetValue raises NullReferenceException when the node is missing, because it
            ' dereferences the Nothing returned by SelectSingleNode. That case alone is mapped to
            ' DefaultValue.
            If Not _allowNodeException Then
                Return DefaultValue
            Else
                Throw ex
            End If

        Catch ex As Exception
            Throw ex

        End Try
    End Function

    ''' <summary>Integer値の取得</summary>
    ''' <param name="DefaultValue">指定ノードが存在しない場合のデフォルト値</param>
    ''' <returns>取得した値</returns>
    ''' <exception cref="NullReferenceException"></exception>
    ''' <remarks></remarks>
    Public Function GetInteger(ByVal DefaultValue As Integer) As Integer
        Try
            Dim strVal As String = GetValue()
            Dim intVal As Integer

            ' Text that does not parse, such as "abc" or "", gives DefaultValue, while "42" gives
            ' 42. This fallback applies even when AllowNodeNullReference is True.
            If Integer.TryParse(strVal, intVal) Then
                Return intVal
            End If

            Return DefaultValue

        Catch ex As NullReferenceException
            If Not _allowNodeException Then
                Return DefaultValue
            Else
                Throw ex
            End If

        Catch ex As Exception
            Throw ex

        End Try
    End Function

    ''' <summary>Boolean値の取得</summary>
    ''' <param name="DefaultValue">指定ノードが存在しない場合のデフォルト値</param>
    ''' <returns>取得した値</returns>
    ''' <exception cref="NullReferenceException"></exception>
    ''' <remarks></remarks>
    Public Function GetBoolean(ByVal DefaultValue As Boolean) As Boolean
        Try
            ' ToUpper makes the test case-insensitive, so "true", "Yes" and "1" give True. Any
            ' other text, such as "0" or "", falls out of the Select and returns False, the
            ' Boolean default, not DefaultValue.
            Select Case GetValue().ToUpper
                Case "TRUE", "1", "YES"
                    Return True

            End Select

        Catch ex As NullReferenceException
            If Not _allowNodeException Then
                Return DefaultValue
            Else
                Throw ex
            End If

        Catch ex As Exception
            Throw ex

        End Try
    End Function

#End Region

    '==============================================
    '書き込み
    '==============================================
#Region "書き込み"
    ''' <summary>String値の設定</summary>
    ''' <param name="Value">設定する値</param>
    ''' <remarks></remarks>
    Public Sub SetString(ByVal Value As String)
        ' Each call saves the whole file immediately. SetValue's Boolean result is discarded
        ' because failures arrive as exceptions.
        SetValue(Value)
    End Sub

    ''' <summary>Integer値の設定</summary>
    ''' <param name="Value">設定する値</param>
    ''' <remarks></remarks>
    Public Sub SetInteger(ByVal Value As Integer)
        SetValue(Value.ToString())
    End Sub
#End Region

    '==============================================
    'XML操作関連
    '==============================================
#Region "プロファイル操作"
    ''' <summary>XMLファイルを開く</summary>
    ''' <exception cref="System.ArgumentOutOfRangeException"></exception>
    ''' <exception cref="IO.FileNotFoundException"></exception>
    ''' <remarks></remarks>
    Public Sub Open()
        '引数チェック
        If _filePath.Length <= 0 OrElse _xmlRoot.Length <= 0 Then
            ' Checked before anything is loaded, so an instance made with the parameterless
            ' constructor needs FileName and XmlRoot set first.
            Throw New ArgumentOutOfRangeException(Nothing, "パラメータが不正です。")
        End If

        ' A new document replaces any loaded one, so calling Open again rereads the file from
        ' disk.
        _xmlDocument = New XmlDocument

        Try
            'XMLファイルをロードする
            _xmlDocument.Load(_filePath)

        Catch ex As IO.FileNotFoundException
            If Not _allowFileException Then
                ' The created document exists only in memory until the first SetValue saves it to
                ' _filePath.
                CreateXml(_xmlDocument, _xmlRoot, _encoding)
            Else
                Throw ex
            End If

        Catch ex As IO.DirectoryNotFoundException
            If Not _allowFileException Then
                CreateXml(_xmlDocument, _xmlRoot, _encoding)
            Else
                Throw ex
            End If

        Catch ex As Exception
            Throw ex

        End Try

    End Sub

    ''' <summary>最低限のXMLファイル生成</summary>
    ''' <remarks></remarks>
    Protected Sub CreateXml(ByRef xmldoc As XmlDocument, ByVal rootName As String, ByVal encoding As String)
        'ルート要素の作成(LoadXml() を使う方法)
        xmldoc.LoadXml("<" & rootName & "></" & rootName & ">")

        ' For root "Config" the finished document is the declaration with version 1.0, the given
        ' encoding and standalone="yes", followed by <Config></Config>. The root reference is
        ' needed to place the declaration ahead of it.
        Dim root As XmlElement = xmldoc.DocumentElement

        'XML宣言の追加 'XML宣言の作成
        Dim decl As XmlDeclaration = xmldoc.CreateXmlDeclaration("1.0", encoding, "yes")

        '先頭にXML宣言を挿入する(InsertBefore())
        xmldoc.InsertBefore(decl, root)

    End Sub

    ''' <summary>XMLファイルを閉じる</summary>
    ''' <remarks></remarks>
    Public Sub Close()
        ' Only drops the in-memory document and saves nothing. The next Get or Set reopens the
        ' file through Open.
        _xmlDocument = Nothing
    End Sub

    ''' <summary>XMLファイルから値の取得</summary>
    ''' <returns>取得した値</returns>
    ''' <exception cref="System.ArgumentOutOfRangeException"></exception>
    ''' <exception cref="NullReferenceException"></exception>
    ''' <exception cref="IO.FileNotFoundException"></exception>
    ''' <remarks></remarks>
    Protected Function GetValue() As String
        '引数チェック
        If _filePath.Length <= 0 OrElse _xpathQuery.Length <= 0 OrElse _xmlRoot.Length <= 0 Then
            Throw New ArgumentOutOfRangeException(Nothing, "パラメータが不正です。")
        End If

        'ドキュメントが存在しない場合はドキュメントを開く
        If _xmlDocument Is Nothing Then
            Open()
        End If

        Try

            'XMLファイルから値を取得する
            Dim node As XmlNode = _xmlDocument.SelectSingleNode(_xmlRoot & "/" & _xpathQuery)
            ' The query is relative to the document node, so root "Config" with XPathQuery
            ' "Db/Server" selects Config/Db/Server. When nothing matches, node is Nothing and this
            ' trace line throws the NullReferenceException the Get methods depend on.
            Console.WriteLine("{0} => {1}", node.LocalName, node.InnerText)

            ' InnerText joins the text of all descendants, so a node with child elements returns
            ' their texts run together.
            Return node.InnerText

        Catch ex As Exception
            Throw ex

        End Try
    End Function

    ''' <summary>XMLファイルへの値の設定</summary>
    ''' <param name="Value">設定する値</param>
    ''' <returns>True:成功 / False:失敗</returns>
    ''' <exception cref="System.ArgumentOutOfRangeException"></exception>
    ''' <exception cref="NullReferenceException"></exception>
    ''' <exception cref="IO.FileNotFoundException"></exception>
    ''' <remarks></remarks>
    Protected Function SetValue(ByVal Value As String) As Boolean
        '引数チェック
        If _filePath.Length <= 0 OrElse _xpathQuery.Length <= 0 OrElse _xmlRoot.Length <= 0 Then
            Throw New ArgumentOutOfRangeException(Nothing, "パラメータが不正です。")
        End If

        'ドキュメントが存在しない場合はドキュメントを開く
        If _xmlDocument Is Nothing Then
            Open()
        End If

        Try

            'XMLファイルに値を設定する
            Dim node As XmlNode = _xmlDocument.SelectSingleNode(_xmlRoot & "/" & _xpathQuery)
            If node Is Nothing Then
                If Not _allowNodeException Then
                    ' Builds every missing step of the path, so writing a new setting also creates
                    ' its parent elements.
                    node = CreateMissingNode(_xmlRoot, _xpathQuery)
                Else
                    Throw New NullReferenceException()
                End If

            End If
            Console.WriteLine("{0} => {1}", node.LocalName, node.InnerText)


            ' Setting InnerText replaces any child elements of the node with the single text
            ' value, and the whole document is then written to _filePath.
            node.InnerText = Value
            _xmlDocument.Save(_filePath)
            Return True

        Catch ex As Exception
            Throw ex

        End Try

    End Function

    ''' <summary>Xmlノードの生成</summary>
    ''' <param name="Root">存在するノードまでのXPathルート</param>
    ''' <param name="xPath">生成すべきXPathノード</param>
    ''' <returns>生成したノード</returns>
    ''' <remarks></remarks>
    Protected Function CreateMissingNode(ByVal Root As String, ByVal xPath As String) As XmlNode
        ' Backslashes are accepted as separators. Root "Config" with xPath "Db\Server" gives
        ' segments Config, Db and Server, queried in turn as Config, Config/Db and
        ' Config/Db/Server.
        Dim xmlSearchPath As String = Root & "/" & xPath.Replace("\", "/")

        Dim xPathNodes() As String = xmlSearchPath.Split("/"c)
        Dim searchQuery As String = String.Empty
        ' The walk starts at the root element, which the first segment normally matches, so
        ' nothing is created for it.
        Dim xmlCreateParentNodes As XmlNode = _xmlDocument.SelectSingleNode(_xmlRoot)

        Dim xmlSearchNode As XmlNode = Nothing
        For Each pathElement As String In xPathNodes
            searchQuery &= pathElement

            'ノードが存在するか探す
            xmlSearchNode = _xmlDocument.SelectSingleNode(searchQuery)

            'ノードが無ければ新しい子ノード追加
            If xmlSearchNode Is Nothing Then
                ' A segment starting with @ becomes an empty attribute on the current parent; for
                ' example, "@id" adds id="".
                If pathElement.IndexOf("@"c) = 0 Then
                    xmlCreateParentNodes.Attributes.Append(_xmlDocument.CreateAttribute(pathElement.Substring(1)))
                Else
                    ' Appending through InnerXml reparses the parent's children with an empty
                    ' element named by the segment, so the segment must be a plain element name.
                    xmlCreateParentNodes.InnerXml &= "<" & pathElement & "></" & pathElement & ">"
                End If
            End If

            ' Re-selecting is required because the InnerXml assignment rebuilds the parent's
            ' children, so the new node is reachable only by querying again. It then becomes the
            ' parent for the next segment.
            xmlCreateParentNodes = _xmlDocument.SelectSingleNode(searchQuery)
            searchQuery &= "/"
        Next

        ' After the last segment this is the target element or attribute, whose InnerText SetValue
        ' then sets.
        Return xmlCreateParentNodes
    End Function

#End Region


End Class
