Option Strict Off
Option Explicit On

Partial Public Class ManagerProcedureDS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ManagerProcedureRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property p_parent_id() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.p_parent_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'p_parent_id' в таблице 'ManagerProcedure' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.p_parent_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property m_shortname() As String
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.m_shortnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'm_shortname' в таблице 'ManagerProcedure' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.m_shortnameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property declarant_id() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.declarant_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'declarant_id' в таблице 'ManagerProcedure' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.declarant_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property declarant_name() As String
            Get
                If Me.Isdeclarant_nameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.declarant_nameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.declarant_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property u_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.u_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'u_name' в таблице 'ManagerProcedure' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.u_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property description() As String
            Get
                If Me.IsdescriptionNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.descriptionColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.descriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property poster_no() As String
            Get
                If Me.Isposter_noNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.poster_noColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.poster_noColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property mask_mail_in() As String
            Get
                If Me.Ismask_mail_inNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.mask_mail_inColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.mask_mail_inColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property mask_mail_out() As String
            Get
                If Me.Ismask_mail_outNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.mask_mail_outColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.mask_mail_outColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property sync_id() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.sync_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'sync_id' в таблице 'ManagerProcedure' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.sync_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property assembly_builder_date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.assembly_builder_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'assembly_builder_date' в таблице 'ManagerProcedure' равно DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.assembly_builder_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property fedresurs_date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.fedresurs_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'fedresurs_date' в таблице 'ManagerProcedure' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.fedresurs_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property inventory_data() As String
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.inventory_dataColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'inventory_data' в таблице 'ManagerProcedure' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.inventory_dataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property estimate_data() As String
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.estimate_dataColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'estimate_data' в таблице 'ManagerProcedure' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.estimate_dataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property fedresurs_number() As String
            Get
                If Me.Isfedresurs_numberNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.fedresurs_numberColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.fedresurs_numberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property appeals() As String
            Get
                If Me.IsappealsNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.appealsColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.appealsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property json_biddings() As String
            Get
                If Me.Isjson_biddingsNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.json_biddingsColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.json_biddingsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property measure() As String
            Get
                If Me.IsmeasureNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.measureColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.measureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property proc_start_resolute() As Date
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.proc_start_resoluteColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'proc_start_resolute' в таблице 'ManagerProcedure' равно DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.proc_start_resoluteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property assigned_manager_resolute() As Date
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.assigned_manager_resoluteColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'assigned_manager_resolute' в таблице 'ManagerProcedure' рав"& _ 
                            "но DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.assigned_manager_resoluteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property rosreestr_id() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.rosreestr_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'rosreestr_id' в таблице 'ManagerProcedure' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.rosreestr_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property assembly_id() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.assembly_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'assembly_id' в таблице 'ManagerProcedure' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.assembly_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property comm_assembly_id() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.comm_assembly_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'comm_assembly_id' в таблице 'ManagerProcedure' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.comm_assembly_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property worker_assembly_id() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.worker_assembly_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'worker_assembly_id' в таблице 'ManagerProcedure' равно DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.worker_assembly_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property builder_assembly_id() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.builder_assembly_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'builder_assembly_id' в таблице 'ManagerProcedure' равно DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.builder_assembly_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property open_proc_court_doc_id() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.open_proc_court_doc_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'open_proc_court_doc_id' в таблице 'ManagerProcedure' равно D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.open_proc_court_doc_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property subsidiary() As String
            Get
                If Me.IssubsidiaryNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.subsidiaryColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.subsidiaryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property project_group_id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.project_group_idColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'project_group_id' в таблице 'ManagerProcedure' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.project_group_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property deal_json() As String
            Get
                If Me.Isdeal_jsonNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.deal_jsonColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.deal_jsonColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property fedresurs_message_json() As String
            Get
                If Me.Isfedresurs_message_jsonNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.fedresurs_message_jsonColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.fedresurs_message_jsonColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property notes() As String
            Get
                If Me.IsnotesNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.notesColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.notesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property registry_report_data() As String
            Get
                If Me.Isregistry_report_dataNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.registry_report_dataColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.registry_report_dataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property procedure_continue_history_json() As String
            Get
                If Me.Isprocedure_continue_history_jsonNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.procedure_continue_history_jsonColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.procedure_continue_history_jsonColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property attached_report_docs() As String
            Get
                If Me.Isattached_report_docsNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.attached_report_docsColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.attached_report_docsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property deceased_foundation() As Short
            Get
                If Me.Isdeceased_foundationNull Then
                    Return CType(0,Short)
                Else
                    Return CType(Me(Me.tableManagerProcedure.deceased_foundationColumn),Short)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.deceased_foundationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property deceased_resolution_date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.deceased_resolution_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'deceased_resolution_date' в таблице 'ManagerProcedure' равно "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.deceased_resolution_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property deceased_foundation_date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.deceased_foundation_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'deceased_foundation_date' в таблице 'ManagerProcedure' равно "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.deceased_foundation_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property owner_info() As String
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.owner_infoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'owner_info' в таблице 'ManagerProcedure' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.owner_infoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property finanaliz_conducting_info() As String
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.finanaliz_conducting_infoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'finanaliz_conducting_info' в таблице 'ManagerProcedure' равно "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.finanaliz_conducting_infoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property is_iomanager() As Boolean
            Get
                If Me.Isis_iomanagerNull Then
                    Return False
                Else
                    Return CType(Me(Me.tableManagerProcedure.columnis_iomanager),Boolean)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.columnis_iomanager) = value
            End Set
        End Property
        
    End Class
    
End Class
