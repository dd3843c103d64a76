' Saves and restores application state as XML files under the folder held in _ApplicationPath.
' Xml_Document_Write writes two DataTables into the melritia subfolder. The three lock-file
' methods work as a set: xml_LockFile_Make writes the current time into Melritia_LockFile.xml, and
' xml_LockFile_Read parses that time back and calls xml_LockFile_Delete once it is ten or more
' minutes old or blank. ReadWindow and WriteWindow are a matched pair. They store a form's
' position, size, window state and optional splitter distance as attributes under Window/<form
' name> in FormProperty.xml, setting clsXmlProfile's XPathQuery before each GetInteger or
' SetInteger call.
Imports System.Xml
Imports System.Data

Public Class clsxml

#Region " メソッド "

    Public Sub New()
        'Initial
    End Sub

    '*******************************************************************************
    '　機能：xmlファイルでの書き込み
    '　引数：なし
    'ｓ戻値：なし
    '*******************************************************************************
    Public Sub Xml_Document_Write(ByVal dtBegin As DataTable, ByVal dtBukkenSetting As DataTable, ByVal Servicetype As Integer)

        ' Only XmlException is caught; file-system errors such as a missing melritia folder reach
        ' the caller.
        Try

            'DataTableの内容をxmlファイルに書き込む
            dtBegin.WriteXml(_ApplicationPath & "\melritia\MelritiaLayout.xml")
            ' If the first write throws, this second file is not written, so the two files can
            ' come from different runs.
            dtBukkenSetting.WriteXml(_ApplicationPath & "\melritia\BukkenSetting.xml")


        Catch exXML As System.Xml.XmlException
            'クラス及びファイル名の記述
            clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod.Name, exXML)
            'キャッチした例外の内容をコンソールに出力する
            Console.WriteLine(exXML.Message)
        End Try

    End Sub


    '*******************************************************************************
    '　機能：xmlファイルの削除
    '　引数：なし
    'ｓ戻値：なし
    '*******************************************************************************
    Public Sub xml_LockFile_Delete()

        If System.IO.File.Exists(_ApplicationPath & "\Melritia_LockFile.xml") = True Then
            System.IO.File.Delete(_ApplicationPath & "\Melritia_LockFile.xml")
        End If

    End Sub

    '*******************************************************************************
    '　機能：Lockxmlファイル生成
    '　引数：なし
    'ｓ戻値：なし
    '*******************************************************************************
    Public Sub xml_LockFile_Make()

        '------------------------------------------------------------
        ' 置換文字列はFormat関数で作成
        '------------------------------------------------------------
        Dim strToday As String
        ' This format must stay parseable by CDate in xml_LockFile_Read; under a culture where it
        ' is not, that read throws, and the lock file is kept.
        strToday = Format(DateAndTime.Now, "yyyy/MM/dd HH:mm:ss")

        Dim strXML As String
        ' The document is built as a literal; the timestamp contains only digits, slashes, spaces
        ' and colons, so it needs no XML escaping.
        strXML = "<?xml version='1.0'?>" & _
                  "<personal_data>" & _
                  "<Type>dreamcsvLock</Type>" & _
                  "<LockTime>" & strToday & "</LockTime>" & _
                  "</personal_data>"

        Dim myDom As System.Xml.XmlDocument
        myDom = New XmlDocument                     'ドキュメント作成

        If System.IO.File.Exists(_ApplicationPath & "\Melritia_LockFile.xml") = True Then
            System.IO.File.Delete(_ApplicationPath & "\Melritia_LockFile.xml")
        End If

        myDom.LoadXml(strXML)               ' xml のボトムアップ作成
        ' Only XmlException is caught; an IOException from Save, for example on a folder that
        ' cannot be written, reaches the caller.
        Try
            myDom.Save(_ApplicationPath & "\Melritia_LockFile.xml")

        Catch exXML As System.Xml.XmlException
            'キャッチした例外の内容をコンソ－ルに出力する
            Console.WriteLine(exXML.Message)
        Finally
            myDom = Nothing                     ' 参照解放
        End Try



    End Sub


    '*******************************************************************************
    '　機能：ロック時間が10分以上であればロックを解除する
    '　引数：なし
    'ｓ戻値：なし
    '*******************************************************************************
    Public Sub xml_LockFile_Read()
        Dim strBody As String
        Dim strSS As String
        Dim myDom As System.Xml.XmlDocument
        myDom = New XmlDocument
        Dim myXmlLock As Xml.XmlElement
        Dim myXmlNodeList As Xml.XmlNodeList
        strBody = ""

        Try
            ' With no lock file there is nothing to check and nothing to delete.
            If System.IO.File.Exists(_ApplicationPath & "\Melritia_LockFile.xml") = True Then
                myDom.Load(_ApplicationPath & "\Melritia_LockFile.xml")
                myXmlLock = myDom.DocumentElement
                ' GetElementsByTagName searches all descendants of the root, so the first LockTime
                ' element is used wherever it sits.
                myXmlNodeList = myXmlLock.GetElementsByTagName("LockTime") 'ノードの日時を取得
                ' NodeList から取得
                If 0 < myXmlNodeList.Count Then
                    strBody = myXmlNodeList.Item(0).InnerText
                Else
                    strBody = ""
                End If

                ' A missing or empty LockTime counts as stale, and the file is removed at once.
                If strBody <> "" Then
                    ' Counts whole minutes between the stored time and now. A lock written 12
                    ' minutes ago gives 12 and is deleted; one written 9 minutes ago gives 9 and
                    ' stays. A stored time in the future gives a negative count and is also kept.
                    strSS = DateDiff(DateInterval.Minute, CDate(strBody), Date.Now)
                    If CLng(strSS) >= 10 Then
                        Call xml_LockFile_Delete()
                    End If
                Else
                    Call xml_LockFile_Delete()
                End If
            End If

        Catch ex2 As Exception
            ' A load failure or a date-parse failure is logged at WARN and shown to the user, and
            ' the lock file is left in place.
            clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod.Name, ex2)
            'キャッチした例外の内容を出力する
            System.Windows.Forms.MessageBox.Show(ex2.Message, "xmlファイル操作エラー", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)

        Finally

            myDom = Nothing
        End Try


    End Sub

    Public Sub ReadWindow(ByRef Form As System.Windows.Forms.Form, Optional ByVal ctlSplit As System.Windows.Forms.SplitContainer = Nothing)

        If Form Is Nothing Then Exit Sub

        Dim XmlName As String = _ApplicationPath & "\FormProperty.xml"

        ' The profile object is disposed when the block ends, including when the exception is
        ' rethrown below.
        Using xml As New clsXmlProfile(XmlName, IO.Path.GetFileNameWithoutExtension(XmlName), "UTF-8")
            Dim Path As String
            Dim pt As Point
            Dim sz As Size
            Dim fs As FormWindowState

            Try
                ' Each form's values live under Window/ followed by Form.Name, so two forms with
                ' the same Name share one entry.
                Path = "Window/" & Form.Name

                With xml
                    pt = New Point(0, 0)
                    sz = New Size(0, 0)
                    .XPathQuery = Path & "/@Left"
                    pt.X = .GetInteger(0)
                    .XPathQuery = Path & "/@Top"
                    pt.Y = .GetInteger(0)
                    ' Point and Size are value types, so the form's Location and Size are replaced
                    ' as whole new values rather than changed field by field.
                    Form.Location = New Point(pt.X, pt.Y)

                    .XPathQuery = Path & "/@Width"
                    sz.Width = .GetInteger(Form.Width)
                    .XPathQuery = Path & "/@Height"
                    sz.Height = .GetInteger(Form.Height)
                    Form.Size = New Size(sz.Width, sz.Height)

                    .XPathQuery = Path & "/@State"
                    ' State 0 is FormWindowState.Normal and 2 is Maximized; a stored Minimized (1)
                    ' opens as Normal so the form does not start hidden in the taskbar.
                    fs = CType(.GetInteger(0), FormWindowState)
                    If fs <> FormWindowState.Minimized Then
                        Form.WindowState = fs
                    Else
                        Form.WindowState = FormWindowState.Normal
                    End If
                    If ctlSplit IsNot Nothing Then
                        .XPathQuery = Path & "/@Distance"
                        ' The fallback passed for the splitter is Form.Height. SplitterDistance
                        ' rejects values outside the container's allowed range with an exception,
                        ' which lands in the Catch below.
                        ctlSplit.SplitterDistance = .GetInteger(Form.Height)
                    End If

                End With
            Catch ex As Exception
                ' The failure is logged at WARN and then rethrown, so callers still see it.
                clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
                'すべての例外をキャッチした時の処理
                Throw ex
            End Try
        End Using
    End Sub


    Public Sub WriteWindow(ByVal Form As System.Windows.Forms.Form, Optional ByVal ctlSplit As System.Windows.Forms.SplitContainer = Nothing)

        If Form Is Nothing Then Exit Sub

        Dim XmlName As String = _ApplicationPath & "\FormProperty.xml"

        Using xml As New clsXmlProfile(XmlName, IO.Path.GetFileNameWithoutExtension(XmlName), "UTF-8")
            Dim Path As String
            Try
                Path = "Window/" & Form.Name

                With xml
                    ' In Normal state the live bounds are saved. When the form is maximized or
                    ' minimized, RestoreBounds supplies the normal-state rectangle, so leaving
                    ' Maximized after a restart returns to the earlier size.
                    If Form.WindowState = FormWindowState.Normal Then
                        .XPathQuery = Path & "/@Left"
                        .SetInteger(Form.Location.X)
                        .XPathQuery = Path & "/@Top"
                        .SetInteger(Form.Location.Y)
                        .XPathQuery = Path & "/@Width"
                        .SetInteger(Form.Size.Width)
                        .XPathQuery = Path & "/@Height"
                        .SetInteger(Form.Size.Height)
                    Else
                        .XPathQuery = Path & "/@Left"
                        .SetInteger(Form.RestoreBounds.Location.X)
                        .XPathQuery = Path & "/@Top"
                        .SetInteger(Form.RestoreBounds.Location.Y)
                        .XPathQuery = Path & "/@Width"
                        .SetInteger(Form.RestoreBounds.Size.Width)
                        .XPathQuery = Path & "/@Height"
                        .SetInteger(Form.RestoreBounds.Size.Height)
                    End If
                    ' Minimized is not written here, so whatever State value the file already held
                    ' is left for ReadWindow.
                    If Form.WindowState <> FormWindowState.Minimized Then
                        .XPathQuery = Path & "/@State"
                        ' The state is stored as the enum's integer value: Normal is 0 and
                        ' Maximized is 2.
                        .SetInteger(Form.WindowState)
                    End If
                    If ctlSplit IsNot Nothing Then
                        .XPathQuery = Path & "/@Distance"
                        .SetInteger(ctlSplit.SplitterDistance)

                    End If
                End With

            Catch ex As Exception
                clsLogger.WarnOut(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
                'すべての例外をキャッチした時の処理
                Throw ex
            End Try
        End Using
    End Sub

#End Region
End Class
