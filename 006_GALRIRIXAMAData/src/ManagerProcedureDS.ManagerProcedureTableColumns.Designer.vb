Partial Public Class ManagerProcedureDS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ManagerProcedureDataTable
        Inherits Global.System.Data.TypedTableBase(Of ManagerProcedureRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property declarant_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndeclarant_name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property u_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnu_name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property descriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndescription
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property poster_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnposter_no
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property mask_mail_inColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmask_mail_in
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property mask_mail_outColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmask_mail_out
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
        Public ReadOnly Property assembly_builder_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnassembly_builder_date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property fedresurs_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfedresurs_date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property inventory_dataColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columninventory_data
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property estimate_dataColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnestimate_data
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property fedresurs_numberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfedresurs_number
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property appealsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnappeals
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property json_biddingsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnjson_biddings
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property measureColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmeasure
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property proc_start_resoluteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnproc_start_resolute
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property assigned_manager_resoluteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnassigned_manager_resolute
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property rosreestr_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrosreestr_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property assembly_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnassembly_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property comm_assembly_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncomm_assembly_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property worker_assembly_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnworker_assembly_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property builder_assembly_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbuilder_assembly_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property open_proc_court_doc_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnopen_proc_court_doc_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property subsidiaryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsubsidiary
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property project_group_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnproject_group_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property deal_jsonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndeal_json
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property fedresurs_message_jsonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfedresurs_message_json
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property notesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnotes
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property registry_report_dataColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnregistry_report_data
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property procedure_continue_history_jsonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprocedure_continue_history_json
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property attached_report_docsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnattached_report_docs
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property deceased_foundationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndeceased_foundation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property deceased_resolution_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndeceased_resolution_date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property deceased_foundation_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndeceased_foundation_date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property owner_infoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnowner_info
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property finanaliz_conducting_infoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfinanaliz_conducting_info
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property columnis_iomanager() As Global.System.Data.DataColumn
            Get
                Return Me.is_ioManagerColumn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property attached_report_docs_personalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnattached_report_docs_personal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property begin_foundation_courtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbegin_foundation_court
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property appoint_foundation_courtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnappoint_foundation_court
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property suggestion_reportColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsuggestion_report
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property manager_report_settingsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmanager_report_settings
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property manager_report_personal_settingsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmanager_report_personal_settings
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property manager_emailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmanager_email
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property deceased_foundation_courtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndeceased_foundation_court
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property info_about_depositColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columninfo_about_deposit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property accounts_report_au_period_startColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnaccounts_report_au_period_start
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property accounts_report_au_period_endColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnaccounts_report_au_period_end
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property submit_messageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsubmit_message
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property submit_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsubmit_date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property efrsb_message_settings_jsonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnefrsb_message_settings_json
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property restructuring_plan_jsonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrestructuring_plan_json
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property procedure_statusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprocedure_status
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property is_deposit_actions_finishedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnis_deposit_actions_finished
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As ManagerProcedureRow
            Get
                Return CType(Me.Rows(index),ManagerProcedureRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub AddManagerProcedureRow(ByVal row As ManagerProcedureRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function AddManagerProcedureRow( _
                    ByVal manager_id As System.Guid,  _
                    ByVal procedure_id As System.Guid,  _
                    ByVal deptor_id As System.Guid,  _
                    ByVal m_firstname As String,  _
                    ByVal m_lastname As String,  _
                    ByVal m_middlename As String,  _
                    ByVal p_name As String,  _
                    ByVal p_readablename As String,  _
                    ByVal p_shortname As String,  _
                    ByVal d_name As String,  _
                    ByVal declaration_date As Date,  _
                    ByVal verdict_def_id As String,  _
                    ByVal verdict_id As String,  _
                    ByVal beginFoundation As Short,  _
                    ByVal appointFoundation As Short,  _
                    ByVal procedure_start As Date,  _
                    ByVal procedure_finish As Date,  _
                    ByVal assigned_manager_date As Date,  _
                    ByVal newspaper_contact_id As System.Guid,  _
                    ByVal newspaper_no As String,  _
                    ByVal publication_date As Date,  _
                    ByVal assembly_date As Date,  _
                    ByVal next_session_date As Date,  _
                    ByVal contact_id As System.Guid,  _
                    ByVal closed As Boolean,  _
                    ByVal last_registry_dates As String,  _
                    ByVal owner_contact_id As System.Guid,  _
                    ByVal ensurence_dop_number As String,  _
                    ByVal ensurence_dop_name As String,  _
                    ByVal manproc_id As System.Guid,  _
                    ByVal managerfee As Double,  _
                    ByVal managerfee_date As Date,  _
                    ByVal judge_name As String,  _
                    ByVal procedure_continue As Date,  _
                    ByVal procedure_stop As Date,  _
                    ByVal registryclose_date As Date,  _
                    ByVal p_parent_id As System.Guid,  _
                    ByVal m_shortname As String,  _
                    ByVal declarant_id As System.Guid,  _
                    ByVal declarant_name As String,  _
                    ByVal u_name As String,  _
                    ByVal description As String,  _
                    ByVal poster_no As String,  _
                    ByVal mask_mail_in As String,  _
                    ByVal mask_mail_out As String,  _
                    ByVal sync_id As System.Guid,  _
                    ByVal assembly_builder_date As Date,  _
                    ByVal fedresurs_date As Date,  _
                    ByVal inventory_data As String,  _
                    ByVal estimate_data As String,  _
                    ByVal fedresurs_number As String,  _
                    ByVal appeals As String,  _
                    ByVal json_biddings As String,  _
                    ByVal measure As String,  _
                    ByVal proc_start_resolute As Date,  _
                    ByVal assigned_manager_resolute As Date,  _
                    ByVal rosreestr_id As System.Guid,  _
                    ByVal assembly_id As System.Guid,  _
                    ByVal comm_assembly_id As System.Guid,  _
                    ByVal worker_assembly_id As System.Guid,  _
                    ByVal builder_assembly_id As System.Guid,  _
                    ByVal open_proc_court_doc_id As System.Guid,  _
                    ByVal subsidiary As String,  _
                    ByVal project_group_id As Integer,  _
                    ByVal deal_json As String,  _
                    ByVal fedresurs_message_json As String,  _
                    ByVal notes As String,  _
                    ByVal registry_report_data As String,  _
                    ByVal procedure_continue_history_json As String,  _
                    ByVal attached_report_docs As String,  _
                    ByVal deceased_foundation As Short,  _
                    ByVal deceased_resolution_date As Date,  _
                    ByVal deceased_foundation_date As Date,  _
                    ByVal owner_info As String,  _
                    ByVal finanaliz_conducting_info As String,  _
                    ByVal is_iomanager As Boolean,  _
                    ByVal attached_report_docs_personal As String,  _
                    ByVal begin_foundation_court As String,  _
                    ByVal appoint_foundation_court As String,  _
                    ByVal suggestion_report As String,  _
                    ByVal manager_report_settings As String,  _
                    ByVal manager_report_personal_settings As String,  _
                    ByVal manager_email As String,  _
                    ByVal deceased_foundation_court As String,  _
                    ByVal info_about_deposit As String,  _
                    ByVal accounts_report_au_period_start As Date,  _
                    ByVal accounts_report_au_period_end As Date,  _
                    ByVal submit_message As String,  _
                    ByVal submit_date As Date,  _
                    ByVal efrsb_message_settings_json As String,  _
                    ByVal restructuring_plan_json As String,  _
                    ByVal procedure_status As Short,  _
                    ByVal is_deposit_actions_finished As Boolean) As ManagerProcedureRow
            Dim rowManagerProcedureRow As ManagerProcedureRow = CType(Me.NewRow,ManagerProcedureRow)
            Dim columnValuesArray() As Object = New Object() {manager_id, procedure_id, deptor_id, m_firstname, m_lastname, m_middlename, p_name, p_readablename, p_shortname, d_name, declaration_date, verdict_def_id, verdict_id, beginFoundation, appointFoundation, procedure_start, procedure_finish, assigned_manager_date, newspaper_contact_id, newspaper_no, publication_date, assembly_date, next_session_date, contact_id, closed, last_registry_dates, owner_contact_id, ensurence_dop_number, ensurence_dop_name, manproc_id, managerfee, managerfee_date, judge_name, procedure_continue, procedure_stop, registryclose_date, p_parent_id, m_shortname, declarant_id, declarant_name, u_name, description, poster_no, mask_mail_in, mask_mail_out, sync_id, assembly_builder_date, fedresurs_date, inventory_data, estimate_data, fedresurs_number, appeals, json_biddings, measure, proc_start_resolute, assigned_manager_resolute, rosreestr_id, assembly_id, comm_assembly_id, worker_assembly_id, builder_assembly_id, open_proc_court_doc_id, subsidiary, project_group_id, deal_json, fedresurs_message_json, notes, registry_report_data, procedure_continue_history_json, attached_report_docs, deceased_foundation, deceased_resolution_date, deceased_foundation_date, owner_info, finanaliz_conducting_info, is_iomanager, attached_report_docs_personal, begin_foundation_court, appoint_foundation_court, suggestion_report, manager_report_settings, manager_report_personal_settings, manager_email, deceased_foundation_court, info_about_deposit, accounts_report_au_period_start, accounts_report_au_period_end, submit_message, submit_date, efrsb_message_settings_json, restructuring_plan_json, procedure_status, is_deposit_actions_finished}
            rowManagerProcedureRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowManagerProcedureRow)
            Return rowManagerProcedureRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ManagerProcedureDataTable = CType(MyBase.Clone,ManagerProcedureDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ManagerProcedureDataTable()
        End Function
        
    End Class
    
End Class
