'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsRecord"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class dsRecord
    Inherits Global.System.Data.DataSet
    
    Private tableRECORD_TABLE As RECORD_TABLEDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("RECORD_TABLE")) Is Nothing) Then
                MyBase.Tables.Add(New RECORD_TABLEDataTable(ds.Tables("RECORD_TABLE")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RECORD_TABLE() As RECORD_TABLEDataTable
        Get
            Return Me.tableRECORD_TABLE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dsRecord = CType(MyBase.Clone,dsRecord)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("RECORD_TABLE")) Is Nothing) Then
                MyBase.Tables.Add(New RECORD_TABLEDataTable(ds.Tables("RECORD_TABLE")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableRECORD_TABLE = CType(MyBase.Tables("RECORD_TABLE"),RECORD_TABLEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRECORD_TABLE) Is Nothing) Then
                Me.tableRECORD_TABLE.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "dsRecord"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DataSet1.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableRECORD_TABLE = New RECORD_TABLEDataTable()
        MyBase.Tables.Add(Me.tableRECORD_TABLE)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeRECORD_TABLE() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dsRecord = New dsRecord()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        xs.Add(dsSchema)
        Return type
    End Function
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub RECORD_TABLERowChangeEventHandler(ByVal sender As Object, ByVal e As RECORD_TABLERowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class RECORD_TABLEDataTable
        Inherits Global.System.Data.TypedTableBase(Of RECORD_TABLERow)
        
        Private columnSOFT_ID As Global.System.Data.DataColumn
        
        Private columnBUKKEN_NO As Global.System.Data.DataColumn
        
        Private columnImgPhoto_Pict As Global.System.Data.DataColumn
        
        Private columnImgPhoto_Date As Global.System.Data.DataColumn
        
        Private columnImgLayout_Pict As Global.System.Data.DataColumn
        
        Private columnImgLayout_Date As Global.System.Data.DataColumn
        
        Private columnImgEtc1_Pict As Global.System.Data.DataColumn
        
        Private columnImgEtc1_Date As Global.System.Data.DataColumn
        
        Private columnImgEtc2_Pict As Global.System.Data.DataColumn
        
        Private columnImgEtc2_Date As Global.System.Data.DataColumn
        
        Private columnImgEtc3_Pict As Global.System.Data.DataColumn
        
        Private columnImgEtc3_Date As Global.System.Data.DataColumn
        
        Private columnImgEtc4_Pict As Global.System.Data.DataColumn
        
        Private columnImgEtc4_Date As Global.System.Data.DataColumn
        
        Private columnImgEtc5_Pict As Global.System.Data.DataColumn
        
        Private columnImgEtc5_Date As Global.System.Data.DataColumn
        
        Private columnImgEtc6_Pict As Global.System.Data.DataColumn
        
        Private columnImgEtc6_Date As Global.System.Data.DataColumn
        
        Private columnImgEtc7_Pict As Global.System.Data.DataColumn
        
        Private columnImgEtc7_Date As Global.System.Data.DataColumn
        
        Private columnImgEtc8_Pict As Global.System.Data.DataColumn
        
        Private columnImgEtc8_Date As Global.System.Data.DataColumn
        
        Private columnImgEtc9_Pict As Global.System.Data.DataColumn
        
        Private columnImgEtc9_Date As Global.System.Data.DataColumn
        
        Private columnImgEtc10_Pict As Global.System.Data.DataColumn
        
        Private columnImgEtc10_Date As Global.System.Data.DataColumn
        
        Private columnImgEtc11_Pict As Global.System.Data.DataColumn
        
        Private columnImgEtc11_Date As Global.System.Data.DataColumn
        
        Private columnImgEtc12_Pict As Global.System.Data.DataColumn
        
        Private columnImgEtc12_Date As Global.System.Data.DataColumn
        
        Private columnImgEtc13_Pict As Global.System.Data.DataColumn
        
        Private columnImgEtc13_Date As Global.System.Data.DataColumn
        
        Private columnImgEtc14_Pict As Global.System.Data.DataColumn
        
        Private columnImgEtc14_Date As Global.System.Data.DataColumn
        
        Private columnImgEtc15_Pict As Global.System.Data.DataColumn
        
        Private columnImgEtc15_Date As Global.System.Data.DataColumn
        
        Private columnImgEtc16_Pict As Global.System.Data.DataColumn
        
        Private columnImgEtc16_Date As Global.System.Data.DataColumn
        
        Private columnImgEtc17_Pict As Global.System.Data.DataColumn
        
        Private columnImgEtc17_Date As Global.System.Data.DataColumn
        
        Private columnImgEtc18_Pict As Global.System.Data.DataColumn
        
        Private columnImgEtc18_Date As Global.System.Data.DataColumn
        
        Private columnImgEtc19_Pict As Global.System.Data.DataColumn
        
        Private columnImgEtc19_Date As Global.System.Data.DataColumn
        
        Private columnImgEtc20_Pict As Global.System.Data.DataColumn
        
        Private columnImgEtc20_Date As Global.System.Data.DataColumn
        
        Private columnImgEtc21_Pict As Global.System.Data.DataColumn
        
        Private columnImgEtc21_Date As Global.System.Data.DataColumn
        
        Private columnImgEtc22_Pict As Global.System.Data.DataColumn
        
        Private columnImgEtc22_Date As Global.System.Data.DataColumn
        
        Private columnImgEtc23_Pict As Global.System.Data.DataColumn
        
        Private columnImgEtc23_Date As Global.System.Data.DataColumn
        
        Private columnImgEtc24_Pict As Global.System.Data.DataColumn
        
        Private columnImgEtc24_Date As Global.System.Data.DataColumn
        
        Private columnImgEtc25_Pict As Global.System.Data.DataColumn
        
        Private columnImgEtc25_Date As Global.System.Data.DataColumn
        
        Private columnImgEtc26_Pict As Global.System.Data.DataColumn
        
        Private columnImgEtc26_Date As Global.System.Data.DataColumn
        
        Private columnImgEtc27_Pict As Global.System.Data.DataColumn
        
        Private columnImgEtc27_Date As Global.System.Data.DataColumn
        
        Private columnImgEtc28_Pict As Global.System.Data.DataColumn
        
        Private columnImgEtc28_Date As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "RECORD_TABLE"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SOFT_IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSOFT_ID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property BUKKEN_NOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBUKKEN_NO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgPhoto_PictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgPhoto_Pict
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgPhoto_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgPhoto_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgLayout_PictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgLayout_Pict
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgLayout_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgLayout_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc1_PictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc1_Pict
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc1_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc1_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc2_PictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc2_Pict
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc2_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc2_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc3_PictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc3_Pict
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc3_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc3_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc4_PictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc4_Pict
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc4_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc4_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc5_PictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc5_Pict
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc5_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc5_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc6_PictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc6_Pict
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc6_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc6_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc7_PictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc7_Pict
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc7_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc7_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc8_PictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc8_Pict
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc8_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc8_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc9_PictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc9_Pict
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc9_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc9_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc10_PictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc10_Pict
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc10_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc10_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc11_PictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc11_Pict
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc11_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc11_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc12_PictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc12_Pict
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc12_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc12_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc13_PictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc13_Pict
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc13_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc13_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc14_PictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc14_Pict
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc14_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc14_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc15_PictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc15_Pict
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc15_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc15_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc16_PictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc16_Pict
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc16_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc16_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc17_PictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc17_Pict
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc17_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc17_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc18_PictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc18_Pict
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc18_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc18_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc19_PictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc19_Pict
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc19_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc19_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc20_PictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc20_Pict
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc20_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc20_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc21_PictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc21_Pict
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc21_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc21_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc22_PictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc22_Pict
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc22_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc22_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc23_PictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc23_Pict
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc23_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc23_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc24_PictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc24_Pict
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc24_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc24_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc25_PictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc25_Pict
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc25_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc25_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc26_PictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc26_Pict
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc26_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc26_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc27_PictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc27_Pict
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc27_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc27_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc28_PictColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc28_Pict
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImgEtc28_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImgEtc28_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As RECORD_TABLERow
            Get
                Return CType(Me.Rows(index),RECORD_TABLERow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event RECORD_TABLERowChanging As RECORD_TABLERowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event RECORD_TABLERowChanged As RECORD_TABLERowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event RECORD_TABLERowDeleting As RECORD_TABLERowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event RECORD_TABLERowDeleted As RECORD_TABLERowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddRECORD_TABLERow(ByVal row As RECORD_TABLERow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddRECORD_TABLERow( _
                    ByVal SOFT_ID As Integer,  _
                    ByVal BUKKEN_NO As String,  _
                    ByVal ImgPhoto_Pict As String,  _
                    ByVal ImgPhoto_Date As Date,  _
                    ByVal ImgLayout_Pict As String,  _
                    ByVal ImgLayout_Date As Date,  _
                    ByVal ImgEtc1_Pict As String,  _
                    ByVal ImgEtc1_Date As Date,  _
                    ByVal ImgEtc2_Pict As String,  _
                    ByVal ImgEtc2_Date As Date,  _
                    ByVal ImgEtc3_Pict As String,  _
                    ByVal ImgEtc3_Date As Date,  _
                    ByVal ImgEtc4_Pict As String,  _
                    ByVal ImgEtc4_Date As Date,  _
                    ByVal ImgEtc5_Pict As String,  _
                    ByVal ImgEtc5_Date As Date,  _
                    ByVal ImgEtc6_Pict As String,  _
                    ByVal ImgEtc6_Date As Date,  _
                    ByVal ImgEtc7_Pict As String,  _
                    ByVal ImgEtc7_Date As Date,  _
                    ByVal ImgEtc8_Pict As String,  _
                    ByVal ImgEtc8_Date As Date,  _
                    ByVal ImgEtc9_Pict As String,  _
                    ByVal ImgEtc9_Date As Date,  _
                    ByVal ImgEtc10_Pict As String,  _
                    ByVal ImgEtc10_Date As Date,  _
                    ByVal ImgEtc11_Pict As String,  _
                    ByVal ImgEtc11_Date As Date,  _
                    ByVal ImgEtc12_Pict As String,  _
                    ByVal ImgEtc12_Date As Date,  _
                    ByVal ImgEtc13_Pict As String,  _
                    ByVal ImgEtc13_Date As Date,  _
                    ByVal ImgEtc14_Pict As String,  _
                    ByVal ImgEtc14_Date As Date,  _
                    ByVal ImgEtc15_Pict As String,  _
                    ByVal ImgEtc15_Date As Date,  _
                    ByVal ImgEtc16_Pict As String,  _
                    ByVal ImgEtc16_Date As Date,  _
                    ByVal ImgEtc17_Pict As String,  _
                    ByVal ImgEtc17_Date As Date,  _
                    ByVal ImgEtc18_Pict As String,  _
                    ByVal ImgEtc18_Date As Date,  _
                    ByVal ImgEtc19_Pict As String,  _
                    ByVal ImgEtc19_Date As Date,  _
                    ByVal ImgEtc20_Pict As String,  _
                    ByVal ImgEtc20_Date As Date,  _
                    ByVal ImgEtc21_Pict As String,  _
                    ByVal ImgEtc21_Date As Date,  _
                    ByVal ImgEtc22_Pict As String,  _
                    ByVal ImgEtc22_Date As Date,  _
                    ByVal ImgEtc23_Pict As String,  _
                    ByVal ImgEtc23_Date As Date,  _
                    ByVal ImgEtc24_Pict As String,  _
                    ByVal ImgEtc24_Date As Date,  _
                    ByVal ImgEtc25_Pict As String,  _
                    ByVal ImgEtc25_Date As Date,  _
                    ByVal ImgEtc26_Pict As String,  _
                    ByVal ImgEtc26_Date As Date,  _
                    ByVal ImgEtc27_Pict As String,  _
                    ByVal ImgEtc27_Date As Date,  _
                    ByVal ImgEtc28_Pict As String,  _
                    ByVal ImgEtc28_Date As Date) As RECORD_TABLERow
            Dim rowRECORD_TABLERow As RECORD_TABLERow = CType(Me.NewRow,RECORD_TABLERow)
            Dim columnValuesArray() As Object = New Object() {SOFT_ID, BUKKEN_NO, ImgPhoto_Pict, ImgPhoto_Date, ImgLayout_Pict, ImgLayout_Date, ImgEtc1_Pict, ImgEtc1_Date, ImgEtc2_Pict, ImgEtc2_Date, ImgEtc3_Pict, ImgEtc3_Date, ImgEtc4_Pict, ImgEtc4_Date, ImgEtc5_Pict, ImgEtc5_Date, ImgEtc6_Pict, ImgEtc6_Date, ImgEtc7_Pict, ImgEtc7_Date, ImgEtc8_Pict, ImgEtc8_Date, ImgEtc9_Pict, ImgEtc9_Date, ImgEtc10_Pict, ImgEtc10_Date, ImgEtc11_Pict, ImgEtc11_Date, ImgEtc12_Pict, ImgEtc12_Date, ImgEtc13_Pict, ImgEtc13_Date, ImgEtc14_Pict, ImgEtc14_Date, ImgEtc15_Pict, ImgEtc15_Date, ImgEtc16_Pict, ImgEtc16_Date, ImgEtc17_Pict, ImgEtc17_Date, ImgEtc18_Pict, ImgEtc18_Date, ImgEtc19_Pict, ImgEtc19_Date, ImgEtc20_Pict, ImgEtc20_Date, ImgEtc21_Pict, ImgEtc21_Date, ImgEtc22_Pict, ImgEtc22_Date, ImgEtc23_Pict, ImgEtc23_Date, ImgEtc24_Pict, ImgEtc24_Date, ImgEtc25_Pict, ImgEtc25_Date, ImgEtc26_Pict, ImgEtc26_Date, ImgEtc27_Pict, ImgEtc27_Date, ImgEtc28_Pict, ImgEtc28_Date}
            rowRECORD_TABLERow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRECORD_TABLERow)
            Return rowRECORD_TABLERow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RECORD_TABLEDataTable = CType(MyBase.Clone,RECORD_TABLEDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RECORD_TABLEDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnSOFT_ID = MyBase.Columns("SOFT_ID")
            Me.columnBUKKEN_NO = MyBase.Columns("BUKKEN_NO")
            Me.columnImgPhoto_Pict = MyBase.Columns("ImgPhoto_Pict")
            Me.columnImgPhoto_Date = MyBase.Columns("ImgPhoto_Date")
            Me.columnImgLayout_Pict = MyBase.Columns("ImgLayout_Pict")
            Me.columnImgLayout_Date = MyBase.Columns("ImgLayout_Date")
            Me.columnImgEtc1_Pict = MyBase.Columns("ImgEtc1_Pict")
            Me.columnImgEtc1_Date = MyBase.Columns("ImgEtc1_Date")
            Me.columnImgEtc2_Pict = MyBase.Columns("ImgEtc2_Pict")
            Me.columnImgEtc2_Date = MyBase.Columns("ImgEtc2_Date")
            Me.columnImgEtc3_Pict = MyBase.Columns("ImgEtc3_Pict")
            Me.columnImgEtc3_Date = MyBase.Columns("ImgEtc3_Date")
            Me.columnImgEtc4_Pict = MyBase.Columns("ImgEtc4_Pict")
            Me.columnImgEtc4_Date = MyBase.Columns("ImgEtc4_Date")
            Me.columnImgEtc5_Pict = MyBase.Columns("ImgEtc5_Pict")
            Me.columnImgEtc5_Date = MyBase.Columns("ImgEtc5_Date")
            Me.columnImgEtc6_Pict = MyBase.Columns("ImgEtc6_Pict")
            Me.columnImgEtc6_Date = MyBase.Columns("ImgEtc6_Date")
            Me.columnImgEtc7_Pict = MyBase.Columns("ImgEtc7_Pict")
            Me.columnImgEtc7_Date = MyBase.Columns("ImgEtc7_Date")
            Me.columnImgEtc8_Pict = MyBase.Columns("ImgEtc8_Pict")
            Me.columnImgEtc8_Date = MyBase.Columns("ImgEtc8_Date")
            Me.columnImgEtc9_Pict = MyBase.Columns("ImgEtc9_Pict")
            Me.columnImgEtc9_Date = MyBase.Columns("ImgEtc9_Date")
            Me.columnImgEtc10_Pict = MyBase.Columns("ImgEtc10_Pict")
            Me.columnImgEtc10_Date = MyBase.Columns("ImgEtc10_Date")
            Me.columnImgEtc11_Pict = MyBase.Columns("ImgEtc11_Pict")
            Me.columnImgEtc11_Date = MyBase.Columns("ImgEtc11_Date")
            Me.columnImgEtc12_Pict = MyBase.Columns("ImgEtc12_Pict")
            Me.columnImgEtc12_Date = MyBase.Columns("ImgEtc12_Date")
            Me.columnImgEtc13_Pict = MyBase.Columns("ImgEtc13_Pict")
            Me.columnImgEtc13_Date = MyBase.Columns("ImgEtc13_Date")
            Me.columnImgEtc14_Pict = MyBase.Columns("ImgEtc14_Pict")
            Me.columnImgEtc14_Date = MyBase.Columns("ImgEtc14_Date")
            Me.columnImgEtc15_Pict = MyBase.Columns("ImgEtc15_Pict")
            Me.columnImgEtc15_Date = MyBase.Columns("ImgEtc15_Date")
            Me.columnImgEtc16_Pict = MyBase.Columns("ImgEtc16_Pict")
            Me.columnImgEtc16_Date = MyBase.Columns("ImgEtc16_Date")
            Me.columnImgEtc17_Pict = MyBase.Columns("ImgEtc17_Pict")
            Me.columnImgEtc17_Date = MyBase.Columns("ImgEtc17_Date")
            Me.columnImgEtc18_Pict = MyBase.Columns("ImgEtc18_Pict")
            Me.columnImgEtc18_Date = MyBase.Columns("ImgEtc18_Date")
            Me.columnImgEtc19_Pict = MyBase.Columns("ImgEtc19_Pict")
            Me.columnImgEtc19_Date = MyBase.Columns("ImgEtc19_Date")
            Me.columnImgEtc20_Pict = MyBase.Columns("ImgEtc20_Pict")
            Me.columnImgEtc20_Date = MyBase.Columns("ImgEtc20_Date")
            Me.columnImgEtc21_Pict = MyBase.Columns("ImgEtc21_Pict")
            Me.columnImgEtc21_Date = MyBase.Columns("ImgEtc21_Date")
            Me.columnImgEtc22_Pict = MyBase.Columns("ImgEtc22_Pict")
            Me.columnImgEtc22_Date = MyBase.Columns("ImgEtc22_Date")
            Me.columnImgEtc23_Pict = MyBase.Columns("ImgEtc23_Pict")
            Me.columnImgEtc23_Date = MyBase.Columns("ImgEtc23_Date")
            Me.columnImgEtc24_Pict = MyBase.Columns("ImgEtc24_Pict")
            Me.columnImgEtc24_Date = MyBase.Columns("ImgEtc24_Date")
            Me.columnImgEtc25_Pict = MyBase.Columns("ImgEtc25_Pict")
            Me.columnImgEtc25_Date = MyBase.Columns("ImgEtc25_Date")
            Me.columnImgEtc26_Pict = MyBase.Columns("ImgEtc26_Pict")
            Me.columnImgEtc26_Date = MyBase.Columns("ImgEtc26_Date")
            Me.columnImgEtc27_Pict = MyBase.Columns("ImgEtc27_Pict")
            Me.columnImgEtc27_Date = MyBase.Columns("ImgEtc27_Date")
            Me.columnImgEtc28_Pict = MyBase.Columns("ImgEtc28_Pict")
            Me.columnImgEtc28_Date = MyBase.Columns("ImgEtc28_Date")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnSOFT_ID = New Global.System.Data.DataColumn("SOFT_ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSOFT_ID)
            Me.columnBUKKEN_NO = New Global.System.Data.DataColumn("BUKKEN_NO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBUKKEN_NO)
            Me.columnImgPhoto_Pict = New Global.System.Data.DataColumn("ImgPhoto_Pict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgPhoto_Pict)
            Me.columnImgPhoto_Date = New Global.System.Data.DataColumn("ImgPhoto_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgPhoto_Date)
            Me.columnImgLayout_Pict = New Global.System.Data.DataColumn("ImgLayout_Pict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgLayout_Pict)
            Me.columnImgLayout_Date = New Global.System.Data.DataColumn("ImgLayout_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgLayout_Date)
            Me.columnImgEtc1_Pict = New Global.System.Data.DataColumn("ImgEtc1_Pict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc1_Pict)
            Me.columnImgEtc1_Date = New Global.System.Data.DataColumn("ImgEtc1_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc1_Date)
            Me.columnImgEtc2_Pict = New Global.System.Data.DataColumn("ImgEtc2_Pict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc2_Pict)
            Me.columnImgEtc2_Date = New Global.System.Data.DataColumn("ImgEtc2_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc2_Date)
            Me.columnImgEtc3_Pict = New Global.System.Data.DataColumn("ImgEtc3_Pict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc3_Pict)
            Me.columnImgEtc3_Date = New Global.System.Data.DataColumn("ImgEtc3_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc3_Date)
            Me.columnImgEtc4_Pict = New Global.System.Data.DataColumn("ImgEtc4_Pict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc4_Pict)
            Me.columnImgEtc4_Date = New Global.System.Data.DataColumn("ImgEtc4_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc4_Date)
            Me.columnImgEtc5_Pict = New Global.System.Data.DataColumn("ImgEtc5_Pict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc5_Pict)
            Me.columnImgEtc5_Date = New Global.System.Data.DataColumn("ImgEtc5_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc5_Date)
            Me.columnImgEtc6_Pict = New Global.System.Data.DataColumn("ImgEtc6_Pict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc6_Pict)
            Me.columnImgEtc6_Date = New Global.System.Data.DataColumn("ImgEtc6_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc6_Date)
            Me.columnImgEtc7_Pict = New Global.System.Data.DataColumn("ImgEtc7_Pict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc7_Pict)
            Me.columnImgEtc7_Date = New Global.System.Data.DataColumn("ImgEtc7_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc7_Date)
            Me.columnImgEtc8_Pict = New Global.System.Data.DataColumn("ImgEtc8_Pict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc8_Pict)
            Me.columnImgEtc8_Date = New Global.System.Data.DataColumn("ImgEtc8_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc8_Date)
            Me.columnImgEtc9_Pict = New Global.System.Data.DataColumn("ImgEtc9_Pict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc9_Pict)
            Me.columnImgEtc9_Date = New Global.System.Data.DataColumn("ImgEtc9_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc9_Date)
            Me.columnImgEtc10_Pict = New Global.System.Data.DataColumn("ImgEtc10_Pict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc10_Pict)
            Me.columnImgEtc10_Date = New Global.System.Data.DataColumn("ImgEtc10_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc10_Date)
            Me.columnImgEtc11_Pict = New Global.System.Data.DataColumn("ImgEtc11_Pict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc11_Pict)
            Me.columnImgEtc11_Date = New Global.System.Data.DataColumn("ImgEtc11_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc11_Date)
            Me.columnImgEtc12_Pict = New Global.System.Data.DataColumn("ImgEtc12_Pict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc12_Pict)
            Me.columnImgEtc12_Date = New Global.System.Data.DataColumn("ImgEtc12_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc12_Date)
            Me.columnImgEtc13_Pict = New Global.System.Data.DataColumn("ImgEtc13_Pict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc13_Pict)
            Me.columnImgEtc13_Date = New Global.System.Data.DataColumn("ImgEtc13_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc13_Date)
            Me.columnImgEtc14_Pict = New Global.System.Data.DataColumn("ImgEtc14_Pict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc14_Pict)
            Me.columnImgEtc14_Date = New Global.System.Data.DataColumn("ImgEtc14_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc14_Date)
            Me.columnImgEtc15_Pict = New Global.System.Data.DataColumn("ImgEtc15_Pict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc15_Pict)
            Me.columnImgEtc15_Date = New Global.System.Data.DataColumn("ImgEtc15_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc15_Date)
            Me.columnImgEtc16_Pict = New Global.System.Data.DataColumn("ImgEtc16_Pict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc16_Pict)
            Me.columnImgEtc16_Date = New Global.System.Data.DataColumn("ImgEtc16_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc16_Date)
            Me.columnImgEtc17_Pict = New Global.System.Data.DataColumn("ImgEtc17_Pict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc17_Pict)
            Me.columnImgEtc17_Date = New Global.System.Data.DataColumn("ImgEtc17_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc17_Date)
            Me.columnImgEtc18_Pict = New Global.System.Data.DataColumn("ImgEtc18_Pict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc18_Pict)
            Me.columnImgEtc18_Date = New Global.System.Data.DataColumn("ImgEtc18_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc18_Date)
            Me.columnImgEtc19_Pict = New Global.System.Data.DataColumn("ImgEtc19_Pict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc19_Pict)
            Me.columnImgEtc19_Date = New Global.System.Data.DataColumn("ImgEtc19_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc19_Date)
            Me.columnImgEtc20_Pict = New Global.System.Data.DataColumn("ImgEtc20_Pict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc20_Pict)
            Me.columnImgEtc20_Date = New Global.System.Data.DataColumn("ImgEtc20_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc20_Date)
            Me.columnImgEtc21_Pict = New Global.System.Data.DataColumn("ImgEtc21_Pict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc21_Pict)
            Me.columnImgEtc21_Date = New Global.System.Data.DataColumn("ImgEtc21_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc21_Date)
            Me.columnImgEtc22_Pict = New Global.System.Data.DataColumn("ImgEtc22_Pict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc22_Pict)
            Me.columnImgEtc22_Date = New Global.System.Data.DataColumn("ImgEtc22_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc22_Date)
            Me.columnImgEtc23_Pict = New Global.System.Data.DataColumn("ImgEtc23_Pict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc23_Pict)
            Me.columnImgEtc23_Date = New Global.System.Data.DataColumn("ImgEtc23_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc23_Date)
            Me.columnImgEtc24_Pict = New Global.System.Data.DataColumn("ImgEtc24_Pict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc24_Pict)
            Me.columnImgEtc24_Date = New Global.System.Data.DataColumn("ImgEtc24_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc24_Date)
            Me.columnImgEtc25_Pict = New Global.System.Data.DataColumn("ImgEtc25_Pict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc25_Pict)
            Me.columnImgEtc25_Date = New Global.System.Data.DataColumn("ImgEtc25_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc25_Date)
            Me.columnImgEtc26_Pict = New Global.System.Data.DataColumn("ImgEtc26_Pict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc26_Pict)
            Me.columnImgEtc26_Date = New Global.System.Data.DataColumn("ImgEtc26_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc26_Date)
            Me.columnImgEtc27_Pict = New Global.System.Data.DataColumn("ImgEtc27_Pict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc27_Pict)
            Me.columnImgEtc27_Date = New Global.System.Data.DataColumn("ImgEtc27_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc27_Date)
            Me.columnImgEtc28_Pict = New Global.System.Data.DataColumn("ImgEtc28_Pict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc28_Pict)
            Me.columnImgEtc28_Date = New Global.System.Data.DataColumn("ImgEtc28_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImgEtc28_Date)
            Me.columnImgPhoto_Pict.MaxLength = 20
            Me.columnImgLayout_Pict.MaxLength = 20
            Me.columnImgEtc1_Pict.MaxLength = 20
            Me.columnImgEtc2_Pict.MaxLength = 20
            Me.columnImgEtc3_Pict.MaxLength = 20
            Me.columnImgEtc4_Pict.MaxLength = 20
            Me.columnImgEtc5_Pict.MaxLength = 20
            Me.columnImgEtc6_Pict.MaxLength = 20
            Me.columnImgEtc7_Pict.MaxLength = 20
            Me.columnImgEtc8_Pict.MaxLength = 20
            Me.columnImgEtc9_Pict.MaxLength = 20
            Me.columnImgEtc10_Pict.MaxLength = 20
            Me.columnImgEtc11_Pict.Caption = "ImgEtc10_Pict"
            Me.columnImgEtc11_Pict.MaxLength = 20
            Me.columnImgEtc11_Date.Caption = "ImgEtc10_Date"
            Me.columnImgEtc12_Pict.Caption = "ImgEtc10_Pict"
            Me.columnImgEtc12_Pict.MaxLength = 20
            Me.columnImgEtc12_Date.Caption = "ImgEtc10_Date"
            Me.columnImgEtc13_Pict.Caption = "ImgEtc10_Pict"
            Me.columnImgEtc13_Pict.MaxLength = 20
            Me.columnImgEtc13_Date.Caption = "ImgEtc10_Date"
            Me.columnImgEtc14_Pict.MaxLength = 20
            Me.columnImgEtc15_Pict.MaxLength = 20
            Me.columnImgEtc16_Pict.MaxLength = 20
            Me.columnImgEtc17_Pict.MaxLength = 20
            Me.columnImgEtc18_Pict.MaxLength = 20
            Me.columnImgEtc19_Pict.MaxLength = 20
            Me.columnImgEtc20_Pict.MaxLength = 20
            Me.columnImgEtc21_Pict.MaxLength = 20
            Me.columnImgEtc22_Pict.Caption = "ImgEtc8_Pict"
            Me.columnImgEtc22_Pict.MaxLength = 20
            Me.columnImgEtc22_Date.Caption = "ImgEtc8_Date"
            Me.columnImgEtc23_Pict.Caption = "ImgEtc9_Pict"
            Me.columnImgEtc23_Pict.MaxLength = 20
            Me.columnImgEtc23_Date.Caption = "ImgEtc9_Date"
            Me.columnImgEtc24_Pict.Caption = "ImgEtc10_Pict"
            Me.columnImgEtc24_Pict.MaxLength = 20
            Me.columnImgEtc24_Date.Caption = "ImgEtc10_Date"
            Me.columnImgEtc25_Pict.Caption = "ImgEtc10_Pict"
            Me.columnImgEtc25_Pict.MaxLength = 20
            Me.columnImgEtc25_Date.Caption = "ImgEtc10_Date"
            Me.columnImgEtc26_Pict.Caption = "ImgEtc10_Pict"
            Me.columnImgEtc26_Pict.MaxLength = 20
            Me.columnImgEtc26_Date.Caption = "ImgEtc10_Date"
            Me.columnImgEtc27_Pict.Caption = "ImgEtc10_Pict"
            Me.columnImgEtc27_Pict.MaxLength = 20
            Me.columnImgEtc27_Date.Caption = "ImgEtc10_Date"
            Me.columnImgEtc28_Pict.Caption = "ImgEtc14_Pict"
            Me.columnImgEtc28_Pict.MaxLength = 20
            Me.columnImgEtc28_Date.Caption = "ImgEtc14_Date"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewRECORD_TABLERow() As RECORD_TABLERow
            Return CType(Me.NewRow,RECORD_TABLERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RECORD_TABLERow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RECORD_TABLERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent RECORD_TABLERowChanged(Me, New RECORD_TABLERowChangeEvent(CType(e.Row,RECORD_TABLERow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent RECORD_TABLERowChanging(Me, New RECORD_TABLERowChangeEvent(CType(e.Row,RECORD_TABLERow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent RECORD_TABLERowDeleted(Me, New RECORD_TABLERowChangeEvent(CType(e.Row,RECORD_TABLERow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent RECORD_TABLERowDeleting(Me, New RECORD_TABLERowChangeEvent(CType(e.Row,RECORD_TABLERow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveRECORD_TABLERow(ByVal row As RECORD_TABLERow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsRecord = New dsRecord()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "RECORD_TABLEDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Class RECORD_TABLERow
        Inherits Global.System.Data.DataRow
        
        Private tableRECORD_TABLE As RECORD_TABLEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRECORD_TABLE = CType(Me.Table,RECORD_TABLEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SOFT_ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableRECORD_TABLE.SOFT_IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'RECORD_TABLE' にある列 'SOFT_ID' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableRECORD_TABLE.SOFT_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BUKKEN_NO() As String
            Get
                If Me.IsBUKKEN_NONull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableRECORD_TABLE.BUKKEN_NOColumn),String)
                End If
            End Get
            Set
                Me(Me.tableRECORD_TABLE.BUKKEN_NOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgPhoto_Pict() As String
            Get
                If Me.IsImgPhoto_PictNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableRECORD_TABLE.ImgPhoto_PictColumn),String)
                End If
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgPhoto_PictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgPhoto_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRECORD_TABLE.ImgPhoto_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'RECORD_TABLE' にある列 'ImgPhoto_Date' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgPhoto_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgLayout_Pict() As String
            Get
                If Me.IsImgLayout_PictNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableRECORD_TABLE.ImgLayout_PictColumn),String)
                End If
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgLayout_PictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgLayout_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRECORD_TABLE.ImgLayout_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'RECORD_TABLE' にある列 'ImgLayout_Date' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgLayout_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc1_Pict() As String
            Get
                If Me.IsImgEtc1_PictNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc1_PictColumn),String)
                End If
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc1_PictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc1_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc1_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'RECORD_TABLE' にある列 'ImgEtc1_Date' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc1_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc2_Pict() As String
            Get
                If Me.IsImgEtc2_PictNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc2_PictColumn),String)
                End If
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc2_PictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc2_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc2_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'RECORD_TABLE' にある列 'ImgEtc2_Date' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc2_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc3_Pict() As String
            Get
                If Me.IsImgEtc3_PictNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc3_PictColumn),String)
                End If
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc3_PictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc3_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc3_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'RECORD_TABLE' にある列 'ImgEtc3_Date' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc3_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc4_Pict() As String
            Get
                If Me.IsImgEtc4_PictNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc4_PictColumn),String)
                End If
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc4_PictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc4_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc4_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'RECORD_TABLE' にある列 'ImgEtc4_Date' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc4_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc5_Pict() As String
            Get
                If Me.IsImgEtc5_PictNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc5_PictColumn),String)
                End If
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc5_PictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc5_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc5_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'RECORD_TABLE' にある列 'ImgEtc5_Date' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc5_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc6_Pict() As String
            Get
                If Me.IsImgEtc6_PictNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc6_PictColumn),String)
                End If
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc6_PictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc6_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc6_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'RECORD_TABLE' にある列 'ImgEtc6_Date' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc6_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc7_Pict() As String
            Get
                If Me.IsImgEtc7_PictNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc7_PictColumn),String)
                End If
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc7_PictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc7_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc7_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'RECORD_TABLE' にある列 'ImgEtc7_Date' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc7_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc8_Pict() As String
            Get
                If Me.IsImgEtc8_PictNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc8_PictColumn),String)
                End If
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc8_PictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc8_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc8_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'RECORD_TABLE' にある列 'ImgEtc8_Date' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc8_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc9_Pict() As String
            Get
                If Me.IsImgEtc9_PictNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc9_PictColumn),String)
                End If
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc9_PictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc9_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc9_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'RECORD_TABLE' にある列 'ImgEtc9_Date' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc9_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc10_Pict() As String
            Get
                If Me.IsImgEtc10_PictNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc10_PictColumn),String)
                End If
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc10_PictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc10_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc10_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'RECORD_TABLE' にある列 'ImgEtc10_Date' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc10_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc11_Pict() As String
            Get
                If Me.IsImgEtc11_PictNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc11_PictColumn),String)
                End If
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc11_PictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc11_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc11_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'RECORD_TABLE' にある列 'ImgEtc11_Date' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc11_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc12_Pict() As String
            Get
                If Me.IsImgEtc12_PictNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc12_PictColumn),String)
                End If
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc12_PictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc12_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc12_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'RECORD_TABLE' にある列 'ImgEtc12_Date' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc12_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc13_Pict() As String
            Get
                If Me.IsImgEtc13_PictNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc13_PictColumn),String)
                End If
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc13_PictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc13_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc13_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'RECORD_TABLE' にある列 'ImgEtc13_Date' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc13_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc14_Pict() As String
            Get
                If Me.IsImgEtc14_PictNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc14_PictColumn),String)
                End If
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc14_PictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc14_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc14_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'RECORD_TABLE' にある列 'ImgEtc14_Date' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc14_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc15_Pict() As String
            Get
                If Me.IsImgEtc15_PictNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc15_PictColumn),String)
                End If
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc15_PictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc15_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc15_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'RECORD_TABLE' にある列 'ImgEtc15_Date' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc15_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc16_Pict() As String
            Get
                If Me.IsImgEtc16_PictNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc16_PictColumn),String)
                End If
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc16_PictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc16_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc16_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'RECORD_TABLE' にある列 'ImgEtc16_Date' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc16_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc17_Pict() As String
            Get
                If Me.IsImgEtc17_PictNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc17_PictColumn),String)
                End If
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc17_PictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc17_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc17_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'RECORD_TABLE' にある列 'ImgEtc17_Date' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc17_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc18_Pict() As String
            Get
                If Me.IsImgEtc18_PictNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc18_PictColumn),String)
                End If
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc18_PictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc18_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc18_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'RECORD_TABLE' にある列 'ImgEtc18_Date' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc18_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc19_Pict() As String
            Get
                If Me.IsImgEtc19_PictNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc19_PictColumn),String)
                End If
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc19_PictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc19_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc19_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'RECORD_TABLE' にある列 'ImgEtc19_Date' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc19_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc20_Pict() As String
            Get
                If Me.IsImgEtc20_PictNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc20_PictColumn),String)
                End If
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc20_PictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc20_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc20_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'RECORD_TABLE' にある列 'ImgEtc20_Date' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc20_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc21_Pict() As String
            Get
                If Me.IsImgEtc21_PictNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc21_PictColumn),String)
                End If
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc21_PictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc21_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc21_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'RECORD_TABLE' にある列 'ImgEtc21_Date' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc21_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc22_Pict() As String
            Get
                If Me.IsImgEtc22_PictNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc22_PictColumn),String)
                End If
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc22_PictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc22_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc22_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'RECORD_TABLE' にある列 'ImgEtc22_Date' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc22_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc23_Pict() As String
            Get
                If Me.IsImgEtc23_PictNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc23_PictColumn),String)
                End If
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc23_PictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc23_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc23_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'RECORD_TABLE' にある列 'ImgEtc23_Date' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc23_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc24_Pict() As String
            Get
                If Me.IsImgEtc24_PictNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc24_PictColumn),String)
                End If
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc24_PictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc24_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc24_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'RECORD_TABLE' にある列 'ImgEtc24_Date' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc24_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc25_Pict() As String
            Get
                If Me.IsImgEtc25_PictNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc25_PictColumn),String)
                End If
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc25_PictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc25_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc25_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'RECORD_TABLE' にある列 'ImgEtc25_Date' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc25_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc26_Pict() As String
            Get
                If Me.IsImgEtc26_PictNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc26_PictColumn),String)
                End If
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc26_PictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc26_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc26_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'RECORD_TABLE' にある列 'ImgEtc26_Date' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc26_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc27_Pict() As String
            Get
                If Me.IsImgEtc27_PictNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc27_PictColumn),String)
                End If
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc27_PictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc27_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc27_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'RECORD_TABLE' にある列 'ImgEtc27_Date' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc27_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc28_Pict() As String
            Get
                If Me.IsImgEtc28_PictNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc28_PictColumn),String)
                End If
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc28_PictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ImgEtc28_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRECORD_TABLE.ImgEtc28_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'RECORD_TABLE' にある列 'ImgEtc28_Date' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableRECORD_TABLE.ImgEtc28_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSOFT_IDNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.SOFT_IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSOFT_IDNull()
            Me(Me.tableRECORD_TABLE.SOFT_IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsBUKKEN_NONull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.BUKKEN_NOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetBUKKEN_NONull()
            Me(Me.tableRECORD_TABLE.BUKKEN_NOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgPhoto_PictNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgPhoto_PictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgPhoto_PictNull()
            Me(Me.tableRECORD_TABLE.ImgPhoto_PictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgPhoto_DateNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgPhoto_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgPhoto_DateNull()
            Me(Me.tableRECORD_TABLE.ImgPhoto_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgLayout_PictNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgLayout_PictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgLayout_PictNull()
            Me(Me.tableRECORD_TABLE.ImgLayout_PictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgLayout_DateNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgLayout_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgLayout_DateNull()
            Me(Me.tableRECORD_TABLE.ImgLayout_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc1_PictNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc1_PictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc1_PictNull()
            Me(Me.tableRECORD_TABLE.ImgEtc1_PictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc1_DateNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc1_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc1_DateNull()
            Me(Me.tableRECORD_TABLE.ImgEtc1_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc2_PictNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc2_PictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc2_PictNull()
            Me(Me.tableRECORD_TABLE.ImgEtc2_PictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc2_DateNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc2_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc2_DateNull()
            Me(Me.tableRECORD_TABLE.ImgEtc2_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc3_PictNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc3_PictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc3_PictNull()
            Me(Me.tableRECORD_TABLE.ImgEtc3_PictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc3_DateNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc3_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc3_DateNull()
            Me(Me.tableRECORD_TABLE.ImgEtc3_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc4_PictNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc4_PictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc4_PictNull()
            Me(Me.tableRECORD_TABLE.ImgEtc4_PictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc4_DateNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc4_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc4_DateNull()
            Me(Me.tableRECORD_TABLE.ImgEtc4_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc5_PictNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc5_PictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc5_PictNull()
            Me(Me.tableRECORD_TABLE.ImgEtc5_PictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc5_DateNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc5_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc5_DateNull()
            Me(Me.tableRECORD_TABLE.ImgEtc5_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc6_PictNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc6_PictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc6_PictNull()
            Me(Me.tableRECORD_TABLE.ImgEtc6_PictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc6_DateNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc6_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc6_DateNull()
            Me(Me.tableRECORD_TABLE.ImgEtc6_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc7_PictNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc7_PictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc7_PictNull()
            Me(Me.tableRECORD_TABLE.ImgEtc7_PictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc7_DateNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc7_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc7_DateNull()
            Me(Me.tableRECORD_TABLE.ImgEtc7_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc8_PictNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc8_PictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc8_PictNull()
            Me(Me.tableRECORD_TABLE.ImgEtc8_PictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc8_DateNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc8_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc8_DateNull()
            Me(Me.tableRECORD_TABLE.ImgEtc8_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc9_PictNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc9_PictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc9_PictNull()
            Me(Me.tableRECORD_TABLE.ImgEtc9_PictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc9_DateNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc9_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc9_DateNull()
            Me(Me.tableRECORD_TABLE.ImgEtc9_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc10_PictNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc10_PictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc10_PictNull()
            Me(Me.tableRECORD_TABLE.ImgEtc10_PictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc10_DateNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc10_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc10_DateNull()
            Me(Me.tableRECORD_TABLE.ImgEtc10_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc11_PictNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc11_PictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc11_PictNull()
            Me(Me.tableRECORD_TABLE.ImgEtc11_PictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc11_DateNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc11_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc11_DateNull()
            Me(Me.tableRECORD_TABLE.ImgEtc11_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc12_PictNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc12_PictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc12_PictNull()
            Me(Me.tableRECORD_TABLE.ImgEtc12_PictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc12_DateNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc12_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc12_DateNull()
            Me(Me.tableRECORD_TABLE.ImgEtc12_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc13_PictNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc13_PictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc13_PictNull()
            Me(Me.tableRECORD_TABLE.ImgEtc13_PictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc13_DateNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc13_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc13_DateNull()
            Me(Me.tableRECORD_TABLE.ImgEtc13_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc14_PictNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc14_PictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc14_PictNull()
            Me(Me.tableRECORD_TABLE.ImgEtc14_PictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc14_DateNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc14_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc14_DateNull()
            Me(Me.tableRECORD_TABLE.ImgEtc14_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc15_PictNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc15_PictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc15_PictNull()
            Me(Me.tableRECORD_TABLE.ImgEtc15_PictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc15_DateNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc15_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc15_DateNull()
            Me(Me.tableRECORD_TABLE.ImgEtc15_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc16_PictNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc16_PictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc16_PictNull()
            Me(Me.tableRECORD_TABLE.ImgEtc16_PictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc16_DateNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc16_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc16_DateNull()
            Me(Me.tableRECORD_TABLE.ImgEtc16_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc17_PictNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc17_PictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc17_PictNull()
            Me(Me.tableRECORD_TABLE.ImgEtc17_PictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc17_DateNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc17_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc17_DateNull()
            Me(Me.tableRECORD_TABLE.ImgEtc17_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc18_PictNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc18_PictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc18_PictNull()
            Me(Me.tableRECORD_TABLE.ImgEtc18_PictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc18_DateNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc18_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc18_DateNull()
            Me(Me.tableRECORD_TABLE.ImgEtc18_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc19_PictNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc19_PictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc19_PictNull()
            Me(Me.tableRECORD_TABLE.ImgEtc19_PictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc19_DateNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc19_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc19_DateNull()
            Me(Me.tableRECORD_TABLE.ImgEtc19_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc20_PictNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc20_PictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc20_PictNull()
            Me(Me.tableRECORD_TABLE.ImgEtc20_PictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc20_DateNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc20_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc20_DateNull()
            Me(Me.tableRECORD_TABLE.ImgEtc20_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc21_PictNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc21_PictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc21_PictNull()
            Me(Me.tableRECORD_TABLE.ImgEtc21_PictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc21_DateNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc21_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc21_DateNull()
            Me(Me.tableRECORD_TABLE.ImgEtc21_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc22_PictNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc22_PictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc22_PictNull()
            Me(Me.tableRECORD_TABLE.ImgEtc22_PictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc22_DateNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc22_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc22_DateNull()
            Me(Me.tableRECORD_TABLE.ImgEtc22_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc23_PictNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc23_PictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc23_PictNull()
            Me(Me.tableRECORD_TABLE.ImgEtc23_PictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc23_DateNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc23_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc23_DateNull()
            Me(Me.tableRECORD_TABLE.ImgEtc23_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc24_PictNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc24_PictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc24_PictNull()
            Me(Me.tableRECORD_TABLE.ImgEtc24_PictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc24_DateNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc24_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc24_DateNull()
            Me(Me.tableRECORD_TABLE.ImgEtc24_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc25_PictNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc25_PictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc25_PictNull()
            Me(Me.tableRECORD_TABLE.ImgEtc25_PictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc25_DateNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc25_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc25_DateNull()
            Me(Me.tableRECORD_TABLE.ImgEtc25_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc26_PictNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc26_PictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc26_PictNull()
            Me(Me.tableRECORD_TABLE.ImgEtc26_PictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc26_DateNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc26_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc26_DateNull()
            Me(Me.tableRECORD_TABLE.ImgEtc26_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc27_PictNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc27_PictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc27_PictNull()
            Me(Me.tableRECORD_TABLE.ImgEtc27_PictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc27_DateNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc27_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc27_DateNull()
            Me(Me.tableRECORD_TABLE.ImgEtc27_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc28_PictNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc28_PictColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc28_PictNull()
            Me(Me.tableRECORD_TABLE.ImgEtc28_PictColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsImgEtc28_DateNull() As Boolean
            Return Me.IsNull(Me.tableRECORD_TABLE.ImgEtc28_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetImgEtc28_DateNull()
            Me(Me.tableRECORD_TABLE.ImgEtc28_DateColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Class RECORD_TABLERowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As RECORD_TABLERow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal row As RECORD_TABLERow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Row() As RECORD_TABLERow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
