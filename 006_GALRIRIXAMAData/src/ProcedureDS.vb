' Keeps the rows of one table, named Procedure, in memory as a DataSet subclass, with typed table,
' row and event-argument classes nested inside it. On construction, InitClass builds the single
' ProcedureDataTable and stores it in the tableProcedure field. InitVars re-reads that field, and
' the table's eleven column fields, by name whenever deserialization, cloning, XML reading or a
' table removal rebuilds the table set. ProcedureRow reads and writes every value through the
' column fields of its owning table, so those fields must be bound before any row is touched. The
' table re-raises the base row events as typed events. Two shared functions supply XML schema
' types and add the dataset schema to a schema set unless an equal copy is found there.
Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("ProcedureDS"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class ProcedureDS
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Cached typed reference to the table named Procedure in MyBase.Tables. InitClass sets it
    ''' directly and InitVars re-reads it by name, so it becomes Nothing when no table of that name
    ''' exists. The Procedure property returns it without any lookup.
    ''' </summary>
    Private tableProcedure As ProcedureDataTable
    
    ''' <summary>
    ''' Backing field for the overridden SchemaSerializationMode property. The initializer gives
    ''' IncludeSchema before any constructor body runs, so the deserialization constructor, which
    ''' skips InitClass, also starts from that value.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub New()
        MyBase.New
        ' InitClass runs between BeginInit and EndInit, so the dataset is in its initializing
        ' state while the table, its columns and its constraint are added.
        Me.BeginInit
        Me.InitClass
        ' One handler serves both the table and relation collections. It is attached only after
        ' InitClass has added the Procedure table, and SchemaChanged reacts to Remove actions
        ' alone.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' Passing False asks the base not to build the schema from XML-format data. Binary-format
        ' data is restored by the base itself, which is why the binary branch below only refreshes
        ' references and attaches handlers.
        MyBase.New(info, context, false)
        ' Binary payload: the tables already exist in MyBase.Tables. InitVars(False) picks up only
        ' the table reference and skips the column fields, because the table's own deserialization
        ' constructor has already bound them. The handlers are attached before the early Return,
        ' since the shared tail of this constructor is skipped.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' For the XML format, the schema travels as a string stored under the key XmlSchema in the
        ' serialization info. The cast fails if that entry is not a string.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With IncludeSchema, the schema is first loaded into a plain scratch DataSet. Its
        ' Procedure table, if any, is re-created here as a ProcedureDataTable so that rows come
        ' back as ProcedureRow objects. The copied dataset properties and the Merge below then
        ' carry the rest of the schema across.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            ' If the schema has no Procedure table, no typed table is added. Merge then adds none
            ' under that name either, and InitVars leaves tableProcedure Nothing.
            If (Not (ds.Tables("Procedure")) Is Nothing) Then
                MyBase.Tables.Add(New ProcedureDataTable(ds.Tables("Procedure")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' The ProcedureDataTable made above holds no columns yet. Merge with
            ' MissingSchemaAction.Add copies its columns and constraints, plus any other tables in
            ' the scratch dataset, into this dataset. False is the preserveChanges argument.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            ' Runs after Merge so that the table's column fields bind to the columns Merge has
            ' just created. Calling it earlier would leave them Nothing.
            Me.InitVars
        Else
            ' Otherwise the schema string is read straight into this dataset. There is no scratch
            ' dataset and no InitVars call in this branch.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only after a schema is in place, because GetSerializationData fills
        ' the tables that the branches above set up.
        Me.GetSerializationData(info, context)
        ' Handlers are attached last, so the table additions made during deserialization never
        ' reach SchemaChanged.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Procedure() As ProcedureDataTable
        Get
            ' Returns the cached field rather than looking the table up. It reflects the dataset's
            ' current table only once InitClass or InitVars has run since the last change to the
            ' table set.
            Return Me.tableProcedure
        End Get
    End Property
    
    ''' <summary>
    ''' Overridden so the mode lives in a field of this class rather than in the base. Because of
    ''' that, Clone copies it to the new dataset explicitly.
    ''' </summary>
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
            ' Shadows the base property only to hide it from designer serialization. It returns
            ' the very same collection as MyBase.Tables.
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            ' Same as Tables: the base relation collection itself, hidden from designer
            ' serialization. No relations are created in this dataset.
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        ' Repeats the constructor's setup through InitClass inside BeginInit/EndInit. Unlike the
        ' constructor, it attaches no schema-change handler.
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        ' After the base copies the schema into a new ProcedureDS, InitVars re-binds the copy's
        ' table and column fields to the objects the copy now holds. Without it, the copy's fields
        ' could still be Nothing or point at the wrong table. The mode sits in a field of this
        ' class, so it is copied by hand.
        Dim cln As ProcedureDS = CType(MyBase.Clone,ProcedureDS)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' False tells the base and designers not to serialize the Tables collection as a property
        ' value. The typed table is exposed through Procedure instead.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        ' False for the same reason as ShouldSerializeTables, applied to the Relations collection.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        ' The mode is decided from the incoming XML, not from this object's
        ' SchemaSerializationMode, so the same instance can read either form.
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset drops all tables, relations and rows, so the result comes entirely from the
            ' reader. Removing the old Procedure table fires SchemaChanged, which re-runs InitVars
            ' and leaves tableProcedure Nothing until it is rebuilt below.
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ' The XML, with its inline schema, is read into a scratch dataset that builds plain
            ' tables. The Procedure table found there is re-created as a typed table, and Merge
            ' then copies the columns and rows into it, the same way as in the deserialization
            ' constructor.
            ds.ReadXml(reader)
            If (Not (ds.Tables("Procedure")) Is Nothing) Then
                MyBase.Tables.Add(New ProcedureDataTable(ds.Tables("Procedure")))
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
            ' No Reset in this branch: the existing Procedure table and its columns receive the
            ' data. InitVars then refreshes the references in case reading added or replaced
            ' anything.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        ' Writes this dataset's schema to a memory stream and parses it back. The result is an
        ' XmlSchema object that is independent of the dataset.
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' The stream is rewound to 0 after writing. Without this, the reader would start at the
        ' end and find no schema.
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Friend Overloads Sub InitVars()
        ' Parameterless form, used after Clone, Merge, XML reading and table removal. It also
        ' re-binds the table's column fields.
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' Looks the table up by name. A missing table gives Nothing, and a table named Procedure
        ' that is a plain DataTable rather than a ProcedureDataTable makes this CType throw
        ' InvalidCastException.
        Me.tableProcedure = CType(MyBase.Tables("Procedure"),ProcedureDataTable)
        ' initTable False skips re-binding the column fields. The binary deserialization path
        ' passes False because the table's deserialization constructor has already called
        ' InitVars.
        If (initTable = true) Then
            If (Not (Me.tableProcedure) Is Nothing) Then
                Me.tableProcedure.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Sub InitClass()
        ' Fixed dataset settings: the name matches the XmlRoot name on the class, and Prefix is
        ' set to an empty string.
        Me.DataSetName = "ProcedureDS"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/ProcedureDS.xsd"
        ' The 'ru' culture becomes the dataset Locale and is inherited by the Procedure table. It
        ' governs culture-sensitive string comparison in sorting, Select and unique checks on
        ' string columns.
        Me.Locale = New Global.System.Globalization.CultureInfo("ru")
        ' With EnforceConstraints True, the primary key on procedure_id is checked on each add or
        ' change, so duplicate or DBNull ids are rejected.
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        ' The table is created, cached and added before any handler exists. The field is set
        ' directly here rather than through InitVars, and the table's own constructor has already
        ' bound its column fields.
        Me.tableProcedure = New ProcedureDataTable()
        MyBase.Tables.Add(Me.tableProcedure)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeProcedure() As Boolean
        ' False keeps designers from writing out the Procedure property's value separately from
        ' the dataset.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals matter. After a table or relation is removed, the cached references may
        ' point at objects no longer in the dataset, so InitVars re-reads them. Additions are
        ' ignored, so code that adds a replacement Procedure table must call InitVars itself.
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        ' A fresh ProcedureDS is built only to read its namespace and its serialized schema. The
        ' returned complex type accepts any element from that namespace, while the full schema
        ' goes into xs so that those elements can be resolved.
        Dim ds As ProcedureDS = New ProcedureDS()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' When xs already holds schemas for the same target namespace, each is compared with this
        ' schema by its serialized bytes before anything is added. This keeps repeated calls from
        ' adding a second copy.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                ' s1 receives this schema's bytes once. s2 is truncated with SetLength(0) and
                ' rewritten for every candidate in the loop.
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Lengths are compared first. Only candidates of equal length are compared
                    ' byte by byte, with both streams rewound to 0.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        ' The loop stops at the end of s1 or just after the first unequal byte
                        ' pair. For example, with two 500-byte streams that first differ at offset
                        ' 120, ReadByte leaves s1.Position at 121, the check below fails, and the
                        ' next candidate is tried.
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        ' Reaching the end of s1 counts as a match: the type is returned without
                        ' adding dsSchema. The Finally block still closes both streams on that
                        ' return.
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                ' Runs on every exit from the Try, whether by the early Return, a normal finish of
                ' the loop or an exception.
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        ' Reached when the namespace is new or no candidate matched. The schema is added, and the
        ' same complex type is returned as on a match.
        xs.Add(dsSchema)
        Return type
    End Function
    
    ''' <summary>
    ''' Signature shared by the four typed row events of ProcedureDataTable. e carries the row
    ''' already cast to ProcedureRow, together with the DataRowAction from the base event.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Delegate Sub ProcedureRowChangeEventHandler(ByVal sender As Object, ByVal e As ProcedureRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class ProcedureDataTable
        Inherits Global.System.Data.TypedTableBase(Of ProcedureRow)
        
        ''' <summary>
        ''' Column fields are cached references into MyBase.Columns. InitClass sets them when the
        ''' table is built, and InitVars rebinds them by name when the columns come from clone,
        ''' merge or deserialization. ProcedureRow goes through them for every value.
        ''' </summary>
        Private columnprocedure_id As Global.System.Data.DataColumn
        
        Private columnname As Global.System.Data.DataColumn
        
        Private columnreadablename As Global.System.Data.DataColumn
        
        Private columnshortname As Global.System.Data.DataColumn
        
        Private columnpadezh_name As Global.System.Data.DataColumn
        
        Private columnmanagertitle As Global.System.Data.DataColumn
        
        Private columnpadezh_managertitle As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Boolean column whose DefaultValue InitClass sets to False, so new rows start with False
        ''' instead of DBNull.
        ''' </summary>
        Private columncustom As Global.System.Data.DataColumn
        
        Private columnparent_id As Global.System.Data.DataColumn
        
        Private columnparent_name As Global.System.Data.DataColumn
        
        Private columnsync_id As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' TableName is set before InitClass so that the table is already called Procedure when
            ' ProcedureDS adds it. The dataset finds it again later by that name.
            Me.TableName = "Procedure"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            ' Copies only table-level settings from a table read elsewhere, not its columns or
            ' rows. The callers add this table to the dataset and then fill it with Merge.
            MyBase.New
            Me.TableName = table.TableName
            ' CaseSensitive, Locale and Namespace are copied only where the source table differs
            ' from its own dataset; otherwise the new table keeps inheriting them from the dataset
            ' it joins. table.DataSet must not be Nothing here, or these comparisons throw.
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
            ' The base restores the columns and rows from the serialization info. InitVars then
            ' binds the column fields to the restored columns by name.
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property procedure_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprocedure_id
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
        Public ReadOnly Property readablenameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnreadablename
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property shortnameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnshortname
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property padezh_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpadezh_name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property managertitleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmanagertitle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property padezh_managertitleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpadezh_managertitle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property customColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncustom
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property parent_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnparent_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property parent_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnparent_name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property sync_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsync_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' Same as Rows.Count. It includes rows marked Deleted whose deletion has not yet
                ' been accepted.
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As ProcedureRow
            Get
                ' An index outside 0 to Count-1 throws from the Rows collection. Rows created by
                ' this table are ProcedureRow instances through NewRowFromBuilder, so the cast
                ' holds for them.
                Return CType(Me.Rows(index),ProcedureRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Raised from OnRowChanging after the base handling, and only while at least one handler
        ''' is attached. The other three events follow the same pattern in their own overrides.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event ProcedureRowChanging As ProcedureRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event ProcedureRowChanged As ProcedureRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event ProcedureRowDeleting As ProcedureRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event ProcedureRowDeleted As ProcedureRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub AddProcedureRow(ByVal row As ProcedureRow)
            ' The row must come from NewProcedureRow or NewRow of this table and must not already
            ' be in a table. Adding it runs the primary-key check on procedure_id.
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function AddProcedureRow( _
                    ByVal procedure_id As System.Guid,  _
                    ByVal name As String,  _
                    ByVal readablename As String,  _
                    ByVal shortname As String,  _
                    ByVal padezh_name As String,  _
                    ByVal managertitle As String,  _
                    ByVal padezh_managertitle As String,  _
                    ByVal custom As Boolean,  _
                    ByVal parent_id As System.Guid,  _
                    ByVal parent_name As String,  _
                    ByVal sync_id As System.Guid) As ProcedureRow
            ' Values are assigned positionally through ItemArray, so the array order must match
            ' the column order that InitClass creates; a change to either must be made in both.
            ' The Guid and Boolean parameters cannot carry DBNull, so this overload fills
            ' parent_id, sync_id and custom with real values.
            Dim rowProcedureRow As ProcedureRow = CType(Me.NewRow,ProcedureRow)
            Dim columnValuesArray() As Object = New Object() {procedure_id, name, readablename, shortname, padezh_name, managertitle, padezh_managertitle, custom, parent_id, parent_name, sync_id}
            rowProcedureRow.ItemArray = columnValuesArray
            ' Rows.Add enforces the primary key, so a duplicate procedure_id throws and the row is
            ' not added. The caller then keeps a detached row.
            Me.Rows.Add(rowProcedureRow)
            Return rowProcedureRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function FindByprocedure_id(ByVal procedure_id As System.Guid) As ProcedureRow
            ' Rows.Find works against the primary key that the Constrain1 constraint sets up in
            ' InitClass. It returns Nothing when no row has the given id.
            Return CType(Me.Rows.Find(New Object() {procedure_id}),ProcedureRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The base builds the copy through CreateInstance and copies the schema. InitVars then
            ' rebinds the copy's column fields by name to the columns the copy actually holds.
            Dim cln As ProcedureDataTable = CType(MyBase.Clone,ProcedureDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' The base calls this when it needs a new table of this type, as in Clone, so copies
            ' stay ProcedureDataTable rather than plain DataTable.
            Return New ProcedureDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            ' Each field is bound by column name. A name missing from Columns leaves its field
            ' Nothing, and the matching ProcedureRow property would then fail.
            Me.columnprocedure_id = MyBase.Columns("procedure_id")
            Me.columnname = MyBase.Columns("name")
            Me.columnreadablename = MyBase.Columns("readablename")
            Me.columnshortname = MyBase.Columns("shortname")
            Me.columnpadezh_name = MyBase.Columns("padezh_name")
            Me.columnmanagertitle = MyBase.Columns("managertitle")
            Me.columnpadezh_managertitle = MyBase.Columns("padezh_managertitle")
            Me.columncustom = MyBase.Columns("custom")
            Me.columnparent_id = MyBase.Columns("parent_id")
            Me.columnparent_name = MyBase.Columns("parent_name")
            Me.columnsync_id = MyBase.Columns("sync_id")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            ' Creates the eleven columns in the fixed order that AddProcedureRow's value array
            ' depends on. Each column is mapped to an XML element, and each has no expression.
            Me.columnprocedure_id = New Global.System.Data.DataColumn("procedure_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprocedure_id)
            Me.columnname = New Global.System.Data.DataColumn("name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnname)
            Me.columnreadablename = New Global.System.Data.DataColumn("readablename", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreadablename)
            Me.columnshortname = New Global.System.Data.DataColumn("shortname", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnshortname)
            Me.columnpadezh_name = New Global.System.Data.DataColumn("padezh_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpadezh_name)
            Me.columnmanagertitle = New Global.System.Data.DataColumn("managertitle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmanagertitle)
            Me.columnpadezh_managertitle = New Global.System.Data.DataColumn("padezh_managertitle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpadezh_managertitle)
            Me.columncustom = New Global.System.Data.DataColumn("custom", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncustom)
            Me.columnparent_id = New Global.System.Data.DataColumn("parent_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnparent_id)
            Me.columnparent_name = New Global.System.Data.DataColumn("parent_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnparent_name)
            Me.columnsync_id = New Global.System.Data.DataColumn("sync_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsync_id)
            ' The third argument, True, makes this unique constraint the table's primary key.
            ' Rows.Find in FindByprocedure_id needs that key.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constrain1", New Global.System.Data.DataColumn() {Me.columnprocedure_id}, true))
            Me.columnprocedure_id.AutoIncrementSeed = -1
            Me.columnprocedure_id.AutoIncrementStep = -1
            ' DBNull is rejected for procedure_id, so a row added without setting it throws.
            ' Unique restates the uniqueness the primary key already gives.
            Me.columnprocedure_id.AllowDBNull = false
            Me.columnprocedure_id.Unique = true
            ' New rows get False in custom unless another value is supplied, so IscustomNull is
            ' False for them until SetcustomNull is called.
            Me.columncustom.DefaultValue = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function NewProcedureRow() As ProcedureRow
            ' The returned row is detached until it is passed to AddProcedureRow. custom already
            ' holds False and the other columns hold DBNull, so procedure_id must be set before
            ' adding.
            Return CType(Me.NewRow,ProcedureRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' The base calls this for every row it creates or loads. This is how the rows of this
            ' table become ProcedureRow instances bound to this table.
            Return New ProcedureRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ProcedureRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Base handling runs first. ProcedureRowChangedEvent is the event's backing delegate;
            ' it is Nothing while no handler is attached, and then no event-argument object is
            ' built.
            MyBase.OnRowChanged(e)
            If (Not (Me.ProcedureRowChangedEvent) Is Nothing) Then
                RaiseEvent ProcedureRowChanged(Me, New ProcedureRowChangeEvent(CType(e.Row,ProcedureRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Changing fires before the change is committed, so a handler that throws here stops
            ' the change, since the base does not catch the exception.
            MyBase.OnRowChanging(e)
            If (Not (Me.ProcedureRowChangingEvent) Is Nothing) Then
                RaiseEvent ProcedureRowChanging(Me, New ProcedureRowChangeEvent(CType(e.Row,ProcedureRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Deleted fires after the row state has become Deleted. Handlers that read the row's
            ' current values through its typed properties will get an exception, because a deleted
            ' row has no current version.
            MyBase.OnRowDeleted(e)
            If (Not (Me.ProcedureRowDeletedEvent) Is Nothing) Then
                RaiseEvent ProcedureRowDeleted(Me, New ProcedureRowChangeEvent(CType(e.Row,ProcedureRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Deleting fires while the row still holds its values, which makes this the place to
            ' read them before a deletion.
            MyBase.OnRowDeleting(e)
            If (Not (Me.ProcedureRowDeletingEvent) Is Nothing) Then
                RaiseEvent ProcedureRowDeleting(Me, New ProcedureRowChangeEvent(CType(e.Row,ProcedureRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub RemoveProcedureRow(ByVal row As ProcedureRow)
            ' Rows.Remove deletes the row and then accepts that change, so the row leaves the
            ' table at once instead of staying as Deleted. The Deleting and Deleted events fire
            ' along the way.
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            ' Describes the table for XML serialization as a sequence of any number of XML Schema
            ' elements followed by one diffgram element, both processed laxly. Two fixed
            ' attributes name the dataset namespace and the table type.
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As ProcedureDS = New ProcedureDS()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            ' MinOccurs 0 with MaxOccurs Decimal.MaxValue is how XmlSchemaAny expresses an
            ' unbounded count, so any number of schema elements, none included, may appear.
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            ' MinOccurs is 1 and MaxOccurs keeps its default of 1, so exactly one element from the
            ' diffgram namespace must follow the schema elements.
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            ' FixedValue pins the attribute to the namespace of a fresh ProcedureDS, which is the
            ' value InitClass sets.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "ProcedureDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' Same duplicate check as in GetTypedDataSetSchema: the dataset schema is compared, as
            ' bytes, with each schema in the set under its target namespace, and the add below is
            ' skipped on a match.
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
                            
                            ' The loop stops at the end of s1 or right after the first unequal
                            ' byte pair, leaving s1.Position for the check below.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            ' Reaching the end of s1 counts as a match. The type returns without
                            ' touching xs, and the Finally block closes both streams.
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
            ' Reached when the namespace is new or no candidate matched. The shared dataset schema
            ' is added, and the table's complex type is returned.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class ProcedureRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Owning table, cached once in the constructor. Every property goes through its column
        ''' fields, so those fields must already be bound when the row is used.
        ''' </summary>
        Private tableProcedure As ProcedureDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' The DataRowBuilder comes from the table's NewRowFromBuilder, so Me.Table is a
            ' ProcedureDataTable when this cast runs.
            MyBase.New(rb)
            Me.tableProcedure = CType(Me.Table,ProcedureDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property procedure_id() As System.Guid
            Get
                ' No DBNull check here. On a row whose procedure_id is still DBNull, the cast
                ' throws a plain InvalidCastException rather than the StrongTypingException used
                ' by parent_id.
                Return CType(Me(Me.tableProcedure.procedure_idColumn),System.Guid)
            End Get
            Set
                Me(Me.tableProcedure.procedure_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property name() As String
            Get
                ' A DBNull name reads as an empty string, so this getter cannot tell DBNull apart
                ' from an empty value. IsnameNull can.
                If Me.IsnameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableProcedure.nameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableProcedure.nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property readablename() As String
            Get
                ' Same DBNull-to-String.Empty mapping as name. Use IsreadablenameNull to detect
                ' DBNull.
                If Me.IsreadablenameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableProcedure.readablenameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableProcedure.readablenameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property shortname() As String
            Get
                ' DBNull reads as String.Empty. Check IsshortnameNull when the difference matters.
                If Me.IsshortnameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableProcedure.shortnameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableProcedure.shortnameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property padezh_name() As String
            Get
                ' DBNull reads as String.Empty, like the other plain string columns.
                If Me.Ispadezh_nameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableProcedure.padezh_nameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableProcedure.padezh_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property managertitle() As String
            Get
                ' DBNull reads as String.Empty. IsmanagertitleNull distinguishes the two.
                If Me.IsmanagertitleNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableProcedure.managertitleColumn),String)
                End If
            End Get
            Set
                Me(Me.tableProcedure.managertitleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property padezh_managertitle() As String
            Get
                ' DBNull reads as String.Empty. Ispadezh_managertitleNull distinguishes the two.
                If Me.Ispadezh_managertitleNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableProcedure.padezh_managertitleColumn),String)
                End If
            End Get
            Set
                Me(Me.tableProcedure.padezh_managertitleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property custom() As Boolean
            Get
                ' DBNull reads as False, the same value as the column default, so only
                ' IscustomNull shows whether a value was actually stored.
                If Me.IscustomNull Then
                    Return false
                Else
                    Return CType(Me(Me.tableProcedure.customColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableProcedure.customColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property parent_id() As System.Guid
            Get
                ' parent_id has no fallback value. On DBNull the cast fails, and the
                ' InvalidCastException is rethrown as a StrongTypingException whose message names
                ' the column and the table and says the value is DBNull. Check Isparent_idNull
                ' first.
                Try 
                    Return CType(Me(Me.tableProcedure.parent_idColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'parent_id' в таблице 'Procedure' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProcedure.parent_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property parent_name() As String
            Get
                ' Unlike the other string columns, parent_name does not map DBNull to an empty
                ' string. Reading it on DBNull throws StrongTypingException with the cast failure
                ' as the inner exception.
                Try 
                    Return CType(Me(Me.tableProcedure.parent_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'parent_name' в таблице 'Procedure' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProcedure.parent_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property sync_id() As System.Guid
            Get
                ' Reading sync_id on DBNull throws StrongTypingException, the same way as
                ' parent_id. Use Issync_idNull before reading.
                Try 
                    Return CType(Me(Me.tableProcedure.sync_idColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'sync_id' в таблице 'Procedure' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProcedure.sync_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsnameNull() As Boolean
            ' Checks the row's current value through the cached column field. The name getter uses
            ' this to choose between String.Empty and the stored string.
            Return Me.IsNull(Me.tableProcedure.nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetnameNull()
            ' Stores DBNull through the same column field. The name getter then reports it as
            ' String.Empty.
            Me(Me.tableProcedure.nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsreadablenameNull() As Boolean
            Return Me.IsNull(Me.tableProcedure.readablenameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetreadablenameNull()
            Me(Me.tableProcedure.readablenameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsshortnameNull() As Boolean
            Return Me.IsNull(Me.tableProcedure.shortnameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetshortnameNull()
            Me(Me.tableProcedure.shortnameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Ispadezh_nameNull() As Boolean
            Return Me.IsNull(Me.tableProcedure.padezh_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setpadezh_nameNull()
            Me(Me.tableProcedure.padezh_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsmanagertitleNull() As Boolean
            Return Me.IsNull(Me.tableProcedure.managertitleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetmanagertitleNull()
            Me(Me.tableProcedure.managertitleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Ispadezh_managertitleNull() As Boolean
            Return Me.IsNull(Me.tableProcedure.padezh_managertitleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setpadezh_managertitleNull()
            Me(Me.tableProcedure.padezh_managertitleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IscustomNull() As Boolean
            ' Can be True even though new rows default to False, because SetcustomNull stores
            ' DBNull explicitly.
            Return Me.IsNull(Me.tableProcedure.customColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetcustomNull()
            ' After this, the custom getter returns False until a value is set again.
            Me(Me.tableProcedure.customColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isparent_idNull() As Boolean
            Return Me.IsNull(Me.tableProcedure.parent_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setparent_idNull()
            ' After this, reading parent_id throws StrongTypingException until a Guid is assigned
            ' again.
            Me(Me.tableProcedure.parent_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isparent_nameNull() As Boolean
            ' Check this before reading parent_name, whose getter throws on DBNull instead of
            ' returning an empty string.
            Return Me.IsNull(Me.tableProcedure.parent_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setparent_nameNull()
            Me(Me.tableProcedure.parent_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Issync_idNull() As Boolean
            Return Me.IsNull(Me.tableProcedure.sync_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setsync_idNull()
            ' After this, reading sync_id throws StrongTypingException until a Guid is assigned
            ' again.
            Me(Me.tableProcedure.sync_idColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Class ProcedureRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The row raised by the base event, already cast to ProcedureRow. It is the same object
        ''' the table holds, so changing it inside a handler changes the table's row.
        ''' </summary>
        Private eventRow As ProcedureRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New(ByVal row As ProcedureRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            ' Both values are captured once at construction and exposed read-only, so handlers
            ' cannot swap the row or the action.
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Row() As ProcedureRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                ' The DataRowAction passed on unchanged from the base event, so handlers can tell
                ' additions, changes and deletions apart.
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
