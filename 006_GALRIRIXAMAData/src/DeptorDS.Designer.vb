'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DeptorDS"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class DeptorDS
    Inherits Global.System.Data.DataSet
    
    Private tableDeptor As DeptorDataTable
    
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
            If (Not (ds.Tables("Deptor")) Is Nothing) Then
                MyBase.Tables.Add(New DeptorDataTable(ds.Tables("Deptor")))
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
    Public ReadOnly Property Deptor() As DeptorDataTable
        Get
            Return Me.tableDeptor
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
        Dim cln As DeptorDS = CType(MyBase.Clone,DeptorDS)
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
            If (Not (ds.Tables("Deptor")) Is Nothing) Then
                MyBase.Tables.Add(New DeptorDataTable(ds.Tables("Deptor")))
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
        Me.tableDeptor = CType(MyBase.Tables("Deptor"),DeptorDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDeptor) Is Nothing) Then
                Me.tableDeptor.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "DeptorDS"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DeptorDS.xsd"
        Me.Locale = New Global.System.Globalization.CultureInfo("ru")
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableDeptor = New DeptorDataTable()
        MyBase.Tables.Add(Me.tableDeptor)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeDeptor() As Boolean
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
        Dim ds As DeptorDS = New DeptorDS()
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
    Public Delegate Sub DeptorRowChangeEventHandler(ByVal sender As Object, ByVal e As DeptorRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class DeptorDataTable
        Inherits Global.System.Data.TypedTableBase(Of DeptorRow)
        
        Private columndeptor_id As Global.System.Data.DataColumn
        
        Private columnfullname As Global.System.Data.DataColumn
        
        Private columnname As Global.System.Data.DataColumn
        
        Private columncategory As Global.System.Data.DataColumn
        
        Private columninn As Global.System.Data.DataColumn
        
        Private columnkpp As Global.System.Data.DataColumn
        
        Private columnogrn As Global.System.Data.DataColumn
        
        Private columnokved As Global.System.Data.DataColumn
        
        Private columnokpo As Global.System.Data.DataColumn
        
        Private columnmanager_firstname As Global.System.Data.DataColumn
        
        Private columnmanager_lastname As Global.System.Data.DataColumn
        
        Private columnmanager_middlename As Global.System.Data.DataColumn
        
        Private columnmanager_type As Global.System.Data.DataColumn
        
        Private columnaccount As Global.System.Data.DataColumn
        
        Private columnaccount_contact_id As Global.System.Data.DataColumn
        
        Private columnpost_index As Global.System.Data.DataColumn
        
        Private columnregion1 As Global.System.Data.DataColumn
        
        Private columncity As Global.System.Data.DataColumn
        
        Private columna_address As Global.System.Data.DataColumn
        
        Private columnpost_index2 As Global.System.Data.DataColumn
        
        Private columnregion2 As Global.System.Data.DataColumn
        
        Private columncity2 As Global.System.Data.DataColumn
        
        Private columna_address2 As Global.System.Data.DataColumn
        
        Private columnphone_code As Global.System.Data.DataColumn
        
        Private columnphone As Global.System.Data.DataColumn
        
        Private columnfax As Global.System.Data.DataColumn
        
        Private columncelphone As Global.System.Data.DataColumn
        
        Private columnemployer As Global.System.Data.DataColumn
        
        Private columnactivity As Global.System.Data.DataColumn
        
        Private columnmanager_id As Global.System.Data.DataColumn
        
        Private columnclosed As Global.System.Data.DataColumn
        
        Private columnfulladdress As Global.System.Data.DataColumn
        
        Private columnegrulexclusionnumber As Global.System.Data.DataColumn
        
        Private columnegrulexclusiondate As Global.System.Data.DataColumn
        
        Private columnfulladdress2 As Global.System.Data.DataColumn
        
        Private columnifns_id As Global.System.Data.DataColumn
        
        Private columnifns_name As Global.System.Data.DataColumn
        
        Private columnifns_fulladdress As Global.System.Data.DataColumn
        
        Private columnifns_phone_code As Global.System.Data.DataColumn
        
        Private columnifns_phone As Global.System.Data.DataColumn
        
        Private columnsecuritylevel As Global.System.Data.DataColumn
        
        Private columnterritoryfactor As Global.System.Data.DataColumn
        
        Private columnsync_id As Global.System.Data.DataColumn
        
        Private columnfss_reg As Global.System.Data.DataColumn
        
        Private columnpfr_reg As Global.System.Data.DataColumn
        
        Private columnfirst_name As Global.System.Data.DataColumn
        
        Private columnmiddle_name As Global.System.Data.DataColumn
        
        Private columnlast_name As Global.System.Data.DataColumn
        
        Private columnsex As Global.System.Data.DataColumn
        
        Private columnsnils As Global.System.Data.DataColumn
        
        Private columnpassport_series As Global.System.Data.DataColumn
        
        Private columnpassport_number As Global.System.Data.DataColumn
        
        Private columnpassport_date As Global.System.Data.DataColumn
        
        Private columnpassport_code As Global.System.Data.DataColumn
        
        Private columnpassport_given As Global.System.Data.DataColumn
        
        Private columndate_birth As Global.System.Data.DataColumn
        
        Private columnplace_birth As Global.System.Data.DataColumn
        
        Private columnemail As Global.System.Data.DataColumn
        
        Private columnjson As Global.System.Data.DataColumn
        
        Private columndate_dismissal_workers As Global.System.Data.DataColumn
        
        Private columnprevious_fio_list As Global.System.Data.DataColumn
        
        Private columnprevious_passport_info As Global.System.Data.DataColumn
        
        Private columnis_employable As Global.System.Data.DataColumn
        
        Private columnis_pensioner As Global.System.Data.DataColumn
        
        Private columnuse_fact_region_for_living_wage As Global.System.Data.DataColumn
        
        Private columnid_region As Global.System.Data.DataColumn
        
        Private columnid_region_fact As Global.System.Data.DataColumn
        
        Private columndate_death As Global.System.Data.DataColumn
        
        Private columndeceased_info_series As Global.System.Data.DataColumn
        
        Private columndeceased_info_number As Global.System.Data.DataColumn
        
        Private columndeceased_info_given_date As Global.System.Data.DataColumn
        
        Private columnderegistred As Global.System.Data.DataColumn
        
        Private columnis_receive_living_wage As Global.System.Data.DataColumn
        
        Private columntransfer_living_wage_kind As Global.System.Data.DataColumn
        
        Private columnliving_wage_account_group As Global.System.Data.DataColumn
        
        Private columnliving_wage_contact_id As Global.System.Data.DataColumn
        
        Private columnis_confirmed_living_wage As Global.System.Data.DataColumn
        
        Private columnliving_wage_requisites As Global.System.Data.DataColumn
        
        Private column_manproc_id As Global.System.Data.DataColumn
        
        Private columndeclension_id As Global.System.Data.DataColumn
        
        Private columnpersonal_documents As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Deptor"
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
        Public ReadOnly Property deptor_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndeptor_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property fullnameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfullname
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
        Public ReadOnly Property categoryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncategory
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
        Public ReadOnly Property kppColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnkpp
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ogrnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnogrn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property okvedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnokved
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property okpoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnokpo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property manager_firstnameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmanager_firstname
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property manager_lastnameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmanager_lastname
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property manager_middlenameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmanager_middlename
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property manager_typeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmanager_type
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property accountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnaccount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property account_contact_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnaccount_contact_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property post_indexColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpost_index
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property region1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnregion1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property cityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncity
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property a_addressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columna_address
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property post_index2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnpost_index2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property region2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnregion2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property city2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columncity2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property a_address2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columna_address2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property phone_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnphone_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property phoneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnphone
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property faxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property celphoneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncelphone
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property employerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnemployer
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property activityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnactivity
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property manager_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmanager_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property closedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnclosed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property fulladdressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfulladdress
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property egrulexclusionnumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnegrulexclusionnumber
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property egrulexclusiondateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnegrulexclusiondate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property fulladdress2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnfulladdress2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ifns_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnifns_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ifns_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnifns_name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ifns_fulladdressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnifns_fulladdress
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ifns_phone_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnifns_phone_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ifns_phoneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnifns_phone
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property securitylevelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsecuritylevel
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property territoryfactorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnterritoryfactor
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property fss_regColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfss_reg
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property pfr_regColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpfr_reg
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property first_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfirst_name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property middle_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmiddle_name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property last_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlast_name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property sexColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsex
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property snilsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsnils
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property passport_seriesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpassport_series
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property passport_numberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpassport_number
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property passport_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpassport_date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property passport_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpassport_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property passport_givenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpassport_given
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property date_birthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_birth
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property place_birthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnplace_birth
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property emailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnemail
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
        Public ReadOnly Property date_dismissal_workersColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_dismissal_workers
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property previous_fio_listColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprevious_fio_list
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property previous_passport_infoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprevious_passport_info
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property is_employableColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnis_employable
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property is_pensionerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnis_pensioner
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property use_fact_region_for_living_wageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnuse_fact_region_for_living_wage
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property id_regionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_region
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property id_region_factColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_region_fact
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property date_deathColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_death
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property deceased_info_seriesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndeceased_info_series
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property deceased_info_numberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndeceased_info_number
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property deceased_info_given_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndeceased_info_given_date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property deregistredColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnderegistred
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property is_receive_living_wageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnis_receive_living_wage
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property transfer_living_wage_kindColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntransfer_living_wage_kind
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property living_wage_account_groupColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnliving_wage_account_group
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property living_wage_contact_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnliving_wage_contact_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property is_confirmed_living_wageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnis_confirmed_living_wage
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property living_wage_requisitesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnliving_wage_requisites
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _manproc_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_manproc_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property declension_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndeclension_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property personal_documentsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpersonal_documents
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As DeptorRow
            Get
                Return CType(Me.Rows(index),DeptorRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event DeptorRowChanging As DeptorRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event DeptorRowChanged As DeptorRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event DeptorRowDeleting As DeptorRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event DeptorRowDeleted As DeptorRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub AddDeptorRow(ByVal row As DeptorRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function AddDeptorRow( _
                    ByVal deptor_id As System.Guid,  _
                    ByVal fullname As String,  _
                    ByVal name As String,  _
                    ByVal category As String,  _
                    ByVal inn As String,  _
                    ByVal kpp As String,  _
                    ByVal ogrn As String,  _
                    ByVal okved As String,  _
                    ByVal okpo As String,  _
                    ByVal manager_firstname As String,  _
                    ByVal manager_lastname As String,  _
                    ByVal manager_middlename As String,  _
                    ByVal manager_type As Long,  _
                    ByVal account As String,  _
                    ByVal account_contact_id As System.Guid,  _
                    ByVal post_index As String,  _
                    ByVal region1 As String,  _
                    ByVal city As String,  _
                    ByVal a_address As String,  _
                    ByVal post_index2 As String,  _
                    ByVal region2 As String,  _
                    ByVal city2 As String,  _
                    ByVal a_address2 As String,  _
                    ByVal phone_code As String,  _
                    ByVal phone As String,  _
                    ByVal fax As String,  _
                    ByVal celphone As String,  _
                    ByVal employer As Integer,  _
                    ByVal activity As String,  _
                    ByVal manager_id As System.Guid,  _
                    ByVal closed As Boolean,  _
                    ByVal fulladdress As String,  _
                    ByVal egrulexclusionnumber As String,  _
                    ByVal egrulexclusiondate As Date,  _
                    ByVal fulladdress2 As String,  _
                    ByVal ifns_id As System.Guid,  _
                    ByVal ifns_name As String,  _
                    ByVal ifns_fulladdress As String,  _
                    ByVal ifns_phone_code As String,  _
                    ByVal ifns_phone As String,  _
                    ByVal securitylevel As Integer,  _
                    ByVal territoryfactor As Double,  _
                    ByVal sync_id As System.Guid,  _
                    ByVal fss_reg As String,  _
                    ByVal pfr_reg As String,  _
                    ByVal first_name As String,  _
                    ByVal middle_name As String,  _
                    ByVal last_name As String,  _
                    ByVal sex As Boolean,  _
                    ByVal snils As String,  _
                    ByVal passport_series As String,  _
                    ByVal passport_number As String,  _
                    ByVal passport_date As Date,  _
                    ByVal passport_code As String,  _
                    ByVal passport_given As String,  _
                    ByVal date_birth As Date,  _
                    ByVal place_birth As String,  _
                    ByVal email As String,  _
                    ByVal json As String,  _
                    ByVal date_dismissal_workers As Date,  _
                    ByVal previous_fio_list As String,  _
                    ByVal previous_passport_info As String,  _
                    ByVal is_employable As Boolean,  _
                    ByVal is_pensioner As Boolean,  _
                    ByVal use_fact_region_for_living_wage As Boolean,  _
                    ByVal id_region As Long,  _
                    ByVal id_region_fact As Long,  _
                    ByVal date_death As Date,  _
                    ByVal deceased_info_series As String,  _
                    ByVal deceased_info_number As String,  _
                    ByVal deceased_info_given_date As Date,  _
                    ByVal deregistred As Boolean,  _
                    ByVal is_receive_living_wage As Boolean,  _
                    ByVal transfer_living_wage_kind As Byte,  _
                    ByVal living_wage_account_group As Byte,  _
                    ByVal living_wage_contact_id As System.Guid,  _
                    ByVal is_confirmed_living_wage As Boolean,  _
                    ByVal living_wage_requisites As String,  _
                    ByVal _manproc_id As System.Guid,  _
                    ByVal declension_id As System.Guid,  _
                    ByVal personal_documents As String) As DeptorRow
            Dim rowDeptorRow As DeptorRow = CType(Me.NewRow,DeptorRow)
            Dim columnValuesArray() As Object = New Object() {deptor_id, fullname, name, category, inn, kpp, ogrn, okved, okpo, manager_firstname, manager_lastname, manager_middlename, manager_type, account, account_contact_id, post_index, region1, city, a_address, post_index2, region2, city2, a_address2, phone_code, phone, fax, celphone, employer, activity, manager_id, closed, fulladdress, egrulexclusionnumber, egrulexclusiondate, fulladdress2, ifns_id, ifns_name, ifns_fulladdress, ifns_phone_code, ifns_phone, securitylevel, territoryfactor, sync_id, fss_reg, pfr_reg, first_name, middle_name, last_name, sex, snils, passport_series, passport_number, passport_date, passport_code, passport_given, date_birth, place_birth, email, json, date_dismissal_workers, previous_fio_list, previous_passport_info, is_employable, is_pensioner, use_fact_region_for_living_wage, id_region, id_region_fact, date_death, deceased_info_series, deceased_info_number, deceased_info_given_date, deregistred, is_receive_living_wage, transfer_living_wage_kind, living_wage_account_group, living_wage_contact_id, is_confirmed_living_wage, living_wage_requisites, _manproc_id, declension_id, personal_documents}
            rowDeptorRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowDeptorRow)
            Return rowDeptorRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function FindBydeptor_id(ByVal deptor_id As System.Guid) As DeptorRow
            Return CType(Me.Rows.Find(New Object() {deptor_id}),DeptorRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DeptorDataTable = CType(MyBase.Clone,DeptorDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DeptorDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columndeptor_id = MyBase.Columns("deptor_id")
            Me.columnfullname = MyBase.Columns("fullname")
            Me.columnname = MyBase.Columns("name")
            Me.columncategory = MyBase.Columns("category")
            Me.columninn = MyBase.Columns("inn")
            Me.columnkpp = MyBase.Columns("kpp")
            Me.columnogrn = MyBase.Columns("ogrn")
            Me.columnokved = MyBase.Columns("okved")
            Me.columnokpo = MyBase.Columns("okpo")
            Me.columnmanager_firstname = MyBase.Columns("manager_firstname")
            Me.columnmanager_lastname = MyBase.Columns("manager_lastname")
            Me.columnmanager_middlename = MyBase.Columns("manager_middlename")
            Me.columnmanager_type = MyBase.Columns("manager_type")
            Me.columnaccount = MyBase.Columns("account")
            Me.columnaccount_contact_id = MyBase.Columns("account_contact_id")
            Me.columnpost_index = MyBase.Columns("post_index")
            Me.columnregion1 = MyBase.Columns("region1")
            Me.columncity = MyBase.Columns("city")
            Me.columna_address = MyBase.Columns("a_address")
            Me.columnpost_index2 = MyBase.Columns("post_index2")
            Me.columnregion2 = MyBase.Columns("region2")
            Me.columncity2 = MyBase.Columns("city2")
            Me.columna_address2 = MyBase.Columns("a_address2")
            Me.columnphone_code = MyBase.Columns("phone_code")
            Me.columnphone = MyBase.Columns("phone")
            Me.columnfax = MyBase.Columns("fax")
            Me.columncelphone = MyBase.Columns("celphone")
            Me.columnemployer = MyBase.Columns("employer")
            Me.columnactivity = MyBase.Columns("activity")
            Me.columnmanager_id = MyBase.Columns("manager_id")
            Me.columnclosed = MyBase.Columns("closed")
            Me.columnfulladdress = MyBase.Columns("fulladdress")
            Me.columnegrulexclusionnumber = MyBase.Columns("egrulexclusionnumber")
            Me.columnegrulexclusiondate = MyBase.Columns("egrulexclusiondate")
            Me.columnfulladdress2 = MyBase.Columns("fulladdress2")
            Me.columnifns_id = MyBase.Columns("ifns_id")
            Me.columnifns_name = MyBase.Columns("ifns_name")
            Me.columnifns_fulladdress = MyBase.Columns("ifns_fulladdress")
            Me.columnifns_phone_code = MyBase.Columns("ifns_phone_code")
            Me.columnifns_phone = MyBase.Columns("ifns_phone")
            Me.columnsecuritylevel = MyBase.Columns("securitylevel")
            Me.columnterritoryfactor = MyBase.Columns("territoryfactor")
            Me.columnsync_id = MyBase.Columns("sync_id")
            Me.columnfss_reg = MyBase.Columns("fss_reg")
            Me.columnpfr_reg = MyBase.Columns("pfr_reg")
            Me.columnfirst_name = MyBase.Columns("first_name")
            Me.columnmiddle_name = MyBase.Columns("middle_name")
            Me.columnlast_name = MyBase.Columns("last_name")
            Me.columnsex = MyBase.Columns("sex")
            Me.columnsnils = MyBase.Columns("snils")
            Me.columnpassport_series = MyBase.Columns("passport_series")
            Me.columnpassport_number = MyBase.Columns("passport_number")
            Me.columnpassport_date = MyBase.Columns("passport_date")
            Me.columnpassport_code = MyBase.Columns("passport_code")
            Me.columnpassport_given = MyBase.Columns("passport_given")
            Me.columndate_birth = MyBase.Columns("date_birth")
            Me.columnplace_birth = MyBase.Columns("place_birth")
            Me.columnemail = MyBase.Columns("email")
            Me.columnjson = MyBase.Columns("json")
            Me.columndate_dismissal_workers = MyBase.Columns("date_dismissal_workers")
            Me.columnprevious_fio_list = MyBase.Columns("previous_fio_list")
            Me.columnprevious_passport_info = MyBase.Columns("previous_passport_info")
            Me.columnis_employable = MyBase.Columns("is_employable")
            Me.columnis_pensioner = MyBase.Columns("is_pensioner")
            Me.columnuse_fact_region_for_living_wage = MyBase.Columns("use_fact_region_for_living_wage")
            Me.columnid_region = MyBase.Columns("id_region")
            Me.columnid_region_fact = MyBase.Columns("id_region_fact")
            Me.columndate_death = MyBase.Columns("date_death")
            Me.columndeceased_info_series = MyBase.Columns("deceased_info_series")
            Me.columndeceased_info_number = MyBase.Columns("deceased_info_number")
            Me.columndeceased_info_given_date = MyBase.Columns("deceased_info_given_date")
            Me.columnderegistred = MyBase.Columns("deregistred")
            Me.columnis_receive_living_wage = MyBase.Columns("is_receive_living_wage")
            Me.columntransfer_living_wage_kind = MyBase.Columns("transfer_living_wage_kind")
            Me.columnliving_wage_account_group = MyBase.Columns("living_wage_account_group")
            Me.columnliving_wage_contact_id = MyBase.Columns("living_wage_contact_id")
            Me.columnis_confirmed_living_wage = MyBase.Columns("is_confirmed_living_wage")
            Me.columnliving_wage_requisites = MyBase.Columns("living_wage_requisites")
            Me.column_manproc_id = MyBase.Columns("_manproc_id")
            Me.columndeclension_id = MyBase.Columns("declension_id")
            Me.columnpersonal_documents = MyBase.Columns("personal_documents")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columndeptor_id = New Global.System.Data.DataColumn("deptor_id", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndeptor_id)
            Me.columnfullname = New Global.System.Data.DataColumn("fullname", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfullname)
            Me.columnname = New Global.System.Data.DataColumn("name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnname)
            Me.columncategory = New Global.System.Data.DataColumn("category", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncategory)
            Me.columninn = New Global.System.Data.DataColumn("inn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columninn)
            Me.columnkpp = New Global.System.Data.DataColumn("kpp", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnkpp)
            Me.columnogrn = New Global.System.Data.DataColumn("ogrn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnogrn)
            Me.columnokved = New Global.System.Data.DataColumn("okved", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnokved)
            Me.columnokpo = New Global.System.Data.DataColumn("okpo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnokpo)
            Me.columnmanager_firstname = New Global.System.Data.DataColumn("manager_firstname", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmanager_firstname)
            Me.columnmanager_lastname = New Global.System.Data.DataColumn("manager_lastname", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmanager_lastname)
            Me.columnmanager_middlename = New Global.System.Data.DataColumn("manager_middlename", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmanager_middlename)
            Me.columnmanager_type = New Global.System.Data.DataColumn("manager_type", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmanager_type)
            Me.columnaccount = New Global.System.Data.DataColumn("account", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaccount)
            Me.columnaccount_contact_id = New Global.System.Data.DataColumn("account_contact_id", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaccount_contact_id)
            Me.columnpost_index = New Global.System.Data.DataColumn("post_index", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpost_index)
            Me.columnregion1 = New Global.System.Data.DataColumn("region1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnregion1)
            Me.columncity = New Global.System.Data.DataColumn("city", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncity)
            Me.columna_address = New Global.System.Data.DataColumn("a_address", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columna_address)
            Me.columnpost_index2 = New Global.System.Data.DataColumn("post_index2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpost_index2)
            Me.columnregion2 = New Global.System.Data.DataColumn("region2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnregion2)
            Me.columncity2 = New Global.System.Data.DataColumn("city2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncity2)
            Me.columna_address2 = New Global.System.Data.DataColumn("a_address2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columna_address2)
            Me.columnphone_code = New Global.System.Data.DataColumn("phone_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnphone_code)
            Me.columnphone = New Global.System.Data.DataColumn("phone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnphone)
            Me.columnfax = New Global.System.Data.DataColumn("fax", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfax)
            Me.columncelphone = New Global.System.Data.DataColumn("celphone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncelphone)
            Me.columnemployer = New Global.System.Data.DataColumn("employer", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnemployer)
            Me.columnactivity = New Global.System.Data.DataColumn("activity", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnactivity)
            Me.columnmanager_id = New Global.System.Data.DataColumn("manager_id", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmanager_id)
            Me.columnclosed = New Global.System.Data.DataColumn("closed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnclosed)
            Me.columnfulladdress = New Global.System.Data.DataColumn("fulladdress", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfulladdress)
            Me.columnegrulexclusionnumber = New Global.System.Data.DataColumn("egrulexclusionnumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnegrulexclusionnumber)
            Me.columnegrulexclusiondate = New Global.System.Data.DataColumn("egrulexclusiondate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnegrulexclusiondate)
            Me.columnfulladdress2 = New Global.System.Data.DataColumn("fulladdress2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfulladdress2)
            Me.columnifns_id = New Global.System.Data.DataColumn("ifns_id", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnifns_id)
            Me.columnifns_name = New Global.System.Data.DataColumn("ifns_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnifns_name)
            Me.columnifns_fulladdress = New Global.System.Data.DataColumn("ifns_fulladdress", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnifns_fulladdress)
            Me.columnifns_phone_code = New Global.System.Data.DataColumn("ifns_phone_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnifns_phone_code)
            Me.columnifns_phone = New Global.System.Data.DataColumn("ifns_phone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnifns_phone)
            Me.columnsecuritylevel = New Global.System.Data.DataColumn("securitylevel", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsecuritylevel)
            Me.columnterritoryfactor = New Global.System.Data.DataColumn("territoryfactor", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnterritoryfactor)
            Me.columnsync_id = New Global.System.Data.DataColumn("sync_id", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsync_id)
            Me.columnfss_reg = New Global.System.Data.DataColumn("fss_reg", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfss_reg)
            Me.columnpfr_reg = New Global.System.Data.DataColumn("pfr_reg", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpfr_reg)
            Me.columnfirst_name = New Global.System.Data.DataColumn("first_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfirst_name)
            Me.columnmiddle_name = New Global.System.Data.DataColumn("middle_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmiddle_name)
            Me.columnlast_name = New Global.System.Data.DataColumn("last_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlast_name)
            Me.columnsex = New Global.System.Data.DataColumn("sex", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsex)
            Me.columnsnils = New Global.System.Data.DataColumn("snils", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsnils)
            Me.columnpassport_series = New Global.System.Data.DataColumn("passport_series", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpassport_series)
            Me.columnpassport_number = New Global.System.Data.DataColumn("passport_number", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpassport_number)
            Me.columnpassport_date = New Global.System.Data.DataColumn("passport_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpassport_date)
            Me.columnpassport_code = New Global.System.Data.DataColumn("passport_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpassport_code)
            Me.columnpassport_given = New Global.System.Data.DataColumn("passport_given", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpassport_given)
            Me.columndate_birth = New Global.System.Data.DataColumn("date_birth", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_birth)
            Me.columnplace_birth = New Global.System.Data.DataColumn("place_birth", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnplace_birth)
            Me.columnemail = New Global.System.Data.DataColumn("email", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnemail)
            Me.columnjson = New Global.System.Data.DataColumn("json", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnjson)
            Me.columndate_dismissal_workers = New Global.System.Data.DataColumn("date_dismissal_workers", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_dismissal_workers)
            Me.columnprevious_fio_list = New Global.System.Data.DataColumn("previous_fio_list", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprevious_fio_list)
            Me.columnprevious_passport_info = New Global.System.Data.DataColumn("previous_passport_info", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprevious_passport_info)
            Me.columnis_employable = New Global.System.Data.DataColumn("is_employable", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnis_employable)
            Me.columnis_pensioner = New Global.System.Data.DataColumn("is_pensioner", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnis_pensioner)
            Me.columnuse_fact_region_for_living_wage = New Global.System.Data.DataColumn("use_fact_region_for_living_wage", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnuse_fact_region_for_living_wage)
            Me.columnid_region = New Global.System.Data.DataColumn("id_region", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_region)
            Me.columnid_region_fact = New Global.System.Data.DataColumn("id_region_fact", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_region_fact)
            Me.columndate_death = New Global.System.Data.DataColumn("date_death", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_death)
            Me.columndeceased_info_series = New Global.System.Data.DataColumn("deceased_info_series", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndeceased_info_series)
            Me.columndeceased_info_number = New Global.System.Data.DataColumn("deceased_info_number", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndeceased_info_number)
            Me.columndeceased_info_given_date = New Global.System.Data.DataColumn("deceased_info_given_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndeceased_info_given_date)
            Me.columnderegistred = New Global.System.Data.DataColumn("deregistred", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnderegistred)
            Me.columnis_receive_living_wage = New Global.System.Data.DataColumn("is_receive_living_wage", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnis_receive_living_wage)
            Me.columntransfer_living_wage_kind = New Global.System.Data.DataColumn("transfer_living_wage_kind", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntransfer_living_wage_kind)
            Me.columnliving_wage_account_group = New Global.System.Data.DataColumn("living_wage_account_group", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnliving_wage_account_group)
            Me.columnliving_wage_contact_id = New Global.System.Data.DataColumn("living_wage_contact_id", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnliving_wage_contact_id)
            Me.columnis_confirmed_living_wage = New Global.System.Data.DataColumn("is_confirmed_living_wage", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnis_confirmed_living_wage)
            Me.columnliving_wage_requisites = New Global.System.Data.DataColumn("living_wage_requisites", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnliving_wage_requisites)
            Me.column_manproc_id = New Global.System.Data.DataColumn("_manproc_id", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_manproc_id)
            Me.columndeclension_id = New Global.System.Data.DataColumn("declension_id", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndeclension_id)
            Me.columnpersonal_documents = New Global.System.Data.DataColumn("personal_documents", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpersonal_documents)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columndeptor_id}, true))
            Me.columndeptor_id.AutoIncrementSeed = -1
            Me.columndeptor_id.AutoIncrementStep = -1
            Me.columndeptor_id.AllowDBNull = false
            Me.columndeptor_id.Unique = true
            Me.columnclosed.DefaultValue = false
            Me.columnfss_reg.MaxLength = 50
            Me.columnpfr_reg.MaxLength = 50
            Me.columnsex.DefaultValue = false
            Me.columnpassport_code.DefaultValue = ""
            Me.columnpassport_code.MaxLength = 7
            Me.columnis_employable.DefaultValue = false
            Me.columnis_pensioner.DefaultValue = false
            Me.columnuse_fact_region_for_living_wage.DefaultValue = false
            Me.columnderegistred.DefaultValue = false
            Me.columnis_receive_living_wage.AllowDBNull = false
            Me.columnis_receive_living_wage.DefaultValue = true
            Me.columntransfer_living_wage_kind.AllowDBNull = false
            Me.columntransfer_living_wage_kind.DefaultValue = CType(0,Byte)
            Me.columnliving_wage_account_group.AllowDBNull = false
            Me.columnliving_wage_account_group.DefaultValue = CType(1,Byte)
            Me.columnis_confirmed_living_wage.AllowDBNull = false
            Me.columnis_confirmed_living_wage.DefaultValue = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function NewDeptorRow() As DeptorRow
            Return CType(Me.NewRow,DeptorRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DeptorRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DeptorRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.DeptorRowChangedEvent) Is Nothing) Then
                RaiseEvent DeptorRowChanged(Me, New DeptorRowChangeEvent(CType(e.Row,DeptorRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.DeptorRowChangingEvent) Is Nothing) Then
                RaiseEvent DeptorRowChanging(Me, New DeptorRowChangeEvent(CType(e.Row,DeptorRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.DeptorRowDeletedEvent) Is Nothing) Then
                RaiseEvent DeptorRowDeleted(Me, New DeptorRowChangeEvent(CType(e.Row,DeptorRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.DeptorRowDeletingEvent) Is Nothing) Then
                RaiseEvent DeptorRowDeleting(Me, New DeptorRowChangeEvent(CType(e.Row,DeptorRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub RemoveDeptorRow(ByVal row As DeptorRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DeptorDS = New DeptorDS()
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
            attribute2.FixedValue = "DeptorDataTable"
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
    Public Class DeptorRow
        Inherits Global.System.Data.DataRow
        
        Private tableDeptor As DeptorDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDeptor = CType(Me.Table,DeptorDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property deptor_id() As System.Guid
            Get
                Return CType(Me(Me.tableDeptor.deptor_idColumn),System.Guid)
            End Get
            Set
                Me(Me.tableDeptor.deptor_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property fullname() As String
            Get
                If Me.IsfullnameNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.fullnameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.fullnameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property name() As String
            Get
                If Me.IsnameNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.nameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property category() As String
            Get
                If Me.IscategoryNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.categoryColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.categoryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property inn() As String
            Get
                If Me.IsinnNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.innColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.innColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property kpp() As String
            Get
                If Me.IskppNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.kppColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.kppColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ogrn() As String
            Get
                If Me.IsogrnNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.ogrnColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.ogrnColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property okved() As String
            Get
                If Me.IsokvedNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.okvedColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.okvedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property okpo() As String
            Get
                If Me.IsokpoNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.okpoColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.okpoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property manager_firstname() As String
            Get
                If Me.Ismanager_firstnameNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.manager_firstnameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.manager_firstnameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property manager_lastname() As String
            Get
                If Me.Ismanager_lastnameNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.manager_lastnameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.manager_lastnameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property manager_middlename() As String
            Get
                If Me.Ismanager_middlenameNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.manager_middlenameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.manager_middlenameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property manager_type() As Long
            Get
                Try 
                    Return CType(Me(Me.tableDeptor.manager_typeColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'manager_type' в таблице 'Deptor' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptor.manager_typeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property account() As String
            Get
                If Me.IsaccountNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.accountColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.accountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property account_contact_id() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableDeptor.account_contact_idColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'account_contact_id' в таблице 'Deptor' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptor.account_contact_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property post_index() As String
            Get
                If Me.Ispost_indexNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.post_indexColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.post_indexColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property region1() As String
            Get
                If Me.Isregion1Null = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.region1Column),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.region1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property city() As String
            Get
                If Me.IscityNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.cityColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.cityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property a_address() As String
            Get
                If Me.Isa_addressNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.a_addressColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.a_addressColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property post_index2() As String
            Get
                If Me.Ispost_index2Null = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.post_index2Column),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.post_index2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property region2() As String
            Get
                If Me.Isregion2Null = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.region2Column),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.region2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property city2() As String
            Get
                If Me.Iscity2Null = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.city2Column),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.city2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property a_address2() As String
            Get
                If Me.Isa_address2Null = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.a_address2Column),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.a_address2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property phone_code() As String
            Get
                If Me.Isphone_codeNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.phone_codeColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.phone_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property phone() As String
            Get
                If Me.IsphoneNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.phoneColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.phoneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property fax() As String
            Get
                If Me.IsfaxNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.faxColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.faxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property celphone() As String
            Get
                If Me.IscelphoneNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.celphoneColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.celphoneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property employer() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDeptor.employerColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'employer' в таблице 'Deptor' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptor.employerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property activity() As String
            Get
                If Me.IsactivityNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.activityColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.activityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property manager_id() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableDeptor.manager_idColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'manager_id' в таблице 'Deptor' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptor.manager_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property closed() As Boolean
            Get
                If Me.IsclosedNull = true Then
                    Return false
                Else
                    Return CType(Me(Me.tableDeptor.closedColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableDeptor.closedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property fulladdress() As String
            Get
                If Me.IsfulladdressNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.fulladdressColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.fulladdressColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property egrulexclusionnumber() As String
            Get
                If Me.IsegrulexclusionnumberNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.egrulexclusionnumberColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.egrulexclusionnumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property egrulexclusiondate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableDeptor.egrulexclusiondateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'egrulexclusiondate' в таблице 'Deptor' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptor.egrulexclusiondateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property fulladdress2() As String
            Get
                If Me.Isfulladdress2Null = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.fulladdress2Column),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.fulladdress2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ifns_id() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableDeptor.ifns_idColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'ifns_id' в таблице 'Deptor' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptor.ifns_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ifns_name() As String
            Get
                If Me.Isifns_nameNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.ifns_nameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.ifns_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ifns_fulladdress() As String
            Get
                If Me.Isifns_fulladdressNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.ifns_fulladdressColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.ifns_fulladdressColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ifns_phone_code() As String
            Get
                If Me.Isifns_phone_codeNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.ifns_phone_codeColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.ifns_phone_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ifns_phone() As String
            Get
                If Me.Isifns_phoneNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.ifns_phoneColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.ifns_phoneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property securitylevel() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDeptor.securitylevelColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'securitylevel' в таблице 'Deptor' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptor.securitylevelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property territoryfactor() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDeptor.territoryfactorColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'territoryfactor' в таблице 'Deptor' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptor.territoryfactorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property sync_id() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableDeptor.sync_idColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'sync_id' в таблице 'Deptor' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptor.sync_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property fss_reg() As String
            Get
                If Me.Isfss_regNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.fss_regColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.fss_regColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property pfr_reg() As String
            Get
                If Me.Ispfr_regNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.pfr_regColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.pfr_regColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property first_name() As String
            Get
                If Me.Isfirst_nameNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.first_nameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.first_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property middle_name() As String
            Get
                If Me.Ismiddle_nameNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.middle_nameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.middle_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property last_name() As String
            Get
                If Me.Islast_nameNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.last_nameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.last_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property sex() As Boolean
            Get
                If Me.IssexNull = true Then
                    Return false
                Else
                    Return CType(Me(Me.tableDeptor.sexColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableDeptor.sexColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property snils() As String
            Get
                If Me.IssnilsNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.snilsColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.snilsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property passport_series() As String
            Get
                If Me.Ispassport_seriesNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.passport_seriesColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.passport_seriesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property passport_number() As String
            Get
                If Me.Ispassport_numberNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.passport_numberColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.passport_numberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property passport_date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableDeptor.passport_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'passport_date' в таблице 'Deptor' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptor.passport_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property passport_code() As String
            Get
                If Me.Ispassport_codeNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.passport_codeColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.passport_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property passport_given() As String
            Get
                If Me.Ispassport_givenNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.passport_givenColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.passport_givenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property date_birth() As Date
            Get
                Try 
                    Return CType(Me(Me.tableDeptor.date_birthColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'date_birth' в таблице 'Deptor' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptor.date_birthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property place_birth() As String
            Get
                If Me.Isplace_birthNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.place_birthColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.place_birthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property email() As String
            Get
                If Me.IsemailNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.emailColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.emailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property json() As String
            Get
                If Me.IsjsonNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.jsonColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.jsonColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property date_dismissal_workers() As Date
            Get
                Try 
                    Return CType(Me(Me.tableDeptor.date_dismissal_workersColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'date_dismissal_workers' в таблице 'Deptor' равно DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptor.date_dismissal_workersColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property previous_fio_list() As String
            Get
                If Me.Isprevious_fio_listNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.previous_fio_listColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.previous_fio_listColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property previous_passport_info() As String
            Get
                If Me.Isprevious_passport_infoNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.previous_passport_infoColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.previous_passport_infoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property is_employable() As Boolean
            Get
                If Me.Isis_employableNull = true Then
                    Return false
                Else
                    Return CType(Me(Me.tableDeptor.is_employableColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableDeptor.is_employableColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property is_pensioner() As Boolean
            Get
                If Me.Isis_pensionerNull = true Then
                    Return false
                Else
                    Return CType(Me(Me.tableDeptor.is_pensionerColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableDeptor.is_pensionerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property use_fact_region_for_living_wage() As Boolean
            Get
                If Me.Isuse_fact_region_for_living_wageNull = true Then
                    Return false
                Else
                    Return CType(Me(Me.tableDeptor.use_fact_region_for_living_wageColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableDeptor.use_fact_region_for_living_wageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property id_region() As Long
            Get
                Try 
                    Return CType(Me(Me.tableDeptor.id_regionColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'id_region' в таблице 'Deptor' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptor.id_regionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property id_region_fact() As Long
            Get
                Try 
                    Return CType(Me(Me.tableDeptor.id_region_factColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'id_region_fact' в таблице 'Deptor' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptor.id_region_factColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property date_death() As Date
            Get
                Try 
                    Return CType(Me(Me.tableDeptor.date_deathColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'date_death' в таблице 'Deptor' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptor.date_deathColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property deceased_info_series() As String
            Get
                Try 
                    Return CType(Me(Me.tableDeptor.deceased_info_seriesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'deceased_info_series' в таблице 'Deptor' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptor.deceased_info_seriesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property deceased_info_number() As String
            Get
                Try 
                    Return CType(Me(Me.tableDeptor.deceased_info_numberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'deceased_info_number' в таблице 'Deptor' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptor.deceased_info_numberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property deceased_info_given_date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableDeptor.deceased_info_given_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'deceased_info_given_date' в таблице 'Deptor' равно DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptor.deceased_info_given_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property deregistred() As Boolean
            Get
                If Me.IsderegistredNull = true Then
                    Return false
                Else
                    Return CType(Me(Me.tableDeptor.deregistredColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableDeptor.deregistredColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property is_receive_living_wage() As Boolean
            Get
                Return CType(Me(Me.tableDeptor.is_receive_living_wageColumn),Boolean)
            End Get
            Set
                Me(Me.tableDeptor.is_receive_living_wageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property transfer_living_wage_kind() As Byte
            Get
                Return CType(Me(Me.tableDeptor.transfer_living_wage_kindColumn),Byte)
            End Get
            Set
                Me(Me.tableDeptor.transfer_living_wage_kindColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property living_wage_account_group() As Byte
            Get
                Return CType(Me(Me.tableDeptor.living_wage_account_groupColumn),Byte)
            End Get
            Set
                Me(Me.tableDeptor.living_wage_account_groupColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property living_wage_contact_id() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableDeptor.living_wage_contact_idColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'living_wage_contact_id' в таблице 'Deptor' равно DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptor.living_wage_contact_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property is_confirmed_living_wage() As Boolean
            Get
                Return CType(Me(Me.tableDeptor.is_confirmed_living_wageColumn),Boolean)
            End Get
            Set
                Me(Me.tableDeptor.is_confirmed_living_wageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property living_wage_requisites() As String
            Get
                If Me.Isliving_wage_requisitesNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.living_wage_requisitesColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.living_wage_requisitesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _manproc_id() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableDeptor._manproc_idColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца '_manproc_id' в таблице 'Deptor' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptor._manproc_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property declension_id() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableDeptor.declension_idColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'declension_id' в таблице 'Deptor' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDeptor.declension_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property personal_documents() As String
            Get
                If Me.Ispersonal_documentsNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableDeptor.personal_documentsColumn),String)
                End If
            End Get
            Set
                Me(Me.tableDeptor.personal_documentsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsfullnameNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.fullnameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetfullnameNull()
            Me(Me.tableDeptor.fullnameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsnameNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetnameNull()
            Me(Me.tableDeptor.nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IscategoryNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.categoryColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetcategoryNull()
            Me(Me.tableDeptor.categoryColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsinnNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.innColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetinnNull()
            Me(Me.tableDeptor.innColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IskppNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.kppColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetkppNull()
            Me(Me.tableDeptor.kppColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsogrnNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.ogrnColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetogrnNull()
            Me(Me.tableDeptor.ogrnColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsokvedNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.okvedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetokvedNull()
            Me(Me.tableDeptor.okvedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsokpoNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.okpoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetokpoNull()
            Me(Me.tableDeptor.okpoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Ismanager_firstnameNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.manager_firstnameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setmanager_firstnameNull()
            Me(Me.tableDeptor.manager_firstnameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Ismanager_lastnameNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.manager_lastnameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setmanager_lastnameNull()
            Me(Me.tableDeptor.manager_lastnameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Ismanager_middlenameNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.manager_middlenameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setmanager_middlenameNull()
            Me(Me.tableDeptor.manager_middlenameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Ismanager_typeNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.manager_typeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setmanager_typeNull()
            Me(Me.tableDeptor.manager_typeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsaccountNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.accountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetaccountNull()
            Me(Me.tableDeptor.accountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isaccount_contact_idNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.account_contact_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setaccount_contact_idNull()
            Me(Me.tableDeptor.account_contact_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Ispost_indexNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.post_indexColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setpost_indexNull()
            Me(Me.tableDeptor.post_indexColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isregion1Null() As Boolean
            Return Me.IsNull(Me.tableDeptor.region1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setregion1Null()
            Me(Me.tableDeptor.region1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IscityNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.cityColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetcityNull()
            Me(Me.tableDeptor.cityColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isa_addressNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.a_addressColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Seta_addressNull()
            Me(Me.tableDeptor.a_addressColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Ispost_index2Null() As Boolean
            Return Me.IsNull(Me.tableDeptor.post_index2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setpost_index2Null()
            Me(Me.tableDeptor.post_index2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isregion2Null() As Boolean
            Return Me.IsNull(Me.tableDeptor.region2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setregion2Null()
            Me(Me.tableDeptor.region2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Iscity2Null() As Boolean
            Return Me.IsNull(Me.tableDeptor.city2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setcity2Null()
            Me(Me.tableDeptor.city2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isa_address2Null() As Boolean
            Return Me.IsNull(Me.tableDeptor.a_address2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Seta_address2Null()
            Me(Me.tableDeptor.a_address2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isphone_codeNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.phone_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setphone_codeNull()
            Me(Me.tableDeptor.phone_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsphoneNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.phoneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetphoneNull()
            Me(Me.tableDeptor.phoneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsfaxNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.faxColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetfaxNull()
            Me(Me.tableDeptor.faxColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IscelphoneNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.celphoneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetcelphoneNull()
            Me(Me.tableDeptor.celphoneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsemployerNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.employerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetemployerNull()
            Me(Me.tableDeptor.employerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsactivityNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.activityColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetactivityNull()
            Me(Me.tableDeptor.activityColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Ismanager_idNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.manager_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setmanager_idNull()
            Me(Me.tableDeptor.manager_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsclosedNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.closedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetclosedNull()
            Me(Me.tableDeptor.closedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsfulladdressNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.fulladdressColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetfulladdressNull()
            Me(Me.tableDeptor.fulladdressColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsegrulexclusionnumberNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.egrulexclusionnumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetegrulexclusionnumberNull()
            Me(Me.tableDeptor.egrulexclusionnumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsegrulexclusiondateNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.egrulexclusiondateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetegrulexclusiondateNull()
            Me(Me.tableDeptor.egrulexclusiondateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isfulladdress2Null() As Boolean
            Return Me.IsNull(Me.tableDeptor.fulladdress2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setfulladdress2Null()
            Me(Me.tableDeptor.fulladdress2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isifns_idNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.ifns_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setifns_idNull()
            Me(Me.tableDeptor.ifns_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isifns_nameNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.ifns_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setifns_nameNull()
            Me(Me.tableDeptor.ifns_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isifns_fulladdressNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.ifns_fulladdressColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setifns_fulladdressNull()
            Me(Me.tableDeptor.ifns_fulladdressColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isifns_phone_codeNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.ifns_phone_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setifns_phone_codeNull()
            Me(Me.tableDeptor.ifns_phone_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isifns_phoneNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.ifns_phoneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setifns_phoneNull()
            Me(Me.tableDeptor.ifns_phoneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IssecuritylevelNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.securitylevelColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetsecuritylevelNull()
            Me(Me.tableDeptor.securitylevelColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsterritoryfactorNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.territoryfactorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetterritoryfactorNull()
            Me(Me.tableDeptor.territoryfactorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Issync_idNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.sync_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setsync_idNull()
            Me(Me.tableDeptor.sync_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isfss_regNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.fss_regColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setfss_regNull()
            Me(Me.tableDeptor.fss_regColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Ispfr_regNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.pfr_regColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setpfr_regNull()
            Me(Me.tableDeptor.pfr_regColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isfirst_nameNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.first_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setfirst_nameNull()
            Me(Me.tableDeptor.first_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Ismiddle_nameNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.middle_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setmiddle_nameNull()
            Me(Me.tableDeptor.middle_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Islast_nameNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.last_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setlast_nameNull()
            Me(Me.tableDeptor.last_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IssexNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.sexColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetsexNull()
            Me(Me.tableDeptor.sexColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IssnilsNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.snilsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetsnilsNull()
            Me(Me.tableDeptor.snilsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Ispassport_seriesNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.passport_seriesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setpassport_seriesNull()
            Me(Me.tableDeptor.passport_seriesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Ispassport_numberNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.passport_numberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setpassport_numberNull()
            Me(Me.tableDeptor.passport_numberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Ispassport_dateNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.passport_dateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setpassport_dateNull()
            Me(Me.tableDeptor.passport_dateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Ispassport_codeNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.passport_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setpassport_codeNull()
            Me(Me.tableDeptor.passport_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Ispassport_givenNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.passport_givenColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setpassport_givenNull()
            Me(Me.tableDeptor.passport_givenColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isdate_birthNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.date_birthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setdate_birthNull()
            Me(Me.tableDeptor.date_birthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isplace_birthNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.place_birthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setplace_birthNull()
            Me(Me.tableDeptor.place_birthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsemailNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.emailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetemailNull()
            Me(Me.tableDeptor.emailColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsjsonNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.jsonColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetjsonNull()
            Me(Me.tableDeptor.jsonColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isdate_dismissal_workersNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.date_dismissal_workersColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setdate_dismissal_workersNull()
            Me(Me.tableDeptor.date_dismissal_workersColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isprevious_fio_listNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.previous_fio_listColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setprevious_fio_listNull()
            Me(Me.tableDeptor.previous_fio_listColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isprevious_passport_infoNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.previous_passport_infoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setprevious_passport_infoNull()
            Me(Me.tableDeptor.previous_passport_infoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isis_employableNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.is_employableColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setis_employableNull()
            Me(Me.tableDeptor.is_employableColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isis_pensionerNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.is_pensionerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setis_pensionerNull()
            Me(Me.tableDeptor.is_pensionerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isuse_fact_region_for_living_wageNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.use_fact_region_for_living_wageColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setuse_fact_region_for_living_wageNull()
            Me(Me.tableDeptor.use_fact_region_for_living_wageColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isid_regionNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.id_regionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setid_regionNull()
            Me(Me.tableDeptor.id_regionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isid_region_factNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.id_region_factColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setid_region_factNull()
            Me(Me.tableDeptor.id_region_factColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isdate_deathNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.date_deathColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setdate_deathNull()
            Me(Me.tableDeptor.date_deathColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isdeceased_info_seriesNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.deceased_info_seriesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setdeceased_info_seriesNull()
            Me(Me.tableDeptor.deceased_info_seriesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isdeceased_info_numberNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.deceased_info_numberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setdeceased_info_numberNull()
            Me(Me.tableDeptor.deceased_info_numberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isdeceased_info_given_dateNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.deceased_info_given_dateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setdeceased_info_given_dateNull()
            Me(Me.tableDeptor.deceased_info_given_dateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsderegistredNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.deregistredColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetderegistredNull()
            Me(Me.tableDeptor.deregistredColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isliving_wage_contact_idNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.living_wage_contact_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setliving_wage_contact_idNull()
            Me(Me.tableDeptor.living_wage_contact_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isliving_wage_requisitesNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.living_wage_requisitesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setliving_wage_requisitesNull()
            Me(Me.tableDeptor.living_wage_requisitesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Is_manproc_idNull() As Boolean
            Return Me.IsNull(Me.tableDeptor._manproc_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Set_manproc_idNull()
            Me(Me.tableDeptor._manproc_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isdeclension_idNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.declension_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setdeclension_idNull()
            Me(Me.tableDeptor.declension_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Ispersonal_documentsNull() As Boolean
            Return Me.IsNull(Me.tableDeptor.personal_documentsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setpersonal_documentsNull()
            Me(Me.tableDeptor.personal_documentsColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Class DeptorRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As DeptorRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New(ByVal row As DeptorRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Row() As DeptorRow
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
