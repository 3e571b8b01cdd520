'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("ItemListDS"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class ItemListDS
    Inherits Global.System.Data.DataSet
    
    Private tableItemList As ItemListDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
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
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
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
            If (Not (ds.Tables("ItemList")) Is Nothing) Then
                MyBase.Tables.Add(New ItemListDataTable(ds.Tables("ItemList")))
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
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ItemList() As ItemListDataTable
        Get
            Return Me.tableItemList
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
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
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As ItemListDS = CType(MyBase.Clone,ItemListDS)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXml(reader)
            If (Not (ds.Tables("ItemList")) Is Nothing) Then
                MyBase.Tables.Add(New ItemListDataTable(ds.Tables("ItemList")))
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
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableItemList = CType(MyBase.Tables("ItemList"),ItemListDataTable)
        If (initTable = true) Then
            If (Not (Me.tableItemList) Is Nothing) Then
                Me.tableItemList.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "ItemListDS"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/ItemListDS.xsd"
        Me.Locale = New Global.System.Globalization.CultureInfo("ru")
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableItemList = New ItemListDataTable
        MyBase.Tables.Add(Me.tableItemList)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeItemList() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As ItemListDS = New ItemListDS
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
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Delegate Sub ItemListRowChangeEventHandler(ByVal sender As Object, ByVal e As ItemListRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class ItemListDataTable
        Inherits Global.System.Data.TypedTableBase(Of ItemListRow)
        
        Private columnitem_id As Global.System.Data.DataColumn
        
        Private columnmanproc_id As Global.System.Data.DataColumn
        
        Private columngroup_id As Global.System.Data.DataColumn
        
        Private columnitem_number As Global.System.Data.DataColumn
        
        Private columnname As Global.System.Data.DataColumn
        
        Private columninventory_number As Global.System.Data.DataColumn
        
        Private columnmade_year As Global.System.Data.DataColumn
        
        Private columnquantity As Global.System.Data.DataColumn
        
        Private columnprice_balance As Global.System.Data.DataColumn
        
        Private columnprice_permanent As Global.System.Data.DataColumn
        
        Private columnprice_estimation As Global.System.Data.DataColumn
        
        Private columnprice_sold As Global.System.Data.DataColumn
        
        Private columnitem_exclude As Global.System.Data.DataColumn
        
        Private columnitem_deposit As Global.System.Data.DataColumn
        
        Private columnitem_sold As Global.System.Data.DataColumn
        
        Private columncomment As Global.System.Data.DataColumn
        
        Private columnclaim_id As Global.System.Data.DataColumn
        
        Private columndate_sold As Global.System.Data.DataColumn
        
        Private columnis_canceled As Global.System.Data.DataColumn
        
        Private columnsold_contract_number As Global.System.Data.DataColumn
        
        Private columnitem_sum As Global.System.Data.DataColumn
        
        Private columnvaluta As Global.System.Data.DataColumn
        
        Private columnbank As Global.System.Data.DataColumn
        
        Private columntype6 As Global.System.Data.DataColumn
        
        Private columng_name As Global.System.Data.DataColumn
        
        Private columnis_write_off As Global.System.Data.DataColumn
        
        Private columnwrite_off_reason As Global.System.Data.DataColumn
        
        Private columnwrite_off_date As Global.System.Data.DataColumn
        
        Private columnis_available As Global.System.Data.DataColumn
        
        Private columnat_balance As Global.System.Data.DataColumn
        
        Private columnauthor As Global.System.Data.DataColumn
        
        Private columntag As Global.System.Data.DataColumn
        
        Private columng_iscustom As Global.System.Data.DataColumn
        
        Private column_price_balance As Global.System.Data.DataColumn
        
        Private column_price_permanent As Global.System.Data.DataColumn
        
        Private column_price_estimation As Global.System.Data.DataColumn
        
        Private column_price_sold As Global.System.Data.DataColumn
        
        Private column_quantity As Global.System.Data.DataColumn
        
        Private columnjson As Global.System.Data.DataColumn
        
        Private columnhas_pinned_file As Global.System.Data.DataColumn
        
        Private columnis_personal As Global.System.Data.DataColumn
        
        Private columnreport_string As Global.System.Data.DataColumn
        
        Private columninventory_report As Global.System.Data.DataColumn
        
        Private columnprice_manager As Global.System.Data.DataColumn
        
        Private columncategory_id As Global.System.Data.DataColumn
        
        Private columnbidding_stage_id As Global.System.Data.DataColumn
        
        Private columnregion_code As Global.System.Data.DataColumn
        
        Private columnrecepient_all As Global.System.Data.DataColumn
        
        Private columnrecepient_pro As Global.System.Data.DataColumn
        
        Private columnrecepient_pro_json As Global.System.Data.DataColumn
        
        Private columnfedresurs_class_json As Global.System.Data.DataColumn
        
        Private columnat_dm_for_bidding As Global.System.Data.DataColumn
        
        Private columnowned_by_mortgagee As Global.System.Data.DataColumn
        
        Private columnowned_by_reason As Global.System.Data.DataColumn
        
        Private columnowned_by_price As Global.System.Data.DataColumn
        
        Private column_owned_by_text As Global.System.Data.DataColumn
        
        Private column_newItemId As Global.System.Data.DataColumn
        
        Private column_oldItemId As Global.System.Data.DataColumn
        
        Private columnreason_for_exclusion As Global.System.Data.DataColumn
        
        Private columnmethod_implementation As Global.System.Data.DataColumn
        
        Private columnis_sale_paid As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "ItemList"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property item_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnitem_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property manproc_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmanproc_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property group_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columngroup_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property item_numberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnitem_number
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnname
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property inventory_numberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columninventory_number
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property made_yearColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmade_year
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property quantityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnquantity
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property price_balanceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprice_balance
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property price_permanentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprice_permanent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property price_estimationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprice_estimation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property price_soldColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprice_sold
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property item_excludeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnitem_exclude
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property item_depositColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnitem_deposit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property item_soldColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnitem_sold
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property commentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncomment
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property claim_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnclaim_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property date_soldColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_sold
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property is_canceledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnis_canceled
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property sold_contract_numberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsold_contract_number
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property item_sumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnitem_sum
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property valutaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvaluta
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property bankColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbank
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property type6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columntype6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property g_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columng_name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property is_write_offColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnis_write_off
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property write_off_reasonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnwrite_off_reason
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property write_off_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnwrite_off_date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property is_availableColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnis_available
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property at_balanceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnat_balance
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property authorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnauthor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property tagColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntag
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property g_iscustomColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columng_iscustom
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _price_balanceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_price_balance
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _price_permanentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_price_permanent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _price_estimationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_price_estimation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _price_soldColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_price_sold
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _quantityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_quantity
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property jsonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnjson
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property has_pinned_fileColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnhas_pinned_file
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property is_personalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnis_personal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property report_stringColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnreport_string
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property inventory_reportColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columninventory_report
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property price_managerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprice_manager
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property category_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncategory_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property bidding_stage_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbidding_stage_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property region_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnregion_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property recepient_allColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrecepient_all
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property recepient_proColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrecepient_pro
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property recepient_pro_jsonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrecepient_pro_json
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property fedresurs_class_jsonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfedresurs_class_json
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property at_dm_for_biddingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnat_dm_for_bidding
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property owned_by_mortgageegColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnowned_by_mortgagee
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property owned_by_reasonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnowned_by_reason
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property owned_by_priceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnowned_by_price
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _owned_by_textColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_owned_by_text
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _newItemIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_newItemId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _oldItemIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_oldItemId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property reason_for_exclusionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnreason_for_exclusion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property method_implementationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmethod_implementation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property is_sale_paidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnis_sale_paid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As ItemListRow
            Get
                Return CType(Me.Rows(index),ItemListRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event ItemListRowChanging As ItemListRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event ItemListRowChanged As ItemListRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event ItemListRowDeleting As ItemListRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event ItemListRowDeleted As ItemListRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub AddItemListRow(ByVal row As ItemListRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function AddItemListRow( _
                    ByVal item_id As System.Guid,  _
                    ByVal manproc_id As System.Guid,  _
                    ByVal group_id As System.Guid,  _
                    ByVal item_number As Long,  _
                    ByVal name As String,  _
                    ByVal inventory_number As String,  _
                    ByVal made_year As Short,  _
                    ByVal quantity As Double,  _
                    ByVal price_balance As Double,  _
                    ByVal price_permanent As Double,  _
                    ByVal price_estimation As Double,  _
                    ByVal price_sold As Double,  _
                    ByVal item_exclude As Boolean,  _
                    ByVal item_deposit As Boolean,  _
                    ByVal item_sold As Boolean,  _
                    ByVal comment As String,  _
                    ByVal claim_id As System.Guid,  _
                    ByVal date_sold As Date,  _
                    ByVal is_canceled As Boolean,  _
                    ByVal sold_contract_number As String,  _
                    ByVal item_sum As Double,  _
                    ByVal valuta As String,  _
                    ByVal bank As System.Guid,  _
                    ByVal type6 As Integer,  _
                    ByVal g_name As String,  _
                    ByVal is_write_off As Boolean,  _
                    ByVal write_off_reason As String,  _
                    ByVal write_off_date As Date,  _
                    ByVal is_available As Boolean,  _
                    ByVal at_balance As Boolean,  _
                    ByVal author As System.Guid,  _
                    ByVal tag As Short,  _
                    ByVal g_iscustom As Boolean,  _
                    ByVal _price_balance As String,  _
                    ByVal _price_permanent As String,  _
                    ByVal _price_estimation As String,  _
                    ByVal _price_sold As String,  _
                    ByVal _quantity As String,  _
                    ByVal json As String,  _
                    ByVal has_pinned_file As Boolean,  _
                    ByVal is_personal As Boolean,  _
                    ByVal report_string As String,  _
                    ByVal inventory_report As String,  _
                    ByVal price_manager As Double,  _
                    ByVal category_id As Short,  _
                    ByVal bidding_stage_id As Short,  _
                    ByVal region_code As Short,  _
                    ByVal recepient_all As Boolean,  _
                    ByVal recepient_pro As Boolean,  _
                    ByVal recepient_pro_json As String,  _
                    ByVal fedresurs_class_json As String,  _
                    ByVal at_dm_for_bidding As Boolean,  _
                    ByVal owned_by_mortgagee As Boolean,  _
                    ByVal owned_by_reason As String,  _
                    ByVal owned_by_price As Double,  _
                    ByVal _owned_by_text As String,  _
                    ByVal _newItemId As System.Guid,  _
                    ByVal _oldItemId As System.Guid,  _
                    ByVal reason_for_exclusion As String,  _
                    ByVal method_implementation As String,  _
                    ByVal is_sale_paid As Boolean) As ItemListRow
            Dim rowItemListRow As ItemListRow = CType(Me.NewRow,ItemListRow)
            Dim columnValuesArray() As Object = New Object() {item_id, manproc_id, group_id, item_number, name, inventory_number, made_year, quantity, price_balance, price_permanent, price_estimation, price_sold, item_exclude, item_deposit, item_sold, comment, claim_id, date_sold, is_canceled, sold_contract_number, item_sum, valuta, bank, type6, g_name, is_write_off, write_off_reason, write_off_date, is_available, at_balance, author, tag, g_iscustom, _price_balance, _price_permanent, _price_estimation, _price_sold, _quantity, json, has_pinned_file, is_personal, report_string, inventory_report, price_manager, category_id, bidding_stage_id, region_code, recepient_all, recepient_pro, recepient_pro_json, fedresurs_class_json, at_dm_for_bidding, owned_by_mortgagee, owned_by_reason, owned_by_price, _owned_by_text, _newItemId, _oldItemId, reason_for_exclusion, method_implementation, is_sale_paid}
            rowItemListRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowItemListRow)
            Return rowItemListRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function FindByitem_idmanproc_idgroup_id(ByVal item_id As System.Guid, ByVal manproc_id As System.Guid, ByVal group_id As System.Guid) As ItemListRow
            Return CType(Me.Rows.Find(New Object() {item_id, manproc_id, group_id}),ItemListRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ItemListDataTable = CType(MyBase.Clone,ItemListDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ItemListDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnitem_id = MyBase.Columns("item_id")
            Me.columnmanproc_id = MyBase.Columns("manproc_id")
            Me.columngroup_id = MyBase.Columns("group_id")
            Me.columnitem_number = MyBase.Columns("item_number")
            Me.columnname = MyBase.Columns("name")
            Me.columninventory_number = MyBase.Columns("inventory_number")
            Me.columnmade_year = MyBase.Columns("made_year")
            Me.columnquantity = MyBase.Columns("quantity")
            Me.columnprice_balance = MyBase.Columns("price_balance")
            Me.columnprice_permanent = MyBase.Columns("price_permanent")
            Me.columnprice_estimation = MyBase.Columns("price_estimation")
            Me.columnprice_sold = MyBase.Columns("price_sold")
            Me.columnitem_exclude = MyBase.Columns("item_exclude")
            Me.columnitem_deposit = MyBase.Columns("item_deposit")
            Me.columnitem_sold = MyBase.Columns("item_sold")
            Me.columncomment = MyBase.Columns("comment")
            Me.columnclaim_id = MyBase.Columns("claim_id")
            Me.columndate_sold = MyBase.Columns("date_sold")
            Me.columnis_canceled = MyBase.Columns("is_canceled")
            Me.columnsold_contract_number = MyBase.Columns("sold_contract_number")
            Me.columnitem_sum = MyBase.Columns("item_sum")
            Me.columnvaluta = MyBase.Columns("valuta")
            Me.columnbank = MyBase.Columns("bank")
            Me.columntype6 = MyBase.Columns("type6")
            Me.columng_name = MyBase.Columns("g_name")
            Me.columnis_write_off = MyBase.Columns("is_write_off")
            Me.columnwrite_off_reason = MyBase.Columns("write_off_reason")
            Me.columnwrite_off_date = MyBase.Columns("write_off_date")
            Me.columnis_available = MyBase.Columns("is_available")
            Me.columnat_balance = MyBase.Columns("at_balance")
            Me.columnauthor = MyBase.Columns("author")
            Me.columntag = MyBase.Columns("tag")
            Me.columng_iscustom = MyBase.Columns("g_iscustom")
            Me.column_price_balance = MyBase.Columns("_price_balance")
            Me.column_price_permanent = MyBase.Columns("_price_permanent")
            Me.column_price_estimation = MyBase.Columns("_price_estimation")
            Me.column_price_sold = MyBase.Columns("_price_sold")
            Me.column_quantity = MyBase.Columns("_quantity")
            Me.columnjson = MyBase.Columns("json")
            Me.columnhas_pinned_file = MyBase.Columns("has_pinned_file")
            Me.columnis_personal = MyBase.Columns("is_personal")
            Me.columnreport_string = MyBase.Columns("report_string")
            Me.columninventory_report = MyBase.Columns("inventory_report")
            Me.columnprice_manager = MyBase.Columns("price_manager")
            Me.columncategory_id = MyBase.Columns("category_id")
            Me.columnbidding_stage_id = MyBase.Columns("bidding_stage_id")
            Me.columnregion_code = MyBase.Columns("region_code")
            Me.columnrecepient_all = MyBase.Columns("recepient_all")
            Me.columnrecepient_pro = MyBase.Columns("recepient_pro")
            Me.columnrecepient_pro_json = MyBase.Columns("recepient_pro_json")
            Me.columnfedresurs_class_json = MyBase.Columns("fedresurs_class_json")
            Me.columnat_dm_for_bidding = MyBase.Columns("at_dm_for_bidding")
            Me.columnowned_by_mortgagee = MyBase.Columns("owned_by_mortgagee")
            Me.columnowned_by_reason = MyBase.Columns("owned_by_reason")
            Me.columnowned_by_price = MyBase.Columns("owned_by_price")
            Me.column_owned_by_text = MyBase.Columns("_owned_by_text")
            Me.column_newItemId = MyBase.Columns("_newItemId")
            Me.column_oldItemId = MyBase.Columns("_oldItemId")
            Me.columnreason_for_exclusion = MyBase.Columns("reason_for_exclusion")
            Me.columnmethod_implementation = MyBase.Columns("method_implementation")
            Me.columnis_sale_paid = MyBase.Columns("is_sale_paid")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columnitem_id = New Global.System.Data.DataColumn("item_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem_id)
            Me.columnmanproc_id = New Global.System.Data.DataColumn("manproc_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmanproc_id)
            Me.columngroup_id = New Global.System.Data.DataColumn("group_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngroup_id)
            Me.columnitem_number = New Global.System.Data.DataColumn("item_number", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem_number)
            Me.columnname = New Global.System.Data.DataColumn("name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnname)
            Me.columninventory_number = New Global.System.Data.DataColumn("inventory_number", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columninventory_number)
            Me.columnmade_year = New Global.System.Data.DataColumn("made_year", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmade_year)
            Me.columnquantity = New Global.System.Data.DataColumn("quantity", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnquantity)
            Me.columnprice_balance = New Global.System.Data.DataColumn("price_balance", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprice_balance)
            Me.columnprice_permanent = New Global.System.Data.DataColumn("price_permanent", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprice_permanent)
            Me.columnprice_estimation = New Global.System.Data.DataColumn("price_estimation", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprice_estimation)
            Me.columnprice_sold = New Global.System.Data.DataColumn("price_sold", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprice_sold)
            Me.columnitem_exclude = New Global.System.Data.DataColumn("item_exclude", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem_exclude)
            Me.columnitem_deposit = New Global.System.Data.DataColumn("item_deposit", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem_deposit)
            Me.columnitem_sold = New Global.System.Data.DataColumn("item_sold", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem_sold)
            Me.columncomment = New Global.System.Data.DataColumn("comment", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncomment)
            Me.columnclaim_id = New Global.System.Data.DataColumn("claim_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnclaim_id)
            Me.columndate_sold = New Global.System.Data.DataColumn("date_sold", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_sold)
            Me.columnis_canceled = New Global.System.Data.DataColumn("is_canceled", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnis_canceled)
            Me.columnsold_contract_number = New Global.System.Data.DataColumn("sold_contract_number", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsold_contract_number)
            Me.columnitem_sum = New Global.System.Data.DataColumn("item_sum", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem_sum)
            Me.columnvaluta = New Global.System.Data.DataColumn("valuta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvaluta)
            Me.columnbank = New Global.System.Data.DataColumn("bank", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbank)
            Me.columntype6 = New Global.System.Data.DataColumn("type6", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntype6)
            Me.columng_name = New Global.System.Data.DataColumn("g_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columng_name)
            Me.columnis_write_off = New Global.System.Data.DataColumn("is_write_off", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnis_write_off)
            Me.columnwrite_off_reason = New Global.System.Data.DataColumn("write_off_reason", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnwrite_off_reason)
            Me.columnwrite_off_date = New Global.System.Data.DataColumn("write_off_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnwrite_off_date)
            Me.columnis_available = New Global.System.Data.DataColumn("is_available", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnis_available)
            Me.columnat_balance = New Global.System.Data.DataColumn("at_balance", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnat_balance)
            Me.columnauthor = New Global.System.Data.DataColumn("author", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnauthor)
            Me.columntag = New Global.System.Data.DataColumn("tag", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntag)
            Me.columng_iscustom = New Global.System.Data.DataColumn("g_iscustom", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columng_iscustom)
            Me.column_price_balance = New Global.System.Data.DataColumn("_price_balance", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_price_balance)
            Me.column_price_permanent = New Global.System.Data.DataColumn("_price_permanent", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_price_permanent)
            Me.column_price_estimation = New Global.System.Data.DataColumn("_price_estimation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_price_estimation)
            Me.column_price_sold = New Global.System.Data.DataColumn("_price_sold", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_price_sold)
            Me.column_quantity = New Global.System.Data.DataColumn("_quantity", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_quantity)
            Me.columnjson = New Global.System.Data.DataColumn("json", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnjson)
            Me.columnhas_pinned_file = New Global.System.Data.DataColumn("has_pinned_file", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnhas_pinned_file)
            Me.columnis_personal = New Global.System.Data.DataColumn("is_personal", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnis_personal)
            Me.columnreport_string = New Global.System.Data.DataColumn("report_string", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreport_string)
            Me.columninventory_report = New Global.System.Data.DataColumn("inventory_report", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columninventory_report)
            Me.columnprice_manager = New Global.System.Data.DataColumn("price_manager", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprice_manager)
            Me.columncategory_id = New Global.System.Data.DataColumn("category_id", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncategory_id)
            Me.columnbidding_stage_id = New Global.System.Data.DataColumn("bidding_stage_id", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbidding_stage_id)
            Me.columnregion_code = New Global.System.Data.DataColumn("region_code", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnregion_code)
            Me.columnrecepient_all = New Global.System.Data.DataColumn("recepient_all", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrecepient_all)
            Me.columnrecepient_pro = New Global.System.Data.DataColumn("recepient_pro", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrecepient_pro)
            Me.columnrecepient_pro_json = New Global.System.Data.DataColumn("recepient_pro_json", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrecepient_pro_json)
            Me.columnfedresurs_class_json = New Global.System.Data.DataColumn("fedresurs_class_json", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfedresurs_class_json)
            Me.columnat_dm_for_bidding = New Global.System.Data.DataColumn("at_dm_for_bidding", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnat_dm_for_bidding)
            Me.columnowned_by_mortgagee = New Global.System.Data.DataColumn("owned_by_mortgagee", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.columnowned_by_mortgagee.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "owned_by_mortgageegColumn")
            Me.columnowned_by_mortgagee.ExtendedProperties.Add("Generator_UserColumnName", "owned_by_mortgagee")
            MyBase.Columns.Add(Me.columnowned_by_mortgagee)
            Me.columnowned_by_reason = New Global.System.Data.DataColumn("owned_by_reason", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnowned_by_reason)
            Me.columnowned_by_price = New Global.System.Data.DataColumn("owned_by_price", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnowned_by_price)
            Me.column_owned_by_text = New Global.System.Data.DataColumn("_owned_by_text", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_owned_by_text)
            Me.column_newItemId = New Global.System.Data.DataColumn("_newItemId", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_newItemId)
            Me.column_oldItemId = New Global.System.Data.DataColumn("_oldItemId", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_oldItemId)
            Me.columnreason_for_exclusion = New Global.System.Data.DataColumn("reason_for_exclusion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreason_for_exclusion)
            Me.columnmethod_implementation = New Global.System.Data.DataColumn("method_implementation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmethod_implementation)
            Me.columnis_sale_paid = New Global.System.Data.DataColumn("is_sale_paid", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnis_sale_paid)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnitem_id, Me.columnmanproc_id, Me.columngroup_id}, true))
            Me.columnitem_id.AllowDBNull = false
            Me.columnmanproc_id.AllowDBNull = false
            Me.columngroup_id.AllowDBNull = false
            Me.columnname.DefaultValue = CType("",String)
            Me.columnitem_exclude.DefaultValue = CType(false,Boolean)
            Me.columnitem_deposit.DefaultValue = CType(false,Boolean)
            Me.columnitem_sold.DefaultValue = CType(false,Boolean)
            Me.columnis_canceled.DefaultValue = CType(false,Boolean)
            Me.columnis_write_off.DefaultValue = CType(false,Boolean)
            Me.columnis_available.DefaultValue = CType(false,Boolean)
            Me.columnat_balance.DefaultValue = CType(false,Boolean)
            Me.columng_iscustom.DefaultValue = CType(false,Boolean)
            Me.columnhas_pinned_file.DefaultValue = CType(false,Boolean)
            Me.columnis_personal.DefaultValue = CType(false,Boolean)
            Me.columncategory_id.DefaultValue = CType(0,Short)
            Me.columnbidding_stage_id.DefaultValue = CType(0,Short)
            Me.columnrecepient_all.DefaultValue = CType(false,Boolean)
            Me.columnrecepient_pro.DefaultValue = CType(false,Boolean)
            Me.columnat_dm_for_bidding.DefaultValue = CType(false,Boolean)
            Me.columnowned_by_mortgagee.DefaultValue = CType(false,Boolean)
            Me.columnowned_by_price.DefaultValue = CType(0,Double)
            Me.columnmethod_implementation.MaxLength = 255
            Me.columnis_sale_paid.DefaultValue = CType(false,Boolean)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function NewItemListRow() As ItemListRow
            Return CType(Me.NewRow,ItemListRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ItemListRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ItemListRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ItemListRowChanged(Me, New ItemListRowChangeEvent(CType(e.Row,ItemListRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ItemListRowChanging(Me, New ItemListRowChangeEvent(CType(e.Row,ItemListRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ItemListRowDeleted(Me, New ItemListRowChangeEvent(CType(e.Row,ItemListRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ItemListRowDeleting(Me, New ItemListRowChangeEvent(CType(e.Row,ItemListRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub RemoveItemListRow(ByVal row As ItemListRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As ItemListDS = New ItemListDS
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
            attribute2.FixedValue = "ItemListDataTable"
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
    Public Class ItemListRow
        Inherits Global.System.Data.DataRow
        
        Private tableItemList As ItemListDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableItemList = CType(Me.Table,ItemListDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property item_id() As System.Guid
            Get
                Return CType(Me(Me.tableItemList.item_idColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableItemList.item_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property manproc_id() As System.Guid
            Get
                Return CType(Me(Me.tableItemList.manproc_idColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableItemList.manproc_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property group_id() As System.Guid
            Get
                Return CType(Me(Me.tableItemList.group_idColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableItemList.group_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property item_number() As Long
            Get
                Try 
                    Return CType(Me(Me.tableItemList.item_numberColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'item_number' in table 'ItemList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableItemList.item_numberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property name() As String
            Get
                If Me.IsnameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableItemList.nameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableItemList.nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property inventory_number() As String
            Get
                If Me.Isinventory_numberNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableItemList.inventory_numberColumn),String)
                End If
            End Get
            Set
                Me(Me.tableItemList.inventory_numberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property made_year() As Short
            Get
                Try 
                    Return CType(Me(Me.tableItemList.made_yearColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'made_year' in table 'ItemList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableItemList.made_yearColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property quantity() As Double
            Get
                Try 
                    Return CType(Me(Me.tableItemList.quantityColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'quantity' in table 'ItemList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableItemList.quantityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property price_balance() As Double
            Get
                Try 
                    Return CType(Me(Me.tableItemList.price_balanceColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'price_balance' in table 'ItemList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableItemList.price_balanceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property price_permanent() As Double
            Get
                Try 
                    Return CType(Me(Me.tableItemList.price_permanentColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'price_permanent' in table 'ItemList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableItemList.price_permanentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property price_estimation() As Double
            Get
                Try 
                    Return CType(Me(Me.tableItemList.price_estimationColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'price_estimation' in table 'ItemList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableItemList.price_estimationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property price_sold() As Double
            Get
                If Me.Isprice_soldNull Then
                    Return CType(0,Double)
                Else
                    Return CType(Me(Me.tableItemList.price_soldColumn),Double)
                End If
            End Get
            Set
                Me(Me.tableItemList.price_soldColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property item_exclude() As Boolean
            Get
                If Me.Isitem_excludeNull Then
                    Return CType(false,Boolean)
                Else
                    Return CType(Me(Me.tableItemList.item_excludeColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableItemList.item_excludeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property item_deposit() As Boolean
            Get
                If Me.Isitem_depositNull Then
                    Return CType(false,Boolean)
                Else
                    Return CType(Me(Me.tableItemList.item_depositColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableItemList.item_depositColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property item_sold() As Boolean
            Get
                If Me.Isitem_soldNull Then
                    Return CType(false,Boolean)
                Else
                    Return CType(Me(Me.tableItemList.item_soldColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableItemList.item_soldColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property comment() As String
            Get
                If Me.IscommentNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableItemList.commentColumn),String)
                End If
            End Get
            Set
                Me(Me.tableItemList.commentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property claim_id() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableItemList.claim_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'claim_id' in table 'ItemList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableItemList.claim_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property date_sold() As Date
            Get
                Try 
                    Return CType(Me(Me.tableItemList.date_soldColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'date_sold' in table 'ItemList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableItemList.date_soldColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property is_canceled() As Boolean
            Get
                If Me.Isis_canceledNull Then
                    Return CType(false,Boolean)
                Else
                    Return CType(Me(Me.tableItemList.is_canceledColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableItemList.is_canceledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property sold_contract_number() As String
            Get
                If Me.Issold_contract_numberNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableItemList.sold_contract_numberColumn),String)
                End If
            End Get
            Set
                Me(Me.tableItemList.sold_contract_numberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property item_sum() As Double
            Get
                Try 
                    Return CType(Me(Me.tableItemList.item_sumColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'item_sum' in table 'ItemList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableItemList.item_sumColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property valuta() As String
            Get
                If Me.IsvalutaNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableItemList.valutaColumn),String)
                End If
            End Get
            Set
                Me(Me.tableItemList.valutaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property bank() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableItemList.bankColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'bank' in table 'ItemList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableItemList.bankColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property type6() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableItemList.type6Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'type6' in table 'ItemList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableItemList.type6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property g_name() As String
            Get
                If Me.Isg_nameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableItemList.g_nameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableItemList.g_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property is_write_off() As Boolean
            Get
                If Me.Isis_write_offNull Then
                    Return CType(false,Boolean)
                Else
                    Return CType(Me(Me.tableItemList.is_write_offColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableItemList.is_write_offColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property write_off_reason() As String
            Get
                If Me.Iswrite_off_reasonNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableItemList.write_off_reasonColumn),String)
                End If
            End Get
            Set
                Me(Me.tableItemList.write_off_reasonColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property write_off_date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableItemList.write_off_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'write_off_date' in table 'ItemList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableItemList.write_off_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property is_available() As Boolean
            Get
                If Me.Isis_availableNull Then
                    Return CType(false,Boolean)
                Else
                    Return CType(Me(Me.tableItemList.is_availableColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableItemList.is_availableColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property at_balance() As Boolean
            Get
                If Me.Isat_balanceNull Then
                    Return CType(false,Boolean)
                Else
                    Return CType(Me(Me.tableItemList.at_balanceColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableItemList.at_balanceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property author() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableItemList.authorColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'author' in table 'ItemList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableItemList.authorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property tag() As Short
            Get
                If Me.IstagNull Then
                    Return CType(0,Short)
                Else
                    Return CType(Me(Me.tableItemList.tagColumn),Short)
                End If
            End Get
            Set
                Me(Me.tableItemList.tagColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property g_iscustom() As Boolean
            Get
                If Me.Isg_iscustomNull Then
                    Return CType(false,Boolean)
                Else
                    Return CType(Me(Me.tableItemList.g_iscustomColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableItemList.g_iscustomColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _price_balance() As String
            Get
                If Me.Is_price_balanceNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableItemList._price_balanceColumn),String)
                End If
            End Get
            Set
                Me(Me.tableItemList._price_balanceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _price_permanent() As String
            Get
                If Me.Is_price_permanentNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableItemList._price_permanentColumn),String)
                End If
            End Get
            Set
                Me(Me.tableItemList._price_permanentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _price_estimation() As String
            Get
                If Me.Is_price_estimationNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableItemList._price_estimationColumn),String)
                End If
            End Get
            Set
                Me(Me.tableItemList._price_estimationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _price_sold() As String
            Get
                If Me.Is_price_soldNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableItemList._price_soldColumn),String)
                End If
            End Get
            Set
                Me(Me.tableItemList._price_soldColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _quantity() As String
            Get
                If Me.Is_quantityNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableItemList._quantityColumn),String)
                End If
            End Get
            Set
                Me(Me.tableItemList._quantityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property json() As String
            Get
                If Me.IsjsonNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableItemList.jsonColumn),String)
                End If
            End Get
            Set
                Me(Me.tableItemList.jsonColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property has_pinned_file() As Boolean
            Get
                If Me.Ishas_pinned_fileNull Then
                    Return CType(false,Boolean)
                Else
                    Return CType(Me(Me.tableItemList.has_pinned_fileColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableItemList.has_pinned_fileColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property is_personal() As Boolean
            Get
                If Me.Isis_personalNull Then
                    Return CType(false,Boolean)
                Else
                    Return CType(Me(Me.tableItemList.is_personalColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableItemList.is_personalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property report_string() As String
            Get
                If Me.Isreport_stringNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableItemList.report_stringColumn),String)
                End If
            End Get
            Set
                Me(Me.tableItemList.report_stringColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property inventory_report() As String
            Get
                If Me.Isinventory_reportNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableItemList.inventory_reportColumn),String)
                End If
            End Get
            Set
                Me(Me.tableItemList.inventory_reportColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property price_manager() As Double
            Get
                If Me.Isprice_managerNull Then
                    Return CType(0,Double)
                Else
                    Return CType(Me(Me.tableItemList.price_managerColumn),Double)
                End If
            End Get
            Set
                Me(Me.tableItemList.price_managerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property category_id() As Short
            Get
                If Me.Iscategory_idNull Then
                    Return CType(0,Short)
                Else
                    Return CType(Me(Me.tableItemList.category_idColumn),Short)
                End If
            End Get
            Set
                Me(Me.tableItemList.category_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property bidding_stage_id() As Short
            Get
                If Me.Isbidding_stage_idNull Then
                    Return CType(0,Short)
                Else
                    Return CType(Me(Me.tableItemList.bidding_stage_idColumn),Short)
                End If
            End Get
            Set
                Me(Me.tableItemList.bidding_stage_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property region_code() As Short
            Get
                Try 
                    Return CType(Me(Me.tableItemList.region_codeColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'region_code' in table 'ItemList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableItemList.region_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property recepient_all() As Boolean
            Get
                If Me.Isrecepient_allNull Then
                    Return CType(false,Boolean)
                Else
                    Return CType(Me(Me.tableItemList.recepient_allColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableItemList.recepient_allColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property recepient_pro() As Boolean
            Get
                If Me.Isrecepient_proNull Then
                    Return CType(false,Boolean)
                Else
                    Return CType(Me(Me.tableItemList.recepient_proColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableItemList.recepient_proColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property recepient_pro_json() As String
            Get
                If Me.Isrecepient_pro_jsonNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableItemList.recepient_pro_jsonColumn),String)
                End If
            End Get
            Set
                Me(Me.tableItemList.recepient_pro_jsonColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property fedresurs_class_json() As String
            Get
                If Me.Isfedresurs_class_jsonNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableItemList.fedresurs_class_jsonColumn),String)
                End If
            End Get
            Set
                Me(Me.tableItemList.fedresurs_class_jsonColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property at_dm_for_bidding() As Boolean
            Get
                If Me.Isat_dm_for_biddingNull Then
                    Return CType(false,Boolean)
                Else
                    Return CType(Me(Me.tableItemList.at_dm_for_biddingColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableItemList.at_dm_for_biddingColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property owned_by_mortgagee() As Boolean
            Get
                If Me.Isowned_by_mortgageeNull Then
                    Return CType(false,Boolean)
                Else
                    Return CType(Me(Me.tableItemList.owned_by_mortgageegColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableItemList.owned_by_mortgageegColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property owned_by_reason() As String
            Get
                If Me.Isowned_by_reasonNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tableItemList.owned_by_reasonColumn),String)
                End If
            End Get
            Set
                Me(Me.tableItemList.owned_by_reasonColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property owned_by_price() As Double
            Get
                If Me.Isowned_by_priceNull Then
                    Return CType(0,Double)
                Else
                    Return CType(Me(Me.tableItemList.owned_by_priceColumn),Double)
                End If
            End Get
            Set
                Me(Me.tableItemList.owned_by_priceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _owned_by_text() As String
            Get
                If Me.Is_owned_by_textNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableItemList._owned_by_textColumn),String)
                End If
            End Get
            Set
                Me(Me.tableItemList._owned_by_textColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _newItemId() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableItemList._newItemIdColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '_newItemId' in table 'ItemList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableItemList._newItemIdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _oldItemId() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableItemList._oldItemIdColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '_oldItemId' in table 'ItemList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableItemList._oldItemIdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property reason_for_exclusion() As String
            Get
                If Me.Isreason_for_exclusionNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableItemList.reason_for_exclusionColumn),String)
                End If
            End Get
            Set
                Me(Me.tableItemList.reason_for_exclusionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property method_implementation() As String
            Get
                If Me.Ismethod_implementationNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tableItemList.method_implementationColumn),String)
                End If
            End Get
            Set
                Me(Me.tableItemList.method_implementationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property is_sale_paid() As Boolean
            Get
                If Me.Isis_sale_paidNull Then
                    Return CType(false,Boolean)
                Else
                    Return CType(Me(Me.tableItemList.is_sale_paidColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableItemList.is_sale_paidColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isitem_numberNull() As Boolean
            Return Me.IsNull(Me.tableItemList.item_numberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setitem_numberNull()
            Me(Me.tableItemList.item_numberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsnameNull() As Boolean
            Return Me.IsNull(Me.tableItemList.nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetnameNull()
            Me(Me.tableItemList.nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isinventory_numberNull() As Boolean
            Return Me.IsNull(Me.tableItemList.inventory_numberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setinventory_numberNull()
            Me(Me.tableItemList.inventory_numberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Ismade_yearNull() As Boolean
            Return Me.IsNull(Me.tableItemList.made_yearColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setmade_yearNull()
            Me(Me.tableItemList.made_yearColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsquantityNull() As Boolean
            Return Me.IsNull(Me.tableItemList.quantityColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetquantityNull()
            Me(Me.tableItemList.quantityColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isprice_balanceNull() As Boolean
            Return Me.IsNull(Me.tableItemList.price_balanceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setprice_balanceNull()
            Me(Me.tableItemList.price_balanceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isprice_permanentNull() As Boolean
            Return Me.IsNull(Me.tableItemList.price_permanentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setprice_permanentNull()
            Me(Me.tableItemList.price_permanentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isprice_estimationNull() As Boolean
            Return Me.IsNull(Me.tableItemList.price_estimationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setprice_estimationNull()
            Me(Me.tableItemList.price_estimationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isprice_soldNull() As Boolean
            Return Me.IsNull(Me.tableItemList.price_soldColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setprice_soldNull()
            Me(Me.tableItemList.price_soldColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isitem_excludeNull() As Boolean
            Return Me.IsNull(Me.tableItemList.item_excludeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setitem_excludeNull()
            Me(Me.tableItemList.item_excludeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isitem_depositNull() As Boolean
            Return Me.IsNull(Me.tableItemList.item_depositColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setitem_depositNull()
            Me(Me.tableItemList.item_depositColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isitem_soldNull() As Boolean
            Return Me.IsNull(Me.tableItemList.item_soldColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setitem_soldNull()
            Me(Me.tableItemList.item_soldColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IscommentNull() As Boolean
            Return Me.IsNull(Me.tableItemList.commentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetcommentNull()
            Me(Me.tableItemList.commentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isclaim_idNull() As Boolean
            Return Me.IsNull(Me.tableItemList.claim_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setclaim_idNull()
            Me(Me.tableItemList.claim_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isdate_soldNull() As Boolean
            Return Me.IsNull(Me.tableItemList.date_soldColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setdate_soldNull()
            Me(Me.tableItemList.date_soldColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isis_canceledNull() As Boolean
            Return Me.IsNull(Me.tableItemList.is_canceledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setis_canceledNull()
            Me(Me.tableItemList.is_canceledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Issold_contract_numberNull() As Boolean
            Return Me.IsNull(Me.tableItemList.sold_contract_numberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setsold_contract_numberNull()
            Me(Me.tableItemList.sold_contract_numberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isitem_sumNull() As Boolean
            Return Me.IsNull(Me.tableItemList.item_sumColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setitem_sumNull()
            Me(Me.tableItemList.item_sumColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsvalutaNull() As Boolean
            Return Me.IsNull(Me.tableItemList.valutaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetvalutaNull()
            Me(Me.tableItemList.valutaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsbankNull() As Boolean
            Return Me.IsNull(Me.tableItemList.bankColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetbankNull()
            Me(Me.tableItemList.bankColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Istype6Null() As Boolean
            Return Me.IsNull(Me.tableItemList.type6Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Settype6Null()
            Me(Me.tableItemList.type6Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isg_nameNull() As Boolean
            Return Me.IsNull(Me.tableItemList.g_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setg_nameNull()
            Me(Me.tableItemList.g_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isis_write_offNull() As Boolean
            Return Me.IsNull(Me.tableItemList.is_write_offColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setis_write_offNull()
            Me(Me.tableItemList.is_write_offColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Iswrite_off_reasonNull() As Boolean
            Return Me.IsNull(Me.tableItemList.write_off_reasonColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setwrite_off_reasonNull()
            Me(Me.tableItemList.write_off_reasonColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Iswrite_off_dateNull() As Boolean
            Return Me.IsNull(Me.tableItemList.write_off_dateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setwrite_off_dateNull()
            Me(Me.tableItemList.write_off_dateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isis_availableNull() As Boolean
            Return Me.IsNull(Me.tableItemList.is_availableColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setis_availableNull()
            Me(Me.tableItemList.is_availableColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isat_balanceNull() As Boolean
            Return Me.IsNull(Me.tableItemList.at_balanceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setat_balanceNull()
            Me(Me.tableItemList.at_balanceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsauthorNull() As Boolean
            Return Me.IsNull(Me.tableItemList.authorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetauthorNull()
            Me(Me.tableItemList.authorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IstagNull() As Boolean
            Return Me.IsNull(Me.tableItemList.tagColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SettagNull()
            Me(Me.tableItemList.tagColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isg_iscustomNull() As Boolean
            Return Me.IsNull(Me.tableItemList.g_iscustomColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setg_iscustomNull()
            Me(Me.tableItemList.g_iscustomColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Is_price_balanceNull() As Boolean
            Return Me.IsNull(Me.tableItemList._price_balanceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Set_price_balanceNull()
            Me(Me.tableItemList._price_balanceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Is_price_permanentNull() As Boolean
            Return Me.IsNull(Me.tableItemList._price_permanentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Set_price_permanentNull()
            Me(Me.tableItemList._price_permanentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Is_price_estimationNull() As Boolean
            Return Me.IsNull(Me.tableItemList._price_estimationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Set_price_estimationNull()
            Me(Me.tableItemList._price_estimationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Is_price_soldNull() As Boolean
            Return Me.IsNull(Me.tableItemList._price_soldColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Set_price_soldNull()
            Me(Me.tableItemList._price_soldColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Is_quantityNull() As Boolean
            Return Me.IsNull(Me.tableItemList._quantityColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Set_quantityNull()
            Me(Me.tableItemList._quantityColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsjsonNull() As Boolean
            Return Me.IsNull(Me.tableItemList.jsonColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetjsonNull()
            Me(Me.tableItemList.jsonColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Ishas_pinned_fileNull() As Boolean
            Return Me.IsNull(Me.tableItemList.has_pinned_fileColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Sethas_pinned_fileNull()
            Me(Me.tableItemList.has_pinned_fileColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isis_personalNull() As Boolean
            Return Me.IsNull(Me.tableItemList.is_personalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setis_personalNull()
            Me(Me.tableItemList.is_personalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isreport_stringNull() As Boolean
            Return Me.IsNull(Me.tableItemList.report_stringColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setreport_stringNull()
            Me(Me.tableItemList.report_stringColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isinventory_reportNull() As Boolean
            Return Me.IsNull(Me.tableItemList.inventory_reportColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setinventory_reportNull()
            Me(Me.tableItemList.inventory_reportColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isprice_managerNull() As Boolean
            Return Me.IsNull(Me.tableItemList.price_managerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setprice_managerNull()
            Me(Me.tableItemList.price_managerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Iscategory_idNull() As Boolean
            Return Me.IsNull(Me.tableItemList.category_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setcategory_idNull()
            Me(Me.tableItemList.category_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isbidding_stage_idNull() As Boolean
            Return Me.IsNull(Me.tableItemList.bidding_stage_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setbidding_stage_idNull()
            Me(Me.tableItemList.bidding_stage_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isregion_codeNull() As Boolean
            Return Me.IsNull(Me.tableItemList.region_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setregion_codeNull()
            Me(Me.tableItemList.region_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isrecepient_allNull() As Boolean
            Return Me.IsNull(Me.tableItemList.recepient_allColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setrecepient_allNull()
            Me(Me.tableItemList.recepient_allColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isrecepient_proNull() As Boolean
            Return Me.IsNull(Me.tableItemList.recepient_proColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setrecepient_proNull()
            Me(Me.tableItemList.recepient_proColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isrecepient_pro_jsonNull() As Boolean
            Return Me.IsNull(Me.tableItemList.recepient_pro_jsonColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setrecepient_pro_jsonNull()
            Me(Me.tableItemList.recepient_pro_jsonColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isfedresurs_class_jsonNull() As Boolean
            Return Me.IsNull(Me.tableItemList.fedresurs_class_jsonColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setfedresurs_class_jsonNull()
            Me(Me.tableItemList.fedresurs_class_jsonColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isat_dm_for_biddingNull() As Boolean
            Return Me.IsNull(Me.tableItemList.at_dm_for_biddingColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setat_dm_for_biddingNull()
            Me(Me.tableItemList.at_dm_for_biddingColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isowned_by_mortgageeNull() As Boolean
            Return Me.IsNull(Me.tableItemList.owned_by_mortgageegColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setowned_by_mortgageeNull()
            Me(Me.tableItemList.owned_by_mortgageegColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isowned_by_reasonNull() As Boolean
            Return Me.IsNull(Me.tableItemList.owned_by_reasonColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setowned_by_reasonNull()
            Me(Me.tableItemList.owned_by_reasonColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isowned_by_priceNull() As Boolean
            Return Me.IsNull(Me.tableItemList.owned_by_priceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setowned_by_priceNull()
            Me(Me.tableItemList.owned_by_priceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Is_owned_by_textNull() As Boolean
            Return Me.IsNull(Me.tableItemList._owned_by_textColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Set_owned_by_textNull()
            Me(Me.tableItemList._owned_by_textColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Is_newItemIdNull() As Boolean
            Return Me.IsNull(Me.tableItemList._newItemIdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Set_newItemIdNull()
            Me(Me.tableItemList._newItemIdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Is_oldItemIdNull() As Boolean
            Return Me.IsNull(Me.tableItemList._oldItemIdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Set_oldItemIdNull()
            Me(Me.tableItemList._oldItemIdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isreason_for_exclusionNull() As Boolean
            Return Me.IsNull(Me.tableItemList.reason_for_exclusionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setreason_for_exclusionNull()
            Me(Me.tableItemList.reason_for_exclusionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Ismethod_implementationNull() As Boolean
            Return Me.IsNull(Me.tableItemList.method_implementationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setmethod_implementationNull()
            Me(Me.tableItemList.method_implementationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isis_sale_paidNull() As Boolean
            Return Me.IsNull(Me.tableItemList.is_sale_paidColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setis_sale_paidNull()
            Me(Me.tableItemList.is_sale_paidColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Class ItemListRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As ItemListRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New(ByVal row As ItemListRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Row() As ItemListRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
