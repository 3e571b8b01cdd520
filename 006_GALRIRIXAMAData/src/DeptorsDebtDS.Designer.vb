Imports System.Runtime.Serialization
Imports System.Xml

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DeptorsDebtDS"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class DeptorsDebtDS
    Inherits Global.System.Data.DataSet
    
    Private tableDeptorsDebt As DeptorsDebtDataTable
    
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
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("DeptorsDebt")) Is Nothing) Then
                MyBase.Tables.Add(New DeptorsDebtDataTable(ds.Tables("DeptorsDebt")))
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
    Public ReadOnly Property DeptorsDebt() As DeptorsDebtDataTable
        Get
            Return Me.tableDeptorsDebt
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
        Dim cln As DeptorsDebtDS = CType(MyBase.Clone,DeptorsDebtDS)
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
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("DeptorsDebt")) Is Nothing) Then
                MyBase.Tables.Add(New DeptorsDebtDataTable(ds.Tables("DeptorsDebt")))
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
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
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
        Me.tableDeptorsDebt = CType(MyBase.Tables("DeptorsDebt"),DeptorsDebtDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDeptorsDebt) Is Nothing) Then
                Me.tableDeptorsDebt.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "DeptorsDebtDS"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DeptorsDebtDS.xsd"
        Me.Locale = New Global.System.Globalization.CultureInfo("ru")
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableDeptorsDebt = New DeptorsDebtDataTable()
        MyBase.Tables.Add(Me.tableDeptorsDebt)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeDeptorsDebt() As Boolean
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
        Dim ds As DeptorsDebtDS = New DeptorsDebtDS()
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
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Delegate Sub DeptorsDebtRowChangeEventHandler(ByVal sender As Object, ByVal e As DeptorsDebtRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class DeptorsDebtDataTable
        Inherits Global.System.Data.TypedTableBase(Of DeptorsDebtRow)
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnmanproc_id As Global.System.Data.DataColumn
        
        Private columnDebtNumber As Global.System.Data.DataColumn
        
        Private columnDebitorName As Global.System.Data.DataColumn
        
        Private columnDebitorAddress As Global.System.Data.DataColumn
        
        Private columnSumm As Global.System.Data.DataColumn
        
        Private columnDebtDate As Global.System.Data.DataColumn
        
        Private columnDebtValue As Global.System.Data.DataColumn
        
        Private columnExactSumm As Global.System.Data.DataColumn
        
        Private columnExactDate As Global.System.Data.DataColumn
        
        Private columnWriteBase As Global.System.Data.DataColumn
        
        Private columnWriteDate As Global.System.Data.DataColumn
        
        Private columnDebtStatus As Global.System.Data.DataColumn
        
        Private columnIsExact As Global.System.Data.DataColumn
        
        Private columnIsWriteOff As Global.System.Data.DataColumn
        
        Private columninn As Global.System.Data.DataColumn
        
        Private columndebitor_ogrn As Global.System.Data.DataColumn
        
        Private columncomment As Global.System.Data.DataColumn
        
        Private columnauthor As Global.System.Data.DataColumn
        
        Private columnitem_sold As Global.System.Data.DataColumn
        
        Private columndate_sold As Global.System.Data.DataColumn
        
        Private columnsold_contract_number As Global.System.Data.DataColumn
        
        Private columnprice_sold As Global.System.Data.DataColumn
        
        Private columnitem_exclude As Global.System.Data.DataColumn
        
        Private columnhas_request As Global.System.Data.DataColumn
        
        Private columndebt_document_reason As Global.System.Data.DataColumn
        
        Private columndebt_date_reason As Global.System.Data.DataColumn
        
        Private columndebt_number_reason As Global.System.Data.DataColumn
        
        Private columnanalyse_request_hash As Global.System.Data.DataColumn
        
        Private columnanalyse_data As Global.System.Data.DataColumn
        
        Private columnanalyse_revision As Global.System.Data.DataColumn
        
        Private columndebitor_contact_id As Global.System.Data.DataColumn
        
        Private columndebt_pretenzion As Global.System.Data.DataColumn
        
        Private columndebt_court As Global.System.Data.DataColumn
        
        Private columndebt_executive_documents As Global.System.Data.DataColumn
        
        Private columndebtor_bankruptcy As Global.System.Data.DataColumn
        
        Private columndebt_sale As Global.System.Data.DataColumn
        
        Private columnallow_send_to_probili As Global.System.Data.DataColumn
        
        Private columnanalyse_price As Global.System.Data.DataColumn
        
        Private columnanalyse_url As Global.System.Data.DataColumn
        
        Private columnsum_debited As Global.System.Data.DataColumn
        
        Private columnsum_exacted As Global.System.Data.DataColumn
        
        Private columnsum_repaid_debtor As Global.System.Data.DataColumn
        
        Private columnhas_pinned_file As Global.System.Data.DataColumn
        
        Private columnin_report As Global.System.Data.DataColumn
        
        Private columnrecepients_to_all As Global.System.Data.DataColumn
        
        Private columnrecepients_to_pro As Global.System.Data.DataColumn
        
        Private columnrecepient_pro_json As Global.System.Data.DataColumn
        
        Private columnfedresurs_class_json As Global.System.Data.DataColumn
        
        Private columnregion_code As Global.System.Data.DataColumn
        
        Private columnbidding_stage_id As Global.System.Data.DataColumn
        
        Private columnat_dm_for_bidding As Global.System.Data.DataColumn
        
        Private columndeduct_json As Global.System.Data.DataColumn
        
        Private columnreason_for_exclusion As Global.System.Data.DataColumn
        
        Private columnnot_included As Global.System.Data.DataColumn
        
        Private columnmethod_implementation As Global.System.Data.DataColumn
        
        Private columnis_sale_paid As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "DeptorsDebt"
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
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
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
        Public ReadOnly Property DebtNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDebtNumber
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DebitorNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDebitorName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DebitorAddressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDebitorAddress
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SummColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSumm
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DebtDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDebtDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DebtValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDebtValue
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ExactSummColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExactSumm
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ExactDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExactDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property WriteBaseColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWriteBase
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property WriteDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWriteDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DebtStatusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDebtStatus
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IsExactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIsExact
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IsWriteOffColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIsWriteOff
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property innColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columninn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property debitor_ogrnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndebitor_ogrn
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
        Public ReadOnly Property authorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnauthor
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
        Public ReadOnly Property date_soldColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_sold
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
        Public ReadOnly Property has_requestColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnhas_request
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property debt_document_reasonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndebt_document_reason
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property debt_date_reasonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndebt_date_reason
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property debt_number_reasonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndebt_number_reason
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property analyse_request_hashColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnanalyse_request_hash
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property analyse_dataColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnanalyse_data
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property analyse_revisionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnanalyse_revision
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property debitor_contact_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndebitor_contact_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property debt_pretenzionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndebt_pretenzion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property debt_courtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndebt_court
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property debt_executive_documentsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndebt_executive_documents
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property debtor_bankruptcyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndebtor_bankruptcy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property debt_saleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndebt_sale
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property allow_send_to_probiliColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnallow_send_to_probili
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property analyse_priceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnanalyse_price
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property analyse_urlColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnanalyse_url
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property sum_debitedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsum_debited
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property sum_exactedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsum_exacted
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property sum_repaid_debtorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsum_repaid_debtor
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
        Public ReadOnly Property in_reportColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnin_report
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property recepients_to_allColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrecepients_to_all
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property recepients_to_proColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrecepients_to_pro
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
        Public ReadOnly Property region_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnregion_code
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
        Public ReadOnly Property at_dm_for_biddingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnat_dm_for_bidding
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property deduct_jsonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndeduct_json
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
        Public ReadOnly Property not_includedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnot_included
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As DeptorsDebtRow
            Get
                Return CType(Me.Rows(index),DeptorsDebtRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event DeptorsDebtRowChanging As DeptorsDebtRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event DeptorsDebtRowChanged As DeptorsDebtRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event DeptorsDebtRowDeleting As DeptorsDebtRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event DeptorsDebtRowDeleted As DeptorsDebtRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub AddDeptorsDebtRow(ByVal row As DeptorsDebtRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function AddDeptorsDebtRow( _
                    ByVal ID As System.Guid,  _
                    ByVal manproc_id As System.Guid,  _
                    ByVal DebtNumber As Long,  _
                    ByVal DebitorName As String,  _
                    ByVal DebitorAddress As String,  _
                    ByVal Summ As Double,  _
                    ByVal DebtDate As Date,  _
                    ByVal DebtValue As Double,  _
                    ByVal ExactSumm As Double,  _
                    ByVal ExactDate As Date,  _
                    ByVal WriteBase As String,  _
                    ByVal WriteDate As Date,  _
                    ByVal DebtStatus As Byte,  _
                    ByVal IsExact As Boolean,  _
                    ByVal IsWriteOff As Boolean,  _
                    ByVal inn As String,  _
                    ByVal debitor_ogrn As String,  _
                    ByVal comment As String,  _
                    ByVal author As System.Guid,  _
                    ByVal item_sold As Boolean,  _
                    ByVal date_sold As Date,  _
                    ByVal sold_contract_number As String,  _
                    ByVal price_sold As Double,  _
                    ByVal item_exclude As Boolean,  _
                    ByVal has_request As Boolean,  _
                    ByVal debt_document_reason As String,  _
                    ByVal debt_date_reason As Date,  _
                    ByVal debt_number_reason As String,  _
                    ByVal analyse_request_hash As String,  _
                    ByVal analyse_data As String,  _
                    ByVal analyse_revision As Integer,  _
                    ByVal debitor_contact_id As System.Guid,  _
                    ByVal debt_pretenzion As String,  _
                    ByVal debt_court As String,  _
                    ByVal debt_executive_documents As String,  _
                    ByVal debtor_bankruptcy As String,  _
                    ByVal debt_sale As String,  _
                    ByVal allow_send_to_probili As Boolean,  _
                    ByVal analyse_price As String,  _
                    ByVal analyse_url As String,  _
                    ByVal sum_debited As Double,  _
                    ByVal sum_exacted As Double,  _
                    ByVal sum_repaid_debtor As Double,  _
                    ByVal has_pinned_file As Boolean,  _
                    ByVal in_report As Boolean,  _
                    ByVal recepients_to_all As Boolean,  _
                    ByVal recepients_to_pro As Boolean,  _
                    ByVal recepient_pro_json As String,  _
                    ByVal fedresurs_class_json As String,  _
                    ByVal region_code As Short,  _
                    ByVal bidding_stage_id As Short,  _
                    ByVal at_dm_for_bidding As Boolean,  _
                    ByVal deduct_json As String,  _
                    ByVal reason_for_exclusion As String,  _
                    ByVal not_included As Boolean,  _
                    ByVal method_implementation As String,  _
                    ByVal is_sale_paid As Boolean) As DeptorsDebtRow
            Dim rowDeptorsDebtRow As DeptorsDebtRow = CType(Me.NewRow,DeptorsDebtRow)
            Dim columnValuesArray() As Object = New Object() {ID, manproc_id, DebtNumber, DebitorName, DebitorAddress, Summ, DebtDate, DebtValue, ExactSumm, ExactDate, WriteBase, WriteDate, DebtStatus, IsExact, IsWriteOff, inn, debitor_ogrn, comment, author, item_sold, date_sold, sold_contract_number, price_sold, item_exclude, has_request, debt_document_reason, debt_date_reason, debt_number_reason, analyse_request_hash, analyse_data, analyse_revision, debitor_contact_id, debt_pretenzion, debt_court, debt_executive_documents, debtor_bankruptcy, debt_sale, allow_send_to_probili, analyse_price, analyse_url, sum_debited, sum_exacted, sum_repaid_debtor, has_pinned_file, in_report, recepients_to_all, recepients_to_pro, recepient_pro_json, fedresurs_class_json, region_code, bidding_stage_id, at_dm_for_bidding, deduct_json, reason_for_exclusion, not_included, method_implementation, is_sale_paid}
            rowDeptorsDebtRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowDeptorsDebtRow)
            Return rowDeptorsDebtRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function FindByID(ByVal ID As System.Guid) As DeptorsDebtRow
            Return CType(Me.Rows.Find(New Object() {ID}),DeptorsDebtRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DeptorsDebtDataTable = CType(MyBase.Clone,DeptorsDebtDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DeptorsDebtDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnmanproc_id = MyBase.Columns("manproc_id")
            Me.columnDebtNumber = MyBase.Columns("DebtNumber")
            Me.columnDebitorName = MyBase.Columns("DebitorName")
            Me.columnDebitorAddress = MyBase.Columns("DebitorAddress")
            Me.columnSumm = MyBase.Columns("Summ")
            Me.columnDebtDate = MyBase.Columns("DebtDate")
            Me.columnDebtValue = MyBase.Columns("DebtValue")
            Me.columnExactSumm = MyBase.Columns("ExactSumm")
            Me.columnExactDate = MyBase.Columns("ExactDate")
            Me.columnWriteBase = MyBase.Columns("WriteBase")
            Me.columnWriteDate = MyBase.Columns("WriteDate")
            Me.columnDebtStatus = MyBase.Columns("DebtStatus")
            Me.columnIsExact = MyBase.Columns("IsExact")
            Me.columnIsWriteOff = MyBase.Columns("IsWriteOff")
            Me.columninn = MyBase.Columns("inn")
            Me.columndebitor_ogrn = MyBase.Columns("debitor_ogrn")
            Me.columncomment = MyBase.Columns("comment")
            Me.columnauthor = MyBase.Columns("author")
            Me.columnitem_sold = MyBase.Columns("item_sold")
            Me.columndate_sold = MyBase.Columns("date_sold")
            Me.columnsold_contract_number = MyBase.Columns("sold_contract_number")
            Me.columnprice_sold = MyBase.Columns("price_sold")
            Me.columnitem_exclude = MyBase.Columns("item_exclude")
            Me.columnhas_request = MyBase.Columns("has_request")
            Me.columndebt_document_reason = MyBase.Columns("debt_document_reason")
            Me.columndebt_date_reason = MyBase.Columns("debt_date_reason")
            Me.columndebt_number_reason = MyBase.Columns("debt_number_reason")
            Me.columnanalyse_request_hash = MyBase.Columns("analyse_request_hash")
            Me.columnanalyse_data = MyBase.Columns("analyse_data")
            Me.columnanalyse_revision = MyBase.Columns("analyse_revision")
            Me.columndebitor_contact_id = MyBase.Columns("debitor_contact_id")
            Me.columndebt_pretenzion = MyBase.Columns("debt_pretenzion")
            Me.columndebt_court = MyBase.Columns("debt_court")
            Me.columndebt_executive_documents = MyBase.Columns("debt_executive_documents")
            Me.columndebtor_bankruptcy = MyBase.Columns("debtor_bankruptcy")
            Me.columndebt_sale = MyBase.Columns("debt_sale")
            Me.columnallow_send_to_probili = MyBase.Columns("allow_send_to_probili")
            Me.columnanalyse_price = MyBase.Columns("analyse_price")
            Me.columnanalyse_url = MyBase.Columns("analyse_url")
            Me.columnsum_debited = MyBase.Columns("sum_debited")
            Me.columnsum_exacted = MyBase.Columns("sum_exacted")
            Me.columnsum_repaid_debtor = MyBase.Columns("sum_repaid_debtor")
            Me.columnhas_pinned_file = MyBase.Columns("has_pinned_file")
            Me.columnin_report = MyBase.Columns("in_report")
            Me.columnrecepients_to_all = MyBase.Columns("recepients_to_all")
            Me.columnrecepients_to_pro = MyBase.Columns("recepients_to_pro")
            Me.columnrecepient_pro_json = MyBase.Columns("recepient_pro_json")
            Me.columnfedresurs_class_json = MyBase.Columns("fedresurs_class_json")
            Me.columnregion_code = MyBase.Columns("region_code")
            Me.columnbidding_stage_id = MyBase.Columns("bidding_stage_id")
            Me.columnat_dm_for_bidding = MyBase.Columns("at_dm_for_bidding")
            Me.columndeduct_json = MyBase.Columns("deduct_json")
            Me.columnreason_for_exclusion = MyBase.Columns("reason_for_exclusion")
            Me.columnnot_included = MyBase.Columns("not_included")
            Me.columnmethod_implementation = MyBase.Columns("method_implementation")
            Me.columnis_sale_paid = MyBase.Columns("is_sale_paid")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnmanproc_id = New Global.System.Data.DataColumn("manproc_id", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmanproc_id)
            Me.columnDebtNumber = New Global.System.Data.DataColumn("DebtNumber", GetType(System.Int64), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDebtNumber)
            Me.columnDebitorName = New Global.System.Data.DataColumn("DebitorName", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDebitorName)
            Me.columnDebitorAddress = New Global.System.Data.DataColumn("DebitorAddress", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDebitorAddress)
            Me.columnSumm = New Global.System.Data.DataColumn("Summ", GetType(System.Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSumm)
            Me.columnDebtDate = New Global.System.Data.DataColumn("DebtDate", GetType(System.DateTime), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDebtDate)
            Me.columnDebtValue = New Global.System.Data.DataColumn("DebtValue", GetType(System.Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDebtValue)
            Me.columnExactSumm = New Global.System.Data.DataColumn("ExactSumm", GetType(System.Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExactSumm)
            Me.columnExactDate = New Global.System.Data.DataColumn("ExactDate", GetType(System.DateTime), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExactDate)
            Me.columnWriteBase = New Global.System.Data.DataColumn("WriteBase", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWriteBase)
            Me.columnWriteDate = New Global.System.Data.DataColumn("WriteDate", GetType(System.DateTime), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWriteDate)
            Me.columnDebtStatus = New Global.System.Data.DataColumn("DebtStatus", GetType(System.Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDebtStatus)
            Me.columnIsExact = New Global.System.Data.DataColumn("IsExact", GetType(System.Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsExact)
            Me.columnIsWriteOff = New Global.System.Data.DataColumn("IsWriteOff", GetType(System.Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsWriteOff)
            Me.columninn = New Global.System.Data.DataColumn("inn", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columninn)
            Me.columndebitor_ogrn = New Global.System.Data.DataColumn("debitor_ogrn", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndebitor_ogrn)
            Me.columncomment = New Global.System.Data.DataColumn("comment", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncomment)
            Me.columnauthor = New Global.System.Data.DataColumn("author", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnauthor)
            Me.columnitem_sold = New Global.System.Data.DataColumn("item_sold", GetType(System.Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem_sold)
            Me.columndate_sold = New Global.System.Data.DataColumn("date_sold", GetType(System.DateTime), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_sold)
            Me.columnsold_contract_number = New Global.System.Data.DataColumn("sold_contract_number", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsold_contract_number)
            Me.columnprice_sold = New Global.System.Data.DataColumn("price_sold", GetType(System.Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprice_sold)
            Me.columnitem_exclude = New Global.System.Data.DataColumn("item_exclude", GetType(System.Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem_exclude)
            Me.columnhas_request = New Global.System.Data.DataColumn("has_request", GetType(System.Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnhas_request)
            Me.columndebt_document_reason = New Global.System.Data.DataColumn("debt_document_reason", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndebt_document_reason)
            Me.columndebt_date_reason = New Global.System.Data.DataColumn("debt_date_reason", GetType(System.DateTime), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndebt_date_reason)
            Me.columndebt_number_reason = New Global.System.Data.DataColumn("debt_number_reason", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndebt_number_reason)
            Me.columnanalyse_request_hash = New Global.System.Data.DataColumn("analyse_request_hash", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnanalyse_request_hash)
            Me.columnanalyse_data = New Global.System.Data.DataColumn("analyse_data", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnanalyse_data)
            Me.columnanalyse_revision = New Global.System.Data.DataColumn("analyse_revision", GetType(System.Int32), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnanalyse_revision)
            Me.columndebitor_contact_id = New Global.System.Data.DataColumn("debitor_contact_id", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndebitor_contact_id)
            Me.columndebt_pretenzion = New Global.System.Data.DataColumn("debt_pretenzion", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndebt_pretenzion)
            Me.columndebt_court = New Global.System.Data.DataColumn("debt_court", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndebt_court)
            Me.columndebt_executive_documents = New Global.System.Data.DataColumn("debt_executive_documents", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndebt_executive_documents)
            Me.columndebtor_bankruptcy = New Global.System.Data.DataColumn("debtor_bankruptcy", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndebtor_bankruptcy)
            Me.columndebt_sale = New Global.System.Data.DataColumn("debt_sale", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndebt_sale)
            Me.columnallow_send_to_probili = New Global.System.Data.DataColumn("allow_send_to_probili", GetType(System.Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnallow_send_to_probili)
            Me.columnanalyse_price = New Global.System.Data.DataColumn("analyse_price", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnanalyse_price)
            Me.columnanalyse_url = New Global.System.Data.DataColumn("analyse_url", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnanalyse_url)
            Me.columnsum_debited = New Global.System.Data.DataColumn("sum_debited", GetType(System.Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsum_debited)
            Me.columnsum_exacted = New Global.System.Data.DataColumn("sum_exacted", GetType(System.Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsum_exacted)
            Me.columnsum_repaid_debtor = New Global.System.Data.DataColumn("sum_repaid_debtor", GetType(System.Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsum_repaid_debtor)
            Me.columnhas_pinned_file = New Global.System.Data.DataColumn("has_pinned_file", GetType(System.Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnhas_pinned_file)
            Me.columnin_report = New Global.System.Data.DataColumn("in_report", GetType(System.Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnin_report)
            Me.columnrecepients_to_all = New Global.System.Data.DataColumn("recepients_to_all", GetType(System.Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrecepients_to_all)
            Me.columnrecepients_to_pro = New Global.System.Data.DataColumn("recepients_to_pro", GetType(System.Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrecepients_to_pro)
            Me.columnrecepient_pro_json = New Global.System.Data.DataColumn("recepient_pro_json", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrecepient_pro_json)
            Me.columnfedresurs_class_json = New Global.System.Data.DataColumn("fedresurs_class_json", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfedresurs_class_json)
            Me.columnregion_code = New Global.System.Data.DataColumn("region_code", GetType(System.Int16), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnregion_code)
            Me.columnbidding_stage_id = New Global.System.Data.DataColumn("bidding_stage_id", GetType(System.Int16), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbidding_stage_id)
            Me.columnat_dm_for_bidding = New Global.System.Data.DataColumn("at_dm_for_bidding", GetType(System.Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnat_dm_for_bidding)
            Me.columndeduct_json = New Global.System.Data.DataColumn("deduct_json", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndeduct_json)
            Me.columnreason_for_exclusion = New Global.System.Data.DataColumn("reason_for_exclusion", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreason_for_exclusion)
            Me.columnnot_included = New Global.System.Data.DataColumn("not_included", GetType(System.Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnot_included)
            Me.columnmethod_implementation = New Global.System.Data.DataColumn("method_implementation", GetType(System.String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmethod_implementation)
            Me.columnis_sale_paid = New Global.System.Data.DataColumn("is_sale_paid", GetType(System.Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnis_sale_paid)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("DeptorsDebtDSKey1", New Global.System.Data.DataColumn() {Me.columnID}, true))
            Me.columnID.AllowDBNull = false
            Me.columnID.Unique = true
            Me.columnIsExact.DefaultValue = CType(false,Boolean)
            Me.columnIsWriteOff.DefaultValue = CType(false,Boolean)
            Me.columnitem_sold.DefaultValue = CType(false,Boolean)
            Me.columnitem_exclude.DefaultValue = CType(false,Boolean)
            Me.columnhas_request.DefaultValue = CType(false,Boolean)
            Me.columnanalyse_request_hash.DefaultValue = CType("",String)
            Me.columnanalyse_data.DefaultValue = CType("",String)
            Me.columnanalyse_revision.DefaultValue = CType(0,Integer)
            Me.columnallow_send_to_probili.DefaultValue = CType(false,Boolean)
            Me.columnanalyse_price.DefaultValue = CType("",String)
            Me.columnanalyse_url.DefaultValue = CType("",String)
            Me.columnhas_pinned_file.DefaultValue = CType(false,Boolean)
            Me.columnin_report.DefaultValue = CType(true,Boolean)
            Me.columnrecepients_to_all.DefaultValue = CType(false,Boolean)
            Me.columnrecepients_to_pro.DefaultValue = CType(false,Boolean)
            Me.columnbidding_stage_id.DefaultValue = CType(0,Short)
            Me.columnat_dm_for_bidding.DefaultValue = CType(false,Boolean)
            Me.columnnot_included.DefaultValue = CType(false,Boolean)
            Me.columnmethod_implementation.MaxLength = 255
            Me.columnis_sale_paid.DefaultValue = CType(false,Boolean)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function NewDeptorsDebtRow() As DeptorsDebtRow
            Return CType(Me.NewRow,DeptorsDebtRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DeptorsDebtRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DeptorsDebtRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent DeptorsDebtRowChanged(Me, New DeptorsDebtRowChangeEvent(CType(e.Row,DeptorsDebtRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent DeptorsDebtRowChanging(Me, New DeptorsDebtRowChangeEvent(CType(e.Row,DeptorsDebtRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent DeptorsDebtRowDeleted(Me, New DeptorsDebtRowChangeEvent(CType(e.Row,DeptorsDebtRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent DeptorsDebtRowDeleting(Me, New DeptorsDebtRowChangeEvent(CType(e.Row,DeptorsDebtRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub RemoveDeptorsDebtRow(ByVal row As DeptorsDebtRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DeptorsDebtDS = New DeptorsDebtDS()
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
            attribute2.FixedValue = "DeptorsDebtDataTable"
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
    Public Class DeptorsDebtRow
        Inherits Global.System.Data.DataRow
        
        Private tableDeptorsDebt As DeptorsDebtDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDeptorsDebt = CType(Me.Table,DeptorsDebtDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID() As System.Guid
            Get
                Return CType(Me(Me.tableDeptorsDebt.IDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableDeptorsDebt.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property manproc_id() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableDeptorsDebt.manproc_idColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'manproc_id' in table 'DeptorsDebt' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptorsDebt.manproc_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DebtNumber() As Long
            Get
                Try 
                    Return CType(Me(Me.tableDeptorsDebt.DebtNumberColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DebtNumber' in table 'DeptorsDebt' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptorsDebt.DebtNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DebitorName() As String
            Get
                If Me.IsDebitorNameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptorsDebt.DebitorNameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.DebitorNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DebitorAddress() As String
            Get
                If Me.IsDebitorAddressNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptorsDebt.DebitorAddressColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.DebitorAddressColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Summ() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDeptorsDebt.SummColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Summ' in table 'DeptorsDebt' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptorsDebt.SummColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DebtDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableDeptorsDebt.DebtDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DebtDate' in table 'DeptorsDebt' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptorsDebt.DebtDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DebtValue() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDeptorsDebt.DebtValueColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DebtValue' in table 'DeptorsDebt' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptorsDebt.DebtValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ExactSumm() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDeptorsDebt.ExactSummColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ExactSumm' in table 'DeptorsDebt' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptorsDebt.ExactSummColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ExactDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableDeptorsDebt.ExactDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ExactDate' in table 'DeptorsDebt' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptorsDebt.ExactDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property WriteBase() As String
            Get
                If Me.IsWriteBaseNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptorsDebt.WriteBaseColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.WriteBaseColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property WriteDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableDeptorsDebt.WriteDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WriteDate' in table 'DeptorsDebt' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptorsDebt.WriteDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DebtStatus() As Byte
            Get
                Try 
                    Return CType(Me(Me.tableDeptorsDebt.DebtStatusColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DebtStatus' in table 'DeptorsDebt' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptorsDebt.DebtStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IsExact() As Boolean
            Get
                If Me.IsIsExactNull Then
                    Return false
                Else
                    Return CType(Me(Me.tableDeptorsDebt.IsExactColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.IsExactColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IsWriteOff() As Boolean
            Get
                If Me.IsIsWriteOffNull Then
                    Return false
                Else
                    Return CType(Me(Me.tableDeptorsDebt.IsWriteOffColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.IsWriteOffColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property inn() As String
            Get
                If Me.IsinnNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptorsDebt.innColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.innColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property debitor_ogrn() As String
            Get
                If Me.Isdebitor_ogrnNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptorsDebt.debitor_ogrnColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.debitor_ogrnColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property comment() As String
            Get
                If Me.IscommentNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptorsDebt.commentColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.commentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property author() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableDeptorsDebt.authorColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'author' in table 'DeptorsDebt' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptorsDebt.authorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property item_sold() As Boolean
            Get
                If Me.Isitem_soldNull Then
                    Return false
                Else
                    Return CType(Me(Me.tableDeptorsDebt.item_soldColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.item_soldColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property date_sold() As Date
            Get
                Try 
                    Return CType(Me(Me.tableDeptorsDebt.date_soldColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'date_sold' in table 'DeptorsDebt' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptorsDebt.date_soldColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property sold_contract_number() As String
            Get
                Try 
                    Return CType(Me(Me.tableDeptorsDebt.sold_contract_numberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sold_contract_number' in table 'DeptorsDebt' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptorsDebt.sold_contract_numberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property price_sold() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDeptorsDebt.price_soldColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'price_sold' in table 'DeptorsDebt' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptorsDebt.price_soldColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property item_exclude() As Boolean
            Get
                If Me.Isitem_excludeNull Then
                    Return false
                Else
                    Return CType(Me(Me.tableDeptorsDebt.item_excludeColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.item_excludeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property has_request() As Boolean
            Get
                If Me.Ishas_requestNull Then
                    Return false
                Else
                    Return CType(Me(Me.tableDeptorsDebt.has_requestColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.has_requestColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property debt_document_reason() As String
            Get
                If Me.Isdebt_document_reasonNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptorsDebt.debt_document_reasonColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.debt_document_reasonColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property debt_date_reason() As Date
            Get
                Try 
                    Return CType(Me(Me.tableDeptorsDebt.debt_date_reasonColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'debt_date_reason' in table 'DeptorsDebt' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptorsDebt.debt_date_reasonColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property debt_number_reason() As String
            Get
                If Me.Isdebt_number_reasonNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptorsDebt.debt_number_reasonColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.debt_number_reasonColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property analyse_request_hash() As String
            Get
                If Me.Isanalyse_request_hashNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptorsDebt.analyse_request_hashColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.analyse_request_hashColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property analyse_data() As String
            Get
                If Me.Isanalyse_dataNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptorsDebt.analyse_dataColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.analyse_dataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property analyse_revision() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDeptorsDebt.analyse_revisionColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'analyse_revision' in table 'DeptorsDebt' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptorsDebt.analyse_revisionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property debitor_contact_id() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableDeptorsDebt.debitor_contact_idColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'debitor_contact_id' in table 'DeptorsDebt' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptorsDebt.debitor_contact_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property debt_pretenzion() As String
            Get
                If Me.Isdebt_pretenzionNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptorsDebt.debt_pretenzionColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.debt_pretenzionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property debt_court() As String
            Get
                If Me.Isdebt_courtNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptorsDebt.debt_courtColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.debt_courtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property debt_executive_documents() As String
            Get
                If Me.Isdebt_executive_documentsNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptorsDebt.debt_executive_documentsColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.debt_executive_documentsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property debtor_bankruptcy() As String
            Get
                If Me.Isdebtor_bankruptcyNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptorsDebt.debtor_bankruptcyColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.debtor_bankruptcyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property debt_sale() As String
            Get
                If Me.Isdebt_saleNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptorsDebt.debt_saleColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.debt_saleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property allow_send_to_probili() As Boolean
            Get
                If Me.Isallow_send_to_probiliNull Then
                    Return false
                Else
                    Return CType(Me(Me.tableDeptorsDebt.allow_send_to_probiliColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.allow_send_to_probiliColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property analyse_price() As String
            Get
                If Me.Isanalyse_priceNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptorsDebt.analyse_priceColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.analyse_priceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property analyse_url() As String
            Get
                If Me.Isanalyse_urlNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptorsDebt.analyse_urlColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.analyse_urlColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property sum_debited() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDeptorsDebt.sum_debitedColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sum_debited' in table 'DeptorsDebt' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptorsDebt.sum_debitedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property sum_exacted() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDeptorsDebt.sum_exactedColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sum_exacted' in table 'DeptorsDebt' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptorsDebt.sum_exactedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property sum_repaid_debtor() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDeptorsDebt.sum_repaid_debtorColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sum_repaid_debtor' in table 'DeptorsDebt' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptorsDebt.sum_repaid_debtorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property has_pinned_file() As Boolean
            Get
                If Me.Ishas_pinned_fileNull Then
                    Return false
                Else
                    Return CType(Me(Me.tableDeptorsDebt.has_pinned_fileColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.has_pinned_fileColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property in_report() As Boolean
            Get
                If Me.Isin_reportNull Then
                    Return true
                Else
                    Return CType(Me(Me.tableDeptorsDebt.in_reportColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.in_reportColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property recepients_to_all() As Boolean
            Get
                If Me.Isrecepients_to_allNull Then
                    Return false
                Else
                    Return CType(Me(Me.tableDeptorsDebt.recepients_to_allColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.recepients_to_allColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property recepients_to_pro() As Boolean
            Get
                If Me.Isrecepients_to_proNull Then
                    Return false
                Else
                    Return CType(Me(Me.tableDeptorsDebt.recepients_to_proColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.recepients_to_proColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property recepient_pro_json() As String
            Get
                If Me.Isrecepient_pro_jsonNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptorsDebt.recepient_pro_jsonColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.recepient_pro_jsonColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property fedresurs_class_json() As String
            Get
                If Me.Isfedresurs_class_jsonNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptorsDebt.fedresurs_class_jsonColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.fedresurs_class_jsonColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property region_code() As Short
            Get
                Try 
                    Return CType(Me(Me.tableDeptorsDebt.region_codeColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'region_code' in table 'DeptorsDebt' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptorsDebt.region_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property bidding_stage_id() As Short
            Get
                If Me.Isbidding_stage_idNull Then
                    Return CType(0,Short)
                Else
                    Return CType(Me(Me.tableDeptorsDebt.bidding_stage_idColumn),Short)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.bidding_stage_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property at_dm_for_bidding() As Boolean
            Get
                If Me.Isat_dm_for_biddingNull Then
                    Return false
                Else
                    Return CType(Me(Me.tableDeptorsDebt.at_dm_for_biddingColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.at_dm_for_biddingColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property deduct_json() As String
            Get
                If Me.Isdeduct_jsonNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptorsDebt.deduct_jsonColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.deduct_jsonColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property reason_for_exclusion() As String
            Get
                If Me.Isreason_for_exclusionNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptorsDebt.reason_for_exclusionColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.reason_for_exclusionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property not_included() As Boolean
            Get
                If Me.Isnot_includedNull Then
                    Return false
                Else
                    Return CType(Me(Me.tableDeptorsDebt.not_includedColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.not_includedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property method_implementation() As String
            Get
                If Me.Ismethod_implementationNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tableDeptorsDebt.method_implementationColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.method_implementationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property is_sale_paid() As Boolean
            Get
                If Me.Isis_sale_paidNull Then
                    Return false
                Else
                    Return CType(Me(Me.tableDeptorsDebt.is_sale_paidColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableDeptorsDebt.is_sale_paidColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Ismanproc_idNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.manproc_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setmanproc_idNull()
            Me(Me.tableDeptorsDebt.manproc_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDebtNumberNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.DebtNumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDebtNumberNull()
            Me(Me.tableDeptorsDebt.DebtNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDebitorNameNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.DebitorNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDebitorNameNull()
            Me(Me.tableDeptorsDebt.DebitorNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDebitorAddressNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.DebitorAddressColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDebitorAddressNull()
            Me(Me.tableDeptorsDebt.DebitorAddressColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSummNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.SummColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSummNull()
            Me(Me.tableDeptorsDebt.SummColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDebtDateNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.DebtDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDebtDateNull()
            Me(Me.tableDeptorsDebt.DebtDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDebtValueNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.DebtValueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDebtValueNull()
            Me(Me.tableDeptorsDebt.DebtValueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsExactSummNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.ExactSummColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetExactSummNull()
            Me(Me.tableDeptorsDebt.ExactSummColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsExactDateNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.ExactDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetExactDateNull()
            Me(Me.tableDeptorsDebt.ExactDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsWriteBaseNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.WriteBaseColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetWriteBaseNull()
            Me(Me.tableDeptorsDebt.WriteBaseColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsWriteDateNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.WriteDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetWriteDateNull()
            Me(Me.tableDeptorsDebt.WriteDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDebtStatusNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.DebtStatusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDebtStatusNull()
            Me(Me.tableDeptorsDebt.DebtStatusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsIsExactNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.IsExactColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetIsExactNull()
            Me(Me.tableDeptorsDebt.IsExactColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsIsWriteOffNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.IsWriteOffColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetIsWriteOffNull()
            Me(Me.tableDeptorsDebt.IsWriteOffColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsinnNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.innColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetinnNull()
            Me(Me.tableDeptorsDebt.innColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isdebitor_ogrnNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.debitor_ogrnColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setdebitor_ogrnNull()
            Me(Me.tableDeptorsDebt.debitor_ogrnColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IscommentNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.commentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetcommentNull()
            Me(Me.tableDeptorsDebt.commentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsauthorNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.authorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetauthorNull()
            Me(Me.tableDeptorsDebt.authorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isitem_soldNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.item_soldColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setitem_soldNull()
            Me(Me.tableDeptorsDebt.item_soldColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isdate_soldNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.date_soldColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setdate_soldNull()
            Me(Me.tableDeptorsDebt.date_soldColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Issold_contract_numberNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.sold_contract_numberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setsold_contract_numberNull()
            Me(Me.tableDeptorsDebt.sold_contract_numberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isprice_soldNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.price_soldColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setprice_soldNull()
            Me(Me.tableDeptorsDebt.price_soldColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isitem_excludeNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.item_excludeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setitem_excludeNull()
            Me(Me.tableDeptorsDebt.item_excludeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Ishas_requestNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.has_requestColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Sethas_requestNull()
            Me(Me.tableDeptorsDebt.has_requestColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isdebt_document_reasonNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.debt_document_reasonColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setdebt_document_reasonNull()
            Me(Me.tableDeptorsDebt.debt_document_reasonColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isdebt_date_reasonNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.debt_date_reasonColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setdebt_date_reasonNull()
            Me(Me.tableDeptorsDebt.debt_date_reasonColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isdebt_number_reasonNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.debt_number_reasonColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setdebt_number_reasonNull()
            Me(Me.tableDeptorsDebt.debt_number_reasonColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isanalyse_request_hashNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.analyse_request_hashColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setanalyse_request_hashNull()
            Me(Me.tableDeptorsDebt.analyse_request_hashColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isanalyse_dataNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.analyse_dataColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setanalyse_dataNull()
            Me(Me.tableDeptorsDebt.analyse_dataColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isanalyse_revisionNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.analyse_revisionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setanalyse_revisionNull()
            Me(Me.tableDeptorsDebt.analyse_revisionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isdebitor_contact_idNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.debitor_contact_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setdebitor_contact_idNull()
            Me(Me.tableDeptorsDebt.debitor_contact_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isdebt_pretenzionNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.debt_pretenzionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setdebt_pretenzionNull()
            Me(Me.tableDeptorsDebt.debt_pretenzionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isdebt_courtNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.debt_courtColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setdebt_courtNull()
            Me(Me.tableDeptorsDebt.debt_courtColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isdebt_executive_documentsNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.debt_executive_documentsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setdebt_executive_documentsNull()
            Me(Me.tableDeptorsDebt.debt_executive_documentsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isdebtor_bankruptcyNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.debtor_bankruptcyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setdebtor_bankruptcyNull()
            Me(Me.tableDeptorsDebt.debtor_bankruptcyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isdebt_saleNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.debt_saleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setdebt_saleNull()
            Me(Me.tableDeptorsDebt.debt_saleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isallow_send_to_probiliNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.allow_send_to_probiliColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setallow_send_to_probiliNull()
            Me(Me.tableDeptorsDebt.allow_send_to_probiliColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isanalyse_priceNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.analyse_priceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setanalyse_priceNull()
            Me(Me.tableDeptorsDebt.analyse_priceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isanalyse_urlNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.analyse_urlColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setanalyse_urlNull()
            Me(Me.tableDeptorsDebt.analyse_urlColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Issum_debitedNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.sum_debitedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setsum_debitedNull()
            Me(Me.tableDeptorsDebt.sum_debitedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Issum_exactedNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.sum_exactedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setsum_exactedNull()
            Me(Me.tableDeptorsDebt.sum_exactedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Issum_repaid_debtorNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.sum_repaid_debtorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setsum_repaid_debtorNull()
            Me(Me.tableDeptorsDebt.sum_repaid_debtorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Ishas_pinned_fileNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.has_pinned_fileColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Sethas_pinned_fileNull()
            Me(Me.tableDeptorsDebt.has_pinned_fileColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isin_reportNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.in_reportColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setin_reportNull()
            Me(Me.tableDeptorsDebt.in_reportColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isrecepients_to_allNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.recepients_to_allColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setrecepients_to_allNull()
            Me(Me.tableDeptorsDebt.recepients_to_allColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isrecepients_to_proNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.recepients_to_proColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setrecepients_to_proNull()
            Me(Me.tableDeptorsDebt.recepients_to_proColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isrecepient_pro_jsonNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.recepient_pro_jsonColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setrecepient_pro_jsonNull()
            Me(Me.tableDeptorsDebt.recepient_pro_jsonColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isfedresurs_class_jsonNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.fedresurs_class_jsonColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setfedresurs_class_jsonNull()
            Me(Me.tableDeptorsDebt.fedresurs_class_jsonColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isregion_codeNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.region_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setregion_codeNull()
            Me(Me.tableDeptorsDebt.region_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isbidding_stage_idNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.bidding_stage_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setbidding_stage_idNull()
            Me(Me.tableDeptorsDebt.bidding_stage_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isat_dm_for_biddingNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.at_dm_for_biddingColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setat_dm_for_biddingNull()
            Me(Me.tableDeptorsDebt.at_dm_for_biddingColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isdeduct_jsonNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.deduct_jsonColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setdeduct_jsonNull()
            Me(Me.tableDeptorsDebt.deduct_jsonColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isreason_for_exclusionNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.reason_for_exclusionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setreason_for_exclusionNull()
            Me(Me.tableDeptorsDebt.reason_for_exclusionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isnot_includedNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.not_includedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setnot_includedNull()
            Me(Me.tableDeptorsDebt.not_includedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Ismethod_implementationNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.method_implementationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setmethod_implementationNull()
            Me(Me.tableDeptorsDebt.method_implementationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isis_sale_paidNull() As Boolean
            Return Me.IsNull(Me.tableDeptorsDebt.is_sale_paidColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setis_sale_paidNull()
            Me(Me.tableDeptorsDebt.is_sale_paidColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Class DeptorsDebtRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As DeptorsDebtRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New(ByVal row As DeptorsDebtRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Row() As DeptorsDebtRow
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
