'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dtsImport"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class dtsImport
    Inherits Global.System.Data.DataSet
    
    Private tabletblImport As tblImportDataTable
    
    Private tabletblImport1 As tblImport1DataTable
    
    Private tabletblImport2 As tblImport2DataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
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
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("tblImport")) Is Nothing) Then
                MyBase.Tables.Add(New tblImportDataTable(ds.Tables("tblImport")))
            End If
            If (Not (ds.Tables("tblImport1")) Is Nothing) Then
                MyBase.Tables.Add(New tblImport1DataTable(ds.Tables("tblImport1")))
            End If
            If (Not (ds.Tables("tblImport2")) Is Nothing) Then
                MyBase.Tables.Add(New tblImport2DataTable(ds.Tables("tblImport2")))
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
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tblImport() As tblImportDataTable
        Get
            Return Me.tabletblImport
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tblImport1() As tblImport1DataTable
        Get
            Return Me.tabletblImport1
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tblImport2() As tblImport2DataTable
        Get
            Return Me.tabletblImport2
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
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
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dtsImport = CType(MyBase.Clone,dtsImport)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXml(reader)
            If (Not (ds.Tables("tblImport")) Is Nothing) Then
                MyBase.Tables.Add(New tblImportDataTable(ds.Tables("tblImport")))
            End If
            If (Not (ds.Tables("tblImport1")) Is Nothing) Then
                MyBase.Tables.Add(New tblImport1DataTable(ds.Tables("tblImport1")))
            End If
            If (Not (ds.Tables("tblImport2")) Is Nothing) Then
                MyBase.Tables.Add(New tblImport2DataTable(ds.Tables("tblImport2")))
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
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tabletblImport = CType(MyBase.Tables("tblImport"),tblImportDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletblImport) Is Nothing) Then
                Me.tabletblImport.InitVars
            End If
        End If
        Me.tabletblImport1 = CType(MyBase.Tables("tblImport1"),tblImport1DataTable)
        If (initTable = true) Then
            If (Not (Me.tabletblImport1) Is Nothing) Then
                Me.tabletblImport1.InitVars
            End If
        End If
        Me.tabletblImport2 = CType(MyBase.Tables("tblImport2"),tblImport2DataTable)
        If (initTable = true) Then
            If (Not (Me.tabletblImport2) Is Nothing) Then
                Me.tabletblImport2.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dtsImport"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dtsImport.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tabletblImport = New tblImportDataTable
        MyBase.Tables.Add(Me.tabletblImport)
        Me.tabletblImport1 = New tblImport1DataTable
        MyBase.Tables.Add(Me.tabletblImport1)
        Me.tabletblImport2 = New tblImport2DataTable
        MyBase.Tables.Add(Me.tabletblImport2)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializetblImport() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializetblImport1() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializetblImport2() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dtsImport = New dtsImport
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    
    Public Delegate Sub tblImportRowChangeEventHandler(ByVal sender As Object, ByVal e As tblImportRowChangeEvent)
    
    Public Delegate Sub tblImport1RowChangeEventHandler(ByVal sender As Object, ByVal e As tblImport1RowChangeEvent)
    
    Public Delegate Sub tblImport2RowChangeEventHandler(ByVal sender As Object, ByVal e As tblImport2RowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class tblImportDataTable
        Inherits Global.System.Data.TypedTableBase(Of tblImportRow)
        
        Private columnmathuoc As Global.System.Data.DataColumn
        
        Private columnten_hluong As Global.System.Data.DataColumn
        
        Private columnsolo As Global.System.Data.DataColumn
        
        Private columnthanhphan As Global.System.Data.DataColumn
        
        Private columnnhom As Global.System.Data.DataColumn
        
        Private columndonvi As Global.System.Data.DataColumn
        
        Private columnsoluong As Global.System.Data.DataColumn
        
        Private columnhandung As Global.System.Data.DataColumn
        
        Private columngiagoc As Global.System.Data.DataColumn
        
        Private columndongia As Global.System.Data.DataColumn
        
        Private columnstatus As Global.System.Data.DataColumn
        
        Private columnnhom_ As Global.System.Data.DataColumn
        
        Private columncheck As Global.System.Data.DataColumn
        
        Private columnc As Global.System.Data.DataColumn
        
        Private columnquycach As Global.System.Data.DataColumn
        
        Private columnsodangky As Global.System.Data.DataColumn
        
        Private columnnhacungcap As Global.System.Data.DataColumn
        
        Private columnnhasanxuat As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "tblImport"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property mathuocColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmathuoc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ten_hluongColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnten_hluong
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property soloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsolo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property thanhphanColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnthanhphan
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nhomColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnhom
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property donviColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndonvi
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property soluongColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsoluong
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property handungColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnhandung
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property giagocColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columngiagoc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property dongiaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndongia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property statusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstatus
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nhom_Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnnhom_
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property checkColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncheck
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property cColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property quycachColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnquycach
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property sodangkyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsodangky
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nhacungcapColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnhacungcap
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nhasanxuatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnhasanxuat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Default Public ReadOnly Property Item(ByVal index As Integer) As tblImportRow
            Get
                Return CType(Me.Rows(index),tblImportRow)
            End Get
        End Property
        
        Public Event tblImportRowChanging As tblImportRowChangeEventHandler
        
        Public Event tblImportRowChanged As tblImportRowChangeEventHandler
        
        Public Event tblImportRowDeleting As tblImportRowChangeEventHandler
        
        Public Event tblImportRowDeleted As tblImportRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddtblImportRow(ByVal row As tblImportRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddtblImportRow(ByVal mathuoc As String, ByVal ten_hluong As String, ByVal solo As String, ByVal thanhphan As String, ByVal nhom As String, ByVal donvi As String, ByVal soluong As String, ByVal handung As String, ByVal giagoc As String, ByVal dongia As String, ByVal status As String, ByVal nhom_ As String, ByVal check As Boolean, ByVal c As Decimal, ByVal quycach As String, ByVal sodangky As String, ByVal nhacungcap As String, ByVal nhasanxuat As String) As tblImportRow
            Dim rowtblImportRow As tblImportRow = CType(Me.NewRow,tblImportRow)
            Dim columnValuesArray() As Object = New Object() {mathuoc, ten_hluong, solo, thanhphan, nhom, donvi, soluong, handung, giagoc, dongia, status, nhom_, check, c, quycach, sodangky, nhacungcap, nhasanxuat}
            rowtblImportRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowtblImportRow)
            Return rowtblImportRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As tblImportDataTable = CType(MyBase.Clone,tblImportDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New tblImportDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnmathuoc = MyBase.Columns("mathuoc")
            Me.columnten_hluong = MyBase.Columns("ten_hluong")
            Me.columnsolo = MyBase.Columns("solo")
            Me.columnthanhphan = MyBase.Columns("thanhphan")
            Me.columnnhom = MyBase.Columns("nhom")
            Me.columndonvi = MyBase.Columns("donvi")
            Me.columnsoluong = MyBase.Columns("soluong")
            Me.columnhandung = MyBase.Columns("handung")
            Me.columngiagoc = MyBase.Columns("giagoc")
            Me.columndongia = MyBase.Columns("dongia")
            Me.columnstatus = MyBase.Columns("status")
            Me.columnnhom_ = MyBase.Columns("nhom_")
            Me.columncheck = MyBase.Columns("check")
            Me.columnc = MyBase.Columns("c")
            Me.columnquycach = MyBase.Columns("quycach")
            Me.columnsodangky = MyBase.Columns("sodangky")
            Me.columnnhacungcap = MyBase.Columns("nhacungcap")
            Me.columnnhasanxuat = MyBase.Columns("nhasanxuat")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnmathuoc = New Global.System.Data.DataColumn("mathuoc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmathuoc)
            Me.columnten_hluong = New Global.System.Data.DataColumn("ten_hluong", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnten_hluong)
            Me.columnsolo = New Global.System.Data.DataColumn("solo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsolo)
            Me.columnthanhphan = New Global.System.Data.DataColumn("thanhphan", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnthanhphan)
            Me.columnnhom = New Global.System.Data.DataColumn("nhom", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnhom)
            Me.columndonvi = New Global.System.Data.DataColumn("donvi", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndonvi)
            Me.columnsoluong = New Global.System.Data.DataColumn("soluong", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsoluong)
            Me.columnhandung = New Global.System.Data.DataColumn("handung", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnhandung)
            Me.columngiagoc = New Global.System.Data.DataColumn("giagoc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngiagoc)
            Me.columndongia = New Global.System.Data.DataColumn("dongia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndongia)
            Me.columnstatus = New Global.System.Data.DataColumn("status", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstatus)
            Me.columnnhom_ = New Global.System.Data.DataColumn("nhom_", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnhom_)
            Me.columncheck = New Global.System.Data.DataColumn("check", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncheck)
            Me.columnc = New Global.System.Data.DataColumn("c", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnc)
            Me.columnquycach = New Global.System.Data.DataColumn("quycach", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnquycach)
            Me.columnsodangky = New Global.System.Data.DataColumn("sodangky", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsodangky)
            Me.columnnhacungcap = New Global.System.Data.DataColumn("nhacungcap", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnhacungcap)
            Me.columnnhasanxuat = New Global.System.Data.DataColumn("nhasanxuat", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnhasanxuat)
            Me.columnstatus.DefaultValue = CType("Good",String)
            Me.columncheck.DefaultValue = CType(false,Boolean)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewtblImportRow() As tblImportRow
            Return CType(Me.NewRow,tblImportRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tblImportRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tblImportRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.tblImportRowChangedEvent) Is Nothing) Then
                RaiseEvent tblImportRowChanged(Me, New tblImportRowChangeEvent(CType(e.Row,tblImportRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.tblImportRowChangingEvent) Is Nothing) Then
                RaiseEvent tblImportRowChanging(Me, New tblImportRowChangeEvent(CType(e.Row,tblImportRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.tblImportRowDeletedEvent) Is Nothing) Then
                RaiseEvent tblImportRowDeleted(Me, New tblImportRowChangeEvent(CType(e.Row,tblImportRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.tblImportRowDeletingEvent) Is Nothing) Then
                RaiseEvent tblImportRowDeleting(Me, New tblImportRowChangeEvent(CType(e.Row,tblImportRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovetblImportRow(ByVal row As tblImportRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As dtsImport = New dtsImport
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "tblImportDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class tblImport1DataTable
        Inherits Global.System.Data.TypedTableBase(Of tblImport1Row)
        
        Private columnmathuoc As Global.System.Data.DataColumn
        
        Private columnten_hluong As Global.System.Data.DataColumn
        
        Private columnsolo As Global.System.Data.DataColumn
        
        Private columnthanhphan As Global.System.Data.DataColumn
        
        Private columnnhom As Global.System.Data.DataColumn
        
        Private columndonvi As Global.System.Data.DataColumn
        
        Private columnsoluong As Global.System.Data.DataColumn
        
        Private columnhandung As Global.System.Data.DataColumn
        
        Private columngiagoc As Global.System.Data.DataColumn
        
        Private columndongia As Global.System.Data.DataColumn
        
        Private columnstatus As Global.System.Data.DataColumn
        
        Private columnnhom_ As Global.System.Data.DataColumn
        
        Private columncheck As Global.System.Data.DataColumn
        
        Private columnc As Global.System.Data.DataColumn
        
        Private columnquycach As Global.System.Data.DataColumn
        
        Private columnsodangky As Global.System.Data.DataColumn
        
        Private columnnhacungcap As Global.System.Data.DataColumn
        
        Private columnnhasanxuat As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "tblImport1"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property mathuocColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmathuoc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ten_hluongColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnten_hluong
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property soloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsolo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property thanhphanColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnthanhphan
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nhomColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnhom
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property donviColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndonvi
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property soluongColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsoluong
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property handungColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnhandung
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property giagocColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columngiagoc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property dongiaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndongia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property statusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstatus
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nhom_Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnnhom_
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property checkColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncheck
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property cColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property quycachColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnquycach
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property sodangkyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsodangky
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nhacungcapColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnhacungcap
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nhasanxuatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnhasanxuat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Default Public ReadOnly Property Item(ByVal index As Integer) As tblImport1Row
            Get
                Return CType(Me.Rows(index),tblImport1Row)
            End Get
        End Property
        
        Public Event tblImport1RowChanging As tblImport1RowChangeEventHandler
        
        Public Event tblImport1RowChanged As tblImport1RowChangeEventHandler
        
        Public Event tblImport1RowDeleting As tblImport1RowChangeEventHandler
        
        Public Event tblImport1RowDeleted As tblImport1RowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddtblImport1Row(ByVal row As tblImport1Row)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddtblImport1Row(ByVal mathuoc As String, ByVal ten_hluong As String, ByVal solo As String, ByVal thanhphan As String, ByVal nhom As String, ByVal donvi As String, ByVal soluong As String, ByVal handung As String, ByVal giagoc As String, ByVal dongia As String, ByVal status As String, ByVal nhom_ As String, ByVal check As Boolean, ByVal c As Decimal, ByVal quycach As String, ByVal sodangky As String, ByVal nhacungcap As String, ByVal nhasanxuat As String) As tblImport1Row
            Dim rowtblImport1Row As tblImport1Row = CType(Me.NewRow,tblImport1Row)
            Dim columnValuesArray() As Object = New Object() {mathuoc, ten_hluong, solo, thanhphan, nhom, donvi, soluong, handung, giagoc, dongia, status, nhom_, check, c, quycach, sodangky, nhacungcap, nhasanxuat}
            rowtblImport1Row.ItemArray = columnValuesArray
            Me.Rows.Add(rowtblImport1Row)
            Return rowtblImport1Row
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As tblImport1DataTable = CType(MyBase.Clone,tblImport1DataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New tblImport1DataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnmathuoc = MyBase.Columns("mathuoc")
            Me.columnten_hluong = MyBase.Columns("ten_hluong")
            Me.columnsolo = MyBase.Columns("solo")
            Me.columnthanhphan = MyBase.Columns("thanhphan")
            Me.columnnhom = MyBase.Columns("nhom")
            Me.columndonvi = MyBase.Columns("donvi")
            Me.columnsoluong = MyBase.Columns("soluong")
            Me.columnhandung = MyBase.Columns("handung")
            Me.columngiagoc = MyBase.Columns("giagoc")
            Me.columndongia = MyBase.Columns("dongia")
            Me.columnstatus = MyBase.Columns("status")
            Me.columnnhom_ = MyBase.Columns("nhom_")
            Me.columncheck = MyBase.Columns("check")
            Me.columnc = MyBase.Columns("c")
            Me.columnquycach = MyBase.Columns("quycach")
            Me.columnsodangky = MyBase.Columns("sodangky")
            Me.columnnhacungcap = MyBase.Columns("nhacungcap")
            Me.columnnhasanxuat = MyBase.Columns("nhasanxuat")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnmathuoc = New Global.System.Data.DataColumn("mathuoc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmathuoc)
            Me.columnten_hluong = New Global.System.Data.DataColumn("ten_hluong", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnten_hluong)
            Me.columnsolo = New Global.System.Data.DataColumn("solo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsolo)
            Me.columnthanhphan = New Global.System.Data.DataColumn("thanhphan", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnthanhphan)
            Me.columnnhom = New Global.System.Data.DataColumn("nhom", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnhom)
            Me.columndonvi = New Global.System.Data.DataColumn("donvi", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndonvi)
            Me.columnsoluong = New Global.System.Data.DataColumn("soluong", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsoluong)
            Me.columnhandung = New Global.System.Data.DataColumn("handung", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnhandung)
            Me.columngiagoc = New Global.System.Data.DataColumn("giagoc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngiagoc)
            Me.columndongia = New Global.System.Data.DataColumn("dongia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndongia)
            Me.columnstatus = New Global.System.Data.DataColumn("status", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstatus)
            Me.columnnhom_ = New Global.System.Data.DataColumn("nhom_", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnhom_)
            Me.columncheck = New Global.System.Data.DataColumn("check", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncheck)
            Me.columnc = New Global.System.Data.DataColumn("c", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnc)
            Me.columnquycach = New Global.System.Data.DataColumn("quycach", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnquycach)
            Me.columnsodangky = New Global.System.Data.DataColumn("sodangky", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsodangky)
            Me.columnnhacungcap = New Global.System.Data.DataColumn("nhacungcap", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnhacungcap)
            Me.columnnhasanxuat = New Global.System.Data.DataColumn("nhasanxuat", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnhasanxuat)
            Me.columnstatus.DefaultValue = CType("Good",String)
            Me.columncheck.DefaultValue = CType(false,Boolean)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewtblImport1Row() As tblImport1Row
            Return CType(Me.NewRow,tblImport1Row)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tblImport1Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tblImport1Row)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.tblImport1RowChangedEvent) Is Nothing) Then
                RaiseEvent tblImport1RowChanged(Me, New tblImport1RowChangeEvent(CType(e.Row,tblImport1Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.tblImport1RowChangingEvent) Is Nothing) Then
                RaiseEvent tblImport1RowChanging(Me, New tblImport1RowChangeEvent(CType(e.Row,tblImport1Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.tblImport1RowDeletedEvent) Is Nothing) Then
                RaiseEvent tblImport1RowDeleted(Me, New tblImport1RowChangeEvent(CType(e.Row,tblImport1Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.tblImport1RowDeletingEvent) Is Nothing) Then
                RaiseEvent tblImport1RowDeleting(Me, New tblImport1RowChangeEvent(CType(e.Row,tblImport1Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovetblImport1Row(ByVal row As tblImport1Row)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As dtsImport = New dtsImport
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "tblImport1DataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class tblImport2DataTable
        Inherits Global.System.Data.TypedTableBase(Of tblImport2Row)
        
        Private columnten_hluong As Global.System.Data.DataColumn
        
        Private columndonvi_them As Global.System.Data.DataColumn
        
        Private columnsoluong As Global.System.Data.DataColumn
        
        Private columnhandung As Global.System.Data.DataColumn
        
        Private columngiagoc As Global.System.Data.DataColumn
        
        Private columndongia As Global.System.Data.DataColumn
        
        Private columnstatus As Global.System.Data.DataColumn
        
        Private columncheck As Global.System.Data.DataColumn
        
        Private columnc As Global.System.Data.DataColumn
        
        Private columnten_hluong_them As Global.System.Data.DataColumn
        
        Private columnsolo_them As Global.System.Data.DataColumn
        
        Private columntonkho As Global.System.Data.DataColumn
        
        Private columnhandung_them As Global.System.Data.DataColumn
        
        Private columnthaydoi As Global.System.Data.DataColumn
        
        Private columnmathuoc_them As Global.System.Data.DataColumn
        
        Private columngiagoc_them As Global.System.Data.DataColumn
        
        Private columndongia_them As Global.System.Data.DataColumn
        
        Private columnthongtin As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "tblImport2"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ten_hluongColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnten_hluong
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property donvi_themColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndonvi_them
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property soluongColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsoluong
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property handungColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnhandung
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property giagocColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columngiagoc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property dongiaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndongia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property statusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstatus
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property checkColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncheck
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property cColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ten_hluong_themColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnten_hluong_them
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property solo_themColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsolo_them
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tonkhoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntonkho
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property handung_themColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnhandung_them
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property thaydoiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnthaydoi
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property mathuoc_themColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmathuoc_them
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property giagoc_themColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columngiagoc_them
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property dongia_themColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndongia_them
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property thongtinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnthongtin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Default Public ReadOnly Property Item(ByVal index As Integer) As tblImport2Row
            Get
                Return CType(Me.Rows(index),tblImport2Row)
            End Get
        End Property
        
        Public Event tblImport2RowChanging As tblImport2RowChangeEventHandler
        
        Public Event tblImport2RowChanged As tblImport2RowChangeEventHandler
        
        Public Event tblImport2RowDeleting As tblImport2RowChangeEventHandler
        
        Public Event tblImport2RowDeleted As tblImport2RowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddtblImport2Row(ByVal row As tblImport2Row)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddtblImport2Row(ByVal ten_hluong As String, ByVal donvi_them As String, ByVal soluong As String, ByVal handung As String, ByVal giagoc As String, ByVal dongia As String, ByVal status As String, ByVal check As Boolean, ByVal c As Decimal, ByVal ten_hluong_them As String, ByVal solo_them As String, ByVal tonkho As String, ByVal handung_them As String, ByVal thaydoi As String, ByVal mathuoc_them As String, ByVal giagoc_them As String, ByVal dongia_them As String, ByVal thongtin As String) As tblImport2Row
            Dim rowtblImport2Row As tblImport2Row = CType(Me.NewRow,tblImport2Row)
            Dim columnValuesArray() As Object = New Object() {ten_hluong, donvi_them, soluong, handung, giagoc, dongia, status, check, c, ten_hluong_them, solo_them, tonkho, handung_them, thaydoi, mathuoc_them, giagoc_them, dongia_them, thongtin}
            rowtblImport2Row.ItemArray = columnValuesArray
            Me.Rows.Add(rowtblImport2Row)
            Return rowtblImport2Row
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As tblImport2DataTable = CType(MyBase.Clone,tblImport2DataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New tblImport2DataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnten_hluong = MyBase.Columns("ten_hluong")
            Me.columndonvi_them = MyBase.Columns("donvi_them")
            Me.columnsoluong = MyBase.Columns("soluong")
            Me.columnhandung = MyBase.Columns("handung")
            Me.columngiagoc = MyBase.Columns("giagoc")
            Me.columndongia = MyBase.Columns("dongia")
            Me.columnstatus = MyBase.Columns("status")
            Me.columncheck = MyBase.Columns("check")
            Me.columnc = MyBase.Columns("c")
            Me.columnten_hluong_them = MyBase.Columns("ten_hluong_them")
            Me.columnsolo_them = MyBase.Columns("solo_them")
            Me.columntonkho = MyBase.Columns("tonkho")
            Me.columnhandung_them = MyBase.Columns("handung_them")
            Me.columnthaydoi = MyBase.Columns("thaydoi")
            Me.columnmathuoc_them = MyBase.Columns("mathuoc_them")
            Me.columngiagoc_them = MyBase.Columns("giagoc_them")
            Me.columndongia_them = MyBase.Columns("dongia_them")
            Me.columnthongtin = MyBase.Columns("thongtin")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnten_hluong = New Global.System.Data.DataColumn("ten_hluong", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnten_hluong)
            Me.columndonvi_them = New Global.System.Data.DataColumn("donvi_them", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndonvi_them)
            Me.columnsoluong = New Global.System.Data.DataColumn("soluong", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsoluong)
            Me.columnhandung = New Global.System.Data.DataColumn("handung", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnhandung)
            Me.columngiagoc = New Global.System.Data.DataColumn("giagoc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngiagoc)
            Me.columndongia = New Global.System.Data.DataColumn("dongia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndongia)
            Me.columnstatus = New Global.System.Data.DataColumn("status", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstatus)
            Me.columncheck = New Global.System.Data.DataColumn("check", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncheck)
            Me.columnc = New Global.System.Data.DataColumn("c", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnc)
            Me.columnten_hluong_them = New Global.System.Data.DataColumn("ten_hluong_them", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnten_hluong_them)
            Me.columnsolo_them = New Global.System.Data.DataColumn("solo_them", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsolo_them)
            Me.columntonkho = New Global.System.Data.DataColumn("tonkho", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntonkho)
            Me.columnhandung_them = New Global.System.Data.DataColumn("handung_them", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnhandung_them)
            Me.columnthaydoi = New Global.System.Data.DataColumn("thaydoi", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnthaydoi)
            Me.columnmathuoc_them = New Global.System.Data.DataColumn("mathuoc_them", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmathuoc_them)
            Me.columngiagoc_them = New Global.System.Data.DataColumn("giagoc_them", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngiagoc_them)
            Me.columndongia_them = New Global.System.Data.DataColumn("dongia_them", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndongia_them)
            Me.columnthongtin = New Global.System.Data.DataColumn("thongtin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnthongtin)
            Me.columndonvi_them.Caption = "donvi"
            Me.columnstatus.DefaultValue = CType("Good",String)
            Me.columncheck.DefaultValue = CType(false,Boolean)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewtblImport2Row() As tblImport2Row
            Return CType(Me.NewRow,tblImport2Row)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tblImport2Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tblImport2Row)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.tblImport2RowChangedEvent) Is Nothing) Then
                RaiseEvent tblImport2RowChanged(Me, New tblImport2RowChangeEvent(CType(e.Row,tblImport2Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.tblImport2RowChangingEvent) Is Nothing) Then
                RaiseEvent tblImport2RowChanging(Me, New tblImport2RowChangeEvent(CType(e.Row,tblImport2Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.tblImport2RowDeletedEvent) Is Nothing) Then
                RaiseEvent tblImport2RowDeleted(Me, New tblImport2RowChangeEvent(CType(e.Row,tblImport2Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.tblImport2RowDeletingEvent) Is Nothing) Then
                RaiseEvent tblImport2RowDeleting(Me, New tblImport2RowChangeEvent(CType(e.Row,tblImport2Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovetblImport2Row(ByVal row As tblImport2Row)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As dtsImport = New dtsImport
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "tblImport2DataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class tblImportRow
        Inherits Global.System.Data.DataRow
        
        Private tabletblImport As tblImportDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabletblImport = CType(Me.Table,tblImportDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property mathuoc() As String
            Get
                If Me.IsmathuocNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabletblImport.mathuocColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblImport.mathuocColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ten_hluong() As String
            Get
                If Me.Isten_hluongNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabletblImport.ten_hluongColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblImport.ten_hluongColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property solo() As String
            Get
                If Me.IssoloNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabletblImport.soloColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblImport.soloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property thanhphan() As String
            Get
                If Me.IsthanhphanNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabletblImport.thanhphanColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblImport.thanhphanColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nhom() As String
            Get
                If Me.IsnhomNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabletblImport.nhomColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblImport.nhomColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property donvi() As String
            Get
                If Me.IsdonviNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabletblImport.donviColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblImport.donviColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property soluong() As String
            Get
                If Me.IssoluongNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabletblImport.soluongColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblImport.soluongColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property handung() As String
            Get
                If Me.IshandungNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabletblImport.handungColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblImport.handungColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property giagoc() As String
            Get
                If Me.IsgiagocNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabletblImport.giagocColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblImport.giagocColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property dongia() As String
            Get
                If Me.IsdongiaNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabletblImport.dongiaColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblImport.dongiaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property status() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblImport.statusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'status' in table 'tblImport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblImport.statusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nhom_() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblImport.nhom_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nhom_' in table 'tblImport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblImport.nhom_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property check() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabletblImport.checkColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'check' in table 'tblImport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblImport.checkColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property c() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletblImport.cColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'c' in table 'tblImport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblImport.cColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property quycach() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblImport.quycachColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'quycach' in table 'tblImport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblImport.quycachColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property sodangky() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblImport.sodangkyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sodangky' in table 'tblImport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblImport.sodangkyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nhacungcap() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblImport.nhacungcapColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nhacungcap' in table 'tblImport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblImport.nhacungcapColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nhasanxuat() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblImport.nhasanxuatColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nhasanxuat' in table 'tblImport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblImport.nhasanxuatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsmathuocNull() As Boolean
            Return Me.IsNull(Me.tabletblImport.mathuocColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetmathuocNull()
            Me(Me.tabletblImport.mathuocColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isten_hluongNull() As Boolean
            Return Me.IsNull(Me.tabletblImport.ten_hluongColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setten_hluongNull()
            Me(Me.tabletblImport.ten_hluongColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IssoloNull() As Boolean
            Return Me.IsNull(Me.tabletblImport.soloColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetsoloNull()
            Me(Me.tabletblImport.soloColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsthanhphanNull() As Boolean
            Return Me.IsNull(Me.tabletblImport.thanhphanColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetthanhphanNull()
            Me(Me.tabletblImport.thanhphanColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsnhomNull() As Boolean
            Return Me.IsNull(Me.tabletblImport.nhomColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetnhomNull()
            Me(Me.tabletblImport.nhomColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdonviNull() As Boolean
            Return Me.IsNull(Me.tabletblImport.donviColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdonviNull()
            Me(Me.tabletblImport.donviColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IssoluongNull() As Boolean
            Return Me.IsNull(Me.tabletblImport.soluongColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetsoluongNull()
            Me(Me.tabletblImport.soluongColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IshandungNull() As Boolean
            Return Me.IsNull(Me.tabletblImport.handungColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SethandungNull()
            Me(Me.tabletblImport.handungColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsgiagocNull() As Boolean
            Return Me.IsNull(Me.tabletblImport.giagocColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetgiagocNull()
            Me(Me.tabletblImport.giagocColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdongiaNull() As Boolean
            Return Me.IsNull(Me.tabletblImport.dongiaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdongiaNull()
            Me(Me.tabletblImport.dongiaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsstatusNull() As Boolean
            Return Me.IsNull(Me.tabletblImport.statusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetstatusNull()
            Me(Me.tabletblImport.statusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnhom_Null() As Boolean
            Return Me.IsNull(Me.tabletblImport.nhom_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnhom_Null()
            Me(Me.tabletblImport.nhom_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscheckNull() As Boolean
            Return Me.IsNull(Me.tabletblImport.checkColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcheckNull()
            Me(Me.tabletblImport.checkColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscNull() As Boolean
            Return Me.IsNull(Me.tabletblImport.cColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcNull()
            Me(Me.tabletblImport.cColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsquycachNull() As Boolean
            Return Me.IsNull(Me.tabletblImport.quycachColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetquycachNull()
            Me(Me.tabletblImport.quycachColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IssodangkyNull() As Boolean
            Return Me.IsNull(Me.tabletblImport.sodangkyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetsodangkyNull()
            Me(Me.tabletblImport.sodangkyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsnhacungcapNull() As Boolean
            Return Me.IsNull(Me.tabletblImport.nhacungcapColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetnhacungcapNull()
            Me(Me.tabletblImport.nhacungcapColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsnhasanxuatNull() As Boolean
            Return Me.IsNull(Me.tabletblImport.nhasanxuatColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetnhasanxuatNull()
            Me(Me.tabletblImport.nhasanxuatColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class tblImport1Row
        Inherits Global.System.Data.DataRow
        
        Private tabletblImport1 As tblImport1DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabletblImport1 = CType(Me.Table,tblImport1DataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property mathuoc() As String
            Get
                If Me.IsmathuocNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabletblImport1.mathuocColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblImport1.mathuocColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ten_hluong() As String
            Get
                If Me.Isten_hluongNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabletblImport1.ten_hluongColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblImport1.ten_hluongColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property solo() As String
            Get
                If Me.IssoloNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabletblImport1.soloColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblImport1.soloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property thanhphan() As String
            Get
                If Me.IsthanhphanNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabletblImport1.thanhphanColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblImport1.thanhphanColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nhom() As String
            Get
                If Me.IsnhomNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabletblImport1.nhomColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblImport1.nhomColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property donvi() As String
            Get
                If Me.IsdonviNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabletblImport1.donviColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblImport1.donviColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property soluong() As String
            Get
                If Me.IssoluongNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabletblImport1.soluongColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblImport1.soluongColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property handung() As String
            Get
                If Me.IshandungNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabletblImport1.handungColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblImport1.handungColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property giagoc() As String
            Get
                If Me.IsgiagocNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabletblImport1.giagocColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblImport1.giagocColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property dongia() As String
            Get
                If Me.IsdongiaNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabletblImport1.dongiaColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblImport1.dongiaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property status() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblImport1.statusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'status' in table 'tblImport1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblImport1.statusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nhom_() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblImport1.nhom_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nhom_' in table 'tblImport1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblImport1.nhom_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property check() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabletblImport1.checkColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'check' in table 'tblImport1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblImport1.checkColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property c() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletblImport1.cColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'c' in table 'tblImport1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblImport1.cColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property quycach() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblImport1.quycachColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'quycach' in table 'tblImport1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblImport1.quycachColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property sodangky() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblImport1.sodangkyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sodangky' in table 'tblImport1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblImport1.sodangkyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nhacungcap() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblImport1.nhacungcapColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nhacungcap' in table 'tblImport1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblImport1.nhacungcapColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nhasanxuat() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblImport1.nhasanxuatColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nhasanxuat' in table 'tblImport1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblImport1.nhasanxuatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsmathuocNull() As Boolean
            Return Me.IsNull(Me.tabletblImport1.mathuocColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetmathuocNull()
            Me(Me.tabletblImport1.mathuocColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isten_hluongNull() As Boolean
            Return Me.IsNull(Me.tabletblImport1.ten_hluongColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setten_hluongNull()
            Me(Me.tabletblImport1.ten_hluongColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IssoloNull() As Boolean
            Return Me.IsNull(Me.tabletblImport1.soloColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetsoloNull()
            Me(Me.tabletblImport1.soloColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsthanhphanNull() As Boolean
            Return Me.IsNull(Me.tabletblImport1.thanhphanColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetthanhphanNull()
            Me(Me.tabletblImport1.thanhphanColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsnhomNull() As Boolean
            Return Me.IsNull(Me.tabletblImport1.nhomColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetnhomNull()
            Me(Me.tabletblImport1.nhomColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdonviNull() As Boolean
            Return Me.IsNull(Me.tabletblImport1.donviColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdonviNull()
            Me(Me.tabletblImport1.donviColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IssoluongNull() As Boolean
            Return Me.IsNull(Me.tabletblImport1.soluongColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetsoluongNull()
            Me(Me.tabletblImport1.soluongColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IshandungNull() As Boolean
            Return Me.IsNull(Me.tabletblImport1.handungColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SethandungNull()
            Me(Me.tabletblImport1.handungColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsgiagocNull() As Boolean
            Return Me.IsNull(Me.tabletblImport1.giagocColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetgiagocNull()
            Me(Me.tabletblImport1.giagocColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdongiaNull() As Boolean
            Return Me.IsNull(Me.tabletblImport1.dongiaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdongiaNull()
            Me(Me.tabletblImport1.dongiaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsstatusNull() As Boolean
            Return Me.IsNull(Me.tabletblImport1.statusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetstatusNull()
            Me(Me.tabletblImport1.statusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnhom_Null() As Boolean
            Return Me.IsNull(Me.tabletblImport1.nhom_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnhom_Null()
            Me(Me.tabletblImport1.nhom_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscheckNull() As Boolean
            Return Me.IsNull(Me.tabletblImport1.checkColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcheckNull()
            Me(Me.tabletblImport1.checkColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscNull() As Boolean
            Return Me.IsNull(Me.tabletblImport1.cColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcNull()
            Me(Me.tabletblImport1.cColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsquycachNull() As Boolean
            Return Me.IsNull(Me.tabletblImport1.quycachColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetquycachNull()
            Me(Me.tabletblImport1.quycachColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IssodangkyNull() As Boolean
            Return Me.IsNull(Me.tabletblImport1.sodangkyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetsodangkyNull()
            Me(Me.tabletblImport1.sodangkyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsnhacungcapNull() As Boolean
            Return Me.IsNull(Me.tabletblImport1.nhacungcapColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetnhacungcapNull()
            Me(Me.tabletblImport1.nhacungcapColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsnhasanxuatNull() As Boolean
            Return Me.IsNull(Me.tabletblImport1.nhasanxuatColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetnhasanxuatNull()
            Me(Me.tabletblImport1.nhasanxuatColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class tblImport2Row
        Inherits Global.System.Data.DataRow
        
        Private tabletblImport2 As tblImport2DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabletblImport2 = CType(Me.Table,tblImport2DataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ten_hluong() As String
            Get
                If Me.Isten_hluongNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabletblImport2.ten_hluongColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblImport2.ten_hluongColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property donvi_them() As String
            Get
                If Me.Isdonvi_themNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabletblImport2.donvi_themColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblImport2.donvi_themColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property soluong() As String
            Get
                If Me.IssoluongNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabletblImport2.soluongColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblImport2.soluongColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property handung() As String
            Get
                If Me.IshandungNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabletblImport2.handungColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblImport2.handungColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property giagoc() As String
            Get
                If Me.IsgiagocNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabletblImport2.giagocColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblImport2.giagocColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property dongia() As String
            Get
                If Me.IsdongiaNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabletblImport2.dongiaColumn),String)
                End If
            End Get
            Set
                Me(Me.tabletblImport2.dongiaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property status() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblImport2.statusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'status' in table 'tblImport2' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblImport2.statusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property check() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabletblImport2.checkColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'check' in table 'tblImport2' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblImport2.checkColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property c() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletblImport2.cColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'c' in table 'tblImport2' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblImport2.cColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ten_hluong_them() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblImport2.ten_hluong_themColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ten_hluong_them' in table 'tblImport2' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblImport2.ten_hluong_themColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property solo_them() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblImport2.solo_themColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'solo_them' in table 'tblImport2' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblImport2.solo_themColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tonkho() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblImport2.tonkhoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tonkho' in table 'tblImport2' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblImport2.tonkhoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property handung_them() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblImport2.handung_themColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'handung_them' in table 'tblImport2' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblImport2.handung_themColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property thaydoi() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblImport2.thaydoiColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'thaydoi' in table 'tblImport2' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblImport2.thaydoiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property mathuoc_them() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblImport2.mathuoc_themColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'mathuoc_them' in table 'tblImport2' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblImport2.mathuoc_themColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property giagoc_them() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblImport2.giagoc_themColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'giagoc_them' in table 'tblImport2' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblImport2.giagoc_themColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property dongia_them() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblImport2.dongia_themColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dongia_them' in table 'tblImport2' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblImport2.dongia_themColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property thongtin() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblImport2.thongtinColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'thongtin' in table 'tblImport2' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblImport2.thongtinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isten_hluongNull() As Boolean
            Return Me.IsNull(Me.tabletblImport2.ten_hluongColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setten_hluongNull()
            Me(Me.tabletblImport2.ten_hluongColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdonvi_themNull() As Boolean
            Return Me.IsNull(Me.tabletblImport2.donvi_themColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdonvi_themNull()
            Me(Me.tabletblImport2.donvi_themColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IssoluongNull() As Boolean
            Return Me.IsNull(Me.tabletblImport2.soluongColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetsoluongNull()
            Me(Me.tabletblImport2.soluongColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IshandungNull() As Boolean
            Return Me.IsNull(Me.tabletblImport2.handungColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SethandungNull()
            Me(Me.tabletblImport2.handungColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsgiagocNull() As Boolean
            Return Me.IsNull(Me.tabletblImport2.giagocColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetgiagocNull()
            Me(Me.tabletblImport2.giagocColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdongiaNull() As Boolean
            Return Me.IsNull(Me.tabletblImport2.dongiaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdongiaNull()
            Me(Me.tabletblImport2.dongiaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsstatusNull() As Boolean
            Return Me.IsNull(Me.tabletblImport2.statusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetstatusNull()
            Me(Me.tabletblImport2.statusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscheckNull() As Boolean
            Return Me.IsNull(Me.tabletblImport2.checkColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcheckNull()
            Me(Me.tabletblImport2.checkColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscNull() As Boolean
            Return Me.IsNull(Me.tabletblImport2.cColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcNull()
            Me(Me.tabletblImport2.cColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isten_hluong_themNull() As Boolean
            Return Me.IsNull(Me.tabletblImport2.ten_hluong_themColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setten_hluong_themNull()
            Me(Me.tabletblImport2.ten_hluong_themColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Issolo_themNull() As Boolean
            Return Me.IsNull(Me.tabletblImport2.solo_themColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setsolo_themNull()
            Me(Me.tabletblImport2.solo_themColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstonkhoNull() As Boolean
            Return Me.IsNull(Me.tabletblImport2.tonkhoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettonkhoNull()
            Me(Me.tabletblImport2.tonkhoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ishandung_themNull() As Boolean
            Return Me.IsNull(Me.tabletblImport2.handung_themColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Sethandung_themNull()
            Me(Me.tabletblImport2.handung_themColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsthaydoiNull() As Boolean
            Return Me.IsNull(Me.tabletblImport2.thaydoiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetthaydoiNull()
            Me(Me.tabletblImport2.thaydoiColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ismathuoc_themNull() As Boolean
            Return Me.IsNull(Me.tabletblImport2.mathuoc_themColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setmathuoc_themNull()
            Me(Me.tabletblImport2.mathuoc_themColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isgiagoc_themNull() As Boolean
            Return Me.IsNull(Me.tabletblImport2.giagoc_themColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setgiagoc_themNull()
            Me(Me.tabletblImport2.giagoc_themColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdongia_themNull() As Boolean
            Return Me.IsNull(Me.tabletblImport2.dongia_themColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdongia_themNull()
            Me(Me.tabletblImport2.dongia_themColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsthongtinNull() As Boolean
            Return Me.IsNull(Me.tabletblImport2.thongtinColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetthongtinNull()
            Me(Me.tabletblImport2.thongtinColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class tblImportRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As tblImportRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As tblImportRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As tblImportRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class tblImport1RowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As tblImport1Row
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As tblImport1Row, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As tblImport1Row
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class tblImport2RowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As tblImport2Row
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As tblImport2Row, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As tblImport2Row
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
