Option Strict Off
Option Explicit On

Partial Public Class CreditorRegistryDS
    Inherits Global.System.Data.DataSet
    
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class CreditorClaimDataTable
        Inherits Global.System.Data.TypedTableBase(Of CreditorClaimRow)
        
        Private columnclaim_id As Global.System.Data.DataColumn
        
        Private columndate_in As Global.System.Data.DataColumn
        
        Private columninclude As Global.System.Data.DataColumn
        
        Private columnclaim_date As Global.System.Data.DataColumn
        
        Private columnclaim_no As Global.System.Data.DataColumn
        
        Private columnclaim_ref_id As Global.System.Data.DataColumn
        
        Private columnbuilding_info As Global.System.Data.DataColumn
        
        Private columnbuilding_sum As Global.System.Data.DataColumn
        
        Private columnbuilding_rest As Global.System.Data.DataColumn
        
        Private columnclaim_sum As Global.System.Data.DataColumn
        
        Private columnnumber_line As Global.System.Data.DataColumn
        
        Private columnperc_rate As Global.System.Data.DataColumn
        
        Private columnperc_period As Global.System.Data.DataColumn
        
        Private columncommitment As Global.System.Data.DataColumn
        
        Private columnclaim As Global.System.Data.DataColumn
        
        Private columnnote As Global.System.Data.DataColumn
        
        Private columnreason As Global.System.Data.DataColumn
        
        Private columnexclude_date As Global.System.Data.DataColumn
        
        Private columnexclude_reason As Global.System.Data.DataColumn
        
        Private columnregistry_id As Global.System.Data.DataColumn
        
        Private column_name As Global.System.Data.DataColumn
        
        Private column_contact_id As Global.System.Data.DataColumn
        
        Private column_queue As Global.System.Data.DataColumn
        
        Private column_queueString As Global.System.Data.DataColumn
        
        Private column_part As Global.System.Data.DataColumn
        
        Private column_old_id As Global.System.Data.DataColumn
        
        Private column_new_id As Global.System.Data.DataColumn
        
        Private column_creditor_no As Global.System.Data.DataColumn
        
        Private column_passport_series As Global.System.Data.DataColumn
        
        Private column_passport_number As Global.System.Data.DataColumn
        
        Private column_passport_given As Global.System.Data.DataColumn
        
        Private column_post_index As Global.System.Data.DataColumn
        
        Private column_region1 As Global.System.Data.DataColumn
        
        Private column_city As Global.System.Data.DataColumn
        
        Private column_a_address As Global.System.Data.DataColumn
        
        Private column_post_index2 As Global.System.Data.DataColumn
        
        Private column_region2 As Global.System.Data.DataColumn
        
        Private column_city2 As Global.System.Data.DataColumn
        
        Private column_a_address2 As Global.System.Data.DataColumn
        
        Private column_phone As Global.System.Data.DataColumn
        
        Private column_celphone As Global.System.Data.DataColumn
        
        Private column_fax As Global.System.Data.DataColumn
        
        Private column_account_contact_id As Global.System.Data.DataColumn
        
        Private column_account As Global.System.Data.DataColumn
        
        Private column_director As Global.System.Data.DataColumn
        
        Private column_sum_rest As Global.System.Data.DataColumn
        
        Private column_sum_paid As Global.System.Data.DataColumn
        
        Private column_exclude As Global.System.Data.DataColumn
        
        Private column__exclude As Global.System.Data.DataColumn
        
        Private column_exclude_date As Global.System.Data.DataColumn
        
        Private column_exclude_reason As Global.System.Data.DataColumn
        
        Private column_building_name As Global.System.Data.DataColumn
        
        Private column_is_hist As Global.System.Data.DataColumn
        
        Private columnauthor As Global.System.Data.DataColumn
        
        Private columnmanproc_id As Global.System.Data.DataColumn
        
        Private columnroot_id As Global.System.Data.DataColumn
        
        Private columnprev_id As Global.System.Data.DataColumn
        
        Private columnnext_id As Global.System.Data.DataColumn
        
        Private columnbuilding_id As Global.System.Data.DataColumn
        
        Private columncanvote As Global.System.Data.DataColumn
        
        Private columnstatus As Global.System.Data.DataColumn
        
        Private columndatetime_added As Global.System.Data.DataColumn
        
        Private columncommitment_id As Global.System.Data.DataColumn
        
        Private column_non_voting As Global.System.Data.DataColumn
        
        Private columnclaim_group_id As Global.System.Data.DataColumn
        
        Private columnis_archive As Global.System.Data.DataColumn
        
        Private columnprev_group_id As Global.System.Data.DataColumn
        
        Private columncomment As Global.System.Data.DataColumn
        
        Private column_have_group_id As Global.System.Data.DataColumn
        
        Private column_creditor_numbers As Global.System.Data.DataColumn
        
        Private columnreceipt_date As Global.System.Data.DataColumn
        
        Private columncasebook_doc_id As Global.System.Data.DataColumn
        
        Private columntransaction_id As Global.System.Data.DataColumn
        
        Private column_building_name_with_sum As Global.System.Data.DataColumn
        
        Private column_last_payment_date As Global.System.Data.DataColumn
        
        Private column_rest_percent As Global.System.Data.DataColumn
        
        Private columnman_proc_team_id As Global.System.Data.DataColumn
        
        Private columnclaim_is_note_vote As Global.System.Data.DataColumn
        
        Private column_paid_percent As Global.System.Data.DataColumn
        
        Private columnsave_changed_date As Global.System.Data.DataColumn
        
        Private column_additional_info As Global.System.Data.DataColumn
        
        Private columnis_mortgaged_property As Global.System.Data.DataColumn
        
        Private columnbuilding_premise_info As Global.System.Data.DataColumn
        
        Private columnreview_sent As Global.System.Data.DataColumn
        
        Private columndate_review_sent As Global.System.Data.DataColumn
        
        Private columnis_denied As Global.System.Data.DataColumn
        
        Private columnis_moved As Global.System.Data.DataColumn
        
        Private column_confirmed_sum_paid As Global.System.Data.DataColumn
        
        Private column_confirmed_sum_rest As Global.System.Data.DataColumn
        
        Private column_review_sent As Global.System.Data.DataColumn
        
        Private column_confirmed_paid_percent As Global.System.Data.DataColumn
        
        Private column_confirmed_rest_percent As Global.System.Data.DataColumn
        
        Private column_inn As Global.System.Data.DataColumn
        
        Private column_ogrn As Global.System.Data.DataColumn
        
        Private column_bank_details As Global.System.Data.DataColumn
        
        Private column_bank_is_structured As Global.System.Data.DataColumn
        
        Private column_bank_name As Global.System.Data.DataColumn
        
        Private column_bank_bik As Global.System.Data.DataColumn
        
        Private column_bank_branch As Global.System.Data.DataColumn
        
        Private column_bank_schet As Global.System.Data.DataColumn
        
        Private column_bank_korrschet As Global.System.Data.DataColumn
        
        Private columnstated_claim_amount As Global.System.Data.DataColumn
        
        Private columndont_take_in_mass_repayment As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "CreditorClaim"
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
        Public ReadOnly Property claim_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnclaim_id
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
        Public ReadOnly Property includeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columninclude
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property claim_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnclaim_date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property claim_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnclaim_no
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property claim_ref_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnclaim_ref_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property building_infoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbuilding_info
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property building_sumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbuilding_sum
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property building_restColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbuilding_rest
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property claim_sumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnclaim_sum
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property number_lineColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnumber_line
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property perc_rateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnperc_rate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property perc_periodColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnperc_period
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property commitmentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncommitment
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property claimColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnclaim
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
        Public ReadOnly Property reasonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnreason
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property exclude_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnexclude_date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property exclude_reasonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnexclude_reason
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property registry_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnregistry_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_name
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
        Public ReadOnly Property _queueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_queue
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _queueStringColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_queueString
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _partColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_part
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
        Public ReadOnly Property _creditor_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_creditor_no
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _passport_seriesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_passport_series
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _passport_numberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_passport_number
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _passport_givenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_passport_given
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _post_indexColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_post_index
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _region1Column() As Global.System.Data.DataColumn
            Get
                Return Me.column_region1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _cityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_city
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _a_addressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_a_address
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _post_index2Column() As Global.System.Data.DataColumn
            Get
                Return Me.column_post_index2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _region2Column() As Global.System.Data.DataColumn
            Get
                Return Me.column_region2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _city2Column() As Global.System.Data.DataColumn
            Get
                Return Me.column_city2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _a_address2Column() As Global.System.Data.DataColumn
            Get
                Return Me.column_a_address2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _phoneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_phone
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _celphoneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_celphone
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _faxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_fax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _account_contact_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_account_contact_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _accountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_account
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _directorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_director
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _sum_restColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_sum_rest
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _sum_paidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_sum_paid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _excludeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_exclude
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property __excludeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column__exclude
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
        Public ReadOnly Property _building_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_building_name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _is_histColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_is_hist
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
        Public ReadOnly Property manproc_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmanproc_id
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
        Public ReadOnly Property building_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbuilding_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property canvoteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncanvote
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property statusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstatus
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property datetime_addedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndatetime_added
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property commitment_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncommitment_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _non_votingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_non_voting
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property claim_group_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnclaim_group_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property is_archiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnis_archive
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property prev_group_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprev_group_id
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
        Public ReadOnly Property _have_group_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_have_group_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _creditor_numbersColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_creditor_numbers
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property receipt_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnreceipt_date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property casebook_doc_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncasebook_doc_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property transaction_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntransaction_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _building_name_with_sumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_building_name_with_sum
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _last_payment_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_last_payment_date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _rest_percentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_rest_percent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property man_proc_team_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnman_proc_team_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property claim_is_note_voteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnclaim_is_note_vote
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _paid_percentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_paid_percent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property save_changed_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsave_changed_date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _additional_infoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_additional_info
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event CreditorClaimRowChanging As CreditorClaimRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event CreditorClaimRowChanged As CreditorClaimRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event CreditorClaimRowDeleting As CreditorClaimRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event CreditorClaimRowDeleted As CreditorClaimRowChangeEventHandler
        
    End Class
    
End Class
