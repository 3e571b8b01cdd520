' Defines part of a typed ADO.NET DataSet, InternalDS, with two strongly typed tables: one of
' item-group rows and one of item-list rows. Each table keeps its DataColumns in private fields so
' that column properties and callers can reach a column without a name lookup. InitClass creates
' the columns on a fresh table. InitVars rebinds the fields by name after a clone or
' deserialization, when the columns already exist but the fields do not yet point at them. Row
' events from the DataTable base are re-raised as typed events that carry the typed row.
' GetTypedTableSchema builds the XML type that describes a serialized table, and adds the DataSet
' schema to the caller's schema set unless an identical copy is already there.
Option Strict Off
Option Explicit On

Partial Public Class InternalDS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MngItemGroupDataTable
        Inherits Global.System.Data.TypedTableBase(Of MngItemGroupRow)
        
        ''' <summary>
        ''' Creates the group table's twelve columns and adds them in order. That order fixes each
        ''' column's ordinal, so any code that fills ItemArray by position must follow it: name is
        ''' ordinal 0 and kind is ordinal 11.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            ' Passing Nothing as the expression makes this a stored column rather than a computed
            ' one. MappingType.Element writes the value as a child element, not an attribute, when
            ' the table is serialized to XML.
            Me.columnname = New Global.System.Data.DataColumn("name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnname)
            Me.columnshowall = New Global.System.Data.DataColumn("showall", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnshowall)
            Me.columniscustom = New Global.System.Data.DataColumn("iscustom", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columniscustom)
            Me.columngroup_id = New Global.System.Data.DataColumn("group_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngroup_id)
            ' item_count is a Long, but the four *_sum columns below are typed String, so sorting
            ' or comparing them is textual: "100" sorts before "20".
            Me.columnitem_count = New Global.System.Data.DataColumn("item_count", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem_count)
            Me.columnbalans_sum = New Global.System.Data.DataColumn("balans_sum", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbalans_sum)
            Me.columnostat_sum = New Global.System.Data.DataColumn("ostat_sum", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnostat_sum)
            Me.columnotsen_sum = New Global.System.Data.DataColumn("otsen_sum", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnotsen_sum)
            Me.columnprodazh_sum = New Global.System.Data.DataColumn("prodazh_sum", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprodazh_sum)
            ' author is a Guid column like group_id, so it holds a key value rather than readable
            ' text.
            Me.columnauthor = New Global.System.Data.DataColumn("author", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnauthor)
            Me.columnquantity = New Global.System.Data.DataColumn("quantity", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnquantity)
            Me.columnkind = New Global.System.Data.DataColumn("kind", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnkind)
            ' Only showall and iscustom get defaults. A new row starts with False in both and
            ' DBNull in every other column until a value is assigned.
            Me.columnshowall.DefaultValue = CType(false,Boolean)
            Me.columniscustom.DefaultValue = CType(false,Boolean)
        End Sub
        
        ''' <summary>
        ''' Returns a detached row that has the table's schema and defaults but is not in Rows until
        ''' it is added. The cast holds because NewRow builds the row through NewRowFromBuilder
        ''' below.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function NewMngItemGroupRow() As MngItemGroupRow
            Return CType(Me.NewRow,MngItemGroupRow)
        End Function
        
        ''' <summary>
        ''' The DataTable base calls this whenever it creates a row, for example on NewRow or when
        ''' loading data, so the rows it builds here are MngItemGroupRow instances.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MngItemGroupRow(builder)
        End Function
        
        ''' <summary>
        ''' The base uses this when it creates row arrays, so it has to name the same class that
        ''' NewRowFromBuilder constructs.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MngItemGroupRow)
        End Function
        
        ''' <summary>
        ''' The base handler runs first, so the untyped RowChanged event fires before the typed one.
        ''' The typed event is raised only when it has a subscriber, so no event-args object is
        ''' allocated otherwise.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.MngItemGroupRowChangedEvent) Is Nothing) Then
                ' e.Action passes through unchanged, so handlers can tell an add, a change, a
                ' commit or a rollback apart.
                RaiseEvent MngItemGroupRowChanged(Me, New MngItemGroupRowChangeEvent(CType(e.Row,MngItemGroupRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Fires before the proposed change is applied, with the same subscriber check as
        ''' OnRowChanged.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.MngItemGroupRowChangingEvent) Is Nothing) Then
                RaiseEvent MngItemGroupRowChanging(Me, New MngItemGroupRowChangeEvent(CType(e.Row,MngItemGroupRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Fires after deletion. A row that had been loaded or accepted is then in the Deleted
        ''' state, and its current values can no longer be read through e.Row; only its original
        ''' version is still readable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.MngItemGroupRowDeletedEvent) Is Nothing) Then
                RaiseEvent MngItemGroupRowDeleted(Me, New MngItemGroupRowChangeEvent(CType(e.Row,MngItemGroupRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Fires while the row still holds its values, so handlers that need those values must read
        ''' them here rather than in RowDeleted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.MngItemGroupRowDeletingEvent) Is Nothing) Then
                RaiseEvent MngItemGroupRowDeleting(Me, New MngItemGroupRowChangeEvent(CType(e.Row,MngItemGroupRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Rows.Remove detaches the row at once instead of marking it Deleted, so no pending
        ''' deletion is left in the change set. Calling Delete on the row keeps the deletion pending
        ''' instead.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub RemoveMngItemGroupRow(ByVal row As MngItemGroupRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Builds the XML complex type for this table: a sequence of optional XML Schema content
        ''' followed by one DiffGram element, plus two fixed attributes that name the DataSet
        ''' namespace and the table type. As a side effect it makes sure the full DataSet schema is
        ''' present in xs.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            ' A fresh InternalDS is created only to read its Namespace and its full schema; no
            ' data passes through it.
            Dim ds As InternalDS = New InternalDS()
            ' The first wildcard allows any number of elements from the XML Schema namespace,
            ' which is where an inline schema appears before the data. Lax validates them only
            ' where a declaration is known.
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' In schema particles, Decimal.MaxValue stands for an unbounded MaxOccurs.
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            ' The second wildcard requires exactly one element from the DiffGram namespace,
            ' because MinOccurs is 1 and MaxOccurs stays at its default of 1. That element carries
            ' the rows and their change state.
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            ' Fixed attribute values make a reader of the schema find the DataSet namespace and
            ' "MngItemGroupDataTable" exactly as written here.
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "MngItemGroupDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' The returned type needs the DataSet schema to be in xs. An identical copy that is
            ' already registered is reused rather than added a second time, which is why the
            ' comparison below runs first.
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' Contains matches by target namespace only, and one namespace can hold several
            ' schemas, so each candidate is compared by content.
            If xs.Contains(dsSchema.TargetNamespace) Then
                ' Both schemas are written to memory streams and compared byte for byte; equal
                ' serialized text counts as the same schema.
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        ' SetLength(0) clears s2 for each candidate. Without it, a shorter
                        ' candidate would leave stale bytes from the previous one and report the
                        ' wrong Length.
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Comparing lengths first skips the byte loop when the sizes differ. For
                        ' example, 4210 bytes against 4211 bytes is rejected immediately.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' ReadByte advances both streams together. The loop stops at the end
                            ' of s1 or one byte past the first mismatch: if the bytes differ at
                            ' index 10, s1.Position ends at 11, which is short of the length.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            ' Position equal to Length means every byte matched, so the existing
                            ' schema is kept and the type is returned without adding anything.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' The Finally block closes both streams on every exit path, including the
                    ' early Return inside the loop.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' Reached when the namespace was absent or when every candidate differed, so the
            ' DataSet schema is added to the set before the type is returned.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class MngItemListDataTable
        Inherits Global.System.Data.TypedTableBase(Of MngItemListRow)
        
        ''' <summary>
        ''' Each of these fields caches one column of the list table. InitClass or InitVars assigns
        ''' them, and the matching *Column property returns them.
        ''' </summary>
        Private columnitem_number As Global.System.Data.DataColumn
        
        Private columninventory_number As Global.System.Data.DataColumn
        
        Private columnname As Global.System.Data.DataColumn
        
        Private columnquantity As Global.System.Data.DataColumn
        
        Private columnprice_estimation As Global.System.Data.DataColumn
        
        Private columnitem_exclude As Global.System.Data.DataColumn
        
        Private columnitem_deposit As Global.System.Data.DataColumn
        
        Private columnitem_sold As Global.System.Data.DataColumn
        
        Private columnitem_id As Global.System.Data.DataColumn
        
        Private columnmanproc_id As Global.System.Data.DataColumn
        
        Private columngroup_id As Global.System.Data.DataColumn
        
        Private columnclaim_id As Global.System.Data.DataColumn
        
        Private columnis_available As Global.System.Data.DataColumn
        
        Private columnat_balance As Global.System.Data.DataColumn
        
        Private columnvaluta As Global.System.Data.DataColumn
        
        Private columnprice_balance As Global.System.Data.DataColumn
        
        Private columncomment As Global.System.Data.DataColumn
        
        Private columnprice_permanent As Global.System.Data.DataColumn
        
        Private columnauthor As Global.System.Data.DataColumn
        
        Private columnis_write_off As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' TableName is set before InitClass, so the columns are created on a table that is already
        ''' named MngItemList. BeginInit and EndInit bracket the column setup in the table's
        ''' initialization mode.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "MngItemList"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies table-level settings from an existing table, which must belong to a DataSet
        ''' because every check reads table.DataSet. No columns are created here, so the fields stay
        ''' Nothing until InitVars runs on a table that has its columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' CaseSensitive, Locale and Namespace are copied only when the source overrides its
            ' DataSet. A setting the source merely inherited stays inherited from whichever
            ' DataSet this table joins.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by culture name, so two separate CultureInfo objects for the
            ' same culture count as equal and nothing is copied.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix and MinimumCapacity are copied unconditionally, whether or not they differ
            ' from the DataSet.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        ''' <summary>
        ''' The base constructor restores the schema and rows from the serialized data. Because the
        ''' columns come from the stream and not from InitClass, InitVars has to rebind the cached
        ''' fields.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' This property and the other *Column properties return the cached field as it stands,
        ''' which is Nothing until InitClass or InitVars has assigned it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property item_numberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnitem_number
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
        Public ReadOnly Property nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnname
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
        Public ReadOnly Property price_estimationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprice_estimation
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
        Public ReadOnly Property claim_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnclaim_id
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
        Public ReadOnly Property valutaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvaluta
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
        Public ReadOnly Property commentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncomment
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
        Public ReadOnly Property authorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnauthor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property is_write_offColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnis_write_off
            End Get
        End Property
        
        ''' <summary>
        ''' Equals Rows.Count, which still includes rows in the Deleted state until their changes
        ''' are accepted. Browsable(false) hides the property from designer property grids.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' The index is zero-based and is passed straight to Rows, so an out-of-range index throws
        ''' there.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As MngItemListRow
            Get
                Return CType(Me.Rows(index),MngItemListRow)
            End Get
        End Property
        
        ''' <summary>
        ''' These four events are the typed counterparts of the base RowChanging, RowChanged,
        ''' RowDeleting and RowDeleted events.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event MngItemListRowChanging As MngItemListRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event MngItemListRowChanged As MngItemListRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event MngItemListRowDeleting As MngItemListRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event MngItemListRowDeleted As MngItemListRowChangeEventHandler
        
        ''' <summary>
        ''' The row must be detached, as one from NewRow is. Rows.Add throws an ArgumentException
        ''' for a row that already belongs to a table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub AddMngItemListRow(ByVal row As MngItemListRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Creates, fills and adds a row in one call from twenty values, then returns it so the
        ''' caller can keep working with it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function AddMngItemListRow(ByVal item_number As Long, ByVal inventory_number As String, ByVal name As String, ByVal quantity As Double, ByVal price_estimation As Double, ByVal item_exclude As Boolean, ByVal item_deposit As Boolean, ByVal item_sold As Boolean, ByVal item_id As Global.System.Guid, ByVal manproc_id As Global.System.Guid, ByVal group_id As Global.System.Guid, ByVal claim_id As Global.System.Guid, ByVal is_available As Boolean, ByVal at_balance As Boolean, ByVal valuta As String, ByVal price_balance As Double, ByVal comment As String, ByVal price_permanent As Double, ByVal author As Global.System.Guid, ByVal is_write_off As Boolean) As MngItemListRow
            Dim rowMngItemListRow As MngItemListRow = CType(Me.NewRow,MngItemListRow)
            ' ItemArray assigns by position, so element i goes to the column at ordinal i. This
            ' array order has to match the order in which the table's columns were created.
            Dim columnValuesArray() As Object = New Object() {item_number, inventory_number, name, quantity, price_estimation, item_exclude, item_deposit, item_sold, item_id, manproc_id, group_id, claim_id, is_available, at_balance, valuta, price_balance, comment, price_permanent, author, is_write_off}
            ' Each value is checked against its column's type here, and a value the column cannot
            ' accept throws before the row is added.
            rowMngItemListRow.ItemArray = columnValuesArray
            ' Adding raises the Changing and Changed events with the Add action and enforces the
            ' table's constraints; a violation throws and the row stays out of the table.
            Me.Rows.Add(rowMngItemListRow)
            Return rowMngItemListRow
        End Function
        
        ''' <summary>
        ''' After the base copies the schema, InitVars rebinds the cached fields by name to the
        ''' columns the copy actually holds, so they do not refer to columns of another table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MngItemListDataTable = CType(MyBase.Clone,MngItemListDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' The base calls this when it needs a new table of the same kind, for example while
        ''' cloning, so the copy is a MngItemListDataTable rather than a plain DataTable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MngItemListDataTable()
        End Function
        
        ''' <summary>
        ''' Looks each column up by name. A name that is missing from Columns leaves its field
        ''' Nothing rather than throwing, so a renamed column shows up only later, when the field is
        ''' used.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnitem_number = MyBase.Columns("item_number")
            Me.columninventory_number = MyBase.Columns("inventory_number")
            Me.columnname = MyBase.Columns("name")
            Me.columnquantity = MyBase.Columns("quantity")
            Me.columnprice_estimation = MyBase.Columns("price_estimation")
            Me.columnitem_exclude = MyBase.Columns("item_exclude")
            Me.columnitem_deposit = MyBase.Columns("item_deposit")
            Me.columnitem_sold = MyBase.Columns("item_sold")
            Me.columnitem_id = MyBase.Columns("item_id")
            Me.columnmanproc_id = MyBase.Columns("manproc_id")
            Me.columngroup_id = MyBase.Columns("group_id")
            Me.columnclaim_id = MyBase.Columns("claim_id")
            Me.columnis_available = MyBase.Columns("is_available")
            Me.columnat_balance = MyBase.Columns("at_balance")
            Me.columnvaluta = MyBase.Columns("valuta")
            Me.columnprice_balance = MyBase.Columns("price_balance")
            Me.columncomment = MyBase.Columns("comment")
            Me.columnprice_permanent = MyBase.Columns("price_permanent")
            Me.columnauthor = MyBase.Columns("author")
            Me.columnis_write_off = MyBase.Columns("is_write_off")
        End Sub
        
    End Class
    
End Class
