Option Strict Off
Option Explicit On

Partial Public Class InternalDS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class AccountingSummaryDataTable
        Inherits Global.System.Data.TypedTableBase(Of AccountingSummaryRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function AddAccountingSummaryRow(ByVal transaction_id As System.Guid, ByVal account_id As System.Guid, ByVal transaction_type As Integer, ByVal transaction_date As Date, ByVal account_name As String, ByVal account_group As Long, ByVal amount As Decimal, ByVal income As Decimal, ByVal outcome As Decimal, ByVal balance As Decimal, ByVal op As String, ByVal notes As String, ByVal deptor_account_id As System.Guid, ByVal docnum As String, ByVal docdate As Date, ByVal doctype As String, ByVal category As String, ByVal inreport As Boolean, ByVal payer As String, ByVal payment_date As Date, ByVal payment_basing As String, ByVal author As System.Guid, ByVal date_created As Date, ByVal merge_id As String, ByVal is_outcome_on_procedure As Boolean, ByVal _subcategory As String, ByVal debtor_amount As Decimal, ByVal cash_amount As Decimal, ByVal pledge_amount As Decimal, ByVal manager_amount As Decimal, ByVal deposit_amount As Decimal, ByVal outcome_is_confirmed As Boolean, ByVal cur_claim_id As System.Guid, ByVal information_note As String, ByVal _additional_info As String, ByVal has_pinned_file As Boolean, ByVal debtor_debt_id As System.Guid, ByVal is_debt_exact As Boolean, ByVal income_is_confirmed As Boolean) As AccountingSummaryRow
            Dim rowAccountingSummaryRow As AccountingSummaryRow = CType(Me.NewRow,AccountingSummaryRow)
            Dim columnValuesArray() As Object = New Object() {transaction_id, account_id, transaction_type, transaction_date, account_name, account_group, amount, income, outcome, balance, op, notes, deptor_account_id, docnum, docdate, doctype, category, inreport, payer, payment_date, payment_basing, author, date_created, merge_id, is_outcome_on_procedure, _subcategory, debtor_amount, cash_amount, pledge_amount, manager_amount, deposit_amount, outcome_is_confirmed, cur_claim_id, information_note, _additional_info, has_pinned_file, debtor_debt_id, is_debt_exact, income_is_confirmed}
            rowAccountingSummaryRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowAccountingSummaryRow)
            Return rowAccountingSummaryRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As AccountingSummaryDataTable = CType(MyBase.Clone,AccountingSummaryDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New AccountingSummaryDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columntransaction_id = MyBase.Columns("transaction_id")
            Me.columnaccount_id = MyBase.Columns("account_id")
            Me.columntransaction_type = MyBase.Columns("transaction_type")
            Me.columntransaction_date = MyBase.Columns("transaction_date")
            Me.columnaccount_name = MyBase.Columns("account_name")
            Me.columnaccount_group = MyBase.Columns("account_group")
            Me.columnamount = MyBase.Columns("amount")
            Me.columnincome = MyBase.Columns("income")
            Me.columnoutcome = MyBase.Columns("outcome")
            Me.columnbalance = MyBase.Columns("balance")
            Me.columnop = MyBase.Columns("op")
            Me.columnnotes = MyBase.Columns("notes")
            Me.columndeptor_account_id = MyBase.Columns("deptor_account_id")
            Me.columndocnum = MyBase.Columns("docnum")
            Me.columndocdate = MyBase.Columns("docdate")
            Me.columndoctype = MyBase.Columns("doctype")
            Me.columncategory = MyBase.Columns("category")
            Me.columninreport = MyBase.Columns("inreport")
            Me.columnpayer = MyBase.Columns("payer")
            Me.columnpayment_date = MyBase.Columns("payment_date")
            Me.columnpayment_basing = MyBase.Columns("payment_basing")
            Me.columnauthor = MyBase.Columns("author")
            Me.columndate_created = MyBase.Columns("date_created")
            Me.columnmerge_id = MyBase.Columns("merge_id")
            Me.columnis_outcome_on_procedure = MyBase.Columns("is_outcome_on_procedure")
            Me.column_subcategory = MyBase.Columns("_subcategory")
            Me.columndebtor_amount = MyBase.Columns("debtor_amount")
            Me.columncash_amount = MyBase.Columns("cash_amount")
            Me.columnpledge_amount = MyBase.Columns("pledge_amount")
            Me.columnmanager_amount = MyBase.Columns("manager_amount")
            Me.columndeposit_amount = MyBase.Columns("deposit_amount")
            Me.columnoutcome_is_confirmed = MyBase.Columns("outcome_is_confirmed")
            Me.columncur_claim_id = MyBase.Columns("cur_claim_id")
            Me.columninformation_note = MyBase.Columns("information_note")
            Me.column_additional_info = MyBase.Columns("_additional_info")
            Me.columnhas_pinned_file = MyBase.Columns("has_pinned_file")
            Me.columndebtor_debt_id = MyBase.Columns("debtor_debt_id")
            Me.columnis_debt_exact = MyBase.Columns("is_debt_exact")
            Me.columnincome_is_confirmed = MyBase.Columns("income_is_confirmed")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columntransaction_id = New Global.System.Data.DataColumn("transaction_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntransaction_id)
            Me.columnaccount_id = New Global.System.Data.DataColumn("account_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaccount_id)
            Me.columntransaction_type = New Global.System.Data.DataColumn("transaction_type", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntransaction_type)
            Me.columntransaction_date = New Global.System.Data.DataColumn("transaction_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntransaction_date)
            Me.columnaccount_name = New Global.System.Data.DataColumn("account_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaccount_name)
            Me.columnaccount_group = New Global.System.Data.DataColumn("account_group", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaccount_group)
            Me.columnamount = New Global.System.Data.DataColumn("amount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnamount)
            Me.columnincome = New Global.System.Data.DataColumn("income", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnincome)
            Me.columnoutcome = New Global.System.Data.DataColumn("outcome", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnoutcome)
            Me.columnbalance = New Global.System.Data.DataColumn("balance", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbalance)
            Me.columnop = New Global.System.Data.DataColumn("op", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnop)
            Me.columnnotes = New Global.System.Data.DataColumn("notes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnotes)
            Me.columndeptor_account_id = New Global.System.Data.DataColumn("deptor_account_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndeptor_account_id)
            Me.columndocnum = New Global.System.Data.DataColumn("docnum", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndocnum)
            Me.columndocdate = New Global.System.Data.DataColumn("docdate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndocdate)
            Me.columndoctype = New Global.System.Data.DataColumn("doctype", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndoctype)
            Me.columncategory = New Global.System.Data.DataColumn("category", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncategory)
            Me.columninreport = New Global.System.Data.DataColumn("inreport", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columninreport)
            Me.columnpayer = New Global.System.Data.DataColumn("payer", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpayer)
            Me.columnpayment_date = New Global.System.Data.DataColumn("payment_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpayment_date)
            Me.columnpayment_basing = New Global.System.Data.DataColumn("payment_basing", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpayment_basing)
            Me.columnauthor = New Global.System.Data.DataColumn("author", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnauthor)
            Me.columndate_created = New Global.System.Data.DataColumn("date_created", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_created)
            Me.columnmerge_id = New Global.System.Data.DataColumn("merge_id", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmerge_id)
            Me.columnis_outcome_on_procedure = New Global.System.Data.DataColumn("is_outcome_on_procedure", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnis_outcome_on_procedure)
            Me.column_subcategory = New Global.System.Data.DataColumn("_subcategory", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_subcategory)
            Me.columndebtor_amount = New Global.System.Data.DataColumn("debtor_amount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndebtor_amount)
            Me.columncash_amount = New Global.System.Data.DataColumn("cash_amount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncash_amount)
            Me.columnpledge_amount = New Global.System.Data.DataColumn("pledge_amount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpledge_amount)
            Me.columnmanager_amount = New Global.System.Data.DataColumn("manager_amount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmanager_amount)
            Me.columndeposit_amount = New Global.System.Data.DataColumn("deposit_amount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndeposit_amount)
            Me.columnoutcome_is_confirmed = New Global.System.Data.DataColumn("outcome_is_confirmed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnoutcome_is_confirmed)
            Me.columncur_claim_id = New Global.System.Data.DataColumn("cur_claim_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncur_claim_id)
            Me.columninformation_note = New Global.System.Data.DataColumn("information_note", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columninformation_note)
            Me.column_additional_info = New Global.System.Data.DataColumn("_additional_info", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_additional_info)
            Me.columnhas_pinned_file = New Global.System.Data.DataColumn("has_pinned_file", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnhas_pinned_file)
            Me.columndebtor_debt_id = New Global.System.Data.DataColumn("debtor_debt_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndebtor_debt_id)
            Me.columnis_debt_exact = New Global.System.Data.DataColumn("is_debt_exact", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnis_debt_exact)
            Me.columnincome_is_confirmed = New Global.System.Data.DataColumn("income_is_confirmed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnincome_is_confirmed)
            Me.columninreport.DefaultValue = CType(false,Boolean)
            Me.columnis_outcome_on_procedure.DefaultValue = CType(true,Boolean)
            Me.columnoutcome_is_confirmed.DefaultValue = CType(false,Boolean)
            Me.columnhas_pinned_file.DefaultValue = CType(false,Boolean)
            Me.columnis_debt_exact.AllowDBNull = false
            Me.columnis_debt_exact.DefaultValue = CType(false,Boolean)
            Me.columnincome_is_confirmed.DefaultValue = CType(true,Boolean)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function NewAccountingSummaryRow() As AccountingSummaryRow
            Return CType(Me.NewRow,AccountingSummaryRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New AccountingSummaryRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(AccountingSummaryRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.AccountingSummaryRowChangedEvent) Is Nothing) Then
                RaiseEvent AccountingSummaryRowChanged(Me, New AccountingSummaryRowChangeEvent(CType(e.Row,AccountingSummaryRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.AccountingSummaryRowChangingEvent) Is Nothing) Then
                RaiseEvent AccountingSummaryRowChanging(Me, New AccountingSummaryRowChangeEvent(CType(e.Row,AccountingSummaryRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.AccountingSummaryRowDeletedEvent) Is Nothing) Then
                RaiseEvent AccountingSummaryRowDeleted(Me, New AccountingSummaryRowChangeEvent(CType(e.Row,AccountingSummaryRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.AccountingSummaryRowDeletingEvent) Is Nothing) Then
                RaiseEvent AccountingSummaryRowDeleting(Me, New AccountingSummaryRowChangeEvent(CType(e.Row,AccountingSummaryRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub RemoveAccountingSummaryRow(ByVal row As AccountingSummaryRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As InternalDS = New InternalDS()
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
            attribute2.FixedValue = "AccountingSummaryDataTable"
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
    Partial Public Class PropsRow
        Inherits Global.System.Data.DataRow
        
        Private tableProps As PropsDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableProps = CType(Me.Table,PropsDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property document_id() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableProps.document_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'document_id' в таблице 'Props' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProps.document_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property datasource() As String
            Get
                If Me.IsdatasourceNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableProps.datasourceColumn),String)
                End If
            End Get
            Set
                Me(Me.tableProps.datasourceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property dataname() As String
            Get
                If Me.IsdatanameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableProps.datanameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableProps.datanameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property name() As String
            Get
                If Me.IsnameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableProps.nameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableProps.nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property type() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableProps.typeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'type' в таблице 'Props' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProps.typeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property value() As String
            Get
                If Me.IsvalueNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableProps.valueColumn),String)
                End If
            End Get
            Set
                Me(Me.tableProps.valueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property param_id() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableProps.param_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'param_id' в таблице 'Props' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProps.param_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cdata() As Boolean
            Get
                If Me.IscdataNull Then
                    Return CType(true,Boolean)
                Else
                    Return CType(Me(Me.tableProps.cdataColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableProps.cdataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property visible() As Boolean
            Get
                If Me.IsvisibleNull Then
                    Return CType(false,Boolean)
                Else
                    Return CType(Me(Me.tableProps.visibleColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableProps.visibleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isdocument_idNull() As Boolean
            Return Me.IsNull(Me.tableProps.document_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setdocument_idNull()
            Me(Me.tableProps.document_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsdatasourceNull() As Boolean
            Return Me.IsNull(Me.tableProps.datasourceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetdatasourceNull()
            Me(Me.tableProps.datasourceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsdatanameNull() As Boolean
            Return Me.IsNull(Me.tableProps.datanameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetdatanameNull()
            Me(Me.tableProps.datanameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsnameNull() As Boolean
            Return Me.IsNull(Me.tableProps.nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetnameNull()
            Me(Me.tableProps.nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IstypeNull() As Boolean
            Return Me.IsNull(Me.tableProps.typeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SettypeNull()
            Me(Me.tableProps.typeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsvalueNull() As Boolean
            Return Me.IsNull(Me.tableProps.valueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetvalueNull()
            Me(Me.tableProps.valueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isparam_idNull() As Boolean
            Return Me.IsNull(Me.tableProps.param_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setparam_idNull()
            Me(Me.tableProps.param_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IscdataNull() As Boolean
            Return Me.IsNull(Me.tableProps.cdataColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetcdataNull()
            Me(Me.tableProps.cdataColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
