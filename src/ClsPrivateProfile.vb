' Reads values from Windows INI files through the kernel32 private-profile functions. Each
' instance keeps a file path, a section name (ApplicationName), a key name and a read-buffer
' length. Callers set these, or pass the path to the constructor, and then call GetString or
' GetInteger, which hand that state straight to the API. Changing KeyName or ApplicationName
' between calls lets one instance read several entries of the same file. Dispose only records that
' it ran, since the instance holds only strings and an integer.
Imports System
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Security
Imports System.Security.Permissions

Public Class clsPrivateProfile
    Implements IDisposable
#Region " enum object "

    ' DllImport関数の各宣言
    <DllImport("KERNEL32.DLL", EntryPoint:="GetPrivateProfileString", CharSet:=CharSet.Auto, SetLastError:=True), SuppressUnmanagedCodeSecurity()> _
    Private Shared Function GetPrivateProfileString( _
    <MarshalAsAttribute(UnmanagedType.LPTStr)> ByVal lpApplicationName As String, _
    <MarshalAsAttribute(UnmanagedType.LPTStr)> ByVal lpKeyName As String, _
    <MarshalAsAttribute(UnmanagedType.LPTStr)> ByVal lpDefault As String, _
    <MarshalAsAttribute(UnmanagedType.LPTStr)> ByVal lpReturnedString As StringBuilder, _
    ByVal nSize As Integer, <MarshalAsAttribute(UnmanagedType.LPTStr)> ByVal lpFileName As String) As Integer
    End Function

    ''' <summary>
    ''' CharSet.Auto selects the wide-character entry point on current Windows; the API returns
    ''' nDefault when the key is not found.
    ''' </summary>
    <DllImport("KERNEL32.DLL", EntryPoint:="GetPrivateProfileInt", CharSet:=CharSet.Auto, SetLastError:=True), SuppressUnmanagedCodeSecurity()> _
    Private Shared Function GetPrivateProfileInt( _
    <MarshalAsAttribute(UnmanagedType.LPTStr)> ByVal lpApplicationName As String, _
    <MarshalAsAttribute(UnmanagedType.LPTStr)> ByVal lpKeyName As String, _
    ByVal nDefault As Integer, <MarshalAsAttribute(UnmanagedType.LPTStr)> ByVal lpFileName As String) As Integer
    End Function

    <DllImport("KERNEL32.DLL", EntryPoint:="WritePrivateProfileString", CharSet:=CharSet.Auto, SetLastError:=True), SuppressUnmanagedCodeSecurity()> _
    Private Shared Function WritePrivateProfileString( _
    <MarshalAsAttribute(UnmanagedType.LPTStr)> ByVal lpApplicationName As String, _
    <MarshalAsAttribute(UnmanagedType.LPTStr)> ByVal lpKeyName As String, _
    <MarshalAsAttribute(UnmanagedType.LPTStr)> ByVal lpString As String, _
    <MarshalAsAttribute(UnmanagedType.LPTStr)> ByVal lpFileName As String) As Integer
    End Function

    ' Win32API カスタム属性を使用してDllImport関数を宣言
    ' 引数lpReturnedStringのMarshalAsAttribute属性に注意
    ' 関数GetPrivateProfileSectionNamesの場合はLPSrt、
    ' GetPrivateProfileSectionの場合はLPTStrを指定します

    <DllImport("KERNEL32", EntryPoint:="GetPrivateProfileSectionA", _
    CharSet:=CharSet.Ansi, ExactSpelling:=True, SetLastError:=True), SuppressUnmanagedCodeSecurity> _
    Private Shared Function GetPrivateProfileSection( _
      <MarshalAs(UnmanagedType.LPTStr)> _
      ByVal lpApplicationName As String, _
      <MarshalAs(UnmanagedType.LPTStr)> _
      ByVal lpReturnedString As StringBuilder, _
      ByVal nSize As Integer, _
      <MarshalAs(UnmanagedType.LPTStr)> _
      ByVal lpFileName As String) As Integer
    End Function


    ' Win32API カスタム属性を使用してDllImport関数を宣言
    ' 引数lpStringのMarshalAsAttribute属性に注意
    ' 関数WritePrivateProfileSectionの場合は、LPTStrを指定します
    <DllImport("KERNEL32", EntryPoint:="WritePrivateProfileSectionA", _
    CharSet:=CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)> _
    Private Shared Function WritePrivateProfileSection( _
      <MarshalAs(UnmanagedType.LPTStr)> _
      ByVal lpApplicationName As String, _
      <MarshalAs(UnmanagedType.LPTStr)> _
      ByVal lpString As String, _
      <MarshalAs(UnmanagedType.LPTStr)> _
      ByVal lpFileName As String) As Integer
    End Function

#End Region

