Imports GALRIRIX.AMA.Data
Namespace Global.GALRIRIX.AMA.Data
Partial Public Class CreditorRegistryDS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class CreditorClaimDataTable
        Inherits Global.System.Data.TypedTableBase(Of CreditorClaimRow)
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property is_mortgaged_propertyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnis_mortgaged_property
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property building_premise_infoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbuilding_premise_info
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property review_sentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnreview_sent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property date_review_sentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_review_sent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property is_deniedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnis_denied
            End Get
        End Property
        
        Public ReadOnly Property is_movedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnis_moved
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _confirmed_sum_paidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_confirmed_sum_paid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _confirmed_sum_restColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_confirmed_sum_rest
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _review_sentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_review_sent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _confirmed_paid_percentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_confirmed_paid_percent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _confirmed_rest_percentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_confirmed_rest_percent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _innColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_inn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _ogrnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_ogrn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _bank_detailsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_bank_details
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _bank_is_structuredColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_bank_is_structured
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _bank_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_bank_name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _bank_bikColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_bank_bik
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _bank_branchColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_bank_branch
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _bank_schetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_bank_schet
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _bank_korrschetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_bank_korrschet
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property stated_claim_amountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstated_claim_amount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property dont_take_in_mass_repaymentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndont_take_in_mass_repayment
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As CreditorClaimRow
            Get
                Return CType(Me.Rows(index),CreditorClaimRow)
            End Get
        End Property
        
        
        
        
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub AddCreditorClaimRow(ByVal row As CreditorClaimRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function AddCreditorClaimRow( _
                    ByVal claim_id As Global.System.Guid,  _
                    ByVal date_in As Date,  _
                    ByVal include As Boolean,  _
                    ByVal claim_date As Date,  _
                    ByVal claim_no As Long,  _
                    ByVal claim_ref_id As Global.System.Guid,  _
                    ByVal building_info As String,  _
                    ByVal building_sum As Decimal,  _
                    ByVal building_rest As Decimal,  _
                    ByVal claim_sum As Decimal,  _
                    ByVal number_line As Long,  _
                    ByVal perc_rate As Decimal,  _
                    ByVal perc_period As String,  _
                    ByVal commitment As String,  _
                    ByVal claim As String,  _
                    ByVal note As String,  _
                    ByVal reason As String,  _
                    ByVal exclude_date As Date,  _
                    ByVal exclude_reason As String,  _
                    ByVal registry_id As Global.System.Guid,  _
                    ByVal _name As String,  _
                    ByVal _contact_id As Global.System.Guid,  _
                    ByVal _queue As Byte,  _
                    ByVal _queueString As String,  _
                    ByVal _part As Byte,  _
                    ByVal _old_id As Global.System.Guid,  _
                    ByVal _new_id As Global.System.Guid,  _
                    ByVal _creditor_no As Long,  _
                    ByVal _passport_series As String,  _
                    ByVal _passport_number As String,  _
                    ByVal _passport_given As String,  _
                    ByVal _post_index As String,  _
                    ByVal _region1 As String,  _
                    ByVal _city As String,  _
                    ByVal _a_address As String,  _
                    ByVal _post_index2 As String,  _
                    ByVal _region2 As String,  _
                    ByVal _city2 As String,  _
                    ByVal _a_address2 As String,  _
                    ByVal _phone As String,  _
                    ByVal _celphone As String,  _
                    ByVal _fax As String,  _
                    ByVal _account_contact_id As Global.System.Guid,  _
                    ByVal _account As String,  _
                    ByVal _director As String,  _
                    ByVal _sum_rest As Decimal,  _
                    ByVal _sum_paid As Decimal,  _
                    ByVal _exclude As Boolean,  _
                    ByVal __exclude As Boolean,  _
                    ByVal _exclude_date As Date,  _
                    ByVal _exclude_reason As String,  _
                    ByVal _building_name As String,  _
                    ByVal _is_hist As Boolean,  _
                    ByVal author As Global.System.Guid,  _
                    ByVal manproc_id As Global.System.Guid,  _
                    ByVal root_id As Global.System.Guid,  _
                    ByVal prev_id As Global.System.Guid,  _
                    ByVal next_id As Global.System.Guid,  _
                    ByVal building_id As Global.System.Guid,  _
                    ByVal canvote As Boolean,  _
                    ByVal status As Short,  _
                    ByVal datetime_added As Date,  _
                    ByVal commitment_id As Global.System.Guid,  _
                    ByVal _non_voting As Boolean,  _
                    ByVal claim_group_id As Global.System.Guid,  _
                    ByVal is_archive As Boolean,  _
                    ByVal prev_group_id As Global.System.Guid,  _
                    ByVal comment As String,  _
                    ByVal _have_group_id As Boolean,  _
                    ByVal _creditor_numbers As String,  _
                    ByVal receipt_date As Date,  _
                    ByVal casebook_doc_id As Global.System.Guid,  _
                    ByVal transaction_id As Global.System.Guid,  _
                    ByVal _building_name_with_sum As String,  _
                    ByVal _last_payment_date As Date,  _
                    ByVal _rest_percent As Double,  _
                    ByVal man_proc_team_id As Global.System.Guid,  _
                    ByVal claim_is_note_vote As Boolean,  _
                    ByVal _paid_percent As Decimal,  _
                    ByVal save_changed_date As Date,  _
                    ByVal _additional_info As String,  _
                    ByVal is_mortgaged_property As Boolean,  _
                    ByVal building_premise_info As String,  _
                    ByVal review_sent As Byte,  _
                    ByVal date_review_sent As Date,  _
                    ByVal is_denied As Boolean,  _
                    ByVal _confirmed_sum_paid As Decimal,  _
                    ByVal _confirmed_sum_rest As Decimal,  _
                    ByVal _review_sent As String,  _
                    ByVal _confirmed_paid_percent As Decimal,  _
                    ByVal _confirmed_rest_percent As Decimal,  _
                    ByVal _inn As String,  _
                    ByVal _ogrn As String,  _
                    ByVal _bank_details As String,  _
                    ByVal _bank_is_structured As Boolean,  _
                    ByVal _bank_name As String,  _
                    ByVal _bank_bik As String,  _
                    ByVal _bank_branch As String,  _
                    ByVal _bank_schet As String,  _
                    ByVal _bank_korrschet As String,  _
                    ByVal stated_claim_amount As Decimal,  _
                    ByVal dont_take_in_mass_repayment As Boolean) As CreditorClaimRow
            Dim rowCreditorClaimRow As CreditorClaimRow = CType(Me.NewRow,CreditorClaimRow)
            Dim columnValuesArray() As Object = New Object() {claim_id, date_in, include, claim_date, claim_no, claim_ref_id, building_info, building_sum, building_rest, claim_sum, number_line, perc_rate, perc_period, commitment, claim, note, reason, exclude_date, exclude_reason, registry_id, _name, _contact_id, _queue, _queueString, _part, _old_id, _new_id, _creditor_no, _passport_series, _passport_number, _passport_given, _post_index, _region1, _city, _a_address, _post_index2, _region2, _city2, _a_address2, _phone, _celphone, _fax, _account_contact_id, _account, _director, _sum_rest, _sum_paid, _exclude, __exclude, _exclude_date, _exclude_reason, _building_name, _is_hist, author, manproc_id, root_id, prev_id, next_id, building_id, canvote, status, datetime_added, commitment_id, _non_voting, claim_group_id, is_archive, prev_group_id, comment, _have_group_id, _creditor_numbers, receipt_date, casebook_doc_id, transaction_id, _building_name_with_sum, _last_payment_date, _rest_percent, man_proc_team_id, claim_is_note_vote, _paid_percent, save_changed_date, _additional_info, is_mortgaged_property, building_premise_info, review_sent, date_review_sent, is_denied, _confirmed_sum_paid, _confirmed_sum_rest, _review_sent, _confirmed_paid_percent, _confirmed_rest_percent, _inn, _ogrn, _bank_details, _bank_is_structured, _bank_name, _bank_bik, _bank_branch, _bank_schet, _bank_korrschet, stated_claim_amount, dont_take_in_mass_repayment}
            rowCreditorClaimRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowCreditorClaimRow)
            Return rowCreditorClaimRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function FindByclaim_id(ByVal claim_id As Global.System.Guid) As CreditorClaimRow
            Return CType(Me.Rows.Find(New Object() {claim_id}),CreditorClaimRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As CreditorClaimDataTable = CType(MyBase.Clone,CreditorClaimDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New CreditorClaimDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnclaim_id = MyBase.Columns("claim_id")
            Me.columndate_in = MyBase.Columns("date_in")
            Me.columninclude = MyBase.Columns("include")
            Me.columnclaim_date = MyBase.Columns("claim_date")
            Me.columnclaim_no = MyBase.Columns("claim_no")
            Me.columnclaim_ref_id = MyBase.Columns("claim_ref_id")
            Me.columnbuilding_info = MyBase.Columns("building_info")
            Me.columnbuilding_sum = MyBase.Columns("building_sum")
            Me.columnbuilding_rest = MyBase.Columns("building_rest")
            Me.columnclaim_sum = MyBase.Columns("claim_sum")
            Me.columnnumber_line = MyBase.Columns("number_line")
            Me.columnperc_rate = MyBase.Columns("perc_rate")
            Me.columnperc_period = MyBase.Columns("perc_period")
            Me.columncommitment = MyBase.Columns("commitment")
            Me.columnclaim = MyBase.Columns("claim")
            Me.columnnote = MyBase.Columns("note")
            Me.columnreason = MyBase.Columns("reason")
            Me.columnexclude_date = MyBase.Columns("exclude_date")
            Me.columnexclude_reason = MyBase.Columns("exclude_reason")
            Me.columnregistry_id = MyBase.Columns("registry_id")
            Me.column_name = MyBase.Columns("_name")
            Me.column_contact_id = MyBase.Columns("_contact_id")
            Me.column_queue = MyBase.Columns("_queue")
            Me.column_queueString = MyBase.Columns("_queueString")
            Me.column_part = MyBase.Columns("_part")
            Me.column_old_id = MyBase.Columns("_old_id")
            Me.column_new_id = MyBase.Columns("_new_id")
            Me.column_creditor_no = MyBase.Columns("_creditor_no")
            Me.column_passport_series = MyBase.Columns("_passport_series")
            Me.column_passport_number = MyBase.Columns("_passport_number")
            Me.column_passport_given = MyBase.Columns("_passport_given")
            Me.column_post_index = MyBase.Columns("_post_index")
            Me.column_region1 = MyBase.Columns("_region1")
            Me.column_city = MyBase.Columns("_city")
            Me.column_a_address = MyBase.Columns("_a_address")
            Me.column_post_index2 = MyBase.Columns("_post_index2")
            Me.column_region2 = MyBase.Columns("_region2")
            Me.column_city2 = MyBase.Columns("_city2")
            Me.column_a_address2 = MyBase.Columns("_a_address2")
            Me.column_phone = MyBase.Columns("_phone")
            Me.column_celphone = MyBase.Columns("_celphone")
            Me.column_fax = MyBase.Columns("_fax")
            Me.column_account_contact_id = MyBase.Columns("_account_contact_id")
            Me.column_account = MyBase.Columns("_account")
            Me.column_director = MyBase.Columns("_director")
            Me.column_sum_rest = MyBase.Columns("_sum_rest")
            Me.column_sum_paid = MyBase.Columns("_sum_paid")
            Me.column_exclude = MyBase.Columns("_exclude")
            Me.column__exclude = MyBase.Columns("__exclude")
            Me.column_exclude_date = MyBase.Columns("_exclude_date")
            Me.column_exclude_reason = MyBase.Columns("_exclude_reason")
            Me.column_building_name = MyBase.Columns("_building_name")
            Me.column_is_hist = MyBase.Columns("_is_hist")
            Me.columnauthor = MyBase.Columns("author")
            Me.columnmanproc_id = MyBase.Columns("manproc_id")
            Me.columnroot_id = MyBase.Columns("root_id")
            Me.columnprev_id = MyBase.Columns("prev_id")
            Me.columnnext_id = MyBase.Columns("next_id")
            Me.columnbuilding_id = MyBase.Columns("building_id")
            Me.columncanvote = MyBase.Columns("canvote")
            Me.columnstatus = MyBase.Columns("status")
            Me.columndatetime_added = MyBase.Columns("datetime_added")
            Me.columncommitment_id = MyBase.Columns("commitment_id")
            Me.column_non_voting = MyBase.Columns("_non_voting")
            Me.columnclaim_group_id = MyBase.Columns("claim_group_id")
            Me.columnis_archive = MyBase.Columns("is_archive")
            Me.columnprev_group_id = MyBase.Columns("prev_group_id")
            Me.columncomment = MyBase.Columns("comment")
            Me.column_have_group_id = MyBase.Columns("_have_group_id")
            Me.column_creditor_numbers = MyBase.Columns("_creditor_numbers")
            Me.columnreceipt_date = MyBase.Columns("receipt_date")
            Me.columncasebook_doc_id = MyBase.Columns("casebook_doc_id")
            Me.columntransaction_id = MyBase.Columns("transaction_id")
            Me.column_building_name_with_sum = MyBase.Columns("_building_name_with_sum")
            Me.column_last_payment_date = MyBase.Columns("_last_payment_date")
            Me.column_rest_percent = MyBase.Columns("_rest_percent")
            Me.columnman_proc_team_id = MyBase.Columns("man_proc_team_id")
            Me.columnclaim_is_note_vote = MyBase.Columns("claim_is_note_vote")
            Me.column_paid_percent = MyBase.Columns("_paid_percent")
            Me.columnsave_changed_date = MyBase.Columns("save_changed_date")
            Me.column_additional_info = MyBase.Columns("_additional_info")
            Me.columnis_mortgaged_property = MyBase.Columns("is_mortgaged_property")
            Me.columnbuilding_premise_info = MyBase.Columns("building_premise_info")
            Me.columnreview_sent = MyBase.Columns("review_sent")
            Me.columndate_review_sent = MyBase.Columns("date_review_sent")
            Me.columnis_denied = MyBase.Columns("is_denied")
            Me.columnis_moved = MyBase.Columns("is_moved")
            Me.column_confirmed_sum_paid = MyBase.Columns("_confirmed_sum_paid")
            Me.column_confirmed_sum_rest = MyBase.Columns("_confirmed_sum_rest")
            Me.column_review_sent = MyBase.Columns("_review_sent")
            Me.column_confirmed_paid_percent = MyBase.Columns("_confirmed_paid_percent")
            Me.column_confirmed_rest_percent = MyBase.Columns("_confirmed_rest_percent")
            Me.column_inn = MyBase.Columns("_inn")
            Me.column_ogrn = MyBase.Columns("_ogrn")
            Me.column_bank_details = MyBase.Columns("_bank_details")
            Me.column_bank_is_structured = MyBase.Columns("_bank_is_structured")
            Me.column_bank_name = MyBase.Columns("_bank_name")
            Me.column_bank_bik = MyBase.Columns("_bank_bik")
            Me.column_bank_branch = MyBase.Columns("_bank_branch")
            Me.column_bank_schet = MyBase.Columns("_bank_schet")
            Me.column_bank_korrschet = MyBase.Columns("_bank_korrschet")
            Me.columnstated_claim_amount = MyBase.Columns("stated_claim_amount")
            Me.columndont_take_in_mass_repayment = MyBase.Columns("dont_take_in_mass_repayment")
        End Sub
        
    End Class
    
End Class
End Namespace
