' Carries one bukken record as plain read-write properties: record, soft and bukken identifiers, a
' saved state and an update date, then ten image slots. Each slot pairs a string with a Date: one
' photo, one layout and eight numbered etc slots. Every property just stores or returns its own
' backing field, with no validation and no link between fields. Dispose follows the standard
' pattern with an empty cleanup branch.
Option Explicit On
Option Infer Off
Option Strict On

Public Class clsBukkenRecord
    Implements IDisposable

#Region " プロパティ定義 "
    Private _recordid As Integer    '作成順に付与したデータベース上のレコードID
    Private _softid As Integer      'C社ソフト時は「1」、B社ソフト時は「2」
    ''' <summary>
    ''' This identifier is a Long while the others are Integer, so bukken numbers above the Integer
    ''' range still fit.
    ''' </summary>
    Private _bukkenno As Long       '物件番号
    Private _state As Integer       '保存状態（未使用状態だと「1」）
    Private _recorddate As Date     '更新状態を記録した日付

    Public Property RECORD_ID() As Integer
        Get
            Return Me._recordid
        End Get
        Set(ByVal value As Integer)
            Me._recordid = value
        End Set
    End Property
    Public Property SOFT_ID() As Integer
        Get
            Return Me._softid
        End Get
        Set(ByVal value As Integer)
            Me._softid = value
        End Set
    End Property
    Public Property BUKKEN_NO() As Long
        Get
            Return Me._bukkenno
        End Get
        Set(ByVal value As Long)
            Me._bukkenno = value
        End Set
    End Property
    Public Property STATE() As Integer
        Get
            Return Me._state
        End Get
        Set(ByVal value As Integer)
            Me._state = value
        End Set
    End Property
    Public Property RECORD_DATE() As Date
        Get
            Return Me._recorddate
        End Get
        Set(ByVal value As Date)
            Me._recorddate = value
        End Set
    End Property


    ''' <summary>
    ''' Each slot has a Pict field and a Date field with the same prefix. Nothing ties the two
    ''' together, so code that changes a picture value must set its date separately.
    ''' </summary>
    Private _imgphoto_pict As String
    Private _imgphoto_date As Date

    Private _imglayout_pict As String
    Private _imglayout_date As Date

    ''' <summary>
    ''' The etc slots are separate field pairs rather than an array. Adding a slot means adding two
    ''' fields and two properties and updating every caller that walks the slots by name.
    ''' </summary>
    Private _imgetc1_pict As String
    Private _imgetc1_date As Date

    Private _imgetc2_pict As String
    Private _imgetc2_date As Date

    Private _imgetc3_pict As String
    Private _imgetc3_date As Date

    Private _imgetc4_pict As String
    Private _imgetc4_date As Date

    Private _imgetc5_pict As String
    Private _imgetc5_date As Date

    Private _imgetc6_pict As String
    Private _imgetc6_date As Date

    Private _imgetc7_pict As String
    Private _imgetc7_date As Date

    Private _imgetc8_pict As String
    Private _imgetc8_date As Date

    ''' <summary>
    ''' Setters store the value as given; a Nothing or empty string is accepted and read back
    ''' unchanged.
    ''' </summary>
    Public Property ImgPhoto_Pict() As String
        Get
            Return Me._imgphoto_pict
        End Get
        Set(ByVal value As String)
            Me._imgphoto_pict = value
        End Set
    End Property
    ''' <summary>
    ''' An unset date reads back as the default Date value, because there is no separate flag
    ''' marking a slot that was never dated.
    ''' </summary>
    Public Property ImgPhoto_Date() As Date
        Get
            Return Me._imgphoto_date
        End Get
        Set(ByVal value As Date)
            Me._imgphoto_date = value
        End Set
    End Property

    Public Property ImgLayout_Pict() As String
        Get
            Return Me._imglayout_pict
        End Get
        Set(ByVal value As String)
            Me._imglayout_pict = value
        End Set
    End Property
    Public Property ImgLayout_Date() As Date
        Get
            Return Me._imglayout_date
        End Get
        Set(ByVal value As Date)
            Me._imglayout_date = value
        End Set
    End Property

    ''' <summary>
    ''' The numbered etc properties repeat the photo and layout pattern: each getter and setter
    ''' touches only its own field.
    ''' </summary>
    Public Property ImgEtc1_Pict() As String
        Get
            Return Me._imgetc1_pict
        End Get
        Set(ByVal value As String)
            Me._imgetc1_pict = value
        End Set
    End Property
    Public Property ImgEtc1_Date() As Date
        Get
            Return Me._imgetc1_date
        End Get
        Set(ByVal value As Date)
            Me._imgetc1_date = value
        End Set
    End Property

    Public Property ImgEtc2_Pict() As String
        Get
            Return Me._imgetc2_pict
        End Get
        Set(ByVal value As String)
            Me._imgetc2_pict = value
        End Set
    End Property
    Public Property ImgEtc2_Date() As Date
        Get
            Return Me._imgetc2_date
        End Get
        Set(ByVal value As Date)
            Me._imgetc2_date = value
        End Set
    End Property

    Public Property ImgEtc3_Pict() As String
        Get
            Return Me._imgetc3_pict
        End Get
        Set(ByVal value As String)
            Me._imgetc3_pict = value
        End Set
    End Property
    Public Property ImgEtc3_Date() As Date
        Get
            Return Me._imgetc3_date
        End Get
        Set(ByVal value As Date)
            Me._imgetc3_date = value
        End Set
    End Property

    Public Property ImgEtc4_Pict() As String
        Get
            Return Me._imgetc4_pict
        End Get
        Set(ByVal value As String)
            Me._imgetc4_pict = value
        End Set
    End Property
    Public Property ImgEtc4_Date() As Date
        Get
            Return Me._imgetc4_date
        End Get
        Set(ByVal value As Date)
            Me._imgetc4_date = value
        End Set
    End Property

    Public Property ImgEtc5_Pict() As String
        Get
            Return Me._imgetc5_pict
        End Get
        Set(ByVal value As String)
            Me._imgetc5_pict = value
        End Set
    End Property
    Public Property ImgEtc5_Date() As Date
        Get
            Return Me._imgetc5_date
        End Get
        Set(ByVal value As Date)
            Me._imgetc5_date = value
        End Set
    End Property

    Public Property ImgEtc6_Pict() As String
        Get
            Return Me._imgetc6_pict
        End Get
        Set(ByVal value As String)
            Me._imgetc6_pict = value
        End Set
    End Property
    Public Property ImgEtc6_Date() As Date
        Get
            Return Me._imgetc6_date
        End Get
        Set(ByVal value As Date)
            Me._imgetc6_date = value
        End Set
    End Property

    Public Property ImgEtc7_Pict() As String
        Get
            Return Me._imgetc7_pict
        End Get
        Set(ByVal value As String)
            Me._imgetc7_pict = value
        End Set
    End Property
    Public Property ImgEtc7_Date() As Date
        Get
            Return Me._imgetc7_date
        End Get
        Set(ByVal value As Date)
            Me._imgetc7_date = value
        End Set
    End Property

    Public Property ImgEtc8_Pict() As String
        Get
            Return Me._imgetc8_pict
        End Get
        Set(ByVal value As String)
            Me._imgetc8_pict = value
        End Set
    End Property
    ''' <summary>
    ''' Last slot: an update that must cover every image has to set this pair as well as the nine
    ''' before it.
    ''' </summary>
    Public Property ImgEtc8_Date() As Date
        Get
            Return Me._imgetc8_date
        End Get
        Set(ByVal value As Date)
            Me._imgetc8_date = value
        End Set
    End Property
#End Region

#Region " IDisposable Support "
    ''' <summary>
    ''' disposedValue starts False, so only the first Dispose call enters the guarded block.
    ''' </summary>
    Private disposedValue As Boolean ' 重複する呼び出しを検出するには

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' The disposing branch is empty because the class owns only strings, numbers and dates, so
        ' there is nothing to release.
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        ' The flag is set after the check on every call, so repeated calls are harmless.
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Visual Basic によって正しく実装された破棄可能パターンを追加できるように、このコードを追加しました。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' このコードを変更しないでください。クリーンアップ コードを上の Dispose(ByVal disposing As Boolean) に記述します。
        Dispose(True)
        ' SuppressFinalize tells the runtime not to run a finalizer for this object; the class
        ' declares no Finalize of its own.
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#End Region

End Class