#Region " ■■■ 終了処理 ■■■ "
    ''' <summary>
    ''' Set to True by the first Dispose call; later calls skip the disposing branch.
    ''' </summary>
    Private disposedValue As Boolean = False        ' 重複する呼び出しを検出するには

    ' このコードを追加して、正しく実装できるようにします。
    ' Dispose 可能なパターン。
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        ' This assignment sits outside the If, so the flag ends True on every call, first or not.
        Me.disposedValue = True
    End Sub

    ' Visual Basic がこのコードを正しく実装できるようにするために追加されました。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' このコードを変更しないでください。クリーンアップ コードを上の Dispose(ByVal disposing As Boolean) に記述します。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

#Region " constructor "

    ''' <summary>
    ''' Leaves FileName empty, so it must be assigned before GetString or GetInteger reach the API.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' コンストラクタです。
    ''' </summary>
    ''' <param name="FileName">セクションの読み書きを行うファイル名を指定します。</param>
    Public Sub New(ByVal FileName As String)
        _filePath = FileName
    End Sub
#End Region

#Region " メンバ変数 "
    ''' <summary>ファイルパス</summary>
    Protected _filePath As String = String.Empty
    ''' <summary>セクション名</summary>
    Protected _applicationName As String = String.Empty
    ''' <summary>キー名</summary>
    Protected _keyName As String = String.Empty
    ''' <summary>文字列の長さ</summary>
    Protected _stringLength As Integer = 1024
#End Region

#Region " Property "

    ''' <summary>
    ''' 操作を行うファイルのフルパスを取得もしくは取得します。
    ''' </summary>
    ''' <value>読み書きを行うファイル名をフルパスで指定します。</value>
    ''' <returns>読み書きを行うファイル名をフルパスで返します。</returns>
    Public Property FileName() As String
        Get
            Return _filePath
        End Get
        Set(ByVal Value As String)
            _filePath = Value
        End Set
    End Property

    ''' <summary>
    ''' 操作を行う対象のセクション名を取得もしくは、取得します。
    ''' </summary>
    ''' <value>次の形式でセクション名を指定します。</value>
    ''' <returns>現在指定されているセクション名を返します。</returns>
    Public Property ApplicationName() As String
        Get
            Return _applicationName
        End Get
        Set(ByVal Value As String)
            _applicationName = Value
        End Set
    End Property


    ''' <summary>
    ''' 操作を行う対象のキー名を取得もしくは、取得します。
    ''' </summary>
    ''' <value>現在指定されているキー名を返します。</value>
    Public Property KeyName() As String
        Get
            Return _keyName
        End Get
        Set(ByVal Value As String)
            _keyName = Value
        End Set
    End Property

    ''' <summary>
    ''' 読み込んだ時の文字列長を設定あるいは、取得します。
    ''' </summary>
    ''' <value>Integer型で最大長をバイト単位で指定します。このプロパティを指定しない場合は戻り値が1024文字に制限されます。</value>
    ''' <returns>現在設定されている初期値を返します。省略時は1024を返します。</returns>
    Public Property StringLength() As Integer
        Get
            Return _stringLength
        End Get
        Set(ByVal Value As Integer)
            ' Negative values are ignored and the previous length is kept. A value of 0 is
            ' accepted and gives GetString a one-character buffer, which holds only the
            ' terminating null, so it returns an empty string.
            If Value >= 0 Then
                _stringLength = Value
            End If
        End Set
    End Property

#End Region     ' プロパティブロック

    ''' <summary>
    ''' iniファイルから文字列を取得します。
    ''' </summary>
    ''' <param name="DefaultValue">iniファイル上から文字列を読み込めなかった場合の初期値を設定します。Nothingが指定された場合はString.Emptyが初期値として使用されます。</param>
    ''' <returns>読み込まれた文字列を返します。</returns>
    ''' <remarks>・iniファイル中で値が格納されている数値にNULL文字が含まれる場合、NULLまでが返されます。<BR/>
    ''' 例）値＝data(NULL)1234の場合、dataが返される。</remarks>
    Public Overloads Function [GetString](ByVal DefaultValue As String) As String
        ' Capacity is StringLength + 1 so the terminating null fits. With the default of 1024 the
        ' buffer holds 1025 characters, and longer values come back cut to 1024 characters; under
        ' the wide API nSize counts characters, not bytes.
        Dim lpReturnedString As New StringBuilder(_stringLength + 1)
        '文字列取得
        GetPrivateProfileString(_applicationName, _keyName, DefaultValue, lpReturnedString, lpReturnedString.Capacity, _filePath)
        ' The API's returned count is not used; the builder's text up to the first null is
        ' returned, and for a missing key that text is the default the API copied in.
        Return lpReturnedString.ToString()
    End Function

    ''' <summary>
    ''' iniファイルから整数を取得します。
    ''' </summary>
    ''' <param name="DefaultValue">iniファイル上から文字列を読み込めなかった場合の初期値を設定します。</param>
    ''' <returns>読み込まれた整数値を返します。</returns>
    Public Overloads Function [GetInteger](ByVal DefaultValue As Integer) As Integer
        ' The section, key and file all come from instance state, so ApplicationName and KeyName
        ' must be set before this call; a missing key returns DefaultValue.
        Return GetPrivateProfileInt(_applicationName, _keyName, DefaultValue, _filePath)
    End Function

End Class
