Option Strict Off
Option Explicit On

Imports GALRIRIX.AMA.Data
Namespace Global.GALRIRIX.AMA.Data
Partial Public Class CreditorRegistryDS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class CreditorClaimDataTable
        Inherits Global.System.Data.TypedTableBase(Of CreditorClaimRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columnclaim_id = New Global.System.Data.DataColumn("claim_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnclaim_id)
            Me.columndate_in = New Global.System.Data.DataColumn("date_in", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_in)
            Me.columninclude = New Global.System.Data.DataColumn("include", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columninclude)
            Me.columnclaim_date = New Global.System.Data.DataColumn("claim_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnclaim_date)
            Me.columnclaim_no = New Global.System.Data.DataColumn("claim_no", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnclaim_no)
            Me.columnclaim_ref_id = New Global.System.Data.DataColumn("claim_ref_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnclaim_ref_id)
            Me.columnbuilding_info = New Global.System.Data.DataColumn("building_info", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbuilding_info)
            Me.columnbuilding_sum = New Global.System.Data.DataColumn("building_sum", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbuilding_sum)
            Me.columnbuilding_rest = New Global.System.Data.DataColumn("building_rest", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbuilding_rest)
            Me.columnclaim_sum = New Global.System.Data.DataColumn("claim_sum", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnclaim_sum)
            Me.columnnumber_line = New Global.System.Data.DataColumn("number_line", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnumber_line)
            Me.columnperc_rate = New Global.System.Data.DataColumn("perc_rate", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnperc_rate)
            Me.columnperc_period = New Global.System.Data.DataColumn("perc_period", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnperc_period)
            Me.columncommitment = New Global.System.Data.DataColumn("commitment", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncommitment)
            Me.columnclaim = New Global.System.Data.DataColumn("claim", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnclaim)
            Me.columnnote = New Global.System.Data.DataColumn("note", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnote)
            Me.columnreason = New Global.System.Data.DataColumn("reason", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreason)
            Me.columnexclude_date = New Global.System.Data.DataColumn("exclude_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexclude_date)
            Me.columnexclude_reason = New Global.System.Data.DataColumn("exclude_reason", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexclude_reason)
            Me.columnregistry_id = New Global.System.Data.DataColumn("registry_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnregistry_id)
            Me.column_name = New Global.System.Data.DataColumn("_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_name)
            Me.column_contact_id = New Global.System.Data.DataColumn("_contact_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_contact_id)
            Me.column_queue = New Global.System.Data.DataColumn("_queue", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_queue)
            Me.column_queueString = New Global.System.Data.DataColumn("_queueString", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_queueString)
            Me.column_part = New Global.System.Data.DataColumn("_part", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_part)
            Me.column_old_id = New Global.System.Data.DataColumn("_old_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_old_id)
            Me.column_new_id = New Global.System.Data.DataColumn("_new_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_new_id)
            Me.column_creditor_no = New Global.System.Data.DataColumn("_creditor_no", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_creditor_no)
            Me.column_passport_series = New Global.System.Data.DataColumn("_passport_series", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_passport_series)
            Me.column_passport_number = New Global.System.Data.DataColumn("_passport_number", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_passport_number)
            Me.column_passport_given = New Global.System.Data.DataColumn("_passport_given", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_passport_given)
            Me.column_post_index = New Global.System.Data.DataColumn("_post_index", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_post_index)
            Me.column_region1 = New Global.System.Data.DataColumn("_region1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_region1)
            Me.column_city = New Global.System.Data.DataColumn("_city", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_city)
            Me.column_a_address = New Global.System.Data.DataColumn("_a_address", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_a_address)
            Me.column_post_index2 = New Global.System.Data.DataColumn("_post_index2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_post_index2)
            Me.column_region2 = New Global.System.Data.DataColumn("_region2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_region2)
            Me.column_city2 = New Global.System.Data.DataColumn("_city2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_city2)
            Me.column_a_address2 = New Global.System.Data.DataColumn("_a_address2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_a_address2)
            Me.column_phone = New Global.System.Data.DataColumn("_phone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_phone)
            Me.column_celphone = New Global.System.Data.DataColumn("_celphone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_celphone)
            Me.column_fax = New Global.System.Data.DataColumn("_fax", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_fax)
            Me.column_account_contact_id = New Global.System.Data.DataColumn("_account_contact_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_account_contact_id)
            Me.column_account = New Global.System.Data.DataColumn("_account", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_account)
            Me.column_director = New Global.System.Data.DataColumn("_director", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_director)
            Me.column_sum_rest = New Global.System.Data.DataColumn("_sum_rest", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_sum_rest)
            Me.column_sum_paid = New Global.System.Data.DataColumn("_sum_paid", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_sum_paid)
            Me.column_exclude = New Global.System.Data.DataColumn("_exclude", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_exclude)
            Me.column__exclude = New Global.System.Data.DataColumn("__exclude", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column__exclude)
            Me.column_exclude_date = New Global.System.Data.DataColumn("_exclude_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_exclude_date)
            Me.column_exclude_reason = New Global.System.Data.DataColumn("_exclude_reason", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_exclude_reason)
            Me.column_building_name = New Global.System.Data.DataColumn("_building_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_building_name)
            Me.column_is_hist = New Global.System.Data.DataColumn("_is_hist", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_is_hist)
            Me.columnauthor = New Global.System.Data.DataColumn("author", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnauthor)
            Me.columnmanproc_id = New Global.System.Data.DataColumn("manproc_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmanproc_id)
            Me.columnroot_id = New Global.System.Data.DataColumn("root_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnroot_id)
            Me.columnprev_id = New Global.System.Data.DataColumn("prev_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprev_id)
            Me.columnnext_id = New Global.System.Data.DataColumn("next_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnext_id)
            Me.columnbuilding_id = New Global.System.Data.DataColumn("building_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbuilding_id)
            Me.columncanvote = New Global.System.Data.DataColumn("canvote", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncanvote)
            Me.columnstatus = New Global.System.Data.DataColumn("status", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstatus)
            Me.columndatetime_added = New Global.System.Data.DataColumn("datetime_added", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndatetime_added)
            Me.columncommitment_id = New Global.System.Data.DataColumn("commitment_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncommitment_id)
            Me.column_non_voting = New Global.System.Data.DataColumn("_non_voting", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_non_voting)
            Me.columnclaim_group_id = New Global.System.Data.DataColumn("claim_group_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnclaim_group_id)
            Me.columnis_archive = New Global.System.Data.DataColumn("is_archive", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnis_archive)
            Me.columnprev_group_id = New Global.System.Data.DataColumn("prev_group_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprev_group_id)
            Me.columncomment = New Global.System.Data.DataColumn("comment", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncomment)
            Me.column_have_group_id = New Global.System.Data.DataColumn("_have_group_id", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_have_group_id)
            Me.column_creditor_numbers = New Global.System.Data.DataColumn("_creditor_numbers", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_creditor_numbers)
            Me.columnreceipt_date = New Global.System.Data.DataColumn("receipt_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreceipt_date)
            Me.columncasebook_doc_id = New Global.System.Data.DataColumn("casebook_doc_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncasebook_doc_id)
            Me.columntransaction_id = New Global.System.Data.DataColumn("transaction_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntransaction_id)
            Me.column_building_name_with_sum = New Global.System.Data.DataColumn("_building_name_with_sum", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_building_name_with_sum)
            Me.column_last_payment_date = New Global.System.Data.DataColumn("_last_payment_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_last_payment_date)
            Me.column_rest_percent = New Global.System.Data.DataColumn("_rest_percent", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_rest_percent)
            Me.columnman_proc_team_id = New Global.System.Data.DataColumn("man_proc_team_id", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnman_proc_team_id)
            Me.columnclaim_is_note_vote = New Global.System.Data.DataColumn("claim_is_note_vote", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnclaim_is_note_vote)
            Me.column_paid_percent = New Global.System.Data.DataColumn("_paid_percent", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_paid_percent)
            Me.columnsave_changed_date = New Global.System.Data.DataColumn("save_changed_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsave_changed_date)
            Me.column_additional_info = New Global.System.Data.DataColumn("_additional_info", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_additional_info)
            Me.columnis_mortgaged_property = New Global.System.Data.DataColumn("is_mortgaged_property", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnis_mortgaged_property)
            Me.columnbuilding_premise_info = New Global.System.Data.DataColumn("building_premise_info", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbuilding_premise_info)
            Me.columnreview_sent = New Global.System.Data.DataColumn("review_sent", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreview_sent)
            Me.columndate_review_sent = New Global.System.Data.DataColumn("date_review_sent", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_review_sent)
            Me.columnis_denied = New Global.System.Data.DataColumn("is_denied", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnis_denied)
            Me.columnis_moved = New Global.System.Data.DataColumn("is_moved", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnis_moved)
            Me.column_confirmed_sum_paid = New Global.System.Data.DataColumn("_confirmed_sum_paid", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_confirmed_sum_paid)
            Me.column_confirmed_sum_rest = New Global.System.Data.DataColumn("_confirmed_sum_rest", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_confirmed_sum_rest)
            Me.column_review_sent = New Global.System.Data.DataColumn("_review_sent", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_review_sent)
            Me.column_confirmed_paid_percent = New Global.System.Data.DataColumn("_confirmed_paid_percent", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_confirmed_paid_percent)
            Me.column_confirmed_rest_percent = New Global.System.Data.DataColumn("_confirmed_rest_percent", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_confirmed_rest_percent)
            Me.column_inn = New Global.System.Data.DataColumn("_inn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_inn)
            Me.column_ogrn = New Global.System.Data.DataColumn("_ogrn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_ogrn)
            Me.column_bank_details = New Global.System.Data.DataColumn("_bank_details", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_bank_details)
            Me.column_bank_is_structured = New Global.System.Data.DataColumn("_bank_is_structured", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_bank_is_structured)
            Me.column_bank_name = New Global.System.Data.DataColumn("_bank_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_bank_name)
            Me.column_bank_bik = New Global.System.Data.DataColumn("_bank_bik", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_bank_bik)
            Me.column_bank_branch = New Global.System.Data.DataColumn("_bank_branch", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_bank_branch)
            Me.column_bank_schet = New Global.System.Data.DataColumn("_bank_schet", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_bank_schet)
            Me.column_bank_korrschet = New Global.System.Data.DataColumn("_bank_korrschet", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_bank_korrschet)
            Me.columnstated_claim_amount = New Global.System.Data.DataColumn("stated_claim_amount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstated_claim_amount)
            Me.columndont_take_in_mass_repayment = New Global.System.Data.DataColumn("dont_take_in_mass_repayment", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndont_take_in_mass_repayment)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("CreditorRegistryKey2", New Global.System.Data.DataColumn() {Me.columnclaim_id}, true))
            Me.columnclaim_id.AutoIncrementSeed = -1
            Me.columnclaim_id.AutoIncrementStep = -1
            Me.columnclaim_id.AllowDBNull = false
            Me.columnclaim_id.Unique = true
            Me.columninclude.DefaultValue = false
            Me.column_exclude.DefaultValue = false
            Me.column__exclude.DefaultValue = false
            Me.column_is_hist.DefaultValue = false
            Me.columncanvote.DefaultValue = false
            Me.column_non_voting.DefaultValue = false
            Me.columnis_archive.DefaultValue = false
            Me.column_have_group_id.DefaultValue = false
            Me.columnclaim_is_note_vote.DefaultValue = false
            Me.columnis_mortgaged_property.DefaultValue = false
            Me.columnis_denied.DefaultValue = false
            Me.columnis_moved.DefaultValue = false
            Me.column_bank_is_structured.DefaultValue = false
            Me.columndont_take_in_mass_repayment.AllowDBNull = false
            Me.columndont_take_in_mass_repayment.DefaultValue = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function NewCreditorClaimRow() As CreditorClaimRow
            Return CType(Me.NewRow,CreditorClaimRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New CreditorClaimRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(CreditorClaimRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent CreditorClaimRowChanged(Me, New CreditorClaimRowChangeEvent(CType(e.Row,CreditorClaimRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent CreditorClaimRowChanging(Me, New CreditorClaimRowChangeEvent(CType(e.Row,CreditorClaimRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent CreditorClaimRowDeleted(Me, New CreditorClaimRowChangeEvent(CType(e.Row,CreditorClaimRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent CreditorClaimRowDeleting(Me, New CreditorClaimRowChangeEvent(CType(e.Row,CreditorClaimRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub RemoveCreditorClaimRow(ByVal row As CreditorClaimRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As CreditorRegistryDS = New CreditorRegistryDS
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
            attribute2.FixedValue = "CreditorClaimDataTable"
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
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class CreditorClaimHistoryDataTable
        Inherits Global.System.Data.TypedTableBase(Of CreditorClaimHistoryRow)
        
        Private columnhist_id As Global.System.Data.DataColumn
        
        Private columnclaim_id As Global.System.Data.DataColumn
        
        Private columnnumber_line As Global.System.Data.DataColumn
        
        Private columncomment As Global.System.Data.DataColumn
        
        Private columndate_in As Global.System.Data.DataColumn
        
        Private columndate_paid As Global.System.Data.DataColumn
        
        Private columnnote As Global.System.Data.DataColumn
        
        Private columnsum_paid As Global.System.Data.DataColumn
        
        Private columnroot_id As Global.System.Data.DataColumn
        
        Private columnprev_id As Global.System.Data.DataColumn
        
        Private columnnext_id As Global.System.Data.DataColumn
        
        Private columnsum_rest As Global.System.Data.DataColumn
        
        Private column_old_id As Global.System.Data.DataColumn
        
        Private column_new_id As Global.System.Data.DataColumn
        
        Private column_contact_id As Global.System.Data.DataColumn
        
        Private column_creditor_no As Global.System.Data.DataColumn
        
        Private column_claim_no As Global.System.Data.DataColumn
        
        Private column_creditor_ref As Global.System.Data.DataColumn
        
        Private columnpercent As Global.System.Data.DataColumn
        
        Private column_exclude_date As Global.System.Data.DataColumn
        
        Private column_exclude_reason As Global.System.Data.DataColumn
        
        Private columnlink_to_next As Global.System.Data.DataColumn
        
        Private column_claim_group_id As Global.System.Data.DataColumn
        
        Private column_group_creditor_numbers As Global.System.Data.DataColumn
        
        Private columnoutcome_id As Global.System.Data.DataColumn
        
        Private column_outcome_is_confirmed As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "CreditorClaimHistory"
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
        Public ReadOnly Property hist_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnhist_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property claim_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnclaim_id
            End Get
        End Property
        
    End Class
    
End Class
End Namespace
