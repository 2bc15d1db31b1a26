''' <summary>
''' Holds one in-memory product table as a strongly typed ADO.NET DataSet and carries it through
''' binary serialization, XML serialization and designer use. The outer class owns the table and
''' caches it in tableGetCCMMProductsSelCmd. The IncludeSchema deserialization path, XML reading,
''' Clone and table removal each call InitVars to point that field at whatever table Tables now
''' holds. The nested table class defines fifteen typed columns in a fixed order and rebinds its own
''' column fields in the same way. Rows expose each column as a typed property that reads through
''' those fields. Row changes are raised again as typed events that carry a
''' GetCCMMProductsSelCmdRowChangeEvent.
''' </summary>
<Serializable(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.ComponentModel.ToolboxItem(true),  _
 System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 System.Xml.Serialization.XmlRootAttribute("DsCCMMProducts"),  _
 System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class DsCCMMProducts
    Inherits System.Data.DataSet
    
    ''' <summary>
    ''' Cached reference to the table named GetCCMMProductsSelCmd in Tables. InitClass sets it
    ''' directly; InitVars sets it by name lookup, which makes it Nothing when no such table exists.
    ''' SchemaChanged re-runs that lookup after any removal, so the field does not keep pointing at
    ''' a detached table.
    ''' </summary>
    Private tableGetCCMMProductsSelCmd As GetCCMMProductsSelCmdDataTable
    
    ''' <summary>
    ''' Starts as IncludeSchema, so serialized output carries the schema unless a caller switches to
    ''' ExcludeSchema before serializing. InitClass sets the same value again through the property.
    ''' </summary>
    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        ' BeginInit and EndInit bracket InitClass so the table and its settings are applied as one
        ' initialization step of the DataSet.
        Me.BeginInit
        Me.InitClass
        ' The handlers are attached only after InitClass has added the table, so the initial Add
        ' does not reach SchemaChanged. From here on, removing any table or relation rebinds the
        ' cached table field.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        ' Passing False asks the base constructor not to build the schema from the stream, because
        ' this constructor chooses its own path below. The binary path returns early after
        ' rebinding. The XML path rebuilds the schema, restores the data, then attaches the
        ' handlers.
        MyBase.New(info, context, false)
        ' Binary form needs no schema string here. InitVars(False) rebinds only the dataset's
        ' field and skips the table's InitVars, which the table's own serialization constructor
        ' already runs.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' In XML form the schema travels as a string under the key XmlSchema, and both branches
        ' below parse it.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With IncludeSchema the typed table is rebuilt from a scratch DataSet. With ExcludeSchema
        ' the schema is read straight into this instance and no InitVars call follows here.
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As System.Data.DataSet = New System.Data.DataSet()
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            ' The typed table is added holding only its name and settings, with no columns. The
            ' Merge below with MissingSchemaAction.Add supplies the columns, so InitVars has to
            ' run after Merge; before it, every column field would bind to Nothing.
            If (Not (ds.Tables("GetCCMMProductsSelCmd")) Is Nothing) Then
                MyBase.Tables.Add(New GetCCMMProductsSelCmdDataTable(ds.Tables("GetCCMMProductsSelCmd")))
            End If
            ' The dataset-level settings come from the serialized schema, not from InitClass
            ' defaults, so this instance keeps the sender's name, namespace, locale, case rule and
            ' constraint setting.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' preserveChanges False, and columns missing from the typed table are added from the
            ' scratch schema.
            Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' Loads the serialized rows into the tables built above, so it must follow the schema
        ' steps in both branches.
        Me.GetSerializationData(info, context)
        ' Attached last so the table additions made during deserialization do not pass through
        ' SchemaChanged.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property GetCCMMProductsSelCmd() As GetCCMMProductsSelCmdDataTable
        Get
            ' Returns the cached field, not a fresh lookup, so it reflects Tables as of the last
            ' InitClass, InitVars or SchemaChanged call.
            Return Me.tableGetCCMMProductsSelCmd
        End Get
    End Property
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.BrowsableAttribute(true),  _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
        Get
            ' Kept in this instance's own field. Clone copies it to the new instance, while the
            ' serialization constructor takes the mode from the stream and not from here.
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As System.Data.DataTableCollection
        Get
            ' Shadowed only to hide the collection from designer serialization; the base
            ' collection is returned unchanged.
            Return MyBase.Tables
        End Get
    End Property
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As System.Data.DataRelationCollection
        Get
            ' Shadowed for the same reason as Tables; no relations are defined on this DataSet.
            Return MyBase.Relations
        End Get
    End Property
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        ' This is the base DataSet override for building a derived schema. It runs the same
        ' InitClass setup as the public constructor but attaches no schema-change handlers.
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As System.Data.DataSet
        ' The base Clone copies the schema into a new instance of this type. The copy's cached
        ' table field still has to be rebound with InitVars, and the serialization mode is set
        ' explicitly so the clone serializes the same way.
        Dim cln As DsCCMMProducts = CType(MyBase.Clone,DsCCMMProducts)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Returning False keeps the designer from writing out Tables and Relations, because
        ' InitClass recreates the typed table whenever an instance is built.
        Return false
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
        ' Reads the DataSet from XML during XmlSerializer use. With an inline schema, Reset first
        ' drops the existing tables, including the one InitClass made. That lets the typed table
        ' be rebuilt from the incoming schema without a duplicate name.
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As System.Data.DataSet = New System.Data.DataSet()
            ' The scratch DataSet reads both schema and rows. Merge below then copies the rows
            ' into the rebuilt typed table.
            ds.ReadXml(reader)
            If (Not (ds.Tables("GetCCMMProductsSelCmd")) Is Nothing) Then
                MyBase.Tables.Add(New GetCCMMProductsSelCmdDataTable(ds.Tables("GetCCMMProductsSelCmd")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' After Merge the typed table has its columns and rows, and InitVars binds the dataset
            ' field and every column field to them.
            Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' Without an inline schema the XML is read into the existing typed table. InitVars
            ' then re-points the fields in case the read replaced anything.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        ' Round-trips the schema through memory. WriteXmlSchema fills the stream, and
        ' XmlSchema.Read parses it back into an object model for XmlSerializer.
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
        Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        ' Rewinding is required because the writer leaves Position at the end; the reader would
        ' otherwise start past the last byte and find no document.
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        ' Default form: rebinds the dataset field and then the table's column fields.
        Me.InitVars(true)
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' Looks the table up by name. When it is absent, the indexer yields Nothing and the field
        ' clears, which is how SchemaChanged forgets a removed table. initTable False leaves the
        ' table's column fields as they are.
        Me.tableGetCCMMProductsSelCmd = CType(MyBase.Tables("GetCCMMProductsSelCmd"),GetCCMMProductsSelCmdDataTable)
        If (initTable = true) Then
            If (Not (Me.tableGetCCMMProductsSelCmd) Is Nothing) Then
                Me.tableGetCCMMProductsSelCmd.InitVars
            End If
        End If
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        ' Sets the dataset's identity and creates its single typed table. GetTypedDataSetSchema
        ' and GetTypedTableSchema build a fresh instance to read the namespace set here.
        Me.DataSetName = "DsCCMMProducts"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DsCCMMProducts.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableGetCCMMProductsSelCmd = New GetCCMMProductsSelCmdDataTable()
        ' The table is added through MyBase.Tables directly; the field above already holds it, so
        ' no InitVars call is needed.
        MyBase.Tables.Add(Me.tableGetCCMMProductsSelCmd)
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeGetCCMMProductsSelCmd() As Boolean
        ' False keeps the designer from persisting the typed table property; InitClass recreates
        ' it.
        Return false
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals trigger a rebind. Removing the product table makes InitVars set the cached
        ' field to Nothing. Additions are handled by the code that adds, such as InitClass or the
        ' InitVars calls after Merge.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        ' Supplies the XmlSerializer schema for this type: a complex type whose content is any
        ' element from the dataset namespace. The dataset's own schema is added to xs as well.
        Dim ds As DsCCMMProducts = New DsCCMMProducts()
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
        Dim any As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        ' The dataset schema is compared by its serialized bytes against every schema xs already
        ' holds for the same target namespace. A byte-identical match means nothing is added; a
        ' different schema under that namespace does not block the add.
        Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream()
            Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream()
            Try 
                Dim schema As System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,System.Xml.Schema.XmlSchema)
                    ' s2 is truncated before each write so bytes from a longer earlier schema do
                    ' not remain in it.
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Lengths are compared first so schemas of different size are skipped without
                    ' a byte scan. Example: two 900-byte streams are read in step. A mismatch on
                    ' the 41st byte stops the loop with s1.Position 41, the check below fails, and
                    ' the next schema is tried. If all 900 bytes match, Position equals Length and
                    ' the type is returned without adding.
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
                ' Runs on every exit, including the early Return on a match, so both memory
                ' streams are closed.
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        ' Reached when xs has no schema for the namespace or none of its schemas matched byte for
        ' byte.
        xs.Add(dsSchema)
        Return type
    End Function
    
    ''' <summary>
    ''' Signature shared by the four typed row events the table raises.
    ''' </summary>
    Public Delegate Sub GetCCMMProductsSelCmdRowChangeEventHandler(ByVal sender As Object, ByVal e As GetCCMMProductsSelCmdRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable(),  _
     System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class GetCCMMProductsSelCmdDataTable
        Inherits System.Data.DataTable
        Implements System.Collections.IEnumerable
        
        ''' <summary>
        ''' Column fields are set either by InitClass for a new table or by InitVars for a table
        ''' whose columns came from elsewhere, such as deserialization, Merge or Clone. Every typed
        ''' row property reads its value through one of these fields.
        ''' </summary>
        Private columnPLU As System.Data.DataColumn
        
        Private columnItem_no As System.Data.DataColumn
        
        Private columnDescription As System.Data.DataColumn
        
        Private columnExt_Desc As System.Data.DataColumn
        
        Private columnQty As System.Data.DataColumn
        
        Private columnPrice As System.Data.DataColumn
        
        Private columnPrice_4 As System.Data.DataColumn
        
        Private columnCost As System.Data.DataColumn
        
        Private columnMatrixPLU As System.Data.DataColumn
        
        Private columnColors As System.Data.DataColumn
        
        Private columnSizes As System.Data.DataColumn
        
        Private columnWeight As System.Data.DataColumn
        
        Private columnVendorID As System.Data.DataColumn
        
        Private columnSF_ProductID As System.Data.DataColumn
        
        Private columnSF_ProdVariantID As System.Data.DataColumn
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            ' The name is set before InitClass, and the dataset's InitVars later finds the table
            ' by this name.
            Me.TableName = "GetCCMMProductsSelCmd"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' Example: a source with CaseSensitive True inside a DataSet with False gets True set
            ' here. If both are False, nothing is set and the table inherits from its new DataSet.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their string form, so two culture objects with the same name
            ' count as equal.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            ' The base constructor restores the columns from the stream, and InitVars binds the
            ' typed column fields to them by name.
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PLUColumn() As System.Data.DataColumn
            Get
                ' Each column accessor returns a field from InitClass or InitVars. It is Nothing
                ' when the table has no column of that name.
                Return Me.columnPLU
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Item_noColumn() As System.Data.DataColumn
            Get
                Return Me.columnItem_no
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DescriptionColumn() As System.Data.DataColumn
            Get
                Return Me.columnDescription
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Ext_DescColumn() As System.Data.DataColumn
            Get
                Return Me.columnExt_Desc
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QtyColumn() As System.Data.DataColumn
            Get
                Return Me.columnQty
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PriceColumn() As System.Data.DataColumn
            Get
                Return Me.columnPrice
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Price_4Column() As System.Data.DataColumn
            Get
                Return Me.columnPrice_4
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostColumn() As System.Data.DataColumn
            Get
                Return Me.columnCost
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MatrixPLUColumn() As System.Data.DataColumn
            Get
                Return Me.columnMatrixPLU
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ColorsColumn() As System.Data.DataColumn
            Get
                Return Me.columnColors
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SizesColumn() As System.Data.DataColumn
            Get
                Return Me.columnSizes
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WeightColumn() As System.Data.DataColumn
            Get
                Return Me.columnWeight
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VendorIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnVendorID
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SF_ProductIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnSF_ProductID
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SF_ProdVariantIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnSF_ProdVariantID
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' Same value as Rows.Count; hidden from the property browser.
                Return Me.Rows.Count
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As GetCCMMProductsSelCmdRow
            Get
                ' The cast holds because NewRowFromBuilder makes this table's rows
                ' GetCCMMProductsSelCmdRow objects. An index outside 0 to Count minus 1 fails
                ' inside Rows.
                Return CType(Me.Rows(index),GetCCMMProductsSelCmdRow)
            End Get
        End Property
        
        ''' <summary>
        ''' The four events are raised from the On-row overrides below, after the base DataTable has
        ''' raised its own untyped events.
        ''' </summary>
        Public Event GetCCMMProductsSelCmdRowChanging As GetCCMMProductsSelCmdRowChangeEventHandler
        
        Public Event GetCCMMProductsSelCmdRowChanged As GetCCMMProductsSelCmdRowChangeEventHandler
        
        Public Event GetCCMMProductsSelCmdRowDeleting As GetCCMMProductsSelCmdRowChangeEventHandler
        
        Public Event GetCCMMProductsSelCmdRowDeleted As GetCCMMProductsSelCmdRowChangeEventHandler
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddGetCCMMProductsSelCmdRow(ByVal row As GetCCMMProductsSelCmdRow)
            ' Adds a row made by NewGetCCMMProductsSelCmdRow. Constraint checks for PLU, VendorID
            ' and the other non-null columns apply when the row joins Rows.
            Me.Rows.Add(row)
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddGetCCMMProductsSelCmdRow(ByVal PLU As String, ByVal Item_no As String, ByVal Description As String, ByVal Ext_Desc As String, ByVal Qty As Double, ByVal Price As Double, ByVal Price_4 As Double, ByVal Cost As Double, ByVal MatrixPLU As String, ByVal Colors As String, ByVal Sizes As String, ByVal Weight As Double, ByVal VendorID As Integer, ByVal SF_ProductID As Integer, ByVal SF_ProdVariantID As Integer) As GetCCMMProductsSelCmdRow
            Dim rowGetCCMMProductsSelCmdRow As GetCCMMProductsSelCmdRow = CType(Me.NewRow,GetCCMMProductsSelCmdRow)
            Dim columnValuesArray() As Object = New Object() {PLU, Item_no, Description, Ext_Desc, Qty, Price, Price_4, Cost, MatrixPLU, Colors, Sizes, Weight, VendorID, SF_ProductID, SF_ProdVariantID}
            rowGetCCMMProductsSelCmdRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowGetCCMMProductsSelCmdRow)
            Return rowGetCCMMProductsSelCmdRow
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            ' Yields the untyped entries of Rows so the table works in For Each. Each item is a
            ' GetCCMMProductsSelCmdRow and can be cast back.
            Return Me.Rows.GetEnumerator
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As System.Data.DataTable
            ' The base Clone copies the columns through CreateInstance, but the copy's typed
            ' column fields still have to be bound by InitVars.
            Dim cln As GetCCMMProductsSelCmdDataTable = CType(MyBase.Clone,GetCCMMProductsSelCmdDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As System.Data.DataTable
            ' The base class uses this when it needs a blank table of the same type, so copies of
            ' this table stay typed.
            Return New GetCCMMProductsSelCmdDataTable()
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            ' Binds each field by column name. A missing column leaves its field Nothing and
            ' breaks the matching row property, which is why this runs only after the columns
            ' exist.
            Me.columnPLU = MyBase.Columns("PLU")
            Me.columnItem_no = MyBase.Columns("Item_no")
            Me.columnDescription = MyBase.Columns("Description")
            Me.columnExt_Desc = MyBase.Columns("Ext_Desc")
            Me.columnQty = MyBase.Columns("Qty")
            Me.columnPrice = MyBase.Columns("Price")
            Me.columnPrice_4 = MyBase.Columns("Price_4")
            Me.columnCost = MyBase.Columns("Cost")
            Me.columnMatrixPLU = MyBase.Columns("MatrixPLU")
            Me.columnColors = MyBase.Columns("Colors")
            Me.columnSizes = MyBase.Columns("Sizes")
            Me.columnWeight = MyBase.Columns("Weight")
            Me.columnVendorID = MyBase.Columns("VendorID")
            Me.columnSF_ProductID = MyBase.Columns("SF_ProductID")
            Me.columnSF_ProdVariantID = MyBase.Columns("SF_ProdVariantID")
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            ' Creates the fifteen columns in the order the value-array overload of
            ' AddGetCCMMProductsSelCmdRow relies on. The rules follow after all columns are added.
            Me.columnPLU = New System.Data.DataColumn("PLU", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPLU)
            Me.columnItem_no = New System.Data.DataColumn("Item_no", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnItem_no)
            Me.columnDescription = New System.Data.DataColumn("Description", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescription)
            Me.columnExt_Desc = New System.Data.DataColumn("Ext_Desc", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExt_Desc)
            Me.columnQty = New System.Data.DataColumn("Qty", GetType(Double), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQty)
            Me.columnPrice = New System.Data.DataColumn("Price", GetType(Double), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrice)
            Me.columnPrice_4 = New System.Data.DataColumn("Price_4", GetType(Double), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrice_4)
            Me.columnCost = New System.Data.DataColumn("Cost", GetType(Double), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCost)
            Me.columnMatrixPLU = New System.Data.DataColumn("MatrixPLU", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMatrixPLU)
            Me.columnColors = New System.Data.DataColumn("Colors", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColors)
            Me.columnSizes = New System.Data.DataColumn("Sizes", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSizes)
            Me.columnWeight = New System.Data.DataColumn("Weight", GetType(Double), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWeight)
            Me.columnVendorID = New System.Data.DataColumn("VendorID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVendorID)
            Me.columnSF_ProductID = New System.Data.DataColumn("SF_ProductID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSF_ProductID)
            Me.columnSF_ProdVariantID = New System.Data.DataColumn("SF_ProdVariantID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSF_ProdVariantID)
            ' PLU, VendorID, SF_ProductID and SF_ProdVariantID reject DBNull, which is why their
            ' row getters have no null handling and no IsNull or SetNull pair.
            Me.columnPLU.AllowDBNull = false
            ' String length limits apply on assignment. Example: a PLU of 26 characters exceeds
            ' its limit of 25 and is refused, while a 25-character one is accepted.
            Me.columnPLU.MaxLength = 25
            Me.columnItem_no.MaxLength = 20
            Me.columnDescription.MaxLength = 40
            Me.columnExt_Desc.MaxLength = 215
            ' Qty is the only column marked read-only, so writes through the row's Qty property
            ' are governed by that flag even though a setter exists.
            Me.columnQty.ReadOnly = true
            Me.columnMatrixPLU.MaxLength = 25
            Me.columnColors.MaxLength = 20
            Me.columnSizes.MaxLength = 20
            Me.columnVendorID.AllowDBNull = false
            Me.columnSF_ProductID.AllowDBNull = false
            Me.columnSF_ProdVariantID.AllowDBNull = false
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewGetCCMMProductsSelCmdRow() As GetCCMMProductsSelCmdRow
            ' Returns a detached row with this table's schema. It joins the table only through
            ' AddGetCCMMProductsSelCmdRow or Rows.Add.
            Return CType(Me.NewRow,GetCCMMProductsSelCmdRow)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            ' Used whenever this table creates a row, so rows produced by NewRow, Merge or loading
            ' are all typed.
            Return New GetCCMMProductsSelCmdRow(builder)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As System.Type
            ' Tells the base class which row type this table holds, matching NewRowFromBuilder.
            Return GetType(GetCCMMProductsSelCmdRow)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As System.Data.DataRowChangeEventArgs)
            ' The base handler runs first, so untyped RowChanged listeners see the change before
            ' typed ones. The typed event is raised only when a handler is attached, which the
            ' hidden event field shows.
            MyBase.OnRowChanged(e)
            If (Not (Me.GetCCMMProductsSelCmdRowChangedEvent) Is Nothing) Then
                RaiseEvent GetCCMMProductsSelCmdRowChanged(Me, New GetCCMMProductsSelCmdRowChangeEvent(CType(e.Row,GetCCMMProductsSelCmdRow), e.Action))
            End If
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As System.Data.DataRowChangeEventArgs)
            ' Same order as OnRowChanged. An exception thrown by a typed Changing handler
            ' propagates and stops the change.
            MyBase.OnRowChanging(e)
            If (Not (Me.GetCCMMProductsSelCmdRowChangingEvent) Is Nothing) Then
                RaiseEvent GetCCMMProductsSelCmdRowChanging(Me, New GetCCMMProductsSelCmdRowChangeEvent(CType(e.Row,GetCCMMProductsSelCmdRow), e.Action))
            End If
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As System.Data.DataRowChangeEventArgs)
            ' Same order as OnRowChanged. The row passed here is already marked deleted, so
            ' reading its current values can fail.
            MyBase.OnRowDeleted(e)
            If (Not (Me.GetCCMMProductsSelCmdRowDeletedEvent) Is Nothing) Then
                RaiseEvent GetCCMMProductsSelCmdRowDeleted(Me, New GetCCMMProductsSelCmdRowChangeEvent(CType(e.Row,GetCCMMProductsSelCmdRow), e.Action))
            End If
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As System.Data.DataRowChangeEventArgs)
            ' Raised before the row is marked deleted, so handlers can still read its values.
            MyBase.OnRowDeleting(e)
            If (Not (Me.GetCCMMProductsSelCmdRowDeletingEvent) Is Nothing) Then
                RaiseEvent GetCCMMProductsSelCmdRowDeleting(Me, New GetCCMMProductsSelCmdRowChangeEvent(CType(e.Row,GetCCMMProductsSelCmdRow), e.Action))
            End If
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveGetCCMMProductsSelCmdRow(ByVal row As GetCCMMProductsSelCmdRow)
            ' Removes the row from the collection outright rather than marking it Deleted, so no
            ' deletion remains for later change tracking.
            Me.Rows.Remove(row)
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
            ' A fresh dataset is built only to read the namespace and the schema set by InitClass.
            Dim ds As DsCCMMProducts = New DsCCMMProducts()
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue is how the schema object model expresses an unbounded maxOccurs.
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' MaxOccurs keeps its default of 1, so exactly one diffgram element is expected.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "GetCCMMProductsSelCmdDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' A byte-identical schema already held for this namespace means xs is returned
            ' unchanged apart from the type; otherwise the schema is added below.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream()
                Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream()
                Try 
                    Dim schema As System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Lengths first, then a byte-by-byte scan. The loop ends at the first
                        ' unequal byte, and only a full scan with s1.Position equal to s1.Length
                        ' counts as a match.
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
                    ' Closes both streams on every exit, including the early Return.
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
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class GetCCMMProductsSelCmdRow
        Inherits System.Data.DataRow
        
        ''' <summary>
        ''' Cached from Me.Table once in the constructor; each property uses it to find its column
        ''' object.
        ''' </summary>
        Private tableGetCCMMProductsSelCmd As GetCCMMProductsSelCmdDataTable
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast holds because only NewRowFromBuilder of the typed table creates these rows.
            Me.tableGetCCMMProductsSelCmd = CType(Me.Table,GetCCMMProductsSelCmdDataTable)
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PLU() As String
            Get
                ' PLU disallows DBNull, so there is no StrongTypingException wrapper. A new row
                ' whose PLU was never set still holds DBNull, and reading it fails with a plain
                ' InvalidCastException.
                Return CType(Me(Me.tableGetCCMMProductsSelCmd.PLUColumn),String)
            End Get
            Set
                Me(Me.tableGetCCMMProductsSelCmd.PLUColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Item_no() As String
            Get
                Try 
                    ' A DBNull value cannot convert to String. The InvalidCastException is
                    ' rewrapped as a StrongTypingException naming the column, so call
                    ' IsItem_noNull first. Example: after SetItem_noNull, reading Item_no throws
                    ' instead of returning Nothing.
                    Return CType(Me(Me.tableGetCCMMProductsSelCmd.Item_noColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Item_no' in table 'GetCCMMProductsSelCmd' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGetCCMMProductsSelCmd.Item_noColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Description() As String
            Get
                Try 
                    Return CType(Me(Me.tableGetCCMMProductsSelCmd.DescriptionColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Description' in table 'GetCCMMProductsSelCmd' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGetCCMMProductsSelCmd.DescriptionColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ext_Desc() As String
            Get
                Try 
                    Return CType(Me(Me.tableGetCCMMProductsSelCmd.Ext_DescColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Ext_Desc' in table 'GetCCMMProductsSelCmd' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGetCCMMProductsSelCmd.Ext_DescColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Qty() As Double
            Get
                Try 
                    ' Numeric getters follow the same pattern. A DBNull Qty cannot convert to
                    ' Double, so reading it throws a StrongTypingException rather than returning
                    ' 0.
                    Return CType(Me(Me.tableGetCCMMProductsSelCmd.QtyColumn),Double)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Qty' in table 'GetCCMMProductsSelCmd' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGetCCMMProductsSelCmd.QtyColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Price() As Double
            Get
                Try 
                    ' Same rule for Price: test IsPriceNull before reading when the source may
                    ' leave the value empty.
                    Return CType(Me(Me.tableGetCCMMProductsSelCmd.PriceColumn),Double)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Price' in table 'GetCCMMProductsSelCmd' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGetCCMMProductsSelCmd.PriceColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Price_4() As Double
            Get
                Try 
                    ' Same DBNull rule as Price; Price_4 has its own IsPrice_4Null and
                    ' SetPrice_4Null pair.
                    Return CType(Me(Me.tableGetCCMMProductsSelCmd.Price_4Column),Double)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Price_4' in table 'GetCCMMProductsSelCmd' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGetCCMMProductsSelCmd.Price_4Column) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cost() As Double
            Get
                Try 
                    ' Same DBNull rule as Price; check IsCostNull first.
                    Return CType(Me(Me.tableGetCCMMProductsSelCmd.CostColumn),Double)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Cost' in table 'GetCCMMProductsSelCmd' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGetCCMMProductsSelCmd.CostColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MatrixPLU() As String
            Get
                Try 
                    ' MatrixPLU allows DBNull, unlike PLU, and has a 25-character limit; check
                    ' IsMatrixPLUNull before reading.
                    Return CType(Me(Me.tableGetCCMMProductsSelCmd.MatrixPLUColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'MatrixPLU' in table 'GetCCMMProductsSelCmd' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGetCCMMProductsSelCmd.MatrixPLUColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Colors() As String
            Get
                Try 
                    ' Colors and Sizes each allow DBNull and cap values at 20 characters.
                    Return CType(Me(Me.tableGetCCMMProductsSelCmd.ColorsColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Colors' in table 'GetCCMMProductsSelCmd' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGetCCMMProductsSelCmd.ColorsColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sizes() As String
            Get
                Try 
                    Return CType(Me(Me.tableGetCCMMProductsSelCmd.SizesColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Sizes' in table 'GetCCMMProductsSelCmd' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGetCCMMProductsSelCmd.SizesColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Weight() As Double
            Get
                Try 
                    ' Weight allows DBNull; check IsWeightNull before reading.
                    Return CType(Me(Me.tableGetCCMMProductsSelCmd.WeightColumn),Double)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Weight' in table 'GetCCMMProductsSelCmd' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGetCCMMProductsSelCmd.WeightColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VendorID() As Integer
            Get
                ' VendorID disallows DBNull, so there is no wrapper. A row that never received a
                ' value fails the cast with InvalidCastException.
                Return CType(Me(Me.tableGetCCMMProductsSelCmd.VendorIDColumn),Integer)
            End Get
            Set
                Me(Me.tableGetCCMMProductsSelCmd.VendorIDColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SF_ProductID() As Integer
            Get
                ' Same as VendorID: required, so there is no null helper and no wrapper.
                Return CType(Me(Me.tableGetCCMMProductsSelCmd.SF_ProductIDColumn),Integer)
            End Get
            Set
                Me(Me.tableGetCCMMProductsSelCmd.SF_ProductIDColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SF_ProdVariantID() As Integer
            Get
                ' Same as VendorID: required, so there is no null helper and no wrapper.
                Return CType(Me(Me.tableGetCCMMProductsSelCmd.SF_ProdVariantIDColumn),Integer)
            End Get
            Set
                Me(Me.tableGetCCMMProductsSelCmd.SF_ProdVariantIDColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsItem_noNull() As Boolean
            ' True when the stored value is DBNull. Use it to guard the Item_no getter, which
            ' throws in that case.
            Return Me.IsNull(Me.tableGetCCMMProductsSelCmd.Item_noColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetItem_noNull()
            ' Stores DBNull rather than Nothing, since the getter above then reports the value as
            ' missing through IsItem_noNull.
            Me(Me.tableGetCCMMProductsSelCmd.Item_noColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescriptionNull() As Boolean
            ' Guards the Description getter, which throws on DBNull.
            Return Me.IsNull(Me.tableGetCCMMProductsSelCmd.DescriptionColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescriptionNull()
            Me(Me.tableGetCCMMProductsSelCmd.DescriptionColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsExt_DescNull() As Boolean
            Return Me.IsNull(Me.tableGetCCMMProductsSelCmd.Ext_DescColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetExt_DescNull()
            Me(Me.tableGetCCMMProductsSelCmd.Ext_DescColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQtyNull() As Boolean
            ' Guards the Qty getter. Qty is read-only, so SetQtyNull below is governed by the same
            ' flag as the setter.
            Return Me.IsNull(Me.tableGetCCMMProductsSelCmd.QtyColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQtyNull()
            Me(Me.tableGetCCMMProductsSelCmd.QtyColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPriceNull() As Boolean
            ' Guards the Price getter, which throws on DBNull.
            Return Me.IsNull(Me.tableGetCCMMProductsSelCmd.PriceColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPriceNull()
            Me(Me.tableGetCCMMProductsSelCmd.PriceColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrice_4Null() As Boolean
            Return Me.IsNull(Me.tableGetCCMMProductsSelCmd.Price_4Column)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrice_4Null()
            Me(Me.tableGetCCMMProductsSelCmd.Price_4Column) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCostNull() As Boolean
            ' Guards the Cost getter, which throws on DBNull.
            Return Me.IsNull(Me.tableGetCCMMProductsSelCmd.CostColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCostNull()
            Me(Me.tableGetCCMMProductsSelCmd.CostColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMatrixPLUNull() As Boolean
            Return Me.IsNull(Me.tableGetCCMMProductsSelCmd.MatrixPLUColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMatrixPLUNull()
            Me(Me.tableGetCCMMProductsSelCmd.MatrixPLUColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColorsNull() As Boolean
            Return Me.IsNull(Me.tableGetCCMMProductsSelCmd.ColorsColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColorsNull()
            Me(Me.tableGetCCMMProductsSelCmd.ColorsColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSizesNull() As Boolean
            Return Me.IsNull(Me.tableGetCCMMProductsSelCmd.SizesColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSizesNull()
            Me(Me.tableGetCCMMProductsSelCmd.SizesColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWeightNull() As Boolean
            ' Guards the Weight getter, which throws on DBNull.
            Return Me.IsNull(Me.tableGetCCMMProductsSelCmd.WeightColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWeightNull()
            Me(Me.tableGetCCMMProductsSelCmd.WeightColumn) = System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class GetCCMMProductsSelCmdRowChangeEvent
        Inherits System.EventArgs
        
        ''' <summary>
        ''' The row that changed; the table passes e.Row cast to the typed row class.
        ''' </summary>
        Private eventRow As GetCCMMProductsSelCmdRow
        
        ''' <summary>
        ''' What happened to the row, taken unchanged from the DataRowChangeEventArgs that triggered
        ''' the event.
        ''' </summary>
        Private eventAction As System.Data.DataRowAction
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As GetCCMMProductsSelCmdRow, ByVal action As System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As GetCCMMProductsSelCmdRow
            Get
                ' Same row instance the table holds, not a copy, so edits through it change the
                ' table.
                Return Me.eventRow
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As System.Data.DataRowAction
            Get
                ' Lets a handler on the Changed event tell, for example, an Add from a Change or a
                ' Commit.
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
