Imports GALRIRIX.AMA.Data
Namespace Global.GALRIRIX.AMA.Data
Partial Public Class CreditorRegistryDS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class CreditorClaimHistoryDataTable
        Inherits Global.System.Data.TypedTableBase(Of CreditorClaimHistoryRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property number_lineColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnumber_line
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
        Public ReadOnly Property date_inColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_in
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property date_paidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_paid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property noteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnote
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property sum_paidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsum_paid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property root_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnroot_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property prev_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprev_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property next_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnext_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property sum_restColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsum_rest
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _old_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_old_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _new_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_new_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _contact_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_contact_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _creditor_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_creditor_no
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _claim_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_claim_no
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _creditor_refColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_creditor_ref
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property percentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpercent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _exclude_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_exclude_date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _exclude_reasonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_exclude_reason
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property link_to_nextColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlink_to_next
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _claim_group_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_claim_group_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _group_creditor_numbersColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_group_creditor_numbers
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property outcome_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnoutcome_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _outcome_is_confirmedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_outcome_is_confirmed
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As CreditorClaimHistoryRow
            Get
                Return CType(Me.Rows(index),CreditorClaimHistoryRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event CreditorClaimHistoryRowChanging As CreditorClaimHistoryRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event CreditorClaimHistoryRowChanged As CreditorClaimHistoryRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event CreditorClaimHistoryRowDeleting As CreditorClaimHistoryRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event CreditorClaimHistoryRowDeleted As CreditorClaimHistoryRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub AddCreditorClaimHistoryRow(ByVal row As CreditorClaimHistoryRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function AddCreditorClaimHistoryRow(ByVal hist_id As System.Guid, ByVal claim_id As System.Guid, ByVal number_line As Long, ByVal comment As String, ByVal date_in As Date, ByVal date_paid As Date, ByVal note As String, ByVal sum_paid As Decimal, ByVal root_id As System.Guid, ByVal prev_id As System.Guid, ByVal next_id As System.Guid, ByVal sum_rest As Decimal, ByVal _old_id As System.Guid, ByVal _new_id As System.Guid, ByVal _contact_id As System.Guid, ByVal _creditor_no As Long, ByVal _claim_no As Long, ByVal _creditor_ref As String, ByVal percent As Decimal, ByVal _exclude_date As Date, ByVal _exclude_reason As String, ByVal link_to_next As String, ByVal _claim_group_id As System.Guid, ByVal _group_creditor_numbers As String, ByVal outcome_id As System.Guid, ByVal _outcome_is_confirmed As Boolean) As CreditorClaimHistoryRow
            Dim rowCreditorClaimHistoryRow As CreditorClaimHistoryRow = CType(Me.NewRow,CreditorClaimHistoryRow)
            Dim columnValuesArray() As Object = New Object() {hist_id, claim_id, number_line, comment, date_in, date_paid, note, sum_paid, root_id, prev_id, next_id, sum_rest, _old_id, _new_id, _contact_id, _creditor_no, _claim_no, _creditor_ref, percent, _exclude_date, _exclude_reason, link_to_next, _claim_group_id, _group_creditor_numbers, outcome_id, _outcome_is_confirmed}
            rowCreditorClaimHistoryRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowCreditorClaimHistoryRow)
            Return rowCreditorClaimHistoryRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function FindByhist_id(ByVal hist_id As System.Guid) As CreditorClaimHistoryRow
            Return CType(Me.Rows.Find(New Object() {hist_id}),CreditorClaimHistoryRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As CreditorClaimHistoryDataTable = CType(MyBase.Clone,CreditorClaimHistoryDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New CreditorClaimHistoryDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnhist_id = MyBase.Columns("hist_id")
            Me.columnclaim_id = MyBase.Columns("claim_id")
            Me.columnnumber_line = MyBase.Columns("number_line")
            Me.columncomment = MyBase.Columns("comment")
            Me.columndate_in = MyBase.Columns("date_in")
            Me.columndate_paid = MyBase.Columns("date_paid")
            Me.columnnote = MyBase.Columns("note")
            Me.columnsum_paid = MyBase.Columns("sum_paid")
            Me.columnroot_id = MyBase.Columns("root_id")
            Me.columnprev_id = MyBase.Columns("prev_id")
            Me.columnnext_id = MyBase.Columns("next_id")
            Me.columnsum_rest = MyBase.Columns("sum_rest")
            Me.column_old_id = MyBase.Columns("_old_id")
            Me.column_new_id = MyBase.Columns("_new_id")
            Me.column_contact_id = MyBase.Columns("_contact_id")
            Me.column_creditor_no = MyBase.Columns("_creditor_no")
            Me.column_claim_no = MyBase.Columns("_claim_no")
            Me.column_creditor_ref = MyBase.Columns("_creditor_ref")
            Me.columnpercent = MyBase.Columns("percent")
            Me.column_exclude_date = MyBase.Columns("_exclude_date")
            Me.column_exclude_reason = MyBase.Columns("_exclude_reason")
            Me.columnlink_to_next = MyBase.Columns("link_to_next")
            Me.column_claim_group_id = MyBase.Columns("_claim_group_id")
            Me.column_group_creditor_numbers = MyBase.Columns("_group_creditor_numbers")
            Me.columnoutcome_id = MyBase.Columns("outcome_id")
            Me.column_outcome_is_confirmed = MyBase.Columns("_outcome_is_confirmed")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columnhist_id = New Global.System.Data.DataColumn("hist_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnhist_id)
            Me.columnclaim_id = New Global.System.Data.DataColumn("claim_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnclaim_id)
            Me.columnnumber_line = New Global.System.Data.DataColumn("number_line", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnumber_line)
            Me.columncomment = New Global.System.Data.DataColumn("comment", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncomment)
            Me.columndate_in = New Global.System.Data.DataColumn("date_in", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_in)
            Me.columndate_paid = New Global.System.Data.DataColumn("date_paid", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_paid)
            Me.columnnote = New Global.System.Data.DataColumn("note", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnote)
            Me.columnsum_paid = New Global.System.Data.DataColumn("sum_paid", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsum_paid)
            Me.columnroot_id = New Global.System.Data.DataColumn("root_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnroot_id)
            Me.columnprev_id = New Global.System.Data.DataColumn("prev_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprev_id)
            Me.columnnext_id = New Global.System.Data.DataColumn("next_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnext_id)
            Me.columnsum_rest = New Global.System.Data.DataColumn("sum_rest", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsum_rest)
            Me.column_old_id = New Global.System.Data.DataColumn("_old_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_old_id)
            Me.column_new_id = New Global.System.Data.DataColumn("_new_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_new_id)
            Me.column_contact_id = New Global.System.Data.DataColumn("_contact_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_contact_id)
            Me.column_creditor_no = New Global.System.Data.DataColumn("_creditor_no", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_creditor_no)
            Me.column_claim_no = New Global.System.Data.DataColumn("_claim_no", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_claim_no)
            Me.column_creditor_ref = New Global.System.Data.DataColumn("_creditor_ref", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_creditor_ref)
            Me.columnpercent = New Global.System.Data.DataColumn("percent", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpercent)
            Me.column_exclude_date = New Global.System.Data.DataColumn("_exclude_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_exclude_date)
            Me.column_exclude_reason = New Global.System.Data.DataColumn("_exclude_reason", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_exclude_reason)
            Me.columnlink_to_next = New Global.System.Data.DataColumn("link_to_next", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlink_to_next)
            Me.column_claim_group_id = New Global.System.Data.DataColumn("_claim_group_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_claim_group_id)
            Me.column_group_creditor_numbers = New Global.System.Data.DataColumn("_group_creditor_numbers", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_group_creditor_numbers)
            Me.columnoutcome_id = New Global.System.Data.DataColumn("outcome_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnoutcome_id)
            Me.column_outcome_is_confirmed = New Global.System.Data.DataColumn("_outcome_is_confirmed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_outcome_is_confirmed)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("CreditorRegistryKey3", New Global.System.Data.DataColumn() {Me.columnhist_id}, true))
            Me.columnhist_id.AutoIncrementSeed = -1
            Me.columnhist_id.AutoIncrementStep = -1
            Me.columnhist_id.AllowDBNull = false
            Me.columnhist_id.Unique = true
            Me.column_outcome_is_confirmed.DefaultValue = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function NewCreditorClaimHistoryRow() As CreditorClaimHistoryRow
            Return CType(Me.NewRow,CreditorClaimHistoryRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New CreditorClaimHistoryRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(CreditorClaimHistoryRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent CreditorClaimHistoryRowChanged(Me, New CreditorClaimHistoryRowChangeEvent(CType(e.Row,CreditorClaimHistoryRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent CreditorClaimHistoryRowChanging(Me, New CreditorClaimHistoryRowChangeEvent(CType(e.Row,CreditorClaimHistoryRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent CreditorClaimHistoryRowDeleted(Me, New CreditorClaimHistoryRowChangeEvent(CType(e.Row,CreditorClaimHistoryRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent CreditorClaimHistoryRowDeleting(Me, New CreditorClaimHistoryRowChangeEvent(CType(e.Row,CreditorClaimHistoryRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub RemoveCreditorClaimHistoryRow(ByVal row As CreditorClaimHistoryRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
End Namespace
