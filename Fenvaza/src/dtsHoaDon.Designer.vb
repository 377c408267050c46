<Global.System.ComponentModel.ToolboxItem(True), _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"), _
 Global.System.Xml.Serialization.XmlRootAttribute("dtsHoaDon"), _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"), _
 Global.System.Serializable(), _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
Partial Public Class dtsHoaDon
    Inherits Global.System.Data.DataSet

    Private tableHoaDon As HoaDonDataTable

    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("HoaDon")) Is Nothing) Then
                MyBase.Tables.Add(New HoaDonDataTable(ds.Tables("HoaDon")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.Browsable(False), _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property HoaDon() As HoaDonDataTable
        Get
            Return Me.tableHoaDon
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.BrowsableAttribute(True), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)> _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As Global.System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dtsHoaDon = CType(MyBase.Clone, dtsHoaDon)
        cln.InitVars()
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset()
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("HoaDon")) Is Nothing) Then
                MyBase.Tables.Add(New HoaDonDataTable(ds.Tables("HoaDon")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableHoaDon = CType(MyBase.Tables("HoaDon"), HoaDonDataTable)
        If (initTable = True) Then
            If (Not (Me.tableHoaDon) Is Nothing) Then
                Me.tableHoaDon.InitVars()
            End If
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitClass()
        Me.DataSetName = "dtsHoaDon"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dtsHoaDon.xsd"
        Me.EnforceConstraints = True
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableHoaDon = New HoaDonDataTable()
        MyBase.Tables.Add(Me.tableHoaDon)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeHoaDon() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dtsHoaDon = New dtsHoaDon()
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
                    schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0

                        Do While ((s1.Position <> s1.Length) _
                                    AndAlso (s1.ReadByte = s2.ReadByte))

                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If

                Loop
            Finally
                If (Not (s1) Is Nothing) Then
                    s1.Close()
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close()
                End If
            End Try
        End If
        xs.Add(dsSchema)
        Return type
    End Function

    Public Delegate Sub HoaDonRowChangeEventHandler(ByVal sender As Object, ByVal e As HoaDonRowChangeEvent)

    <Global.System.Serializable(), _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class HoaDonDataTable
        Inherits Global.System.Data.TypedTableBase(Of HoaDonRow)

        Private columnmathuoc As Global.System.Data.DataColumn

        Private columnten_hluong As Global.System.Data.DataColumn

        Private columnslban As Global.System.Data.DataColumn

        Private columndonvi As Global.System.Data.DataColumn

        Private columnsolo As Global.System.Data.DataColumn

        Private columnsoluong As Global.System.Data.DataColumn

        Private columndongia As Global.System.Data.DataColumn

        Private columnthanhtien_thuc As Global.System.Data.DataColumn

        Private columnghichu As Global.System.Data.DataColumn

        Private columnngayban As Global.System.Data.DataColumn

        Private columnhoadonID As Global.System.Data.DataColumn

        Private columnnguoimua As Global.System.Data.DataColumn

        Private columnnguoiban As Global.System.Data.DataColumn

        Private columntienvon As Global.System.Data.DataColumn

        Private columndone As Global.System.Data.DataColumn

        Private columnsoluongX As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "HoaDon"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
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

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property mathuocColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmathuoc
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property ten_hluongColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnten_hluong
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property slbanColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnslban
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property donviColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndonvi
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property soloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsolo
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property soluongColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsoluong
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property dongiaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndongia
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property thanhtien_thucColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnthanhtien_thuc
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property ghichuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnghichu
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property ngaybanColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnngayban
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property hoadonIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnhoadonID
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property nguoimuaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnguoimua
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property nguoibanColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnguoiban
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property tienvonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntienvon
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property doneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndone
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property soluongXColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsoluongX
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As HoaDonRow
            Get
                Return CType(Me.Rows(index), HoaDonRow)
            End Get
        End Property

        Public Event HoaDonRowChanging As HoaDonRowChangeEventHandler

        Public Event HoaDonRowChanged As HoaDonRowChangeEventHandler

        Public Event HoaDonRowDeleting As HoaDonRowChangeEventHandler

        Public Event HoaDonRowDeleted As HoaDonRowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub AddHoaDonRow(ByVal row As HoaDonRow)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function AddHoaDonRow(ByVal mathuoc As String, ByVal ten_hluong As String, ByVal slban As String, ByVal donvi As String, ByVal solo As String, ByVal soluong As String, ByVal dongia As String, ByVal thanhtien_thuc As String, ByVal ghichu As String, ByVal ngayban As String, ByVal hoadonID As String, ByVal nguoimua As String, ByVal nguoiban As String, ByVal tienvon As String, ByVal done As String, ByVal soluongX As String) As HoaDonRow
            Dim rowHoaDonRow As HoaDonRow = CType(Me.NewRow, HoaDonRow)
            Dim columnValuesArray() As Object = New Object() {mathuoc, ten_hluong, slban, donvi, solo, soluong, dongia, thanhtien_thuc, ghichu, ngayban, hoadonID, nguoimua, nguoiban, tienvon, done, soluongX}
            rowHoaDonRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowHoaDonRow)
            Return rowHoaDonRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As HoaDonDataTable = CType(MyBase.Clone, HoaDonDataTable)
            cln.InitVars()
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New HoaDonDataTable()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            Me.columnmathuoc = MyBase.Columns("mathuoc")
            Me.columnten_hluong = MyBase.Columns("ten_hluong")
            Me.columnslban = MyBase.Columns("slban")
            Me.columndonvi = MyBase.Columns("donvi")
            Me.columnsolo = MyBase.Columns("solo")
            Me.columnsoluong = MyBase.Columns("soluong")
            Me.columndongia = MyBase.Columns("dongia")
            Me.columnthanhtien_thuc = MyBase.Columns("thanhtien_thuc")
            Me.columnghichu = MyBase.Columns("ghichu")
            Me.columnngayban = MyBase.Columns("ngayban")
            Me.columnhoadonID = MyBase.Columns("hoadonID")
            Me.columnnguoimua = MyBase.Columns("nguoimua")
            Me.columnnguoiban = MyBase.Columns("nguoiban")
            Me.columntienvon = MyBase.Columns("tienvon")
            Me.columndone = MyBase.Columns("done")
            Me.columnsoluongX = MyBase.Columns("soluongX")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitClass()
            Me.columnmathuoc = New Global.System.Data.DataColumn("mathuoc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmathuoc)
            Me.columnten_hluong = New Global.System.Data.DataColumn("ten_hluong", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnten_hluong)
            Me.columnslban = New Global.System.Data.DataColumn("slban", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnslban)
            Me.columndonvi = New Global.System.Data.DataColumn("donvi", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndonvi)
            Me.columnsolo = New Global.System.Data.DataColumn("solo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsolo)
            Me.columnsoluong = New Global.System.Data.DataColumn("soluong", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsoluong)
            Me.columndongia = New Global.System.Data.DataColumn("dongia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndongia)
            Me.columnthanhtien_thuc = New Global.System.Data.DataColumn("thanhtien_thuc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnthanhtien_thuc)
            Me.columnghichu = New Global.System.Data.DataColumn("ghichu", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnghichu)
            Me.columnngayban = New Global.System.Data.DataColumn("ngayban", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnngayban)
            Me.columnhoadonID = New Global.System.Data.DataColumn("hoadonID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnhoadonID)
            Me.columnnguoimua = New Global.System.Data.DataColumn("nguoimua", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnguoimua)
            Me.columnnguoiban = New Global.System.Data.DataColumn("nguoiban", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnguoiban)
            Me.columntienvon = New Global.System.Data.DataColumn("tienvon", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntienvon)
            Me.columndone = New Global.System.Data.DataColumn("done", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndone)
            Me.columnsoluongX = New Global.System.Data.DataColumn("soluongX", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsoluongX)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function NewHoaDonRow() As HoaDonRow
            Return CType(Me.NewRow, HoaDonRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New HoaDonRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(HoaDonRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.HoaDonRowChangedEvent) Is Nothing) Then
                RaiseEvent HoaDonRowChanged(Me, New HoaDonRowChangeEvent(CType(e.Row, HoaDonRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.HoaDonRowChangingEvent) Is Nothing) Then
                RaiseEvent HoaDonRowChanging(Me, New HoaDonRowChangeEvent(CType(e.Row, HoaDonRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.HoaDonRowDeletedEvent) Is Nothing) Then
                RaiseEvent HoaDonRowDeleted(Me, New HoaDonRowChangeEvent(CType(e.Row, HoaDonRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.HoaDonRowDeletingEvent) Is Nothing) Then
                RaiseEvent HoaDonRowDeleting(Me, New HoaDonRowChangeEvent(CType(e.Row, HoaDonRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemoveHoaDonRow(ByVal row As HoaDonRow)
            Me.Rows.Remove(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dtsHoaDon = New dtsHoaDon()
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
            attribute2.FixedValue = "HoaDonDataTable"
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
                        schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))


                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If

                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class HoaDonRow
        Inherits Global.System.Data.DataRow

        Private tableHoaDon As HoaDonDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableHoaDon = CType(Me.Table, HoaDonDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property mathuoc() As String
            Get
                Try
                    Return CType(Me(Me.tableHoaDon.mathuocColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'mathuoc' in table 'HoaDon' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoaDon.mathuocColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ten_hluong() As String
            Get
                Try
                    Return CType(Me(Me.tableHoaDon.ten_hluongColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ten_hluong' in table 'HoaDon' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoaDon.ten_hluongColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property slban() As String
            Get
                Try
                    Return CType(Me(Me.tableHoaDon.slbanColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'slban' in table 'HoaDon' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoaDon.slbanColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property donvi() As String
            Get
                Try
                    Return CType(Me(Me.tableHoaDon.donviColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'donvi' in table 'HoaDon' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoaDon.donviColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property solo() As String
            Get
                Try
                    Return CType(Me(Me.tableHoaDon.soloColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'solo' in table 'HoaDon' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoaDon.soloColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property soluong() As String
            Get
                Try
                    Return CType(Me(Me.tableHoaDon.soluongColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'soluong' in table 'HoaDon' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoaDon.soluongColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property dongia() As String
            Get
                Try
                    Return CType(Me(Me.tableHoaDon.dongiaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dongia' in table 'HoaDon' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoaDon.dongiaColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property thanhtien_thuc() As String
            Get
                Try
                    Return CType(Me(Me.tableHoaDon.thanhtien_thucColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'thanhtien_thuc' in table 'HoaDon' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoaDon.thanhtien_thucColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ghichu() As String
            Get
                Try
                    Return CType(Me(Me.tableHoaDon.ghichuColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ghichu' in table 'HoaDon' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoaDon.ghichuColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ngayban() As String
            Get
                Try
                    Return CType(Me(Me.tableHoaDon.ngaybanColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ngayban' in table 'HoaDon' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoaDon.ngaybanColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property hoadonID() As String
            Get
                Try
                    Return CType(Me(Me.tableHoaDon.hoadonIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'hoadonID' in table 'HoaDon' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoaDon.hoadonIDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property nguoimua() As String
            Get
                Try
                    Return CType(Me(Me.tableHoaDon.nguoimuaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nguoimua' in table 'HoaDon' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoaDon.nguoimuaColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property nguoiban() As String
            Get
                Try
                    Return CType(Me(Me.tableHoaDon.nguoibanColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nguoiban' in table 'HoaDon' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoaDon.nguoibanColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property tienvon() As String
            Get
                Try
                    Return CType(Me(Me.tableHoaDon.tienvonColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tienvon' in table 'HoaDon' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoaDon.tienvonColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property done() As String
            Get
                Try
                    Return CType(Me(Me.tableHoaDon.doneColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'done' in table 'HoaDon' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoaDon.doneColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property soluongX() As String
            Get
                Try
                    Return CType(Me(Me.tableHoaDon.soluongXColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'soluongX' in table 'HoaDon' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableHoaDon.soluongXColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsmathuocNull() As Boolean
            Return Me.IsNull(Me.tableHoaDon.mathuocColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetmathuocNull()
            Me(Me.tableHoaDon.mathuocColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isten_hluongNull() As Boolean
            Return Me.IsNull(Me.tableHoaDon.ten_hluongColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setten_hluongNull()
            Me(Me.tableHoaDon.ten_hluongColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsslbanNull() As Boolean
            Return Me.IsNull(Me.tableHoaDon.slbanColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetslbanNull()
            Me(Me.tableHoaDon.slbanColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsdonviNull() As Boolean
            Return Me.IsNull(Me.tableHoaDon.donviColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetdonviNull()
            Me(Me.tableHoaDon.donviColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IssoloNull() As Boolean
            Return Me.IsNull(Me.tableHoaDon.soloColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetsoloNull()
            Me(Me.tableHoaDon.soloColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IssoluongNull() As Boolean
            Return Me.IsNull(Me.tableHoaDon.soluongColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetsoluongNull()
            Me(Me.tableHoaDon.soluongColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsdongiaNull() As Boolean
            Return Me.IsNull(Me.tableHoaDon.dongiaColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetdongiaNull()
            Me(Me.tableHoaDon.dongiaColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isthanhtien_thucNull() As Boolean
            Return Me.IsNull(Me.tableHoaDon.thanhtien_thucColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setthanhtien_thucNull()
            Me(Me.tableHoaDon.thanhtien_thucColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsghichuNull() As Boolean
            Return Me.IsNull(Me.tableHoaDon.ghichuColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetghichuNull()
            Me(Me.tableHoaDon.ghichuColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsngaybanNull() As Boolean
            Return Me.IsNull(Me.tableHoaDon.ngaybanColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetngaybanNull()
            Me(Me.tableHoaDon.ngaybanColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IshoadonIDNull() As Boolean
            Return Me.IsNull(Me.tableHoaDon.hoadonIDColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SethoadonIDNull()
            Me(Me.tableHoaDon.hoadonIDColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsnguoimuaNull() As Boolean
            Return Me.IsNull(Me.tableHoaDon.nguoimuaColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetnguoimuaNull()
            Me(Me.tableHoaDon.nguoimuaColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsnguoibanNull() As Boolean
            Return Me.IsNull(Me.tableHoaDon.nguoibanColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetnguoibanNull()
            Me(Me.tableHoaDon.nguoibanColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IstienvonNull() As Boolean
            Return Me.IsNull(Me.tableHoaDon.tienvonColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SettienvonNull()
            Me(Me.tableHoaDon.tienvonColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsdoneNull() As Boolean
            Return Me.IsNull(Me.tableHoaDon.doneColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetdoneNull()
            Me(Me.tableHoaDon.doneColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IssoluongXNull() As Boolean
            Return Me.IsNull(Me.tableHoaDon.soluongXColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetsoluongXNull()
            Me(Me.tableHoaDon.soluongXColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class HoaDonRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As HoaDonRow

        Private eventAction As Global.System.Data.DataRowAction

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As HoaDonRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As HoaDonRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
