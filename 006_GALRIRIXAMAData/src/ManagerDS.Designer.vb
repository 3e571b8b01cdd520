'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("ManagerDS"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class ManagerDS
    Inherits Global.System.Data.DataSet

    Private tableManager As ManagerDataTable

    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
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
            If (Not (ds.Tables("Manager")) Is Nothing) Then
                MyBase.Tables.Add(New ManagerDataTable(ds.Tables("Manager")))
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
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0"), _
     Global.System.ComponentModel.Browsable(False), _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Manager() As ManagerDataTable
        Get
            Return Me.tableManager
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0"), _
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
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0"), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0"), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As ManagerDS = CType(MyBase.Clone, ManagerDS)
        cln.InitVars()
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset()
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("Manager")) Is Nothing) Then
                MyBase.Tables.Add(New ManagerDataTable(ds.Tables("Manager")))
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

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableManager = CType(MyBase.Tables("Manager"), ManagerDataTable)
        If (initTable = True) Then
            If (Not (Me.tableManager) Is Nothing) Then
                Me.tableManager.InitVars()
            End If
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
    Private Sub InitClass()
        Me.DataSetName = "ManagerDS"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/ManagerDS.xsd"
        Me.Locale = New Global.System.Globalization.CultureInfo("ru")
        Me.EnforceConstraints = True
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableManager = New ManagerDataTable()
        MyBase.Tables.Add(Me.tableManager)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
    Private Function ShouldSerializeManager() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As ManagerDS = New ManagerDS()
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

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
    Public Delegate Sub ManagerRowChangeEventHandler(ByVal sender As Object, ByVal e As ManagerRowChangeEvent)

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(), _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")> _
    Public Class ManagerDataTable
        Inherits Global.System.Data.TypedTableBase(Of ManagerRow)

        Private columnmanager_id As Global.System.Data.DataColumn

        Private columnfirstname As Global.System.Data.DataColumn

        Private columnlastname As Global.System.Data.DataColumn

        Private columnmiddlename As Global.System.Data.DataColumn

        Private columnsex As Global.System.Data.DataColumn

        Private columna_region As Global.System.Data.DataColumn

        Private columna_index As Global.System.Data.DataColumn

        Private columna_city As Global.System.Data.DataColumn

        Private columna_address As Global.System.Data.DataColumn

        Private columnphone As Global.System.Data.DataColumn

        Private columncelphone As Global.System.Data.DataColumn

        Private columnfax As Global.System.Data.DataColumn

        Private columnpassport_series As Global.System.Data.DataColumn

        Private columnpassport_number As Global.System.Data.DataColumn

        Private columnpassport_given As Global.System.Data.DataColumn

        Private columnmemberof As Global.System.Data.DataColumn

        Private columnmember_no As Global.System.Data.DataColumn

        Private columnsro_address As Global.System.Data.DataColumn

        Private columnsro_inn As Global.System.Data.DataColumn

        Private columnsro_ogrn As Global.System.Data.DataColumn

        Private columnh_region As Global.System.Data.DataColumn

        Private columnh_index As Global.System.Data.DataColumn

        Private columnh_city As Global.System.Data.DataColumn

        Private columnh_address As Global.System.Data.DataColumn

        Private columnc_address As Global.System.Data.DataColumn

        Private columnensurence_number As Global.System.Data.DataColumn

        Private columnensurence_name As Global.System.Data.DataColumn

        Private columndiploma_number As Global.System.Data.DataColumn

        Private columndefault_post_address As Global.System.Data.DataColumn

        Private columninn As Global.System.Data.DataColumn

        Private columnsnils As Global.System.Data.DataColumn

        Private columnfoto_image As Global.System.Data.DataColumn

        Private columnfull_address As Global.System.Data.DataColumn

        Private columndeptor_check_sum As Global.System.Data.DataColumn

        Private columndeptor_info As Global.System.Data.DataColumn

        Private columnshortsro As Global.System.Data.DataColumn

        Private columnefir_regnum As Global.System.Data.DataColumn

        Private columnefir_login As Global.System.Data.DataColumn

        Private columnefir_pswd As Global.System.Data.DataColumn

        Private columnsync_id As Global.System.Data.DataColumn

        Private columnemail As Global.System.Data.DataColumn

        Private columnfilestorage As Global.System.Data.DataColumn

        Private columnanalitics_login As Global.System.Data.DataColumn

        Private columnanalitics_pswd As Global.System.Data.DataColumn

        Private columnarbitr_login As Global.System.Data.DataColumn

        Private columnarbitr_pass As Global.System.Data.DataColumn

        Private columnsro_address_json As Global.System.Data.DataColumn

        Private columncorresp_address_json As Global.System.Data.DataColumn

        Private columnreception_time_begin As Global.System.Data.DataColumn

        Private columnreception_time_end As Global.System.Data.DataColumn

        Private columnh_address_json As Global.System.Data.DataColumn

        Private columnis_accept_data_mart As Global.System.Data.DataColumn

        Private columnis_accept_access As Global.System.Data.DataColumn

        Private columnis_accept_status As Global.System.Data.DataColumn

        Private columnrsit_login As Global.System.Data.DataColumn

        Private columnrsit_password As Global.System.Data.DataColumn

        Private columnrussian_post_login As Global.System.Data.DataColumn

        Private columnrussian_post_password As Global.System.Data.DataColumn

        Private columnrussian_post_token As Global.System.Data.DataColumn

        Private columninsurance_json As Global.System.Data.DataColumn

        Private columnsign_image As Global.System.Data.DataColumn

        Private columnbank_account_properties_json As Global.System.Data.DataColumn

        Private columnpassport_date As Global.System.Data.DataColumn

        Private columnpassport_code As Global.System.Data.DataColumn

        Private columndeclension_id As Global.System.Data.DataColumn

        Private columndatamart_sro_email As Global.System.Data.DataColumn

        Private columndatamart_sro_has_access As Global.System.Data.DataColumn

        Private columndatamart_sro_access_load_date As Global.System.Data.DataColumn

        Private columnadded_documents As Global.System.Data.DataColumn

        Private columndate_birth As Global.System.Data.DataColumn

        Private columnplace_birth As Global.System.Data.DataColumn

        Private columnhas_elk_skb As Global.System.Data.DataColumn

        Private columnemail_elk_skb As Global.System.Data.DataColumn

        Private columnphone_elk_skb As Global.System.Data.DataColumn

        Private columnrpss_api_id As Global.System.Data.DataColumn

        Private columnrpss_api_token As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "Manager"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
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

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property manager_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmanager_id
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property firstnameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfirstname
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property lastnameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlastname
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property middlenameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmiddlename
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property sexColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsex
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property a_regionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columna_region
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property a_indexColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columna_index
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property a_cityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columna_city
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property a_addressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columna_address
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property phoneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnphone
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property celphoneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncelphone
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property faxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfax
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property passport_seriesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpassport_series
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property passport_numberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpassport_number
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property passport_givenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpassport_given
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property memberofColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmemberof
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property member_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmember_no
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property sro_addressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsro_address
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property sro_innColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsro_inn
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property sro_ogrnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsro_ogrn
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property h_regionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnh_region
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property h_indexColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnh_index
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property h_cityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnh_city
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property h_addressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnh_address
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property c_addressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnc_address
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property ensurence_numberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnensurence_number
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property ensurence_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnensurence_name
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property diploma_numberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndiploma_number
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property default_post_addressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndefault_post_address
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property innColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columninn
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property snilsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsnils
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property foto_imageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfoto_image
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property full_addressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfull_address
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property deptor_check_sumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndeptor_check_sum
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property deptor_infoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndeptor_info
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property shortsroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnshortsro
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property efir_regnumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnefir_regnum
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property efir_loginColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnefir_login
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property efir_pswdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnefir_pswd
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property sync_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsync_id
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property emailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnemail
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property filestorageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfilestorage
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property analitics_loginColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnanalitics_login
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property analitics_pswdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnanalitics_pswd
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property arbitr_loginColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnarbitr_login
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property arbitr_passColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnarbitr_pass
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property sro_address_jsonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsro_address_json
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property corresp_address_jsonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncorresp_address_json
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property reception_time_beginColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnreception_time_begin
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property reception_time_endColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnreception_time_end
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property h_address_jsonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnh_address_json
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property is_accept_data_martColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnis_accept_data_mart
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property is_accept_accessColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnis_accept_access
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property is_accept_statusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnis_accept_status
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property rsit_loginColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrsit_login
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property rsit_passwordColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrsit_password
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property russian_post_loginColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrussian_post_login
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property russian_post_passwordColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrussian_post_password
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property russian_post_tokenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrussian_post_token
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property insurance_jsonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columninsurance_json
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property sign_imageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsign_image
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property bank_account_properties_jsonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbank_account_properties_json
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property passport_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpassport_date
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property passport_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpassport_code
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property declension_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndeclension_id
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property datamart_sro_emailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndatamart_sro_email
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property datamart_sro_has_accessColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndatamart_sro_has_access
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property datamart_sro_access_load_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndatamart_sro_access_load_date
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property added_documentsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnadded_documents
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property date_birthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_birth
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property place_birthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnplace_birth
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property has_elk_skbColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnhas_elk_skb
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property email_elk_skbColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnemail_elk_skb
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property phone_elk_skbColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnphone_elk_skb
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property rpss_api_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrpss_api_id
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property rpss_api_tokenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrpss_api_token
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0"), _
         Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Default Public ReadOnly Property Item(ByVal index As Integer) As ManagerRow
            Get
                Return CType(Me.Rows(index), ManagerRow)
            End Get
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Event ManagerRowChanging As ManagerRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Event ManagerRowChanged As ManagerRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Event ManagerRowDeleting As ManagerRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Event ManagerRowDeleted As ManagerRowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Overloads Sub AddManagerRow(ByVal row As ManagerRow)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Overloads Function AddManagerRow( _
                    ByVal manager_id As System.Guid, _
                    ByVal firstname As String, _
                    ByVal lastname As String, _
                    ByVal middlename As String, _
                    ByVal sex As Boolean, _
                    ByVal a_region As String, _
                    ByVal a_index As String, _
                    ByVal a_city As String, _
                    ByVal a_address As String, _
                    ByVal phone As String, _
                    ByVal celphone As String, _
                    ByVal fax As String, _
                    ByVal passport_series As String, _
                    ByVal passport_number As String, _
                    ByVal passport_given As String, _
                    ByVal memberof As String, _
                    ByVal member_no As String, _
                    ByVal sro_address As String, _
                    ByVal sro_inn As String, _
                    ByVal sro_ogrn As String, _
                    ByVal h_region As String, _
                    ByVal h_index As String, _
                    ByVal h_city As String, _
                    ByVal h_address As String, _
                    ByVal c_address As String, _
                    ByVal ensurence_number As String, _
                    ByVal ensurence_name As String, _
                    ByVal diploma_number As String, _
                    ByVal default_post_address As Short, _
                    ByVal inn As String, _
                    ByVal snils As String, _
                    ByVal foto_image As Byte(), _
                    ByVal full_address As String, _
                    ByVal deptor_check_sum As String, _
                    ByVal deptor_info As String, _
                    ByVal shortsro As String, _
                    ByVal efir_regnum As String, _
                    ByVal efir_login As String, _
                    ByVal efir_pswd As String, _
                    ByVal sync_id As System.Guid, _
                    ByVal email As String, _
                    ByVal filestorage As String, _
                    ByVal analitics_login As String, _
                    ByVal analitics_pswd As String, _
                    ByVal arbitr_login As String, _
                    ByVal arbitr_pass As String, _
                    ByVal sro_address_json As String, _
                    ByVal corresp_address_json As String, _
                    ByVal reception_time_begin As Date, _
                    ByVal reception_time_end As Date, _
                    ByVal h_address_json As String, _
                    ByVal is_accept_data_mart As Boolean, _
                    ByVal is_accept_access As Boolean, _
                    ByVal is_accept_status As Short, _
                    ByVal rsit_login As String, _
                    ByVal rsit_password As String, _
                    ByVal russian_post_login As String, _
                    ByVal russian_post_password As String, _
                    ByVal russian_post_token As String, _
                    ByVal insurance_json As String, _
                    ByVal sign_image As Byte(), _
                    ByVal bank_account_properties_json As String, _
                    ByVal passport_date As Date, _
                    ByVal passport_code As String, _
                    ByVal declension_id As System.Guid, _
                    ByVal datamart_sro_email As String, _
                    ByVal datamart_sro_has_access As Boolean, _
                    ByVal datamart_sro_access_load_date As Date, _
                    ByVal added_documents As String, _
                    ByVal date_birth As Date, _
                    ByVal place_birth As String, _
                    ByVal has_elk_skb As Boolean, _
                    ByVal email_elk_skb As String, _
                    ByVal phone_elk_skb As String, _
                    ByVal rpss_api_id As String, _
                    ByVal rpss_api_token As String) As ManagerRow
            Dim rowManagerRow As ManagerRow = CType(Me.NewRow, ManagerRow)
            Dim columnValuesArray() As Object = New Object() {manager_id, firstname, lastname, middlename, sex, a_region, a_index, a_city, a_address, phone, celphone, fax, passport_series, passport_number, passport_given, memberof, member_no, sro_address, sro_inn, sro_ogrn, h_region, h_index, h_city, h_address, c_address, ensurence_number, ensurence_name, diploma_number, default_post_address, inn, snils, foto_image, full_address, deptor_check_sum, deptor_info, shortsro, efir_regnum, efir_login, efir_pswd, sync_id, email, filestorage, analitics_login, analitics_pswd, arbitr_login, arbitr_pass, sro_address_json, corresp_address_json, reception_time_begin, reception_time_end, h_address_json, is_accept_data_mart, is_accept_access, is_accept_status, rsit_login, rsit_password, russian_post_login, russian_post_password, russian_post_token, insurance_json, sign_image, bank_account_properties_json, passport_date, passport_code, declension_id, datamart_sro_email, datamart_sro_has_access, datamart_sro_access_load_date, added_documents, date_birth, place_birth, has_elk_skb, email_elk_skb, phone_elk_skb, rpss_api_id, rpss_api_token}
            rowManagerRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowManagerRow)
            Return rowManagerRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function FindBymanager_id(ByVal manager_id As System.Guid) As ManagerRow
            Return CType(Me.Rows.Find(New Object() {manager_id}), ManagerRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ManagerDataTable = CType(MyBase.Clone, ManagerDataTable)
            cln.InitVars()
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ManagerDataTable()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Friend Sub InitVars()
            Me.columnmanager_id = MyBase.Columns("manager_id")
            Me.columnfirstname = MyBase.Columns("firstname")
            Me.columnlastname = MyBase.Columns("lastname")
            Me.columnmiddlename = MyBase.Columns("middlename")
            Me.columnsex = MyBase.Columns("sex")
            Me.columna_region = MyBase.Columns("a_region")
            Me.columna_index = MyBase.Columns("a_index")
            Me.columna_city = MyBase.Columns("a_city")
            Me.columna_address = MyBase.Columns("a_address")
            Me.columnphone = MyBase.Columns("phone")
            Me.columncelphone = MyBase.Columns("celphone")
            Me.columnfax = MyBase.Columns("fax")
            Me.columnpassport_series = MyBase.Columns("passport_series")
            Me.columnpassport_number = MyBase.Columns("passport_number")
            Me.columnpassport_given = MyBase.Columns("passport_given")
            Me.columnmemberof = MyBase.Columns("memberof")
            Me.columnmember_no = MyBase.Columns("member_no")
            Me.columnsro_address = MyBase.Columns("sro_address")
            Me.columnsro_inn = MyBase.Columns("sro_inn")
            Me.columnsro_ogrn = MyBase.Columns("sro_ogrn")
            Me.columnh_region = MyBase.Columns("h_region")
            Me.columnh_index = MyBase.Columns("h_index")
            Me.columnh_city = MyBase.Columns("h_city")
            Me.columnh_address = MyBase.Columns("h_address")
            Me.columnc_address = MyBase.Columns("c_address")
            Me.columnensurence_number = MyBase.Columns("ensurence_number")
            Me.columnensurence_name = MyBase.Columns("ensurence_name")
            Me.columndiploma_number = MyBase.Columns("diploma_number")
            Me.columndefault_post_address = MyBase.Columns("default_post_address")
            Me.columninn = MyBase.Columns("inn")
            Me.columnsnils = MyBase.Columns("snils")
            Me.columnfoto_image = MyBase.Columns("foto_image")
            Me.columnfull_address = MyBase.Columns("full_address")
            Me.columndeptor_check_sum = MyBase.Columns("deptor_check_sum")
            Me.columndeptor_info = MyBase.Columns("deptor_info")
            Me.columnshortsro = MyBase.Columns("shortsro")
            Me.columnefir_regnum = MyBase.Columns("efir_regnum")
            Me.columnefir_login = MyBase.Columns("efir_login")
            Me.columnefir_pswd = MyBase.Columns("efir_pswd")
            Me.columnsync_id = MyBase.Columns("sync_id")
            Me.columnemail = MyBase.Columns("email")
            Me.columnfilestorage = MyBase.Columns("filestorage")
            Me.columnanalitics_login = MyBase.Columns("analitics_login")
            Me.columnanalitics_pswd = MyBase.Columns("analitics_pswd")
            Me.columnarbitr_login = MyBase.Columns("arbitr_login")
            Me.columnarbitr_pass = MyBase.Columns("arbitr_pass")
            Me.columnsro_address_json = MyBase.Columns("sro_address_json")
            Me.columncorresp_address_json = MyBase.Columns("corresp_address_json")
            Me.columnreception_time_begin = MyBase.Columns("reception_time_begin")
            Me.columnreception_time_end = MyBase.Columns("reception_time_end")
            Me.columnh_address_json = MyBase.Columns("h_address_json")
            Me.columnis_accept_data_mart = MyBase.Columns("is_accept_data_mart")
            Me.columnis_accept_access = MyBase.Columns("is_accept_access")
            Me.columnis_accept_status = MyBase.Columns("is_accept_status")
            Me.columnrsit_login = MyBase.Columns("rsit_login")
            Me.columnrsit_password = MyBase.Columns("rsit_password")
            Me.columnrussian_post_login = MyBase.Columns("russian_post_login")
            Me.columnrussian_post_password = MyBase.Columns("russian_post_password")
            Me.columnrussian_post_token = MyBase.Columns("russian_post_token")
            Me.columninsurance_json = MyBase.Columns("insurance_json")
            Me.columnsign_image = MyBase.Columns("sign_image")
            Me.columnbank_account_properties_json = MyBase.Columns("bank_account_properties_json")
            Me.columnpassport_date = MyBase.Columns("passport_date")
            Me.columnpassport_code = MyBase.Columns("passport_code")
            Me.columndeclension_id = MyBase.Columns("declension_id")
            Me.columndatamart_sro_email = MyBase.Columns("datamart_sro_email")
            Me.columndatamart_sro_has_access = MyBase.Columns("datamart_sro_has_access")
            Me.columndatamart_sro_access_load_date = MyBase.Columns("datamart_sro_access_load_date")
            Me.columnadded_documents = MyBase.Columns("added_documents")
            Me.columndate_birth = MyBase.Columns("date_birth")
            Me.columnplace_birth = MyBase.Columns("place_birth")
            Me.columnhas_elk_skb = MyBase.Columns("has_elk_skb")
            Me.columnemail_elk_skb = MyBase.Columns("email_elk_skb")
            Me.columnphone_elk_skb = MyBase.Columns("phone_elk_skb")
            Me.columnrpss_api_id = MyBase.Columns("rpss_api_id")
            Me.columnrpss_api_token = MyBase.Columns("rpss_api_token")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Private Sub InitClass()
            Me.columnmanager_id = New Global.System.Data.DataColumn("manager_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmanager_id)
            Me.columnfirstname = New Global.System.Data.DataColumn("firstname", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfirstname)
            Me.columnlastname = New Global.System.Data.DataColumn("lastname", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlastname)
            Me.columnmiddlename = New Global.System.Data.DataColumn("middlename", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmiddlename)
            Me.columnsex = New Global.System.Data.DataColumn("sex", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsex)
            Me.columna_region = New Global.System.Data.DataColumn("a_region", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columna_region)
            Me.columna_index = New Global.System.Data.DataColumn("a_index", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columna_index)
            Me.columna_city = New Global.System.Data.DataColumn("a_city", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columna_city)
            Me.columna_address = New Global.System.Data.DataColumn("a_address", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columna_address)
            Me.columnphone = New Global.System.Data.DataColumn("phone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnphone)
            Me.columncelphone = New Global.System.Data.DataColumn("celphone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncelphone)
            Me.columnfax = New Global.System.Data.DataColumn("fax", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfax)
            Me.columnpassport_series = New Global.System.Data.DataColumn("passport_series", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpassport_series)
            Me.columnpassport_number = New Global.System.Data.DataColumn("passport_number", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpassport_number)
            Me.columnpassport_given = New Global.System.Data.DataColumn("passport_given", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpassport_given)
            Me.columnmemberof = New Global.System.Data.DataColumn("memberof", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmemberof)
            Me.columnmember_no = New Global.System.Data.DataColumn("member_no", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmember_no)
            Me.columnsro_address = New Global.System.Data.DataColumn("sro_address", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsro_address)
            Me.columnsro_inn = New Global.System.Data.DataColumn("sro_inn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsro_inn)
            Me.columnsro_ogrn = New Global.System.Data.DataColumn("sro_ogrn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsro_ogrn)
            Me.columnh_region = New Global.System.Data.DataColumn("h_region", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnh_region)
            Me.columnh_index = New Global.System.Data.DataColumn("h_index", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnh_index)
            Me.columnh_city = New Global.System.Data.DataColumn("h_city", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnh_city)
            Me.columnh_address = New Global.System.Data.DataColumn("h_address", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnh_address)
            Me.columnc_address = New Global.System.Data.DataColumn("c_address", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnc_address)
            Me.columnensurence_number = New Global.System.Data.DataColumn("ensurence_number", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnensurence_number)
            Me.columnensurence_name = New Global.System.Data.DataColumn("ensurence_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnensurence_name)
            Me.columndiploma_number = New Global.System.Data.DataColumn("diploma_number", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndiploma_number)
            Me.columndefault_post_address = New Global.System.Data.DataColumn("default_post_address", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndefault_post_address)
            Me.columninn = New Global.System.Data.DataColumn("inn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columninn)
            Me.columnsnils = New Global.System.Data.DataColumn("snils", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsnils)
            Me.columnfoto_image = New Global.System.Data.DataColumn("foto_image", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfoto_image)
            Me.columnfull_address = New Global.System.Data.DataColumn("full_address", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfull_address)
            Me.columndeptor_check_sum = New Global.System.Data.DataColumn("deptor_check_sum", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndeptor_check_sum)
            Me.columndeptor_info = New Global.System.Data.DataColumn("deptor_info", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndeptor_info)
            Me.columnshortsro = New Global.System.Data.DataColumn("shortsro", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnshortsro)
            Me.columnefir_regnum = New Global.System.Data.DataColumn("efir_regnum", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnefir_regnum)
            Me.columnefir_login = New Global.System.Data.DataColumn("efir_login", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnefir_login)
            Me.columnefir_pswd = New Global.System.Data.DataColumn("efir_pswd", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnefir_pswd)
            Me.columnsync_id = New Global.System.Data.DataColumn("sync_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsync_id)
            Me.columnemail = New Global.System.Data.DataColumn("email", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnemail)
            Me.columnfilestorage = New Global.System.Data.DataColumn("filestorage", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfilestorage)
            Me.columnanalitics_login = New Global.System.Data.DataColumn("analitics_login", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnanalitics_login)
            Me.columnanalitics_pswd = New Global.System.Data.DataColumn("analitics_pswd", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnanalitics_pswd)
            Me.columnarbitr_login = New Global.System.Data.DataColumn("arbitr_login", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnarbitr_login)
            Me.columnarbitr_pass = New Global.System.Data.DataColumn("arbitr_pass", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnarbitr_pass)
            Me.columnsro_address_json = New Global.System.Data.DataColumn("sro_address_json", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsro_address_json)
            Me.columncorresp_address_json = New Global.System.Data.DataColumn("corresp_address_json", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncorresp_address_json)
            Me.columnreception_time_begin = New Global.System.Data.DataColumn("reception_time_begin", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreception_time_begin)
            Me.columnreception_time_end = New Global.System.Data.DataColumn("reception_time_end", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreception_time_end)
            Me.columnh_address_json = New Global.System.Data.DataColumn("h_address_json", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnh_address_json)
            Me.columnis_accept_data_mart = New Global.System.Data.DataColumn("is_accept_data_mart", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnis_accept_data_mart)
            Me.columnis_accept_access = New Global.System.Data.DataColumn("is_accept_access", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnis_accept_access)
            Me.columnis_accept_status = New Global.System.Data.DataColumn("is_accept_status", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnis_accept_status)
            Me.columnrsit_login = New Global.System.Data.DataColumn("rsit_login", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrsit_login)
            Me.columnrsit_password = New Global.System.Data.DataColumn("rsit_password", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrsit_password)
            Me.columnrussian_post_login = New Global.System.Data.DataColumn("russian_post_login", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrussian_post_login)
            Me.columnrussian_post_password = New Global.System.Data.DataColumn("russian_post_password", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrussian_post_password)
            Me.columnrussian_post_token = New Global.System.Data.DataColumn("russian_post_token", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrussian_post_token)
            Me.columninsurance_json = New Global.System.Data.DataColumn("insurance_json", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columninsurance_json)
            Me.columnsign_image = New Global.System.Data.DataColumn("sign_image", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsign_image)
            Me.columnbank_account_properties_json = New Global.System.Data.DataColumn("bank_account_properties_json", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbank_account_properties_json)
            Me.columnpassport_date = New Global.System.Data.DataColumn("passport_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpassport_date)
            Me.columnpassport_code = New Global.System.Data.DataColumn("passport_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpassport_code)
            Me.columndeclension_id = New Global.System.Data.DataColumn("declension_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndeclension_id)
            Me.columndatamart_sro_email = New Global.System.Data.DataColumn("datamart_sro_email", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndatamart_sro_email)
            Me.columndatamart_sro_has_access = New Global.System.Data.DataColumn("datamart_sro_has_access", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndatamart_sro_has_access)
            Me.columndatamart_sro_access_load_date = New Global.System.Data.DataColumn("datamart_sro_access_load_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndatamart_sro_access_load_date)
            Me.columnadded_documents = New Global.System.Data.DataColumn("added_documents", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnadded_documents)
            Me.columndate_birth = New Global.System.Data.DataColumn("date_birth", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_birth)
            Me.columnplace_birth = New Global.System.Data.DataColumn("place_birth", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnplace_birth)
            Me.columnhas_elk_skb = New Global.System.Data.DataColumn("has_elk_skb", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnhas_elk_skb)
            Me.columnemail_elk_skb = New Global.System.Data.DataColumn("email_elk_skb", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnemail_elk_skb)
            Me.columnphone_elk_skb = New Global.System.Data.DataColumn("phone_elk_skb", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnphone_elk_skb)
            Me.columnrpss_api_id = New Global.System.Data.DataColumn("rpss_api_id", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrpss_api_id)
            Me.columnrpss_api_token = New Global.System.Data.DataColumn("rpss_api_token", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrpss_api_token)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnmanager_id}, True))
            Me.columnmanager_id.AutoIncrementSeed = -1
            Me.columnmanager_id.AutoIncrementStep = -1
            Me.columnmanager_id.AllowDBNull = False
            Me.columnmanager_id.Unique = True
            Me.columnis_accept_data_mart.DefaultValue = CType(False, Boolean)
            Me.columnis_accept_access.DefaultValue = CType(False, Boolean)
            Me.columnpassport_code.MaxLength = 10
            Me.columndatamart_sro_has_access.DefaultValue = CType(False, Boolean)
            Me.columnhas_elk_skb.AllowDBNull = False
            Me.columnhas_elk_skb.DefaultValue = CType(False, Boolean)
            Me.columnemail_elk_skb.MaxLength = 255
            Me.columnphone_elk_skb.MaxLength = 25
            Me.columnrpss_api_id.MaxLength = 10
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function NewManagerRow() As ManagerRow
            Return CType(Me.NewRow, ManagerRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ManagerRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ManagerRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ManagerRowChanged(Me, New ManagerRowChangeEvent(CType(e.Row, ManagerRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ManagerRowChanging(Me, New ManagerRowChangeEvent(CType(e.Row, ManagerRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ManagerRowDeleted(Me, New ManagerRowChangeEvent(CType(e.Row, ManagerRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ManagerRowDeleting(Me, New ManagerRowChangeEvent(CType(e.Row, ManagerRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub RemoveManagerRow(ByVal row As ManagerRow)
            Me.Rows.Remove(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As ManagerDS = New ManagerDS()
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
            attribute2.FixedValue = "ManagerDataTable"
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

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class ManagerRow
        Inherits Global.System.Data.DataRow

        Private tableManager As ManagerDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableManager = CType(Me.Table, ManagerDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property manager_id() As System.Guid
            Get
                Return CType(Me(Me.tableManager.manager_idColumn), Global.System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableManager.manager_idColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property firstname() As String
            Get
                If Me.IsfirstnameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.firstnameColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.firstnameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property lastname() As String
            Get
                If Me.IslastnameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.lastnameColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.lastnameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property middlename() As String
            Get
                If Me.IsmiddlenameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.middlenameColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.middlenameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property sex() As Boolean
            Get
                If Me.IssexNull Then
                    Return True
                Else
                    Return CType(Me(Me.tableManager.sexColumn), Boolean)
                End If
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableManager.sexColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property a_region() As String
            Get
                If Me.Isa_regionNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.a_regionColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.a_regionColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property a_index() As String
            Get
                If Me.Isa_indexNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.a_indexColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.a_indexColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property a_city() As String
            Get
                If Me.Isa_cityNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.a_cityColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.a_cityColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property a_address() As String
            Get
                If Me.Isa_addressNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.a_addressColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.a_addressColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property phone() As String
            Get
                If Me.IsphoneNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.phoneColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.phoneColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property celphone() As String
            Get
                If Me.IscelphoneNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.celphoneColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.celphoneColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property fax() As String
            Get
                If Me.IsfaxNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.faxColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.faxColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property passport_series() As String
            Get
                If Me.Ispassport_seriesNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.passport_seriesColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.passport_seriesColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property passport_number() As String
            Get
                If Me.Ispassport_numberNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.passport_numberColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.passport_numberColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property passport_given() As String
            Get
                If Me.Ispassport_givenNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.passport_givenColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.passport_givenColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property memberof() As String
            Get
                If Me.IsmemberofNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.memberofColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.memberofColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property member_no() As String
            Get
                If Me.Ismember_noNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.member_noColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.member_noColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property sro_address() As String
            Get
                If Me.Issro_addressNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.sro_addressColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.sro_addressColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property sro_inn() As String
            Get
                If Me.Issro_innNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.sro_innColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.sro_innColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property sro_ogrn() As String
            Get
                If Me.Issro_ogrnNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.sro_ogrnColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.sro_ogrnColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property h_region() As String
            Get
                If Me.Ish_regionNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.h_regionColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.h_regionColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property h_index() As String
            Get
                If Me.Ish_indexNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.h_indexColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.h_indexColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property h_city() As String
            Get
                If Me.Ish_cityNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.h_cityColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.h_cityColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property h_address() As String
            Get
                If Me.Ish_addressNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.h_addressColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.h_addressColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property c_address() As String
            Get
                If Me.Isc_addressNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.c_addressColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.c_addressColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property ensurence_number() As String
            Get
                If Me.Isensurence_numberNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.ensurence_numberColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.ensurence_numberColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property ensurence_name() As String
            Get
                If Me.Isensurence_nameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.ensurence_nameColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.ensurence_nameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property diploma_number() As String
            Get
                If Me.Isdiploma_numberNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.diploma_numberColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.diploma_numberColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property default_post_address() As Short
            Get
                If Me.Isdefault_post_addressNull Then
                    Return CType(0, Short)
                Else
                    Return CType(Me(Me.tableManager.default_post_addressColumn), Short)
                End If
            End Get
            Set(ByVal value As Short)
                Me(Me.tableManager.default_post_addressColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property inn() As String
            Get
                If Me.IsinnNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.innColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.innColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property snils() As String
            Get
                If Me.IssnilsNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.snilsColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.snilsColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property foto_image() As Byte()
            Get
                Try
                    Return CType(Me(Me.tableManager.foto_imageColumn), Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'foto_image' в таблице 'Manager' равно DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Byte())
                Me(Me.tableManager.foto_imageColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property full_address() As String
            Get
                If Me.Isfull_addressNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.full_addressColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.full_addressColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property deptor_check_sum() As String
            Get
                If Me.Isdeptor_check_sumNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.deptor_check_sumColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.deptor_check_sumColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property deptor_info() As String
            Get
                If Me.Isdeptor_infoNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.deptor_infoColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.deptor_infoColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property shortsro() As String
            Get
                If Me.IsshortsroNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.shortsroColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.shortsroColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property efir_regnum() As String
            Get
                If Me.Isefir_regnumNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.efir_regnumColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.efir_regnumColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property efir_login() As String
            Get
                If Me.Isefir_loginNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.efir_loginColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.efir_loginColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property efir_pswd() As String
            Get
                If Me.Isefir_pswdNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.efir_pswdColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.efir_pswdColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property sync_id() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableManager.sync_idColumn), Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'sync_id' в таблице 'Manager' равно DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableManager.sync_idColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property email() As String
            Get
                If Me.IsemailNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.emailColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.emailColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property filestorage() As String
            Get
                If Me.IsfilestorageNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.filestorageColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.filestorageColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property analitics_login() As String
            Get
                If Me.Isanalitics_loginNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.analitics_loginColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.analitics_loginColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property analitics_pswd() As String
            Get
                If Me.Isanalitics_pswdNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.analitics_pswdColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.analitics_pswdColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property arbitr_login() As String
            Get
                If Me.Isarbitr_loginNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.arbitr_loginColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.arbitr_loginColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property arbitr_pass() As String
            Get
                If Me.Isarbitr_passNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.arbitr_passColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.arbitr_passColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property sro_address_json() As String
            Get
                If Me.Issro_address_jsonNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.sro_address_jsonColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.sro_address_jsonColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property corresp_address_json() As String
            Get
                If Me.Iscorresp_address_jsonNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.corresp_address_jsonColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.corresp_address_jsonColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property reception_time_begin() As Date
            Get
                Try
                    Return CType(Me(Me.tableManager.reception_time_beginColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'reception_time_begin' в таблице 'Manager' равно DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableManager.reception_time_beginColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property reception_time_end() As Date
            Get
                Try
                    Return CType(Me(Me.tableManager.reception_time_endColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'reception_time_end' в таблице 'Manager' равно DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableManager.reception_time_endColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property h_address_json() As String
            Get
                If Me.Ish_address_jsonNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.h_address_jsonColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.h_address_jsonColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property is_accept_data_mart() As Boolean
            Get
                If Me.Isis_accept_data_martNull Then
                    Return CType(False, Boolean)
                Else
                    Return CType(Me(Me.tableManager.is_accept_data_martColumn), Boolean)
                End If
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableManager.is_accept_data_martColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property is_accept_access() As Boolean
            Get
                If Me.Isis_accept_accessNull Then
                    Return CType(False, Boolean)
                Else
                    Return CType(Me(Me.tableManager.is_accept_accessColumn), Boolean)
                End If
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableManager.is_accept_accessColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property is_accept_status() As Short
            Get
                If Me.Isis_accept_statusNull Then
                    Return CType(Nothing, Short)
                Else
                    Return CType(Me(Me.tableManager.is_accept_statusColumn), Short)
                End If
            End Get
            Set(ByVal value As Short)
                Me(Me.tableManager.is_accept_statusColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property rsit_login() As String
            Get
                If Me.Isrsit_loginNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.rsit_loginColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.rsit_loginColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property rsit_password() As String
            Get
                If Me.Isrsit_passwordNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.rsit_passwordColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.rsit_passwordColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property russian_post_login() As String
            Get
                If Me.Isrussian_post_loginNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.russian_post_loginColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.russian_post_loginColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property russian_post_password() As String
            Get
                If Me.Isrussian_post_passwordNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.russian_post_passwordColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.russian_post_passwordColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property russian_post_token() As String
            Get
                If Me.Isrussian_post_tokenNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.russian_post_tokenColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.russian_post_tokenColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property insurance_json() As String
            Get
                If Me.Isinsurance_jsonNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.insurance_jsonColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.insurance_jsonColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property sign_image() As Byte()
            Get
                Try
                    Return CType(Me(Me.tableManager.sign_imageColumn), Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'sign_image' в таблице 'Manager' равно DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Byte())
                Me(Me.tableManager.sign_imageColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property bank_account_properties_json() As String
            Get
                If Me.Isbank_account_properties_jsonNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.bank_account_properties_jsonColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.bank_account_properties_jsonColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property passport_date() As Date
            Get
                Try
                    Return CType(Me(Me.tableManager.passport_dateColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'passport_date' в таблице 'Manager' равно DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableManager.passport_dateColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property passport_code() As String
            Get
                Try
                    Return CType(Me(Me.tableManager.passport_codeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'passport_code' в таблице 'Manager' равно DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.passport_codeColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property declension_id() As System.Guid
            Get
                Try
                    Return CType(Me(Me.tableManager.declension_idColumn), Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'declension_id' в таблице 'Manager' равно DBNull.", e)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.tableManager.declension_idColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property datamart_sro_email() As String
            Get
                If Me.Isdatamart_sro_emailNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tableManager.datamart_sro_emailColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.datamart_sro_emailColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property datamart_sro_has_access() As Boolean
            Get
                If Me.Isdatamart_sro_has_accessNull Then
                    Return CType(False, Boolean)
                Else
                    Return CType(Me(Me.tableManager.datamart_sro_has_accessColumn), Boolean)
                End If
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableManager.datamart_sro_has_accessColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property datamart_sro_access_load_date() As Date
            Get
                Try
                    Return CType(Me(Me.tableManager.datamart_sro_access_load_dateColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'datamart_sro_access_load_date' в таблице 'Manager' равно DBNu" &
                            "ll.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableManager.datamart_sro_access_load_dateColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property added_documents() As String
            Get
                If Me.Isadded_documentsNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.added_documentsColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.added_documentsColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property date_birth() As Date
            Get
                Try
                    Return CType(Me(Me.tableManager.date_birthColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'date_birth' в таблице 'Manager' равно DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableManager.date_birthColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property place_birth() As String
            Get
                If Me.Isplace_birthNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.place_birthColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.place_birthColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property has_elk_skb() As Boolean
            Get
                Return CType(Me(Me.tableManager.has_elk_skbColumn), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableManager.has_elk_skbColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property email_elk_skb() As String
            Get
                If Me.Isemail_elk_skbNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.email_elk_skbColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.email_elk_skbColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property phone_elk_skb() As String
            Get
                If Me.Isphone_elk_skbNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.phone_elk_skbColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.phone_elk_skbColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property rpss_api_id() As String
            Get
                If Me.Isrpss_api_idNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.rpss_api_idColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.rpss_api_idColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Property rpss_api_token() As String
            Get
                If Me.Isrpss_api_tokenNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManager.rpss_api_tokenColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableManager.rpss_api_tokenColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function IsfirstnameNull() As Boolean
            Return Me.IsNull(Me.tableManager.firstnameColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub SetfirstnameNull()
            Me(Me.tableManager.firstnameColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function IslastnameNull() As Boolean
            Return Me.IsNull(Me.tableManager.lastnameColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub SetlastnameNull()
            Me(Me.tableManager.lastnameColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function IsmiddlenameNull() As Boolean
            Return Me.IsNull(Me.tableManager.middlenameColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub SetmiddlenameNull()
            Me(Me.tableManager.middlenameColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function IssexNull() As Boolean
            Return Me.IsNull(Me.tableManager.sexColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub SetsexNull()
            Me(Me.tableManager.sexColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isa_regionNull() As Boolean
            Return Me.IsNull(Me.tableManager.a_regionColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Seta_regionNull()
            Me(Me.tableManager.a_regionColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isa_indexNull() As Boolean
            Return Me.IsNull(Me.tableManager.a_indexColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Seta_indexNull()
            Me(Me.tableManager.a_indexColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isa_cityNull() As Boolean
            Return Me.IsNull(Me.tableManager.a_cityColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Seta_cityNull()
            Me(Me.tableManager.a_cityColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isa_addressNull() As Boolean
            Return Me.IsNull(Me.tableManager.a_addressColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Seta_addressNull()
            Me(Me.tableManager.a_addressColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function IsphoneNull() As Boolean
            Return Me.IsNull(Me.tableManager.phoneColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub SetphoneNull()
            Me(Me.tableManager.phoneColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function IscelphoneNull() As Boolean
            Return Me.IsNull(Me.tableManager.celphoneColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub SetcelphoneNull()
            Me(Me.tableManager.celphoneColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function IsfaxNull() As Boolean
            Return Me.IsNull(Me.tableManager.faxColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub SetfaxNull()
            Me(Me.tableManager.faxColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Ispassport_seriesNull() As Boolean
            Return Me.IsNull(Me.tableManager.passport_seriesColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setpassport_seriesNull()
            Me(Me.tableManager.passport_seriesColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Ispassport_numberNull() As Boolean
            Return Me.IsNull(Me.tableManager.passport_numberColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setpassport_numberNull()
            Me(Me.tableManager.passport_numberColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Ispassport_givenNull() As Boolean
            Return Me.IsNull(Me.tableManager.passport_givenColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setpassport_givenNull()
            Me(Me.tableManager.passport_givenColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function IsmemberofNull() As Boolean
            Return Me.IsNull(Me.tableManager.memberofColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub SetmemberofNull()
            Me(Me.tableManager.memberofColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Ismember_noNull() As Boolean
            Return Me.IsNull(Me.tableManager.member_noColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setmember_noNull()
            Me(Me.tableManager.member_noColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Issro_addressNull() As Boolean
            Return Me.IsNull(Me.tableManager.sro_addressColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setsro_addressNull()
            Me(Me.tableManager.sro_addressColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Issro_innNull() As Boolean
            Return Me.IsNull(Me.tableManager.sro_innColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setsro_innNull()
            Me(Me.tableManager.sro_innColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Issro_ogrnNull() As Boolean
            Return Me.IsNull(Me.tableManager.sro_ogrnColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setsro_ogrnNull()
            Me(Me.tableManager.sro_ogrnColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Ish_regionNull() As Boolean
            Return Me.IsNull(Me.tableManager.h_regionColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Seth_regionNull()
            Me(Me.tableManager.h_regionColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Ish_indexNull() As Boolean
            Return Me.IsNull(Me.tableManager.h_indexColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Seth_indexNull()
            Me(Me.tableManager.h_indexColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Ish_cityNull() As Boolean
            Return Me.IsNull(Me.tableManager.h_cityColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Seth_cityNull()
            Me(Me.tableManager.h_cityColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Ish_addressNull() As Boolean
            Return Me.IsNull(Me.tableManager.h_addressColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Seth_addressNull()
            Me(Me.tableManager.h_addressColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isc_addressNull() As Boolean
            Return Me.IsNull(Me.tableManager.c_addressColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setc_addressNull()
            Me(Me.tableManager.c_addressColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isensurence_numberNull() As Boolean
            Return Me.IsNull(Me.tableManager.ensurence_numberColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setensurence_numberNull()
            Me(Me.tableManager.ensurence_numberColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isensurence_nameNull() As Boolean
            Return Me.IsNull(Me.tableManager.ensurence_nameColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setensurence_nameNull()
            Me(Me.tableManager.ensurence_nameColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isdiploma_numberNull() As Boolean
            Return Me.IsNull(Me.tableManager.diploma_numberColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setdiploma_numberNull()
            Me(Me.tableManager.diploma_numberColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isdefault_post_addressNull() As Boolean
            Return Me.IsNull(Me.tableManager.default_post_addressColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setdefault_post_addressNull()
            Me(Me.tableManager.default_post_addressColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function IsinnNull() As Boolean
            Return Me.IsNull(Me.tableManager.innColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub SetinnNull()
            Me(Me.tableManager.innColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function IssnilsNull() As Boolean
            Return Me.IsNull(Me.tableManager.snilsColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub SetsnilsNull()
            Me(Me.tableManager.snilsColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isfoto_imageNull() As Boolean
            Return Me.IsNull(Me.tableManager.foto_imageColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setfoto_imageNull()
            Me(Me.tableManager.foto_imageColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isfull_addressNull() As Boolean
            Return Me.IsNull(Me.tableManager.full_addressColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setfull_addressNull()
            Me(Me.tableManager.full_addressColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isdeptor_check_sumNull() As Boolean
            Return Me.IsNull(Me.tableManager.deptor_check_sumColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setdeptor_check_sumNull()
            Me(Me.tableManager.deptor_check_sumColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isdeptor_infoNull() As Boolean
            Return Me.IsNull(Me.tableManager.deptor_infoColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setdeptor_infoNull()
            Me(Me.tableManager.deptor_infoColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function IsshortsroNull() As Boolean
            Return Me.IsNull(Me.tableManager.shortsroColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub SetshortsroNull()
            Me(Me.tableManager.shortsroColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isefir_regnumNull() As Boolean
            Return Me.IsNull(Me.tableManager.efir_regnumColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setefir_regnumNull()
            Me(Me.tableManager.efir_regnumColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isefir_loginNull() As Boolean
            Return Me.IsNull(Me.tableManager.efir_loginColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setefir_loginNull()
            Me(Me.tableManager.efir_loginColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isefir_pswdNull() As Boolean
            Return Me.IsNull(Me.tableManager.efir_pswdColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setefir_pswdNull()
            Me(Me.tableManager.efir_pswdColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Issync_idNull() As Boolean
            Return Me.IsNull(Me.tableManager.sync_idColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setsync_idNull()
            Me(Me.tableManager.sync_idColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function IsemailNull() As Boolean
            Return Me.IsNull(Me.tableManager.emailColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub SetemailNull()
            Me(Me.tableManager.emailColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function IsfilestorageNull() As Boolean
            Return Me.IsNull(Me.tableManager.filestorageColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub SetfilestorageNull()
            Me(Me.tableManager.filestorageColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isanalitics_loginNull() As Boolean
            Return Me.IsNull(Me.tableManager.analitics_loginColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setanalitics_loginNull()
            Me(Me.tableManager.analitics_loginColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isanalitics_pswdNull() As Boolean
            Return Me.IsNull(Me.tableManager.analitics_pswdColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setanalitics_pswdNull()
            Me(Me.tableManager.analitics_pswdColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isarbitr_loginNull() As Boolean
            Return Me.IsNull(Me.tableManager.arbitr_loginColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setarbitr_loginNull()
            Me(Me.tableManager.arbitr_loginColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isarbitr_passNull() As Boolean
            Return Me.IsNull(Me.tableManager.arbitr_passColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setarbitr_passNull()
            Me(Me.tableManager.arbitr_passColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Issro_address_jsonNull() As Boolean
            Return Me.IsNull(Me.tableManager.sro_address_jsonColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setsro_address_jsonNull()
            Me(Me.tableManager.sro_address_jsonColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Iscorresp_address_jsonNull() As Boolean
            Return Me.IsNull(Me.tableManager.corresp_address_jsonColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setcorresp_address_jsonNull()
            Me(Me.tableManager.corresp_address_jsonColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isreception_time_beginNull() As Boolean
            Return Me.IsNull(Me.tableManager.reception_time_beginColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setreception_time_beginNull()
            Me(Me.tableManager.reception_time_beginColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isreception_time_endNull() As Boolean
            Return Me.IsNull(Me.tableManager.reception_time_endColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setreception_time_endNull()
            Me(Me.tableManager.reception_time_endColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Ish_address_jsonNull() As Boolean
            Return Me.IsNull(Me.tableManager.h_address_jsonColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Seth_address_jsonNull()
            Me(Me.tableManager.h_address_jsonColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isis_accept_data_martNull() As Boolean
            Return Me.IsNull(Me.tableManager.is_accept_data_martColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setis_accept_data_martNull()
            Me(Me.tableManager.is_accept_data_martColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isis_accept_accessNull() As Boolean
            Return Me.IsNull(Me.tableManager.is_accept_accessColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setis_accept_accessNull()
            Me(Me.tableManager.is_accept_accessColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isis_accept_statusNull() As Boolean
            Return Me.IsNull(Me.tableManager.is_accept_statusColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setis_accept_statusNull()
            Me(Me.tableManager.is_accept_statusColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isrsit_loginNull() As Boolean
            Return Me.IsNull(Me.tableManager.rsit_loginColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setrsit_loginNull()
            Me(Me.tableManager.rsit_loginColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isrsit_passwordNull() As Boolean
            Return Me.IsNull(Me.tableManager.rsit_passwordColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setrsit_passwordNull()
            Me(Me.tableManager.rsit_passwordColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isrussian_post_loginNull() As Boolean
            Return Me.IsNull(Me.tableManager.russian_post_loginColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setrussian_post_loginNull()
            Me(Me.tableManager.russian_post_loginColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isrussian_post_passwordNull() As Boolean
            Return Me.IsNull(Me.tableManager.russian_post_passwordColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setrussian_post_passwordNull()
            Me(Me.tableManager.russian_post_passwordColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isrussian_post_tokenNull() As Boolean
            Return Me.IsNull(Me.tableManager.russian_post_tokenColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setrussian_post_tokenNull()
            Me(Me.tableManager.russian_post_tokenColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isinsurance_jsonNull() As Boolean
            Return Me.IsNull(Me.tableManager.insurance_jsonColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setinsurance_jsonNull()
            Me(Me.tableManager.insurance_jsonColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Issign_imageNull() As Boolean
            Return Me.IsNull(Me.tableManager.sign_imageColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setsign_imageNull()
            Me(Me.tableManager.sign_imageColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isbank_account_properties_jsonNull() As Boolean
            Return Me.IsNull(Me.tableManager.bank_account_properties_jsonColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setbank_account_properties_jsonNull()
            Me(Me.tableManager.bank_account_properties_jsonColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Ispassport_dateNull() As Boolean
            Return Me.IsNull(Me.tableManager.passport_dateColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setpassport_dateNull()
            Me(Me.tableManager.passport_dateColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Ispassport_codeNull() As Boolean
            Return Me.IsNull(Me.tableManager.passport_codeColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setpassport_codeNull()
            Me(Me.tableManager.passport_codeColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isdeclension_idNull() As Boolean
            Return Me.IsNull(Me.tableManager.declension_idColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setdeclension_idNull()
            Me(Me.tableManager.declension_idColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isdatamart_sro_emailNull() As Boolean
            Return Me.IsNull(Me.tableManager.datamart_sro_emailColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setdatamart_sro_emailNull()
            Me(Me.tableManager.datamart_sro_emailColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isdatamart_sro_has_accessNull() As Boolean
            Return Me.IsNull(Me.tableManager.datamart_sro_has_accessColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setdatamart_sro_has_accessNull()
            Me(Me.tableManager.datamart_sro_has_accessColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isdatamart_sro_access_load_dateNull() As Boolean
            Return Me.IsNull(Me.tableManager.datamart_sro_access_load_dateColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setdatamart_sro_access_load_dateNull()
            Me(Me.tableManager.datamart_sro_access_load_dateColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isadded_documentsNull() As Boolean
            Return Me.IsNull(Me.tableManager.added_documentsColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setadded_documentsNull()
            Me(Me.tableManager.added_documentsColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isdate_birthNull() As Boolean
            Return Me.IsNull(Me.tableManager.date_birthColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setdate_birthNull()
            Me(Me.tableManager.date_birthColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isplace_birthNull() As Boolean
            Return Me.IsNull(Me.tableManager.place_birthColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setplace_birthNull()
            Me(Me.tableManager.place_birthColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isemail_elk_skbNull() As Boolean
            Return Me.IsNull(Me.tableManager.email_elk_skbColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setemail_elk_skbNull()
            Me(Me.tableManager.email_elk_skbColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isphone_elk_skbNull() As Boolean
            Return Me.IsNull(Me.tableManager.phone_elk_skbColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setphone_elk_skbNull()
            Me(Me.tableManager.phone_elk_skbColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isrpss_api_idNull() As Boolean
            Return Me.IsNull(Me.tableManager.rpss_api_idColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setrpss_api_idNull()
            Me(Me.tableManager.rpss_api_idColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Function Isrpss_api_tokenNull() As Boolean
            Return Me.IsNull(Me.tableManager.rpss_api_tokenColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub Setrpss_api_tokenNull()
            Me(Me.tableManager.rpss_api_tokenColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
    Public Class ManagerRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As ManagerRow

        Private eventAction As Global.System.Data.DataRowAction

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public Sub New(ByVal row As ManagerRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property Row() As ManagerRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "18.0.0.0")> _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
